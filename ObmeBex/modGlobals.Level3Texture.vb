' Loads level three's skybox, scenery, ship, people, sign, car, hero and result-screen textures
' from a series of PAK archives, giving each one a string name and attaching many of them to
' meshes straight away. Each archive is opened, its files are loaded through Scene or Factory, and
' it is closed before the next one opens, so each file name is looked up in the archive currently
' open. Meshes get their textures through Glob.GetTex, using the same name that LoadTexture was
' given. Passenger meshes also get a numeric code in TexturePenumpang that records which texture
' they received.
Imports QualaLin

Partial Module modGlobals
    'General Variable
    ''' <summary>
    ''' Loads every texture level three needs and attaches most of them to meshes. Every mesh and
    ''' array used here must already exist, or calling SetTexture on it throws a
    ''' NullReferenceException.
    ''' </summary>
    Sub Globals_Level3_Texture()
        ' The six sky images go through Scene rather than Factory, and the name comes after the
        ' skipped arguments instead of second. Each of the six faces gets its own name so that it
        ' can be told apart from the others.
        TV.OpenPAKFile("Global\Atmosphere\Atmos.PAK")
        Scene.LoadTexture("back1.jpg", , , "Back")
        Scene.LoadTexture("down1.jpg", , , "Down")
        Scene.LoadTexture("front1.jpg", , , "Front")
        Scene.LoadTexture("left1.jpg", , , "Left")
        Scene.LoadTexture("right1.jpg", , , "Right")
        Scene.LoadTexture("up1.jpg", , , "Up")
        TV.ClosePAKFile()

        ' The three tree textures are attached inside the same open/close block. A texture name
        ' has to be registered by LoadTexture before Glob.GetTex can find it, so each SetTexture
        ' must come after its load.
        TV.OpenPAKFile("Global\Tree\Tree.PAK")
        Factory.LoadTexture("tree03.tga", "Pohon03", , , )
        Factory.LoadTexture("tree08.tga", "Pohon08", , , )
        Factory.LoadTexture("PalmTree.tga", "Palm", , , )
        ' The string passed to GetTex must match the name given to LoadTexture exactly, for
        ' example "Pohon03" here and on the load above. A misspelt name would not find the texture
        ' that was loaded.
        Pohon.SetTexture(Glob.GetTex("Pohon03"))
        Pohon2.SetTexture(Glob.GetTex("Pohon08"))
        Pohon3.SetTexture(Glob.GetTex("Palm"))
        TV.ClosePAKFile()

        ' Five ship textures are loaded and paired one-to-one with the meshes Kapal01 to Kapal05.
        ' The pairing follows the digit, so "Ship03" goes on Kapal03.
        TV.OpenPAKFile("Level\Level3\picture.pak")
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

        ' The mesh names and texture names are the same strings, SHuman01 to SHuman05. The file
        ' names do not follow that order; for example, "MF09.tga" becomes "SHuman05".
        TV.OpenPAKFile("Global\SHuman\SHuman.PAK")
        Factory.LoadTexture("MF02.tga", "SHuman01")
        Factory.LoadTexture("MS01.tga", "SHuman02")
        Factory.LoadTexture("KF01.tga", "SHuman03")
        Factory.LoadTexture("WF01.tga", "SHuman04")
        Factory.LoadTexture("MF09.tga", "SHuman05")
        SHuman01.SetTexture(Glob.GetTex("SHuman01"))
        SHuman02.SetTexture(Glob.GetTex("SHuman02"))
        SHuman03.SetTexture(Glob.GetTex("SHuman03"))
        SHuman04.SetTexture(Glob.GetTex("SHuman04"))
        SHuman05.SetTexture(Glob.GetTex("SHuman05"))
        TV.ClosePAKFile()

        ' Twenty-four passenger textures are loaded, three variants for each of eight passenger
        ' types. The name is "Penumpang" followed by the type digit and then the variant digit, so
        ' "Penumpang63" is type 6, variant 3.
        TV.OpenPAKFile("Global\Penumpang\Penump.PAK")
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
        ' Index 1 and index 2 of every passenger array are set, so each of the eight arrays must
        ' already hold meshes at both indices. Only variant 1 of each type is attached here;
        ' variants 2 and 3 stay registered under their names.
        For I = 1 To 2
            Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
            ' The stored number is the two-digit suffix of the texture just applied, so
            ' "Penumpang" joined to the value gives back the name. For example,
            ' TexturePenumpang(2, 3) = 31 stands for "Penumpang31", the one set on Penumpang03(2).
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
        Next I
        TV.ClosePAKFile()

        ' Three sign textures are loaded and attached, and each mesh has the same name as its
        ' texture. The file names do not match, though, so "Start01.tga" is registered as
        ' "StartLine".
        TV.OpenPAKFile("Global\Others\Others.PAK")
        Factory.LoadTexture("Warning.tga", "Warning")
        Factory.LoadTexture("Finish01.tga", "Finish")
        Factory.LoadTexture("Start01.tga", "StartLine")
        Warning.SetTexture(Glob.GetTex("Warning"))
        Finish.SetTexture(Glob.GetTex("Finish"))
        StartLine.SetTexture(Glob.GetTex("StartLine"))
        TV.ClosePAKFile()

        ' This is called after the Others archive is closed, so none of this routine's archives is
        ' open while it runs.
        WalkingHumanTexture()

        TV.OpenPAKFile("Global\Car\CarBody.PAK")
        ' Every car body texture is loaded with TV_COLORKEY_NO, so none of its pixels are keyed
        ' out by colour. Each model has five names numbered 1 to 5. None of them is attached to a
        ' mesh here, so they can only be fetched later by name.
        Factory.LoadTexture("ban.jpg", "Ban", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBody.jpg", "Audi1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBBla.jpg", "Audi2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBGre.jpg", "Audi3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBRed.jpg", "Audi4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AuBYel.jpg", "Audi5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBody.jpg", "Ford1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBBla.jpg", "Ford2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBBlu.jpg", "Ford3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBGre.jpg", "Ford4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("RBRed.jpg", "Ford5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBYel.jpg", "Astra1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBGre.jpg", "Astra2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBPur.jpg", "Astra3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBRed.jpg", "Astra4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("AsBYel.jpg", "Astra5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BBody.jpg", "Beetle1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BeBGre.jpg", "Beetle2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BeBWhi.jpg", "Beetle3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BeBYel.jpg", "Beetle4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("BebGol.jpg", "Beetle5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBody.jpg", "Civic1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBBla.jpg", "Civic2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBLBlu.jpg", "Civic3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBRed.jpg", "Civic4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("CBWhi.jpg", "Civic5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBody.jpg", "Mercy1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBBla.jpg", "Mercy2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBBlu.jpg", "Mercy3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBGre.jpg", "Mercy4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MBRed.jpg", "Mercy5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBody.jpg", "Montero1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBBla.jpg", "Montero2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBBlu.jpg", "Montero3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBRed.jpg", "Montero4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("MoBYel.jpg", "Montero5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VoBody.jpg", "Volvo1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBBlu.jpg", "Volvo2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBGol.jpg", "Volvo3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBWhi.jpg", "Volvo4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VBYel.jpg", "Volvo5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBody.jpg", "Voyager1", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBBla.jpg", "Voyager2", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBBlu.jpg", "Voyager3", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBGre.jpg", "Voyager4", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("VyBYel.jpg", "Voyager5", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        TV.ClosePAKFile()

        ' These names contain spaces, such as "Baju Hero 02", and any GetTex lookup must repeat
        ' them exactly. Both textures are only loaded here, not attached.
        TV.OpenPAKFile("Level\Level3\Hero.PAK")
        Factory.LoadTexture("Baju02.jpg", "Baju Hero 02")
        Factory.LoadTexture("Baju03.jpg", "Baju Enemy")
        TV.ClosePAKFile()

        ' The three full-screen pictures also skip colour keying, like the car textures. They are
        ' registered as "Busted", "Winner" and "Losing" and are not attached to anything here.
        TV.OpenPAKFile("Level\Level3\Picture.PAK")
        Factory.LoadTexture("BustLv1.tga", "Busted", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("WinLv4.tga", "Winner", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("Losing.tga", "Losing", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        TV.ClosePAKFile()
    End Sub
End Module
