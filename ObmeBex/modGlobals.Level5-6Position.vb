' Sets up the starting scene for levels 5 and 6. Each routine extracts the hero assets from that
' level's PAK archive and loads the hero model. It places Hero(1), and Hero(2) only for two
' players, then clones the hero into Beca actors 2 to 10 with fixed positions and lanes. Last, it
' puts the Bajaj and Kereta entries on waypoints of a route table. Order matters: the mesh is
' extracted before Load, Hero(1) is loaded before anything is duplicated from it, and
' PosisiAwalMobil_LevelN runs before any Bajaj or Kereta is positioned.
Imports QualaLin

Partial Module modGlobals
    ''' <summary>
    ''' Level 5 setup; it works with Level2Koordinat, places actors at a height around 156 to 166,
    ''' and gives the heroes a top speed of 20.
    ''' </summary>
    Public Sub Globals_Level5_Position()
        Hero(1) = New TVActor2

        Hero(2) = New TVActor2
        '---------------------------------------- HERO 1 -----------------------------------------------------
        TV.OpenPAKFile("Level\Level5\Hero.PAK")

        TV.ExtractFromPAK("ban.jpg", "ban.jpg")
        TV.ExtractFromPAK("body.jpg", "body.jpg")
        TV.ExtractFromPAK("ebaju.jpg", "ebaju.jpg")
        TV.ExtractFromPAK("hbaju.jpg", "hbaju.jpg")
        TV.ExtractFromPAK("hbaju02.jpg", "hbaju02.jpg")
        TV.ExtractFromPAK("kulit.jpg", "kulit.jpg")
        TV.ExtractFromPAK("lbel.jpg", "lbel.jpg")
        TV.ExtractFromPAK("ldepan.jpg", "ldepan.jpg")
        TV.ExtractFromPAK("sepatu.jpg", "sepatu.jpg")
        TV.ExtractFromPAK("tangki.jpg", "tangki.jpg")
        TV.ExtractFromPAK("body02.jpg", "body02.jpg")
        TV.ExtractFromPAK("body03.jpg", "body03.jpg")
        ' The mesh is extracted before the next line because Load reads it by this same file name.
        TV.ExtractFromPAK("HBike02.X", "HBike02.X")
        Hero(1).Load("HBike02.X", "Hero01")
        ' This is the starting point for Hero(1); Hero(2) is placed 55 units away along x at the
        ' same height and depth.
        Hero(1).SetPosition(-10001, 156, -12840)
        ' In level 5 only Hero(1) gets this texture, on group 1; the level 6 routine gives Hero(1)
        ' none.
        Hero(1).SetTexture(Glob.GetTex("Baju Hero 01"), 1)
        Hero(1).SetScale(0.065, 0.065, 0.065)
        Hero(1).SetAnimationByName("Static")
        Hero(1).PlayAnimation(100)
        ' HeroAnimasi keeps the current animation name as a string beside the actor, so it must
        ' match the SetAnimationByName call above.
        HeroAnimasi(1) = "Static"
        ' Berat and Dayung are set again in the Hero 2 block with the same values, so their result
        ' is the same for one or two players.
        Berat = 0.1
        Dayung = 0
        TV.ClosePAKFile()
        '---------------------------------------- HERO 1 -----------------------------------------------------

        If Player = 2 Then
            '---------------------------------------- HERO 2 -----------------------------------------------------
            Hero(2) = Hero(1).Duplicate("Hero02")
            ' Hero(2) becomes a copy of Hero(1) only when Player is 2; otherwise it stays the
            ' unloaded actor created at the top of the routine.
            Hero(2).SetPosition(-9946, 156, -12840)
            Hero(2).SetScale(0.065, 0.065, 0.065)
            Hero(2).SetAnimationByName("Static")
            Hero(2).PlayAnimation(100)
            HeroAnimasi(2) = "Static"
            Berat = 0.1
            Dayung = 0
            ' Groups 2 and 8 are overridden so the copy does not keep Hero(1)'s look on those
            ' groups.
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 2)
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 8)
            '---------------------------------------- HERO 2 -----------------------------------------------------
        End If

        ' Both speed slots are set whatever the value of Player.
        HeroMaxSpeed(1) = 20
        HeroMaxSpeed(2) = 20
        '---------------------------------------- Beca 2 -----------------------------------------------------       
        Beca(2) = New TVActor2
        ' Beca(2) is duplicated from the loaded Hero(1), which is why the hero block must come
        ' first.
        Beca(2) = Hero(1).Duplicate("Beca02")
        Beca(2).SetScale(0.065, 0.065, 0.065)
        Beca(2).SetAnimationByName("Static")
        BecaAnimasi(2) = "Static"
        ' Every Beca in level 5 starts counting waypoints from index 5.
        KoordinatBecaKe(2) = 5
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 2)
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 8)
        ''---------------------------------------- Beca 2 -----------------------------------------------------

        '---------------------------------------- Beca 3-10 -----------------------------------------------------
        For I = 3 To 10
            Beca(I) = New TVActor2
            ' Each copy comes from Beca(2) and is named "Beca3" to "Beca10"; all positions are set
            ' after the loop.
            Beca(I) = Beca(2).Duplicate("Beca" & I)
            Beca(I).SetScale(0.065, 0.065, 0.065)
            BecaAnimasi(I) = "Static"
            KoordinatBecaKe(I) = 5
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 2)
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 8)
        Next
        '---------------------------------------- Beca 3-10 -----------------------------------------------------

        '-------------------------------------- Beca 2-10 ----------------------------------------
        Beca(2).SetPosition(-9946, 156, -12760)
        ' Lanes alternate between 3 and 1, with x near -9950 for lane 3 and near -10000 for lane
        ' 1. Depth does not follow index order: Beca(5) at -12400 is ahead of Beca(6) at -12470.
        JalurBeca(2) = 3

        Beca(3).SetPosition(-10005, 156, -12690)
        JalurBeca(3) = 1

        Beca(4).SetPosition(-9950, 156, -12620)
        JalurBeca(4) = 3

        Beca(5).SetPosition(-10000, 156, -12400)
        JalurBeca(5) = 1

        Beca(6).SetPosition(-9950, 156, -12470)
        JalurBeca(6) = 3

        Beca(7).SetPosition(-10003, 156, -12545)
        JalurBeca(7) = 1

        Beca(8).SetPosition(-9950, 156, -12320)
        JalurBeca(8) = 3

        Beca(9).SetPosition(-10002, 156, -12240)
        JalurBeca(9) = 1

        Beca(10).SetPosition(-9950, 156, -12170)
        JalurBeca(10) = 3
        '-------------------------------------- Beca 2-10 ----------------------------------------


        '------------------------------------ Bajaj Jalur_1 (Lurus) --------------------------------------------
        PosisiAwalMobil_Level5()
        ' The Bajaj and Kereta entries are positioned here but not created in this routine, so the
        ' call just above must run first. Bajaj(1) goes on waypoint 8 of route 1 at height 165,
        ' and KoordinatBajajKe records that index.
        Bajaj(1).SetPosition(Level2Koordinat(1, 8).x, 165, Level2Koordinat(1, 8).z)
        KoordinatBajajKe(1) = 8

        For I = 2 To 15
            ' The waypoint is I*7-3, so I=2 gives 11 and I=15 gives 102, spacing the entries 7
            ' waypoints apart.
            Bajaj(I).SetPosition(Level2Koordinat(1, (I * 7 - 3)).x, 165, Level2Koordinat(1, (I * 7 - 3)).z)
            KoordinatBajajKe(I) = (I * 7 - 3)
        Next

        For I = 16 To 30
            ' These entries use route 4 at (I-15)*30-3, so I=16 gives 27 and I=30 gives 447, which
            ' is 30 waypoints apart.
            Bajaj(I).SetPosition(Level2Koordinat(4, ((I - 15) * 30 - 3)).x, 165, Level2Koordinat(4, ((I - 15) * 30 - 3)).z)
            KoordinatBajajKe(I) = ((I - 15) * 30 - 3)
        Next
        '------------------------------------ Bajaj Jalur_1 (Lurus) --------------------------------------------

        '------------------------------------ Kereta ----------------------------------------------
        JalurKereta(1) = 2
        ' Kereta(1) goes on route JalurKereta(1), which is 2, at waypoint 11 and height 166, one
        ' unit above the Bajaj height.
        Kereta(1).SetPosition(Level2Koordinat(JalurKereta(1), 11).x, 166, Level2Koordinat(JalurKereta(1), 11).z)
        KoordinatKeretaKe(1) = 11

        ' Only Kereta(1) gets sphere mapping on groups 5, 7 and 9, a 1.2 mesh scale and Optimize.
        Kereta(1).EnableSphereMapping(True, 1, 5)
        Kereta(1).EnableSphereMapping(True, 1, 7)
        Kereta(1).EnableSphereMapping(True, 1, 9)
        Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
        Kereta(1).Optimize()
        For I = 2 To 15
            JalurKereta(I) = 2
            ' The waypoint is I*10-7, so I=2 gives 13 and I=15 gives 143.
            Kereta(I).SetPosition(Level2Koordinat(JalurKereta(I), (I * 10 - 7)).x, 166, Level2Koordinat(JalurKereta(I), (I * 10 - 7)).z)
            KoordinatKeretaKe(I) = (I * 10 - 7)
        Next

        For I = 16 To 30
            ' These entries use route 5 at (I-15)*30-7, so I=16 gives 23 and I=30 gives 443.
            JalurKereta(I) = 5
            Kereta(I).SetPosition(Level2Koordinat(JalurKereta(I), ((I - 15) * 30 - 7)).x, 166, Level2Koordinat(JalurKereta(I), ((I - 15) * 30 - 7)).z)
            KoordinatKeretaKe(I) = ((I - 15) * 30 - 7)
        Next
        '------------------------------------ Kereta ----------------------------------------------
    End Sub

    ''' <summary>
    ''' Level 6 setup follows the same order as level 5. It differs in the archive path, uses
    ''' Level3Koordinat, a height of -73, a hero scale of 0.075, a speed of 25 and a Beca start
    ''' waypoint of 28, and it runs 25 entries per vehicle loop instead of 15.
    ''' </summary>
    Public Sub Globals_Level6_Position()
        Hero(1) = New TVActor2
        Hero(2) = New TVActor2


        TV.OpenPAKFile("Level\Level6\Hero.PAK")

        '---------------------------------------- HERO 1 -----------------------------------------------------
        TV.ExtractFromPAK("Ban.jpg", "Ban.jpg")
        TV.ExtractFromPAK("body03.jpg", "body03.jpg")
        TV.ExtractFromPAK("hbaju.jpg", "hbaju.jpg")
        TV.ExtractFromPAK("Kulit.jpg", "Kulit.jpg")
        TV.ExtractFromPAK("lbel.jpg", "lbel.jpg")
        TV.ExtractFromPAK("ldepan.jpg", "ldepan.jpg")
        TV.ExtractFromPAK("sepatu.jpg", "sepatu.jpg")
        TV.ExtractFromPAK("tangki.jpg", "tangki.jpg")
        TV.ExtractFromPAK("body02.jpg", "body02.jpg")
        TV.ExtractFromPAK("body.jpg", "body.jpg")
        TV.ExtractFromPAK("hbaju02.jpg", "hbaju02.jpg")
        TV.ExtractFromPAK("hbike03.X", "hbike03.X")
        Hero(1).Load("hbike03.X", "Hero01")
        ' Hero(2) is placed 50 units away along x, at -11580.
        Hero(1).SetPosition(-11530, -83, -22438)
        ' This scale is larger than the 0.065 that the Beca copies are given below.
        Hero(1).SetScale(0.075, 0.075, 0.075)
        Hero(1).SetAnimationByName("Static")
        Hero(1).PlayAnimation(100)
        HeroAnimasi(1) = "Static"
        Berat = 0.1
        Dayung = 0
        ' The archive is closed once the hero assets are extracted and Hero(1) is loaded.
        TV.ClosePAKFile()
        '---------------------------------------- HERO 1 -----------------------------------------------------

        If Player = 2 Then
            '---------------------------------------- HERO 2 -----------------------------------------------------
            Hero(2) = Hero(1).Duplicate("Hero02")
            Hero(2).SetPosition(-11580, -83, -22438)
            Hero(2).SetScale(0.075, 0.075, 0.075)
            Hero(2).SetAnimationByName("Static")
            Hero(2).PlayAnimation(100)
            HeroAnimasi(2) = "Static"
            Berat = 0.1
            Dayung = 0
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 2)
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 8)
            '---------------------------------------- HERO 2 -----------------------------------------------------
        End If

        ' The top speed is 25 here, against 20 in level 5.
        HeroMaxSpeed(1) = 25
        HeroMaxSpeed(2) = 25

        '---------------------------------------- Beca 2 -----------------------------------------------------       
        Beca(2) = New TVActor2
        Beca(2) = Hero(1).Duplicate("Beca02")
        ' The scale is set explicitly to 0.065, smaller than the 0.075 that Hero(1) uses in this
        ' level.
        Beca(2).SetScale(0.065, 0.065, 0.065)
        Beca(2).SetAnimationByName("Static")
        BecaAnimasi(2) = "Static"
        ' Every Beca in level 6 starts counting waypoints from index 28.
        KoordinatBecaKe(2) = 28
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 2)
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 8)
        ''---------------------------------------- Beca 2 -----------------------------------------------------

        '---------------------------------------- Beca 3-10 -----------------------------------------------------
        For I = 3 To 10
            Beca(I) = New TVActor2
            Beca(I) = Beca(2).Duplicate("Beca" & I)
            Beca(I).SetScale(0.065, 0.065, 0.065)
            BecaAnimasi(I) = "Static"
            KoordinatBecaKe(I) = 28
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 2)
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 8)
        Next
        '---------------------------------------- Beca 3-10 -----------------------------------------------------

        '-------------------------------------- Beca 2-10 ----------------------------------------
        Beca(2).SetPosition(-11580, -83, -22367)
        ' Lanes start with 1 here, with x near -11580 to -11587 for lane 1 and near -11534 to
        ' -11537 for lane 3. Depth rises with index, about 70 to 80 units per step.
        JalurBeca(2) = 1

        Beca(3).SetPosition(-11534, -83, -22293)
        JalurBeca(3) = 3

        Beca(4).SetPosition(-11587, -83, -22220)
        JalurBeca(4) = 1

        Beca(5).SetPosition(-11536, -83, -22148)
        JalurBeca(5) = 3

        Beca(6).SetPosition(-11587, -83, -22077)
        JalurBeca(6) = 1

        Beca(7).SetPosition(-11537, -83, -21998)
        JalurBeca(7) = 3

        Beca(8).SetPosition(-11585, -83, -21923)
        JalurBeca(8) = 1

        Beca(9).SetPosition(-11534, -83, -21846)
        JalurBeca(9) = 3

        Beca(10).SetPosition(-11580, -83, -21775)
        JalurBeca(10) = 1
        '-------------------------------------- Beca 2-10 ----------------------------------------

        '------------------------------------ Bajaj Jalur_1 (Lurus) --------------------------------------------
        PosisiAwalMobil_Level6()
        ' Bajaj(1) goes on waypoint 8 of route 1 in Level3Koordinat at height -73.
        Bajaj(1).SetPosition(Level3Koordinat(1, 8).x, -73, Level3Koordinat(1, 8).z)
        KoordinatBajajKe(1) = 8

        For I = 2 To 25
            ' The waypoint is I*7-3, so I=2 gives 11 and I=25 gives 172.
            Bajaj(I).SetPosition(Level3Koordinat(1, (I * 7 - 3)).x, -73, Level3Koordinat(1, (I * 7 - 3)).z)
            KoordinatBajajKe(I) = (I * 7 - 3)
        Next

        For I = 26 To 50
            ' These entries use route 4 at (I-25)*30-3, so I=26 gives 27 and I=50 gives 747.
            Bajaj(I).SetPosition(Level3Koordinat(4, ((I - 25) * 30 - 3)).x, -73, Level3Koordinat(4, ((I - 25) * 30 - 3)).z)
            KoordinatBajajKe(I) = ((I - 25) * 30 - 3)
        Next
        '------------------------------------ Bajaj Jalur_1 (Lurus) --------------------------------------------

        '------------------------------------ Kereta ----------------------------------------------
        JalurKereta(1) = 2
        ' In this level Kereta shares the Bajaj height of -73, where level 5 puts them one unit
        ' apart.
        Kereta(1).SetPosition(Level3Koordinat(JalurKereta(1), 11).x, -73, Level3Koordinat(JalurKereta(1), 11).z)
        KoordinatKeretaKe(1) = 11

        Kereta(1).EnableSphereMapping(True, 1, 5)
        Kereta(1).EnableSphereMapping(True, 1, 7)
        Kereta(1).EnableSphereMapping(True, 1, 9)
        Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
        Kereta(1).Optimize()

        For I = 2 To 25
            JalurKereta(I) = 2
            ' The waypoint is I*10-7, so I=2 gives 13 and I=25 gives 243.
            Kereta(I).SetPosition(Level3Koordinat(JalurKereta(I), (I * 10 - 7)).x, -73, Level3Koordinat(JalurKereta(I), (I * 10 - 7)).z)
            KoordinatKeretaKe(I) = (I * 10 - 7)
        Next

        For I = 26 To 50
            JalurKereta(I) = 5
            ' These entries use route 5 at (I-25)*30-7, so I=26 gives 23 and I=50 gives 743.
            Kereta(I).SetPosition(Level3Koordinat(JalurKereta(I), ((I - 25) * 30 - 7)).x, -73, Level3Koordinat(JalurKereta(I), ((I - 25) * 30 - 7)).z)
            KoordinatKeretaKe(I) = ((I - 25) * 30 - 7)
        Next
        '------------------------------------ Kereta ----------------------------------------------

        'Melepas hubungan dengan file PAK
        TV.ClosePAKFile()
    End Sub
End Module
