' Sets up the starting scene for levels 2, 3 and 4 by loading a hero model from the level's
' Hero.PAK archive, cloning it into a second hero and rival actors (Beca 2 to 10), and placing the
' Bajaj and Kereta actors at points in a per-level coordinate table. Each routine reads shared
' module state (Player, TV, Glob, the LevelNKoordinat tables) and writes shared arrays that pair
' every actor's position with its path row (Jalur...) and point index (Koordinat...Ke), so those
' two must stay consistent with the position set. The order of steps matters. The archive is
' opened before files are extracted, and Hero(1) is loaded before anything is duplicated from it.
' PosisiAwalMobil_LevelN runs before any Bajaj or Kereta is touched, because these routines never
' create those actors themselves.
Partial Module modGlobals

    '  DEKLARASI VARIABEL UNTUK LOOPING
    '  DEKLARASI VARIABEL UNTUK KECEPATAN MOBIL HERO
    '  DEKLARASI VARIABEL UNTUK LEVEL PERMAINAN
    '  DEKLARASI VARIABEL UNTUK JUMLAH PEMAIN

    Public Sub Globals_Level2_Position()

        '  POSISI PADA LEVEL 2
        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT HERO
        Hero(1) = New QualaLin.TVActor2Class
        ' Hero(2) gets a fresh actor in every case, but it is only replaced by a clone of Hero(1)
        ' below when Player = 2.
        Hero(2) = New QualaLin.TVActor2Class
        ' The archive stays open until ClosePAKFile, and every texture and the model are extracted
        ' in between; Load then reads the extracted HeJaw.X by file name.
        TV.OpenPAKFile("Level\Level2\Hero.PAK")
        '  LOADING GAMBAR WARNA
        '  SETTING POSISI AWAL ACTOR
        '  SETTING ANIMASI AWAL
        TV.ExtractFromPAK("billb02.jpg", "billb02.jpg", True)
        TV.ExtractFromPAK("Baju.jpg", "Baju.jpg", True)
        TV.ExtractFromPAK("Handuk.jpg", "Handuk.jpg", True)
        TV.ExtractFromPAK("Kulit.jpg", "Kulit.jpg", True)
        TV.ExtractFromPAK("Rambut.jpg", "Rambut.jpg", True)
        TV.ExtractFromPAK("Samping.jpg", "Samping.jpg", True)
        TV.ExtractFromPAK("Sepatu.jpg", "Sepatu.jpg", True)
        TV.ExtractFromPAK("HeJaw.X", "HeJaw.X", True)
        ' Every Hero(2) and Beca actor below is a Duplicate of this actor, so this load has to
        ' come first.
        Hero(1).Load("HeJaw.X", "Hero01", False, True)
        ' Hero(2) later starts 55 units further along x (-9946 against -10001), at the same y and
        ' z.
        Hero(1).SetPosition(-10001, 161, -12840)
        Hero(1).SetScale(0.065, 0.065, 0.065)
        Hero(1).SetAnimationByName("Static")
        Hero(1).PlayAnimation(100)
        ' HeroAnimasi records the name of the animation just set, so the stored name matches what
        ' the actor plays.
        HeroAnimasi(1) = "Static"

        ' Berat and Dayung are single shared values, not per hero, so the two-player branch only
        ' assigns the same values again.
        Berat = 0.1
        Dayung = 0

        TV.ClosePAKFile()

        If Player = 2 Then
            Hero(2) = Hero(1).Duplicate("Hero02")
            Hero(2).SetPosition(-9946, 161, -12840)
            Hero(2).SetScale(0.065, 0.065, 0.065)
            Hero(2).SetAnimationByName("Static")
            Hero(2).PlayAnimation(100)
            HeroAnimasi(2) = "Static"
            Berat = 0.1
            Dayung = 0
            ' Only texture group 1 is changed, which is what tells the clone apart from Hero(1).
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 1)
        End If
        ' Both speeds are set whatever the value of Player.
        HeroMaxSpeed(1) = 15
        HeroMaxSpeed(2) = 15

        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT ENEMY
        Beca(2) = New QualaLin.TVActor2Class
        ' The rivals start as clones of the already loaded and scaled hero; each one gets its own
        ' position further down.
        Beca(2) = Hero(1).Duplicate("Beca02")
        Beca(2).SetScale(0.065, 0.065, 0.065)
        Beca(2).SetAnimationByName("Static")
        BecaAnimasi(2) = "Static"
        KoordinatBecaKe(2) = 5
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 1)
        For I = 3 To 10
            Beca(I) = New QualaLin.TVActor2Class
            Beca(I) = Beca(2).Duplicate("Beca" & I)
            Beca(I).SetScale(0.065, 0.065, 0.065)
            BecaAnimasi(I) = "Static"
            KoordinatBecaKe(I) = 5
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 1)
        Next I
        ' The rivals alternate between lane 3 (x about -9946 to -9950) and lane 1 (x about -10000
        ' to -10005). Their z runs from -12760 to -12170 but is not ordered by index: Beca 5, 6
        ' and 7 sit at -12400, -12470 and -12545.
        Beca(2).SetPosition(-9946, 161, -12760)
        JalurBeca(2) = 3
        Beca(3).SetPosition(-10005, 161, -12690)
        JalurBeca(3) = 1
        Beca(4).SetPosition(-9950, 161, -12620)
        JalurBeca(4) = 3
        Beca(5).SetPosition(-10000, 161, -12400)
        JalurBeca(5) = 1
        Beca(6).SetPosition(-9950, 161, -12470)
        JalurBeca(6) = 3
        Beca(7).SetPosition(-10003, 161, -12545)
        JalurBeca(7) = 1
        Beca(8).SetPosition(-9950, 161, -12320)
        JalurBeca(8) = 3
        Beca(9).SetPosition(-10002, 161, -12240)
        JalurBeca(9) = 1
        Beca(10).SetPosition(-9950, 161, -12170)
        JalurBeca(10) = 3

        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT MOBIL
        PosisiAwalMobil_Level2()
        ' Bajaj(1) takes point 8 of row 1, and KoordinatBajajKe(1) stores that same index.
        Bajaj(1).SetPosition(Level2Koordinat(1, 8).x, 165, Level2Koordinat(1, 8).z)
        KoordinatBajajKe(1) = 8
        ' Point index I*7-3 gives 11 for I = 2 and 102 for I = 15, so row 1 is read up to point
        ' 102.
        For I = 2 To 15
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP BAJAJ AKAN BERJARAK 7 KOORDINAT
            Bajaj(I).SetPosition(Level2Koordinat(1, (I * 7) - 3).x, 165, Level2Koordinat(1, (I * 7) - 3).z)
            KoordinatBajajKe(I) = (I * 7) - 3
        Next I
        ' The count restarts on row 4 with spacing 30: I = 16 gives 27 and I = 30 gives 447.
        For I = 16 To 30
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP BAJAJ AKAN BERJARAK 30 KOORDINAT
            Bajaj(I).SetPosition(Level2Koordinat(4, ((I - 15) * 30) - 3).x, 165, Level2Koordinat(4, ((I - 15) * 30) - 3).z)
            KoordinatBajajKe(I) = ((I - 15) * 30) - 3
        Next I

        '  POSISI AWAL 1 KERETA DI LEVEL 2 = 11
        JalurKereta(1) = 2
        Kereta(1).SetPosition(Level2Koordinat(JalurKereta(1), 11).x, 166, Level2Koordinat(JalurKereta(1), 11).z)
        KoordinatKeretaKe(1) = 11
        Kereta(1).EnableSphereMapping(True, 1, 5)
        Kereta(1).EnableSphereMapping(True, 1, 7)
        Kereta(1).EnableSphereMapping(True, 1, 9)
        Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
        Kereta(1).Optimize()
        ' On row 2, index I*10-7 gives 13 for I = 2 and 143 for I = 15, which continues the
        ' 10-point spacing from Kereta(1) at 11 onward.
        For I = 2 To 15
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP KERETA AKAN BERJARAK 10 KOORDINAT
            JalurKereta(I) = 2
            Kereta(I).SetPosition(Level2Koordinat(JalurKereta(I), (I * 10) - 7).x, 166, Level2Koordinat(JalurKereta(I), (I * 10) - 7).z)
            KoordinatKeretaKe(I) = (I * 10) - 7
        Next I
        ' These trains move to row 5: I = 16 gives 23 and I = 30 gives 443.
        For I = 16 To 30
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP KERETA AKAN BERJARAK 30 KOORDINAT
            JalurKereta(I) = 5
            Kereta(I).SetPosition(Level2Koordinat(JalurKereta(I), ((I - 15) * 30) - 7).x, 166, Level2Koordinat(JalurKereta(I), ((I - 15) * 30) - 7).z)
            KoordinatKeretaKe(I) = ((I - 15) * 30) - 7
        Next I

    End Sub

    ''' <summary>
    ''' Follows the same sequence as level 2 with the Level3 archive and the HeChi.X model, around y
    ''' = -76. Bajaj and Kereta counts rise to 50 each, indexed against Level3Koordinat.
    ''' </summary>
    Public Sub Globals_Level3_Position()

        '  POSISI PADA LEVEL 3
        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT HERO
        Hero(1) = New QualaLin.TVActor2Class
        Hero(2) = New QualaLin.TVActor2Class
        TV.OpenPAKFile("Level\Level3\Hero.PAK")
        '  LOADING GAMBAR WARNA
        '  SETTING POSISI AWAL ACTOR
        '  SETTING ANIMASI AWAL
        TV.ExtractFromPAK("billb02.jpg", "billb02.jpg", True)
        TV.ExtractFromPAK("Baju.jpg", "Baju.jpg", True)
        TV.ExtractFromPAK("Handuk.jpg", "Handuk.jpg", True)
        TV.ExtractFromPAK("Kulit.jpg", "Kulit.jpg", True)
        TV.ExtractFromPAK("Rambut.jpg", "Rambut.jpg", True)
        TV.ExtractFromPAK("Samping.jpg", "Samping.jpg", True)
        TV.ExtractFromPAK("Sepatu.jpg", "Sepatu.jpg", True)
        TV.ExtractFromPAK("HeChi.X", "HeChi.X", True)
        Hero(1).Load("HeChi.X", "Hero01", False, True)
        Hero(1).SetPosition(-11530, -76, -22438)
        Hero(1).SetScale(0.065, 0.065, 0.065)
        Hero(1).SetAnimationByName("Static")
        Hero(1).PlayAnimation(100)
        HeroAnimasi(1) = "Static"
        Berat = 0.1
        Dayung = 0


        TV.ClosePAKFile()

        If Player = 2 Then
            Hero(2) = Hero(1).Duplicate("Hero02")
            Hero(2).SetPosition(-11580, -76, -22438)
            Hero(2).SetScale(0.065, 0.065, 0.065)
            Hero(2).SetAnimationByName("Static")
            Hero(2).PlayAnimation(100)
            HeroAnimasi(2) = "Static"
            Berat = 0.1
            Dayung = 0
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 1)
        End If
        HeroMaxSpeed(1) = 15
        HeroMaxSpeed(2) = 15

        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT ENEMY
        Beca(2) = New QualaLin.TVActor2Class
        Beca(2) = Hero(1).Duplicate("Beca02")
        Beca(2).SetScale(0.065, 0.065, 0.065)
        Beca(2).SetAnimationByName("Static")
        BecaAnimasi(2) = "Static"
        ' On this level every rival starts with point index 28.
        KoordinatBecaKe(2) = 28
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 1)
        For I = 3 To 10
            Beca(I) = New QualaLin.TVActor2Class
            Beca(I) = Beca(2).Duplicate("Beca" & I)
            Beca(I).SetScale(0.065, 0.065, 0.065)
            BecaAnimasi(I) = "Static"
            KoordinatBecaKe(I) = 28
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 1)
        Next I
        ' The rivals alternate between lane 1 (x about -11580 to -11587) and lane 3 (x about
        ' -11534 to -11537), with z rising by roughly 71 to 79 per rival.
        Beca(2).SetPosition(-11580, -76, -22367)
        JalurBeca(2) = 1
        Beca(3).SetPosition(-11534, -76, -22293)
        JalurBeca(3) = 3
        Beca(4).SetPosition(-11587, -76, -22220)
        JalurBeca(4) = 1
        Beca(5).SetPosition(-11536, -76, -22148)
        JalurBeca(5) = 3
        Beca(6).SetPosition(-11587, -76, -22077)
        JalurBeca(6) = 1
        Beca(7).SetPosition(-11537, -76, -21998)
        JalurBeca(7) = 3
        Beca(8).SetPosition(-11585, -76, -21923)
        JalurBeca(8) = 1
        Beca(9).SetPosition(-11534, -76, -21846)
        JalurBeca(9) = 3
        Beca(10).SetPosition(-11580, -76, -21775)
        JalurBeca(10) = 1

        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT MOBIL
        PosisiAwalMobil_Level3()
        ' These Bajaj sit at y = -73, and the trains below use the same height.
        Bajaj(1).SetPosition(Level3Koordinat(1, 8).x, -73, Level3Koordinat(1, 8).z)
        KoordinatBajajKe(1) = 8
        ' I = 2 gives point 11 and I = 25 gives point 172 on row 1.
        For I = 2 To 25
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP BAJAJ AKAN BERJARAK 7 KOORDINAT
            Bajaj(I).SetPosition(Level3Koordinat(1, (I * 7) - 3).x, -73, Level3Koordinat(1, (I * 7) - 3).z)
            KoordinatBajajKe(I) = (I * 7) - 3
        Next I
        ' On row 4, I = 26 gives 27 and I = 50 gives 747.
        For I = 26 To 50
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP BAJAJ AKAN BERJARAK 30 KOORDINAT
            Bajaj(I).SetPosition(Level3Koordinat(4, ((I - 25) * 30) - 3).x, -73, Level3Koordinat(4, ((I - 25) * 30) - 3).z)
            KoordinatBajajKe(I) = ((I - 25) * 30) - 3
        Next I

        '  POSISI AWAL 1 KERETA DI LEVEL 3 = 11
        JalurKereta(1) = 2
        Kereta(1).SetPosition(Level3Koordinat(JalurKereta(1), 11).x, -73, Level3Koordinat(JalurKereta(1), 11).z)
        KoordinatKeretaKe(1) = 11
        Kereta(1).EnableSphereMapping(True, 1, 5)
        Kereta(1).EnableSphereMapping(True, 1, 7)
        Kereta(1).EnableSphereMapping(True, 1, 9)
        Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
        Kereta(1).Optimize()
        ' I = 2 gives 13 and I = 25 gives 243 on row 2.
        For I = 2 To 25
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP KERETA AKAN BERJARAK 10 KOORDINAT
            JalurKereta(I) = 2
            Kereta(I).SetPosition(Level3Koordinat(JalurKereta(I), (I * 10) - 7).x, -73, Level3Koordinat(JalurKereta(I), (I * 10) - 7).z)
            KoordinatKeretaKe(I) = (I * 10) - 7
        Next I
        ' On row 5, I = 26 gives 23 and I = 50 gives 743.
        For I = 26 To 50
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP KERETA AKAN BERJARAK 30 KOORDINAT
            JalurKereta(I) = 5
            Kereta(I).SetPosition(Level3Koordinat(JalurKereta(I), ((I - 25) * 30) - 7).x, -73, Level3Koordinat(JalurKereta(I), ((I - 25) * 30) - 7).z)
            KoordinatKeretaKe(I) = ((I - 25) * 30) - 7
        Next I

        TV.ClosePAKFile()

    End Sub

    ''' <summary>
    ''' Builds a motorbike hero from HBike01.X and places every rival relative to Hero(1)'s z rather
    ''' than at fixed coordinates. The Bajaj and Kereta are placed on Level1Koordinat, not on a
    ''' level 4 table.
    ''' </summary>
    Public Sub Globals_Level4_Position()

        '  POSISI PADA LEVEL 4
        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT HERO

        Hero(1) = New QualaLin.TVActor2Class
        Hero(2) = New QualaLin.TVActor2Class
        TV.OpenPAKFile("Level\Level4\Hero.PAK")

        '  LOADING GAMBAR WARNA
        '  SETTING POSISI AWAL ACTOR
        '  SETTING ANIMASI AWAL

        TV.ExtractFromPAK("aubyel.jpg", "aubyel.jpg", True)
        TV.ExtractFromPAK("ban.jpg", "ban.jpg", True)
        TV.ExtractFromPAK("ebaju.jpg", "ebaju.jpg", True)
        TV.ExtractFromPAK("ev.jpg", "ev.jpg", True)
        TV.ExtractFromPAK("hbaju.jpg", "hbaju.jpg", True)
        TV.ExtractFromPAK("hbaju02.jpg", "hbaju02.jpg", True)
        TV.ExtractFromPAK("hv01.jpg", "hv01.jpg", True)
        TV.ExtractFromPAK("hv02.jpg", "hv02.jpg", True)
        TV.ExtractFromPAK("kulit.jpg", "kulit.jpg", True)
        TV.ExtractFromPAK("lbel.jpg", "lbel.jpg", True)
        TV.ExtractFromPAK("ldepan.jpg", "ldepan.jpg", True)
        TV.ExtractFromPAK("sepatu.jpg", "sepatu.jpg", True)
        TV.ExtractFromPAK("tangki.jpg", "tangki.jpg", True)
        TV.ExtractFromPAK("HBike01.X", "HBike01.X", True)

        Hero(1).Load("HBike01.X", "Hero01", False, True)
        Hero(1).SetPosition(-1840, -2, -948)
        Hero(1).SetScale(0.065, 0.065, 0.065)
        ' Texture group 12 is set before any cloning, so Hero(2) and the rivals start with it
        ' until they are given their own texture below.
        Hero(1).SetTexture(Glob.GetTex("Baju Hero 01"), 12)
        Hero(1).SetAnimationByName("Static")
        Hero(1).PlayAnimation(100)
        HeroAnimasi(1) = "Static"

        Berat = 0.1
        Dayung = 0

        TV.ClosePAKFile()

        If Player = 2 Then
            Hero(2) = Hero(1).Duplicate("Hero02")
            Hero(2).SetPosition(-1805, -2, -948)
            Hero(2).SetScale(0.065, 0.065, 0.065)
            Hero(2).SetAnimationByName("Static")
            Hero(2).PlayAnimation(100)
            HeroAnimasi(2) = "Static"
            Berat = 0.1
            Dayung = 0
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 12)
            ' The second hero also gets its own texture on group 6, besides group 12.
            Hero(2).SetTexture(Glob.GetTex("Hero Vespa 02"), 6)

        End If

        '  Mengambil posisi Hero(1) dan Hero(2)
        For I = 1 To 2
            PosisiHero(I) = Hero(I).GetPosition
        Next

        HeroMaxSpeed(1) = 15
        HeroMaxSpeed(2) = 15

        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT ENEMY
        Beca(2) = New QualaLin.TVActor2Class
        Beca(2) = Hero(1).Duplicate("Beca02")
        Beca(2).SetScale(0.065, 0.065, 0.065)
        Beca(2).SetAnimationByName("Static")
        BecaAnimasi(2) = "Static"
        KoordinatBecaKe(2) = 0
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 12)
        Beca(2).SetTexture(Glob.GetTex("Enemy Vespa"), 6)
        ' Beca(2) starts 86 units ahead of Hero(1) on z (-948 + 86 = -862) at x = -1805, the same
        ' x as Hero(2).
        Beca(2).SetPosition(-1805, -2, PosisiHero(1).z + 86)
        JalurBeca(2) = 2


        For I = 3 To 10
            Beca(I) = New QualaLin.TVActor2Class
            ' Here the clones come from Hero(1), not Beca(2), so both rival textures are applied
            ' to each one.
            Beca(I) = Hero(1).Duplicate("Beca" & I)
            Beca(I).SetScale(0.065, 0.065, 0.065)
            BecaAnimasi(I) = "Static"
            KoordinatBecaKe(I) = 0
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 12)
            Beca(I).SetTexture(Glob.GetTex("Enemy Vespa"), 6)
        Next I

        For I = 3 To 10
            If I Mod 2 = 0 Then
                Beca(I).SetPosition(-1805, -2, Beca(I - 1).GetPosition.z + 86)
                JalurBeca(I) = 2
            Else
                Beca(I).SetPosition(-1840, -2, Beca(I - 1).GetPosition.z + 86)
                JalurBeca(I) = 1
            End If
        Next I

        '  PEMBUATAN OBJECT DAN POSISI AWAL OBJECT MOBIL
        PosisiAwalMobil_Level4()
        ' Bajaj(1) is optimised before it is positioned, while the later Bajaj are optimised
        ' after.
        Bajaj(1).Optimize()
        ' Bajaj(1) takes point 23 of row 1 at y = 10.
        Bajaj(1).SetPosition(Level1Koordinat(1, 23).x, 10, Level1Koordinat(1, 23).z)
        KoordinatBajajKe(1) = 23
        ' Index I*25-2 gives 48 for I = 2 and 248 for I = 10, which is 25 points after Bajaj(1)'s
        ' 23.
        For I = 2 To 10
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP BAJAJ AKAN BERJARAK 25 KOORDINAT
            Bajaj(I).SetPosition(Level1Koordinat(1, (I * 25) - 2).x, 10, Level1Koordinat(1, (I * 25) - 2).z)
            KoordinatBajajKe(I) = (I * 25) - 2
            Bajaj(I).Optimize()
        Next I
        ' On row 4, I = 11 gives 23 and I = 20 gives 248.
        For I = 11 To 20
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP BAJAJ AKAN BERJARAK 25 KOORDINAT
            Bajaj(I).SetPosition(Level1Koordinat(4, ((I - 10) * 25) - 2).x, 10, Level1Koordinat(4, ((I - 10) * 25) - 2).z)
            KoordinatBajajKe(I) = ((I - 10) * 25) - 2
            Bajaj(I).Optimize()
        Next I

        '  POSISI AWAL 1 KERETA DI LEVEL 4 = 18
        JalurKereta(1) = 2
        Kereta(1).SetPosition(Level1Koordinat(JalurKereta(1), 18).x, 9, Level1Koordinat(JalurKereta(1), 18).z)
        KoordinatKeretaKe(1) = 18
        Kereta(1).Optimize()
        ' I = 2 gives 43 and I = 10 gives 243 on row 2.
        For I = 2 To 10
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP KERETA AKAN BERJARAK 25 KOORDINAT
            JalurKereta(I) = 2
            Kereta(I).SetPosition(Level1Koordinat(JalurKereta(I), (I * 25) - 7).x, 9, Level1Koordinat(JalurKereta(I), (I * 25) - 7).z)
            KoordinatKeretaKe(I) = (I * 25) - 7
            Kereta(I).Optimize()
        Next I
        ' On row 5, I = 11 gives 18 and I = 20 gives 243.
        For I = 11 To 20
            '  SETELAH KOORDINAT AWAL, MAKA SETIAP KERETA AKAN BERJARAK 25 KOORDINAT
            JalurKereta(I) = 5
            Kereta(I).SetPosition(Level1Koordinat(JalurKereta(I), ((I - 10) * 25) - 7).x, 9, Level1Koordinat(JalurKereta(I), ((I - 10) * 25) - 7).z)
            KoordinatKeretaKe(I) = ((I - 10) * 25) - 7
            Kereta(I).Optimize()
        Next I

    End Sub


End Module
