' Loads the textures for level four from a series of PAK archives and binds some of them to meshes
' that already exist. Each block opens one archive, loads files from it by their in-archive names
' under a string key, binds meshes by looking that key up through Glob.GetTex, and closes the
' archive before the next one opens. Loading has to come before binding, because GetTex finds a
' texture only by the key passed to LoadTexture. The sky, car, hero and picture textures are only
' registered by key here. TexturePenumpang records which variant each passenger mesh shows.
Imports QualaLin

Partial Module modGlobals

    '***********************************************************
    Public Sub Globals_Level4_Texture()
        '*****************************Load Atmosphere*****************************
        'Open General PAK file
        TV.OpenPAKFile("Global\Atmosphere\Atmos.PAK")
        'Generated Skybox texture from Atmosphere
        Scene.LoadTexture("back1.jpg", , , "Back")
        ' The sky faces go through Scene rather than Factory, with the key as the fourth argument,
        ' so they are registered under the six keys Back, Down, Front, Left, Right and Up.
        Scene.LoadTexture("down1.jpg", , , "Down")
        Scene.LoadTexture("front1.jpg", , , "Front")
        Scene.LoadTexture("left1.jpg", , , "Left")
        Scene.LoadTexture("right1.jpg", , , "Right")
        ' All six loads run while Atmos.PAK is open, which is what lets plain file names such as
        ' up1.jpg resolve inside the archive.
        Scene.LoadTexture("up1.jpg", , , "Up")

        'Close PAK File
        TV.ClosePAKFile()

        '*****************************Load Level Global Texture***************************
        TV.OpenPAKFile("Global\Tree\Tree.PAK")
        ' tree
        Factory.LoadTexture("tree01.tga", "Pohon", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        ' tree02 uses a black colour key while tree01 and tree03 use white, so the colour keyed
        ' out differs per image; giving one the wrong constant would leave its background visible.
        Factory.LoadTexture("tree02.tga", "Pohon02", , , CONST_TV_COLORKEY.TV_COLORKEY_BLACK)
        Factory.LoadTexture("tree03.tga", "Pohon03", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        ' add tree
        Pohon.SetTexture(Glob.GetTex("Pohon"))
        ' Pohon2 is bound to the key "Pohon02", not "Pohon2"; mesh variable names and texture keys
        ' are spelled differently, so each lookup must repeat the key exactly as given to
        ' LoadTexture.
        Pohon2.SetTexture(Glob.GetTex("Pohon02"))
        Pohon3.SetTexture(Glob.GetTex("Pohon03"))
        ' Closing here, after SetTexture, keeps the archive open only while its files are read;
        ' the next block opens its own archive.
        TV.ClosePAKFile()

        '**************************** Load SuperHuma *****************************
        'open pak file
        TV.OpenPAKFile("Global\SHuman\SHuman.PAK")
        ' These five loads map file names to the keys SHuman01 to SHuman05 one to one, and the
        ' same numbers select the mesh bound below.
        Factory.LoadTexture("MF02.tga", "SHuman01", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("MS01.tga", "SHuman02", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("KF01.tga", "SHuman03", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("WF01.tga", "SHuman04", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("MF09.tga", "SHuman05", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        'add texture
        SHuman01.SetTexture(Glob.GetTex("SHuman01"))
        ' Each SHuman mesh takes the texture with its matching key, so adding another figure needs
        ' both a load here and a mesh variable.
        SHuman02.SetTexture(Glob.GetTex("SHuman02"))
        SHuman03.SetTexture(Glob.GetTex("SHuman03"))
        SHuman04.SetTexture(Glob.GetTex("SHuman04"))
        SHuman05.SetTexture(Glob.GetTex("SHuman05"))
        'close pak file
        TV.ClosePAKFile()
        '******************************Load Penumpang*****************************
        'open pakfile penumpang
        TV.OpenPAKFile("Global\Penumpang\Penump.PAK")
        '----------------------------- Laki2 1 ----------------------------------
        Factory.LoadTexture("M2S1.tga", "Penumpang11", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        ' Each passenger group loads three variants keyed as Penumpang plus a group digit plus a
        ' variant digit, so group 1 gives Penumpang11, Penumpang12 and Penumpang13.
        Factory.LoadTexture("M2S2.tga", "Penumpang12", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("M2S3.tga", "Penumpang13", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Laki2 2 ----------------------------------
        Factory.LoadTexture("MS1.tga", "Penumpang21", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        ' Group 2 follows the same key scheme, Penumpang21 to Penumpang23, whatever prefix the
        ' file names use.
        Factory.LoadTexture("MS2.tga", "Penumpang22", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("MS3.tga", "Penumpang23", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Wanita 3 ----------------------------------
        Factory.LoadTexture("F3S1.tga", "Penumpang31", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F3S2.tga", "Penumpang32", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F3S3.tga", "Penumpang33", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Wanita 4 ----------------------------------
        Factory.LoadTexture("M4S1.tga", "Penumpang41", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("M4S2.tga", "Penumpang42", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("M4S3.tga", "Penumpang43", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Wanita 5 ----------------------------------
        Factory.LoadTexture("K5S1.tga", "Penumpang51", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("K5S2.tga", "Penumpang52", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("K5S3.tga", "Penumpang53", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Wanita 6 ----------------------------------
        Factory.LoadTexture("F6S1.tga", "Penumpang61", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F6S2.tga", "Penumpang62", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F6S3.tga", "Penumpang63", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Wanita 7 ----------------------------------
        Factory.LoadTexture("F7S1.tga", "Penumpang71", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F7S2.tga", "Penumpang72", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F7S3.tga", "Penumpang73", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '----------------------------- Wanita 8 ----------------------------------
        Factory.LoadTexture("F8S1.tga", "Penumpang81", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("F8S2.tga", "Penumpang82", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        ' Only variant 1 of each group is bound below; variants 2 and 3 stay registered under
        ' their keys for lookup elsewhere.
        Factory.LoadTexture("F8S3.tga", "Penumpang83", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        '--------------------------------------------------------------------------
        ' add mesh texture
        For I = 1 To 2 Step 1
            ' The loop covers indices 1 and 2 of each of the eight passenger mesh arrays, giving
            ' both copies the first variant of their group.
            Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
            ' TexturePenumpang(I, group) stores the numeric part of the key now on that mesh, the
            ' group times ten plus the variant, so "Penumpang" joined with 11 rebuilds
            ' "Penumpang11"; for example TexturePenumpang(2, 3) = 31 records that Penumpang03(2)
            ' shows "Penumpang31".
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
            ' The codes 11 through 81 keep this pattern, so for each group the second array index
            ' equals the tens digit of its stored code.
            TexturePenumpang(I, 8) = 81
        Next I
        'close pak file
        TV.ClosePAKFile()

        '****************************** Load Other Global Texture***************************
        TV.OpenPAKFile("Global\Others\Others.PAK")
        'Load Warning Mesh
        Factory.LoadTexture("Warning.tga", "Warning", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        ' The keys Warning, Finish and StartLine match the names of the meshes they are bound to
        ' just below.
        Factory.LoadTexture("Finish01.tga", "Finish", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)
        Factory.LoadTexture("Start01.tga", "StartLine", , , CONST_TV_COLORKEY.TV_COLORKEY_WHITE)

        ' Binding relies on the three loads above having registered these exact keys, since GetTex
        ' looks them up by string.
        Warning.SetTexture(Glob.GetTex("Warning"))
        Finish.SetTexture(Glob.GetTex("Finish"))
        StartLine.SetTexture(Glob.GetTex("StartLine"))
        'Close PAK file
        TV.ClosePAKFile()
        ' WalkingHumanTexture runs after this archive is closed and before the car archive is
        ' opened, so no archive opened by this routine is open while it runs.
        WalkingHumanTexture()
        '***********************************************************
        TV.OpenPAKFile("Global\Car\CarBody.PAK")

        ' Car textures use TV_COLORKEY_NO, so no colour is keyed out, unlike the tree, figure and
        ' passenger textures above.
        Factory.LoadTexture("ban.jpg", "Ban", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)

        ' Each car model gets five body textures keyed by the model name plus 1 to 5, for example
        ' Audi1 to Audi5; none is bound to a mesh here, so they are left for lookup by these keys.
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

        ' Closing here, before the hero archive in the level folder opens, keeps the two archive
        ' opens from overlapping.
        TV.ClosePAKFile()

        '***********************************************************
        TV.OpenPAKFile("Level\Level4\Hero.PAK")
        ' The hero textures come from Level\Level4 rather than Global, and their keys contain
        ' spaces, so a lookup must repeat the spacing exactly, as in "Baju Hero 01".
        Factory.LoadTexture("HBaju.jpg", "Baju Hero 01", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("HBaju02.jpg", "Baju Hero 02", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)

        Factory.LoadTexture("EBaju.jpg", "Baju Enemy", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)

        ' The two hero Vespa keys and the single enemy key follow the same hero and enemy split as
        ' the clothing textures above.
        Factory.LoadTexture("HV01.jpg", "Hero Vespa 01", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("HV02.jpg", "Hero Vespa 02", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("EV.jpg", "Enemy Vespa", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)

        TV.ClosePAKFile()

        '**************************************************************************
        TV.OpenPAKFile("Level\Level4\Picture.PAK")
        ' These three pictures are registered as Busted, Winner and Losing; of the file names,
        ' only BustLv4 and WinLv4 carry the level number.
        Factory.LoadTexture("BustLv4.tga", "Busted", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("WinLv4.tga", "Winner", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        Factory.LoadTexture("Losing.tga", "Losing", , , CONST_TV_COLORKEY.TV_COLORKEY_NO)
        ' This is the last archive the routine opens, so it ends with none of its PAK files left
        ' open.
        TV.ClosePAKFile()
    End Sub

End Module
