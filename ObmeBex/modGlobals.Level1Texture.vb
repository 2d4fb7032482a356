' Loads the level 1 textures from packed archives and binds most of them to the scene's meshes and
' other objects. Each group follows the same order: OpenPAKFile, then LoadTexture calls that
' register each image file under a string key, then SetTexture calls that fetch those keys through
' Glob.GetTex, then ClosePAKFile. A binding has to come after the load that registers its key,
' because the lookup works only by that key. The passenger block also fills TexturePenumpang with
' numeric codes that mirror the texture keys. The Hero and Picture images are loaded under keys
' and are not bound to anything in this method.
Imports QualaLin

Partial Module modGlobals

    '[Global]

    '[Level 1]

    Public Sub Globals_Level1_Texture()

        '[Atmoshere Level 1]
        TV.OpenPAKFile("Global\Atmosphere\Atmos.PAK")
        ' The six sky-side images go through Scene.LoadTexture, which takes the key as its last
        ' argument. The Factory.LoadTexture calls below take the key as their second argument.
        Scene.LoadTexture("back1.jpg", -1, -1, "Back")
        Scene.LoadTexture("down1.jpg", -1, -1, "Down")
        Scene.LoadTexture("front1.jpg", -1, -1, "Front")
        Scene.LoadTexture("left1.jpg", -1, -1, "Left")
        Scene.LoadTexture("right1.jpg", -1, -1, "Right")
        Scene.LoadTexture("up1.jpg", -1, -1, "Up")
        TV.ClosePAKFile()

        '[Static Object]
        TV.OpenPAKFile("Global\Tree\Tree.PAK")
        ' Each key string given here must match a later Glob.GetTex call character for character.
        ' A mismatch would hand the lookup a name that was never registered.
        Factory.LoadTexture("tree01.tga", "Pohon", -1, -1, -1, True, True)
        ' Of the tree images, only tree02 passes a colour-key constant (black) in the fifth
        ' argument. The other two pass -1 there.
        Factory.LoadTexture("tree02.tga", "Pohon02", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_BLACK, True, True)
        Factory.LoadTexture("tree03.tga", "Pohon03", -1, -1, -1, True, True)
        ' These bindings run only after all three tree loads above, so every key already exists
        ' when it is looked up.
        Pohon.SetTexture(Glob.GetTex("Pohon"))
        Pohon2.SetTexture(Glob.GetTex("Pohon02"))
        Pohon3.SetTexture(Glob.GetTex("Pohon03"))
        TV.ClosePAKFile()

        ' The five SHuman textures are loaded and bound one-to-one. For example, key "SHuman03"
        ' comes from KF01.tga and goes onto SHuman03.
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

        ' Each of the eight passenger groups registers three variants under keys "Penumpang" plus
        ' the group digit plus the variant digit. For example, F3S2.tga becomes "Penumpang32".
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

        ' Indices 1 and 2 of each of the eight passenger arrays get the variant-1 texture of their
        ' group. TexturePenumpang(I, n) stores the matching code 10*n+1, so it always names the
        ' key that was bound. For example, Penumpang05(2) gets "Penumpang51" and
        ' TexturePenumpang(2, 5) = 51. Only the variant-1 keys are bound in this loop.
        For I = 1 To 2 Step 1
            Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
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
        ' The archive is closed only after the loop, because every passenger load has to finish
        ' while it is open.
        TV.ClosePAKFile()

        TV.OpenPAKFile("Global\Others\Others.PAK")
        ' The Warning, Finish and StartLine objects each receive the texture stored under their
        ' own key.
        Factory.LoadTexture("Warning.tga", "Warning", -1, -1, -1, True, True)
        Factory.LoadTexture("Finish01.tga", "Finish", -1, -1, -1, True, True)
        Factory.LoadTexture("Start01.tga", "StartLine", -1, -1, -1, True, True)
        Warning.SetTexture(Glob.GetTex("Warning"))
        Finish.SetTexture(Glob.GetTex("Finish"))
        StartLine.SetTexture(Glob.GetTex("StartLine"))

        TV.ClosePAKFile()

        ' WalkingHumanTexture runs between ClosePAKFile and the next OpenPAKFile. At that point no
        ' archive opened by this method is open.
        WalkingHumanTexture()

        TV.OpenPAKFile("Global\Car\CarBody.PAK")
        ' Every car texture passes 0 as the fifth argument, where most other groups pass -1. Apart
        ' from the tyre key "Ban", each car model gets five keys numbered 1 to 5. None of them are
        ' bound here.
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

        ' The hero and enemy shirt keys contain spaces ("Baju Hero 02", "Baju Enemy"). Any lookup
        ' of these keys must repeat the spaces exactly.
        TV.OpenPAKFile("Level\Level1\Hero.PAK")
        Factory.LoadTexture("Baju02.jpg", "Baju Hero 02", -1, -1, -1, True, True)
        Factory.LoadTexture("Baju03.jpg", "Baju Enemy", -1, -1, -1, True, True)
        TV.ClosePAKFile()

        ' The three result pictures are registered as "Busted", "Winner" and "Losing" with 0 in
        ' the fifth argument, like the car textures. This is the last archive the method opens and
        ' closes.
        TV.OpenPAKFile("Level\Level1\Picture.PAK")
        Factory.LoadTexture("BustLv1.tga", "Busted", -1, -1, 0, True, True)
        Factory.LoadTexture("WinLv1.tga", "Winner", -1, -1, 0, True, True)
        Factory.LoadTexture("Losing.tga", "Losing", -1, -1, 0, True, True)
        TV.ClosePAKFile()

    End Sub

End Module
