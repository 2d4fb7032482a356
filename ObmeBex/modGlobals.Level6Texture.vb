' Loads the Level 6 textures from a series of PAK archives and attaches many of them to scene
' objects. Each block opens one archive, loads files from it under string keys, and may then fetch
' those keys with Glob.GetTex to set object textures. It closes that archive before the next one
' opens. Inside a block, a key is fetched only after its LoadTexture call. Car, clothing and
' result-screen textures are only registered under their keys here, so other code must ask for
' them by the exact same strings.
Imports QualaLin.TVConst
Partial Module modGlobals



    ''' <summary>
    ''' Every object given a texture here (Pohon, Kapal01, SHuman01, the Penumpang arrays, Warning
    ''' and so on) must already exist. Calling SetTexture on Nothing throws a
    ''' NullReferenceException. WalkingHumanTexture runs between the signs block and the car block,
    ''' at a point where this routine has no archive open.
    ''' </summary>
    Public Sub Globals_Level6_Texture()


        ' The file names below are bare names, so they are loaded while this archive is open.
        ' Closing it before the next OpenPAKFile means only one archive from this routine is open
        ' at a time.
        TV.OpenPAKFile("Global\Atmosphere\Atmos.PAK")

        ' Six images are keyed by direction names. Nothing here fetches them, so code elsewhere
        ' that reads "Back", "Down" and the rest must change if a key is renamed.
        Scene.LoadTexture("back1.jpg", -1, -1, "Back")
        Scene.LoadTexture("down1.jpg", -1, -1, "Down")
        Scene.LoadTexture("front1.jpg", -1, -1, "Front")
        Scene.LoadTexture("left1.jpg", -1, -1, "Left")
        Scene.LoadTexture("right1.jpg", -1, -1, "Right")
        Scene.LoadTexture("up1.jpg", -1, -1, "Up")

        TV.ClosePAKFile()

        '==================================================================
        'pohon-pohonan
        '==================================================================
        TV.OpenPAKFile("Global\Tree\Tree.PAK")

        ' The second argument is the lookup key, which differs from the file name. For example,
        ' tree08.tga is stored as "Pohon08", and that is the string Glob.GetTex must receive.
        Factory.LoadTexture("tree03.tga", "Pohon03")
        Factory.LoadTexture("tree08.tga", "Pohon08")
        Factory.LoadTexture("PalmTree.tga", "Palm")

        ' These fetches depend on the three loads above having run. Moving them above the loads,
        ' or into another archive block, would ask for keys that have not been registered yet.
        Pohon.SetTexture(Glob.GetTex("Pohon03"))
        Pohon2.SetTexture(Glob.GetTex("Pohon08"))
        Pohon3.SetTexture(Glob.GetTex("Palm"))

        TV.ClosePAKFile()
        'fin of pohon-pohonan


        TV.OpenPAKFile("Level\Level6\picture.pak")


        ' Ship textures are keyed Ship01 to Ship05 and are bound one to one to Kapal01 to Kapal05
        ' below. Adding a ship takes a load here and a matching SetTexture.
        Factory.LoadTexture("Ship01.tga", "Ship01")
        Factory.LoadTexture("Ship02.tga", "Ship02")
        Factory.LoadTexture("Ship03.tga", "Ship03")
        Factory.LoadTexture("Ship04.tga", "Ship04")
        Factory.LoadTexture("Ship05.tga", "Ship05")

        Kapal01.SetTexture(Glob.GetTex("Ship01"))
        Kapal02.SetTexture(Glob.GetTex("Ship02"))
        Kapal03.SetTexture(Glob.GetTex("Ship03"))
        Kapal04.SetTexture(Glob.GetTex("Ship04"))
        Kapal05.SetTexture(Glob.GetTex("Ship05"))

        TV.ClosePAKFile()
        'fin of SHips2


        TV.OpenPAKFile("Global\SHuman\SHuman.PAK")

        ' The mapping goes by position, not by file name: MF02.tga becomes key SHuman01 and object
        ' SHuman01, and MF09.tga becomes SHuman05.
        Factory.LoadTexture("MF02.tga", "SHuman01")
        Factory.LoadTexture("MS01.tga", "SHuman02")
        Factory.LoadTexture("KF01.tga", "SHuman03")
        Factory.LoadTexture("WF01.tga", "SHuman04")
        Factory.LoadTexture("MF09.tga", "SHuman05")


        ' Each object gets the key that carries its own name, so the file chosen for each object
        ' is set only by the load lines above.
        SHuman01.SetTexture(Glob.GetTex("SHuman01"))
        SHuman02.SetTexture(Glob.GetTex("SHuman02"))
        SHuman03.SetTexture(Glob.GetTex("SHuman03"))
        SHuman04.SetTexture(Glob.GetTex("SHuman04"))
        SHuman05.SetTexture(Glob.GetTex("SHuman05"))

        TV.ClosePAKFile()
        'fin of SHuman (BEnamuN)


        TV.OpenPAKFile("Global\Penumpang\Penump.PAK")


        ' The passenger textures form eight groups of three variants keyed
        ' Penumpang<group><variant>. For example, F3S2.tga becomes "Penumpang32" and K5S1.tga
        ' becomes "Penumpang51". Only variant 1 of each group is bound below. Variants 2 and 3 are
        ' just registered for lookup by key.
        Factory.LoadTexture("M2S1.tga", "Penumpang11")
        Factory.LoadTexture("M2S2.tga", "Penumpang12")
        Factory.LoadTexture("M2S3.tga", "Penumpang13")

        Factory.LoadTexture("MS1.tga", "Penumpang21")
        Factory.LoadTexture("MS2.tga", "Penumpang22")
        Factory.LoadTexture("MS3.tga", "Penumpang23")

        Factory.LoadTexture("F3S1.tga", "Penumpang31")
        Factory.LoadTexture("F3S2.tga", "Penumpang32")
        Factory.LoadTexture("F3S3.tga", "Penumpang33")


        Factory.LoadTexture("M4S1.tga", "Penumpang41")
        Factory.LoadTexture("M4S2.tga", "Penumpang42")
        Factory.LoadTexture("M4S3.tga", "Penumpang43")

        Factory.LoadTexture("K5S1.tga", "Penumpang51")
        Factory.LoadTexture("K5S2.tga", "Penumpang52")
        Factory.LoadTexture("K5S3.tga", "Penumpang53")

        Factory.LoadTexture("F6S1.tga", "Penumpang61")
        Factory.LoadTexture("F6S2.tga", "Penumpang62")
        Factory.LoadTexture("F6S3.tga", "Penumpang63")

        Factory.LoadTexture("F7S1.tga", "Penumpang71")
        Factory.LoadTexture("F7S2.tga", "Penumpang72")
        Factory.LoadTexture("F7S3.tga", "Penumpang73")

        Factory.LoadTexture("F8S1.tga", "Penumpang81")
        Factory.LoadTexture("F8S2.tga", "Penumpang82")
        Factory.LoadTexture("F8S3.tga", "Penumpang83")


        ' The loop touches indices 1 and 2 of each PenumpangNN array and of TexturePenumpang's
        ' first dimension. Those arrays must cover index 2, or an IndexOutOfRangeException is
        ' thrown.
        For I = 1 To 2

            Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
            ' The stored number is the key suffix, computed as group times 10 plus variant. Here
            ' it is 1 times 10 plus 1, which gives 11. It records which texture the object now
            ' has, so code that later swaps a passenger texture should write the new suffix here
            ' too.
            TexturePenumpang(I, 1) = 11
            Penumpang02(I).SetTexture(Glob.GetTex("Penumpang21"))
            TexturePenumpang(I, 2) = 21
            Penumpang03(I).SetTexture(Glob.GetTex("Penumpang31"))
            TexturePenumpang(I, 3) = 31
            Penumpang04(I).SetTexture(Glob.GetTex("Penumpang41"))
            TexturePenumpang(I, 4) = 41
            Penumpang05(I).SetTexture(Glob.GetTex("Penumpang51"))
            TexturePenumpang(I, 5) = 51
            Penumpang06(I).SetTexture(Glob.GetTex("Penumpang61"))
            TexturePenumpang(I, 6) = 61
            Penumpang07(I).SetTexture(Glob.GetTex("Penumpang71"))
            TexturePenumpang(I, 7) = 71
            Penumpang08(I).SetTexture(Glob.GetTex("Penumpang81"))
            ' Slot (I, 8) receives 81, which matches "Penumpang81" in the same way as the other
            ' seven groups.
            TexturePenumpang(I, 8) = 81

        Next
        TV.ClosePAKFile()


        '==================================================================
        'Tulisan depan
        '==================================================================
        TV.OpenPAKFile("Global\Others\Others.PAK")
        ' The three sign textures are loaded under keys that match the objects they are bound to
        ' just below.
        Factory.LoadTexture("Warning.tga", "Warning")
        Factory.LoadTexture("Finish01.tga", "Finish")
        Factory.LoadTexture("Start01.tga", "StartLine")

        Warning.SetTexture(Glob.GetTex("Warning"))
        Finish.SetTexture(Glob.GetTex("Finish"))
        StartLine.SetTexture(Glob.GetTex("StartLine"))
        TV.ClosePAKFile()
        '==================================================================
        'fin of Tulisan depan
        '==================================================================

        WalkingHumanTexture()

        '==================================================================
        'textur mobill
        '==================================================================
        TV.OpenPAKFile("Global\Car\CarBody.PAK")

        '=================================================
        'load the tires
        '=================================================
        Factory.LoadTexture("ban.jpg", "Ban", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)

        '=================================================
        'load the Other Car Texture
        '=================================================
        Factory.LoadTexture("AuBody.jpg", "Audi1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        ' All car textures load with TV_COLORKEY_NO. Each model gets five keys, Model1 to Model5,
        ' for example Audi1 to Audi5. None are bound here, so the code that picks car colours must
        ' use these exact keys.
        Factory.LoadTexture("AuBBla.jpg", "Audi2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBGre.jpg", "Audi3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBRed.jpg", "Audi4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBYel.jpg", "Audi5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("RBody.jpg", "Ford1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBBla.jpg", "Ford2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBBlu.jpg", "Ford3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBGre.jpg", "Ford4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBRed.jpg", "Ford5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        ' Astra1 and Astra5 both read AsBYel.jpg, so those two keys give the same image.
        Factory.LoadTexture("AsBYel.jpg", "Astra1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBGre.jpg", "Astra2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBPur.jpg", "Astra3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBRed.jpg", "Astra4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBYel.jpg", "Astra5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("BBody.jpg", "Beetle1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BeBGre.jpg", "Beetle2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BeBWhi.jpg", "Beetle3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BeBYel.jpg", "Beetle4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        ' The file name here uses a lowercase b ("BebGol"), unlike its neighbours. It must match
        ' the entry as stored in the archive.
        Factory.LoadTexture("BebGol.jpg", "Beetle5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("CBody.jpg", "Civic1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBBla.jpg", "Civic2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBLBlu.jpg", "Civic3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBRed.jpg", "Civic4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBWhi.jpg", "Civic5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("MBody.jpg", "Mercy1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBBla.jpg", "Mercy2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBBlu.jpg", "Mercy3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBGre.jpg", "Mercy4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBRed.jpg", "Mercy5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("MoBody.jpg", "Montero1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBBla.jpg", "Montero2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBBlu.jpg", "Montero3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBRed.jpg", "Montero4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBYel.jpg", "Montero5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("VoBody.jpg", "Volvo1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBBlu.jpg", "Volvo2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBGol.jpg", "Volvo3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBWhi.jpg", "Volvo4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBYel.jpg", "Volvo5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        Factory.LoadTexture("VyBody.jpg", "Voyager1", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBBla.jpg", "Voyager2", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBBlu.jpg", "Voyager3", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBGre.jpg", "Voyager4", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBYel.jpg", "Voyager5", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)


        ' This closes the car archive after every Model1 to Model5 key is registered, and before
        ' WalkingHumanTexture's caller moves on to the hero archive.
        TV.ClosePAKFile()

        '==================================================================
        'fin of textur mobill
        '==================================================================

        'baju hero
        TV.OpenPAKFile("Level\Level6\Hero.PAK")
        ' These keys contain spaces ("Baju Hero 01"), so any lookup must repeat them character for
        ' character, spaces included.
        Factory.LoadTexture("HBaju.jpg", "Baju Hero 01")
        Factory.LoadTexture("HBaju02.jpg", "Baju Hero 02")
        Factory.LoadTexture("EBaju.jpg", "Baju Enemy")
        TV.ClosePAKFile()


        'BUSTED
        TV.OpenPAKFile("Level\Level6\Picture.PAK")
        ' This path names the same level archive as the ship block, spelled with different
        ' capitals. It is reopened because that block closed it. Busted, Winner and Losing are
        ' loaded without a colour key and are only registered here.
        Factory.LoadTexture("BustLv6.tga", "Busted", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)

        'win
        Factory.LoadTexture("WinLv6.tga", "Winner", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)

        'losing
        Factory.LoadTexture("Losing.tga", "Losing", -1, -1, QualaLin.CONST_TV_COLORKEY.TV_COLORKEY_NO)
        ' This final close leaves no archive from this routine open for whatever loads next.
        TV.ClosePAKFile()
    End Sub


End Module
