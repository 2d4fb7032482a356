' Sets up scene lighting for levels 2 to 6 and places the actors for level 1. Each level light
' routine creates one strong overhead point light, then two dim point lights for each hero slot 1
' to 2 and each enemy slot 2 to 10, 10 units above the stored position and 50 units behind and
' ahead of it along z. The light routines only read PosisiHero and PosisiEnemy, so those arrays
' must be filled before they run; Globals_Level1_Position fills PosisiHero from the loaded hero
' actors. The level 1 routine loads the hero mesh from a PAK archive, duplicates it for a second
' player and for the Beca actors, then places the Bajaj and Kereta actors at indexed points of
' Level1Koordinat.
Imports QualaLin

Partial Module modGlobals

    '=================================================================
    '=================================================================
    '======================= DATA LEVEL 2 - 10 =======================
    '=================================================================

    Public Sub Globals_Level2_Light()
        ' The overhead light sits at (0, 10000, 0) with full white colour and a range of 100000.
        ' Its returned handle is not stored, so nothing in this module moves it afterwards.
        LightPosition.x = 0
        LightPosition.y = 10000
        LightPosition.z = 0
        Light.CreateQuickPointLight(LightPosition, 1, 1, 1, 100000, Nothing, 0)

        ' Both hero slots get lights whatever the value of Player, so PosisiHero(2) is read even
        ' in a one player game.
        For I = 1 To 2
            ' Light 1 trails the hero and light 2 leads it. For a hero at (100, 5, 200), light 1
            ' goes to (100, 15, 150) and light 2 to (100, 15, 250).
            LightPosition1(I).x = PosisiHero(I).x
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50

            LightPosition2(I).x = PosisiHero(I).x
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50

            ' Light1(I) and Light2(I) are used here without being constructed in this routine,
            ' unlike the enemy lights below, so they must already hold engine objects. Each light
            ' is dim grey (0.1) with a range of 100, and its handle is kept for the
            ' SetLightPosition call.
            Lampu1(I) = Light1(I).CreateQuickPointLight(LightPosition1(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Lampu2(I) = Light2(I).CreateQuickPointLight(LightPosition2(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        ' Enemy slot 1 gets no lights because the loop starts at 2.
        For I = 2 To 10
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            ' n runs over 1 and 2 and selects the trailing or leading light position filled just
            ' above.
            For n As Object = 1 To 2
                ' A fresh light engine object is created for each enemy light on every call, which
                ' replaces whatever object the slot held before.
                EnemyLight(I, n) = New TVLightEngineClass
                EnemyLampu(I, n) = EnemyLight(I, n).CreateQuickPointLight(EnemyLightPosition(I, n), 0.1, 0.1, 0.1, 100, Nothing, 0)
                EnemyLight(I, n).SetLightPosition(EnemyLampu(I, n), EnemyLightPosition(I, n))
            Next
        Next
    End Sub

    '=================================================================
    '=================================================================
    '======================= DATA LEVEL 3 - 10 =======================
    '=================================================================
    Public Sub Globals_Level3_Light()
        ' Same steps and constants as the level 2 routine. Any change to the offsets, colours or
        ' ranges must be repeated in each level routine to keep the levels consistent.
        LightPosition.x = 0
        LightPosition.y = 10000
        LightPosition.z = 0
        Light.CreateQuickPointLight(LightPosition, 1, 1, 1, 100000, Nothing, 0)

        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50

            LightPosition2(I).x = PosisiHero(I).x
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50

            Lampu1(I) = Light1(I).CreateQuickPointLight(LightPosition1(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Lampu2(I) = Light2(I).CreateQuickPointLight(LightPosition2(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        ' Enemy slots 2 to 10 get new light objects here, exactly as in level 2.
        For I = 2 To 10
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            For n As Object = 1 To 2
                EnemyLight(I, n) = New TVLightEngineClass
                EnemyLampu(I, n) = EnemyLight(I, n).CreateQuickPointLight(EnemyLightPosition(I, n), 0.1, 0.1, 0.1, 100, Nothing, 0)
                EnemyLight(I, n).SetLightPosition(EnemyLampu(I, n), EnemyLightPosition(I, n))
            Next
        Next
    End Sub
    '=================================================================
    '=================================================================

    '=================================================================
    '=================================================================
    '======================= DATA LEVEL 4 - 10 =======================
    '=================================================================
    Public Sub Globals_Level4_Light()
        ' Level 4 repeats the level 2 lighting without any differences.
        LightPosition.x = 0
        LightPosition.y = 10000
        LightPosition.z = 0
        Light.CreateQuickPointLight(LightPosition, 1, 1, 1, 100000, Nothing, 0)

        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50

            LightPosition2(I).x = PosisiHero(I).x
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50

            Lampu1(I) = Light1(I).CreateQuickPointLight(LightPosition1(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Lampu2(I) = Light2(I).CreateQuickPointLight(LightPosition2(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        ' Each call replaces the enemy light objects with new ones.
        For I = 2 To 10
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            For n As Object = 1 To 2
                EnemyLight(I, n) = New TVLightEngineClass
                EnemyLampu(I, n) = EnemyLight(I, n).CreateQuickPointLight(EnemyLightPosition(I, n), 0.1, 0.1, 0.1, 100, Nothing, 0)
                EnemyLight(I, n).SetLightPosition(EnemyLampu(I, n), EnemyLightPosition(I, n))
            Next
        Next
    End Sub
    '=================================================================
    '=================================================================

    '=================================================================
    '=================================================================
    '======================= DATA LEVEL 5 - 10 =======================
    '=================================================================
    Public Sub Globals_Level5_Light()
        ' Level 5 repeats the level 2 lighting without any differences.
        LightPosition.x = 0
        LightPosition.y = 10000
        LightPosition.z = 0
        Light.CreateQuickPointLight(LightPosition, 1, 1, 1, 100000, Nothing, 0)

        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50

            LightPosition2(I).x = PosisiHero(I).x
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50

            Lampu1(I) = Light1(I).CreateQuickPointLight(LightPosition1(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Lampu2(I) = Light2(I).CreateQuickPointLight(LightPosition2(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        For I = 2 To 10
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            For n As Object = 1 To 2
                EnemyLight(I, n) = New TVLightEngineClass
                EnemyLampu(I, n) = EnemyLight(I, n).CreateQuickPointLight(EnemyLightPosition(I, n), 0.1, 0.1, 0.1, 100, Nothing, 0)
                EnemyLight(I, n).SetLightPosition(EnemyLampu(I, n), EnemyLightPosition(I, n))
            Next
        Next
    End Sub
    '=================================================================
    '=================================================================

    '=================================================================
    '=================================================================
    '======================= DATA LEVEL 6 - 10 =======================
    '=================================================================
    Public Sub Globals_Level6_Light()
        ' Level 6 repeats the level 2 lighting without any differences.
        LightPosition.x = 0
        LightPosition.y = 10000
        LightPosition.z = 0
        Light.CreateQuickPointLight(LightPosition, 1, 1, 1, 100000, Nothing, 0)

        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50

            LightPosition2(I).x = PosisiHero(I).x
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50

            Lampu1(I) = Light1(I).CreateQuickPointLight(LightPosition1(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Lampu2(I) = Light2(I).CreateQuickPointLight(LightPosition2(I), 0.1, 0.1, 0.1, 100, Nothing, 0)
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        For I = 2 To 10
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            For n As Object = 1 To 2
                EnemyLight(I, n) = New TVLightEngineClass
                EnemyLampu(I, n) = EnemyLight(I, n).CreateQuickPointLight(EnemyLightPosition(I, n), 0.1, 0.1, 0.1, 100, Nothing, 0)
                EnemyLight(I, n).SetLightPosition(EnemyLampu(I, n), EnemyLightPosition(I, n))
            Next
        Next
    End Sub
    '=================================================================
    '=================================================================

    '=================================================================
    '=================================================================
    '=======================			LEVEL 1			=======================
    '=================================================================

    Public Sub Globals_Level1_Position()
        ' Both hero slots get new actor objects on every call. Hero(2) exists even when only one
        ' player is active, because the position loop below reads it.
        Hero(1) = New TVActor2Class
        Hero(2) = New TVActor2Class
        ' The textures and mesh are extracted from the archive before Load, because Load reads
        ' "Hero01.X" by file name. The archive is closed only after loading.
        TV.OpenPAKFile("Level\Level1\Hero.PAK")
        TV.ExtractFromPAK("billb02.jpg", "billb02.jpg", True)
        TV.ExtractFromPAK("Baju.jpg", "Baju.jpg", True)
        TV.ExtractFromPAK("Handuk.jpg", "Handuk.jpg", True)
        TV.ExtractFromPAK("Kulit.jpg", "Kulit.jpg", True)
        TV.ExtractFromPAK("Rambut.jpg", "Rambut.jpg", True)
        TV.ExtractFromPAK("Samping.jpg", "Samping.jpg", True)
        TV.ExtractFromPAK("Sepatu.jpg", "Sepatu.jpg", True)
        TV.ExtractFromPAK("Hero01.X", "Hero01.X", True)
        Hero(1).Load("Hero01.X", "Hero01", False, True)
        ' Hero 1 starts at x -1840. The uniform scale of 0.065 is applied to every actor
        ' duplicated from this mesh as well.
        Hero(1).SetPosition(-1840, 5, -948)
        Hero(1).SetScale(0.065, 0.065, 0.065)
        Hero(1).SetAnimationByName("Static")
        Hero(1).PlayAnimation(100)
        HeroAnimasi(1) = "Static"
        ' Berat and Dayung are reset here, and again for player 2, so a fresh level starts from
        ' these values.
        Berat = 0.1
        Dayung = 0
        TV.ClosePAKFile()

        ' For two players, hero 2 is a duplicate of hero 1, so it shares the loaded mesh. It
        ' stands 35 units to the side at x -1805 and gets its own texture on group 1.
        If Player = 2 Then
            Hero(2) = Hero(1).Duplicate("Hero02")
            Hero(2).SetPosition(-1805, 5, -948)
            Hero(2).SetScale(0.065, 0.065, 0.065)
            Hero(2).SetAnimationByName("Static")
            Hero(2).PlayAnimation(100)
            HeroAnimasi(2) = "Static"
            Berat = 0.1
            Dayung = 0
            Hero(2).SetTexture(Glob.GetTex("Baju Hero 02"), 1)
        End If

        ' PosisiHero is filled here from the actors, and the light routines rely on it.
        For I = 1 To 2
            PosisiHero(I) = Hero(I).GetPosition
        Next

        '========================= Beca =========================
        '============================================================
        HeroMaxSpeed(1) = 12
        HeroMaxSpeed(2) = 12
        ' The new object is replaced at once by a duplicate of hero 1, so every Beca shares the
        ' hero mesh but gets the "Baju Enemy" texture.
        Beca(2) = New TVActor2Class
        Beca(2) = Hero(1).Duplicate("Beca02")
        Beca(2).SetScale(0.065, 0.065, 0.065)
        Beca(2).SetAnimationByName("Static")
        BecaAnimasi(2) = "Static"
        KoordinatBecaKe(2) = 0
        Beca(2).SetTexture(Glob.GetTex("Baju Enemy"), 1)
        ' Beca 2 stands in the x -1805 column, 86 units ahead of hero 1 along z, and JalurBeca
        ' records it as column 2.
        Beca(2).SetPosition(-1805, 5, PosisiHero(1).z + 86)
        JalurBeca(2) = 2
        ' Beca 3 to 10 are only created and textured here. Their positions are set in the next
        ' loop.
        For I = 3 To 10
            Beca(I) = New TVActor2Class
            Beca(I) = Hero(1).Duplicate("Beca" & I)
            Beca(I).SetScale(0.065, 0.065, 0.065)
            BecaAnimasi(I) = "Static"
            KoordinatBecaKe(I) = 0
            Beca(I).SetTexture(Glob.GetTex("Baju Enemy"), 1)
        Next

        ' This loop is kept separate and runs in ascending order because each Beca is placed 86
        ' units past the z of the previous one, so Beca(I - 1) must already be positioned. Even
        ' indices go to column 2 (x -1805) and odd indices to column 1 (x -1840). With hero 1 at z
        ' -948, Beca 2 lands at -862, Beca 3 at -776, and Beca 10 at -174.
        For I = 3 To 10
            If I Mod 2 = 0 Then
                Beca(I).SetPosition(-1805, 5, Beca(I - 1).GetPosition.z + 86)
                JalurBeca(I) = 2
            Else
                Beca(I).SetPosition(-1840, 5, Beca(I - 1).GetPosition.z + 86)
                JalurBeca(I) = 1
            End If
        Next

        ' Bajaj and Kereta are not constructed in this routine, so they must already exist when
        ' the placement below runs.
        PosisiAwalMobil_Level1()

        '====================================== Bajaj ======================================
        '========================================================================================
        Bajaj(1).Optimize()
        ' Bajaj 1 starts at point 23 of path 1 at height 10. KoordinatBajajKe stores the point
        ' index reached, and 23 fits the 25·I − 2 pattern used below.
        Bajaj(1).SetPosition(Level1Koordinat(1, 23).x, 10, Level1Koordinat(1, 23).z)
        KoordinatBajajKe(1) = 23

        ' Bajaj 2 to 10 are spaced 25 path points apart on path 1: I = 2 gives point 48 and I = 10
        ' gives point 248.
        For I = 2 To 10
            Bajaj(I).SetPosition(Level1Koordinat(1, (I * 25) - 2).x, 10, Level1Koordinat(1, (I * 25) - 2).z)
            KoordinatBajajKe(I) = ((I * 25) - 2)
            Bajaj(I).Optimize()
        Next

        ' Bajaj 11 to 20 reuse the same spacing on path 4 with I − 10, so I = 11 gives point 23
        ' and I = 20 gives point 248. Both paths must therefore hold at least 248 points.
        For I = 11 To 20
            Bajaj(I).SetPosition(Level1Koordinat(4, ((I - 10) * 25) - 2).x, 10, Level1Koordinat(4, ((I - 10) * 25) - 2).z)
            KoordinatBajajKe(I) = ((I - 10) * 25) - 2
            Bajaj(I).Optimize()
        Next

        '====================================== Kereta ======================================
        '=========================================================================================
        JalurKereta(1) = 2
        ' Kereta 1 starts at point 18 of path 2 at height 9, which fits the 25·I − 7 pattern
        ' below.
        Kereta(1).SetPosition(Level1Koordinat(JalurKereta(1), 18).x, 9, Level1Koordinat(JalurKereta(1), 18).z)
        KoordinatKeretaKe(1) = 18
        Kereta(1).Optimize()

        ' Kereta 2 to 10 run on path 2 at points 43 through 243, each 25 points apart.
        For I = 2 To 10
            JalurKereta(I) = 2
            Kereta(I).SetPosition(Level1Koordinat(JalurKereta(I), (I * 25) - 7).x, 9, Level1Koordinat(JalurKereta(I), (I * 25) - 7).z)
            KoordinatKeretaKe(I) = ((I * 25) - 7)
            Kereta(I).Optimize()
        Next

        ' Kereta 11 to 20 run on path 5 at points 18 through 243. JalurKereta keeps the path
        ' number for each Kereta.
        For I = 11 To 20
            JalurKereta(I) = 5
            Kereta(I).SetPosition(Level1Koordinat(JalurKereta(I), ((I - 10) * 25) - 7).x, 9, Level1Koordinat(JalurKereta(I), ((I - 10) * 25) - 7).z)
            KoordinatKeretaKe(I) = ((I - 10) * 25) - 7
            Kereta(I).Optimize()
        Next
    End Sub

End Module
