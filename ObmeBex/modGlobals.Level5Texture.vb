' Loads every texture used by level five from packed archives and binds many of them to already
' existing scene objects. Each group follows the same order: open one archive, load its files
' under string names, look those names up again through Glob.GetTex to set them on objects, then
' close the archive before opening the next one. Textures loaded but not bound here, such as the
' car bodies, hero clothing and result pictures, can only be reached later through their
' registered names. The routine assumes the objects it textures and the TexturePenumpang array
' already exist.
Imports QualaLin

Partial Module modGlobals

    ''' <summary>
    ''' Every LoadTexture call reads from whichever archive is currently open, so each file name
    ''' must belong to the archive opened just before it, and the binding calls must follow the
    ''' loads whose names they look up.
    ''' </summary>
    Public Sub Globals_Level5_Texture()
        ' The six sky textures go through Scene.LoadTexture, which takes the registered name as
        ' its last argument, unlike Factory.LoadTexture, which takes it second; the names Back,
        ' Down, Front, Left, Right and Up are the keys for the six faces.
        TV.OpenPAKFile("Global\Atmosphere\Atmos.PAK")
        Scene.LoadTexture("back1.jpg", -1, -1, "Back")
        Scene.LoadTexture("down1.jpg", -1, -1, "Down")
        Scene.LoadTexture("front1.jpg", -1, -1, "Front")
        Scene.LoadTexture("left1.jpg", -1, -1, "Left")
        Scene.LoadTexture("right1.jpg", -1, -1, "Right")
        Scene.LoadTexture("up1.jpg", -1, -1, "Up")
        TV.ClosePAKFile()

        ' Each tree texture is loaded and then immediately fetched by the same name to set on its
        ' object, so a name typed differently in the load and in the GetTex call would leave the
        ' two out of step.
        TV.OpenPAKFile("Global\Tree\Tree.PAK")
        Factory.LoadTexture("tree01.tga", "Pohon", -1, -1, -1, True, True)
        Factory.LoadTexture("tree03.tga", "Pohon02", -1, -1, -1, True, True)
        Factory.LoadTexture("tree08.tga", "Pohon03", -1, -1, -1, True, True)
        Factory.LoadTexture("tree07.tga", "Pohon04", -1, -1, -1, True, True)
        Factory.LoadTexture("Semak.tga", "Pohon05", -1, -1, -1, True, True)
        ' These bindings sit between the loads and ClosePAKFile, so all five names are registered
        ' before any lookup runs.
        Pohon.SetTexture(Glob.GetTex("Pohon"))
        Pohon2.SetTexture(Glob.GetTex("Pohon02"))
        Pohon3.SetTexture(Glob.GetTex("Pohon03"))
        Pohon4.SetTexture(Glob.GetTex("Pohon04"))
        Pohon5.SetTexture(Glob.GetTex("Pohon05"))
        TV.ClosePAKFile()

        ' Same load-then-bind pattern as the trees, with one texture for each of the five SHuman
        ' objects.
        TV.OpenPAKFile("Global\SHuman\SHuman.PAK")
        Factory.LoadTexture("MF02.tga", "SHuman01", -1, -1, -1, True, True)
        Factory.LoadTexture("MS01.tga", "SHuman02", -1, -1, -1, True, True)
        Factory.LoadTexture("KF01.tga", "SHuman03", -1, -1, -1, True, True)
        Factory.LoadTexture("WF01.tga", "SHuman04", -1, -1, -1, True, True)
        Factory.LoadTexture("MF09.tga", "SHuman05", -1, -1, -1, True, True)
        SHuman01.SetTexture(Glob.GetTex("SHuman01"))
        SHuman02.SetTexture(Glob.GetTex("SHuman02"))
        SHuman03.SetTexture(Glob.GetTex("SHuman03"))
        SHuman04.SetTexture(Glob.GetTex("SHuman04"))
        SHuman05.SetTexture(Glob.GetTex("SHuman05"))
        TV.ClosePAKFile()

        ' Eight passenger groups each get three variants, 24 textures in all, named Penumpang
        ' followed by a group digit and a variant digit.
        TV.OpenPAKFile("Global\Penumpang\Penump.PAK")
        Factory.LoadTexture("M2S1.tga", "Penumpang11", -1, -1, -1, True, True)
        Factory.LoadTexture("M2S2.tga", "Penumpang12", -1, -1, -1, True, True)
        Factory.LoadTexture("M2S3.tga", "Penumpang13", -1, -1, -1, True, True)
        Factory.LoadTexture("MS1.tga", "Penumpang21", -1, -1, -1, True, True)
        Factory.LoadTexture("MS2.tga", "Penumpang22", -1, -1, -1, True, True)
        Factory.LoadTexture("MS3.tga", "Penumpang23", -1, -1, -1, True, True)
        Factory.LoadTexture("F3S1.tga", "Penumpang31", -1, -1, -1, True, True)
        Factory.LoadTexture("F3S2.tga", "Penumpang32", -1, -1, -1, True, True)
        Factory.LoadTexture("F3S3.tga", "Penumpang33", -1, -1, -1, True, True)
        Factory.LoadTexture("M4S1.tga", "Penumpang41", -1, -1, -1, True, True)
        Factory.LoadTexture("M4S2.tga", "Penumpang42", -1, -1, -1, True, True)
        Factory.LoadTexture("M4S3.tga", "Penumpang43", -1, -1, -1, True, True)
        Factory.LoadTexture("K5S1.tga", "Penumpang51", -1, -1, -1, True, True)
        Factory.LoadTexture("K5S2.tga", "Penumpang52", -1, -1, -1, True, True)
        Factory.LoadTexture("K5S3.tga", "Penumpang53", -1, -1, -1, True, True)
        Factory.LoadTexture("F6S1.tga", "Penumpang61", -1, -1, -1, True, True)
        Factory.LoadTexture("F6S2.tga", "Penumpang62", -1, -1, -1, True, True)
        Factory.LoadTexture("F6S3.tga", "Penumpang63", -1, -1, -1, True, True)
        Factory.LoadTexture("F7S1.tga", "Penumpang71", -1, -1, -1, True, True)
        Factory.LoadTexture("F7S2.tga", "Penumpang72", -1, -1, -1, True, True)
        Factory.LoadTexture("F7S3.tga", "Penumpang73", -1, -1, -1, True, True)
        Factory.LoadTexture("F8S1.tga", "Penumpang81", -1, -1, -1, True, True)
        Factory.LoadTexture("F8S2.tga", "Penumpang82", -1, -1, -1, True, True)
        Factory.LoadTexture("F8S3.tga", "Penumpang83", -1, -1, -1, True, True)
        ' Both instances of each of the eight passenger objects get variant 1 of their group;
        ' variants 2 and 3 are only registered here, so other code can switch to them by name.
        For I = 1 To 2
            Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
            ' The stored number repeats the two-digit suffix of the texture just applied, so the
            ' name can be rebuilt from the array. For example, TexturePenumpang(2, 3) = 31, and
            ' "Penumpang" joined with 31 gives "Penumpang31", the name set on Penumpang03(2). Any
            ' change to one of these SetTexture names needs the matching number changed too.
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
            TexturePenumpang(I, 8) = 81
        Next
        TV.ClosePAKFile()

        ' The warning sign and the finish and start lines each get their texture bound as soon as
        ' it is loaded.
        TV.OpenPAKFile("Global\Others\Others.PAK")
        Factory.LoadTexture("Warning.tga", "Warning", -1, -1, -1, True, True)
        Factory.LoadTexture("Finish01.tga", "Finish", -1, -1, -1, True, True)
        Factory.LoadTexture("Start01.tga", "StartLine", -1, -1, -1, True, True)
        Warning.SetTexture(Glob.GetTex("Warning"))
        Finish.SetTexture(Glob.GetTex("Finish"))
        StartLine.SetTexture(Glob.GetTex("StartLine"))
        TV.ClosePAKFile()

        ' This call comes after the Others archive is closed and before the car archive is opened,
        ' so it does not read from an archive opened by this routine.
        WalkingHumanTexture()

        ' The car body textures pass 0 as the fifth argument where the earlier groups pass -1.
        ' None of them are bound here; they are registered by brand name plus a variant number
        ' from 1 to 5, alongside the single Ban texture.
        TV.OpenPAKFile("Global\Car\CarBody.PAK")
        Factory.LoadTexture("ban.jpg", "Ban", -1, -1, 0, True, True)
        Factory.LoadTexture("AuBody.jpg", "Audi1", -1, -1, 0, True, True)
        Factory.LoadTexture("AuBBla.jpg", "Audi2", -1, -1, 0, True, True)
        Factory.LoadTexture("AuBGre.jpg", "Audi3", -1, -1, 0, True, True)
        Factory.LoadTexture("AuBRed.jpg", "Audi4", -1, -1, 0, True, True)
        Factory.LoadTexture("AuBYel.jpg", "Audi5", -1, -1, 0, True, True)
        Factory.LoadTexture("RBody.jpg", "Ford1", -1, -1, 0, True, True)
        Factory.LoadTexture("RBBla.jpg", "Ford2", -1, -1, 0, True, True)
        Factory.LoadTexture("RBBlu.jpg", "Ford3", -1, -1, 0, True, True)
        Factory.LoadTexture("RBGre.jpg", "Ford4", -1, -1, 0, True, True)
        Factory.LoadTexture("RBRed.jpg", "Ford5", -1, -1, 0, True, True)
        Factory.LoadTexture("AsBYel.jpg", "Astra1", -1, -1, 0, True, True)
        Factory.LoadTexture("AsBGre.jpg", "Astra2", -1, -1, 0, True, True)
        Factory.LoadTexture("AsBPur.jpg", "Astra3", -1, -1, 0, True, True)
        Factory.LoadTexture("AsBRed.jpg", "Astra4", -1, -1, 0, True, True)
        Factory.LoadTexture("AsBYel.jpg", "Astra5", -1, -1, 0, True, True)
        Factory.LoadTexture("BBody.jpg", "Beetle1", -1, -1, 0, True, True)
        Factory.LoadTexture("BeBGre.jpg", "Beetle2", -1, -1, 0, True, True)
        Factory.LoadTexture("BeBWhi.jpg", "Beetle3", -1, -1, 0, True, True)
        Factory.LoadTexture("BeBYel.jpg", "Beetle4", -1, -1, 0, True, True)
        Factory.LoadTexture("BebGol.jpg", "Beetle5", -1, -1, 0, True, True)
        Factory.LoadTexture("CBody.jpg", "Civic1", -1, -1, 0, True, True)
        Factory.LoadTexture("CBBla.jpg", "Civic2", -1, -1, 0, True, True)
        Factory.LoadTexture("CBLBlu.jpg", "Civic3", -1, -1, 0, True, True)
        Factory.LoadTexture("CBRed.jpg", "Civic4", -1, -1, 0, True, True)
        Factory.LoadTexture("CBWhi.jpg", "Civic5", -1, -1, 0, True, True)
        Factory.LoadTexture("MBody.jpg", "Mercy1", -1, -1, 0, True, True)
        Factory.LoadTexture("MBBla.jpg", "Mercy2", -1, -1, 0, True, True)
        Factory.LoadTexture("MBBlu.jpg", "Mercy3", -1, -1, 0, True, True)
        Factory.LoadTexture("MBGre.jpg", "Mercy4", -1, -1, 0, True, True)
        Factory.LoadTexture("MBRed.jpg", "Mercy5", -1, -1, 0, True, True)
        Factory.LoadTexture("MoBody.jpg", "Montero1", -1, -1, 0, True, True)
        Factory.LoadTexture("MoBBla.jpg", "Montero2", -1, -1, 0, True, True)
        Factory.LoadTexture("MoBBlu.jpg", "Montero3", -1, -1, 0, True, True)
        Factory.LoadTexture("MoBRed.jpg", "Montero4", -1, -1, 0, True, True)
        Factory.LoadTexture("MoBYel.jpg", "Montero5", -1, -1, 0, True, True)
        Factory.LoadTexture("VoBody.jpg", "Volvo1", -1, -1, 0, True, True)
        Factory.LoadTexture("VBBlu.jpg", "Volvo2", -1, -1, 0, True, True)
        Factory.LoadTexture("VBGol.jpg", "Volvo3", -1, -1, 0, True, True)
        Factory.LoadTexture("VBWhi.jpg", "Volvo4", -1, -1, 0, True, True)
        Factory.LoadTexture("VBYel.jpg", "Volvo5", -1, -1, 0, True, True)
        Factory.LoadTexture("VyBody.jpg", "Voyager1", -1, -1, 0, True, True)
        Factory.LoadTexture("VyBBla.jpg", "Voyager2", -1, -1, 0, True, True)
        Factory.LoadTexture("VyBBlu.jpg", "Voyager3", -1, -1, 0, True, True)
        Factory.LoadTexture("VyBGre.jpg", "Voyager4", -1, -1, 0, True, True)
        Factory.LoadTexture("VyBYel.jpg", "Voyager5", -1, -1, 0, True, True)
        TV.ClosePAKFile()

        ' The archive path is specific to level five. The three clothing textures are only
        ' registered, under names that contain spaces, so any lookup must match them exactly,
        ' spaces included.
        TV.OpenPAKFile("Level\Level5\Hero.PAK")
        Factory.LoadTexture("HBaju.jpg", "Baju Hero 01", -1, -1, -1, True, True)
        Factory.LoadTexture("HBaju02.jpg", "Baju Hero 02", -1, -1, -1, True, True)
        Factory.LoadTexture("EBaju.jpg", "Baju Enemy", -1, -1, -1, True, True)
        TV.ClosePAKFile()

        ' The three result images are loaded with the same fifth argument of 0 as the car bodies
        ' and stay unbound here, ready to be fetched by name.
        TV.OpenPAKFile("Level\Level5\Picture.PAK")
        Factory.LoadTexture("BustLv5.tga", "Busted", -1, -1, 0, True, True)
        Factory.LoadTexture("WinLv5.tga", "Winner", -1, -1, 0, True, True)
        Factory.LoadTexture("Losing.tga", "Losing", -1, -1, 0, True, True)
        ' Closing the last archive keeps the open-then-close pairing balanced, so no archive from
        ' this routine stays open for later code.
        TV.ClosePAKFile()
    End Sub
End Module
