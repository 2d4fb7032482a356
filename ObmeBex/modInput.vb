' Reads the keyboard each call for level 1 and drives player one's boat. Keys pause or resume,
' leave to the main page, speed up, brake and turn, and with neither Up nor Down held the boat
' slows by itself. The hero's position is stored in the old-position arrays before any movement
' and in the new-position arrays afterwards. Both pairs go to the collision and speed-bump
' routines, and the result decides where the hero is finally placed. Passengers marked as aboard
' are then moved onto the hero.
Option Explicit On
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia

Partial Module modInput

    ''' <summary>
    ''' The city arrays hold the same positions as the hero arrays, but with y set to zero before
    ''' the city collision test. Only index 1 is written in this file.
    ''' </summary>
    Public HeroCityOldPos(2) As D3DVECTOR
    Public HeroCityNewPos(2) As D3DVECTOR
    Public HeroOldPos(2) As D3DVECTOR
    Public HeroNewPos(2) As D3DVECTOR

    ''' <summary>
    ''' A Player value of 1 uses the single-player routine, and any other value uses the two-player
    ''' routine.
    ''' </summary>
    Public Sub CheckInputLevel1()

        If Player = 1 Then
            CheckInputLevel1_1Player()
        Else
            CheckInputLevel1_2Player()
        End If

    End Sub

    Public Sub CheckInputLevel1_1Player()
        Dim LookAt As D3DVECTOR
        Dim InitialPosition As D3DVECTOR

        ' This is taken before any movement, so a collision can put the hero back here.
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition

        'Pause Game
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) = True And Status = "Running Level 1" Then Status = "Paused"
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) = True And Status = "Paused" Then Status = "Running Level 1"

        'Exit from Game
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_ESCAPE) Then

            If Level = 1 Then
                MusikLevel1.Stop_()
            ElseIf Level = 2 Then
                MusikLevel2.Stop_()
            ElseIf Level = 3 Then
                MusikLevel3.Stop_()
            ElseIf Level = 4 Then
                MusikLevel4.Stop_()
            ElseIf Level = 5 Then
                MusikLevel5.Stop_()
            ElseIf Level = 6 Then
                MusikLevel6.Stop_()
            End If

            Global_Unload_Level()

            Form1.Panel1.Visible = False
            Form1.PictureBox4.Visible = True
            TV.SetViewport(Viewport3, True)
            LevelLoading = False
            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next I
            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I
            MainStatus = "Main Page"

            Effect.FadeIn(1000.0F)

            Exit Sub
        End If

        'Move Forward
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
            ' Holding Up adds 0.1 per call, kept between 0 and HeroMaxSpeed(1).
            Speed(1) = Speed(1) + 0.1
            If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
            If Speed(1) < 0 Then Speed(1) = 0
            Hero(1).MoveRelative(Speed(1), 0, 0)

            ' The gauge maps speed 12 to 100, so a speed of 6 gives 50.
            Form1.KecP1.Value = (Speed(1) * 100) / 12

            If HeroAnimasi(1) = "Static" Then
                Hero(1).SetAnimationByName("Dayung")
                HeroAnimasi(1) = "Dayung"
            End If

        End If

        'Move Backward
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
            ' Down takes 0.5 per call and stops at 0, so the boat never reverses; it still moves
            ' forward at the lower speed.
            Speed(1) = Speed(1) - 0.5
            If Speed(1) < 0 Then Speed(1) = 0
            Hero(1).MoveRelative(Speed(1), 0, 0)

            Form1.KecP1.Value = (Speed(1) * 100) / 12

            If HeroAnimasi(1) = "Dayung" Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If
        End If

        ' With neither Up nor Down held, speed drops by Berat each call. For example, 1.0 with
        ' Berat 0.2 becomes 0.8.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) = False Then
            Dayung = 0
            Speed(1) = Speed(1) - Berat
            If Speed(1) < 0 Then Speed(1) = 0
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = (Speed(1) * 100) / 12
            If HeroAnimasi(1) = "Dayung" Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If
        End If

        'Rotate Right
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
            ' Turning works only while moving. SudutY follows each turn so the passengers can be
            ' placed and rotated to match.
            If Speed(1) > 0 Then
                Hero(1).RotateY(1.5F, False)
                SudutY(1) = SudutY(1) + 1.5
            End If
        End If

        'Rotate Left
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
            If Speed(1) > 0 Then
                Hero(1).RotateY(-1.5F, False)
                SudutY(1) = SudutY(1) - 1.5
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) = False Then
            If HeroAnimasi(1) = "Dayung" Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If
        End If

        InitialPosition.x = 0
        InitialPosition.y = 5454.5454
        InitialPosition.z = -9090.909
        LookAt.x = 0
        LookAt.y = 181.81818
        LookAt.z = 0

        '*** Cek tabrakan ***
        HeroNewPos(1) = Hero(1).GetPosition
        ' After the height is cleared below, the city test compares x and z only.
        HeroCityNewPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1).y = 0
        HeroCityNewPos(1).y = 0
        HeroLanggar(1) = False

        ' The city test runs first, and the level test runs only when the city test finds no hit.
        HeroLanggar(1) = Hero_Collision_City_Level1(HeroCityOldPos(1), HeroCityNewPos(1), 1)
        If HeroLanggar(1) = False Then
            HeroLanggar(1) = Hero_Collision_Level1(HeroOldPos(1), HeroNewPos(1), 1)
        End If

        ' A hit restores the old x and z. Height is forced to 5 in both cases.
        If HeroLanggar(1) = True Then
            Hero(1).SetPosition(HeroOldPos(1).x, 5.0!, HeroOldPos(1).z)
        Else
            Hero(1).SetPosition(HeroNewPos(1).x, 5.0!, HeroNewPos(1).z)
        End If
        PosisiHero(1) = Hero(1).GetPosition()

        ' This gets the positions from before and after the move, even if a collision has just
        ' undone it.
        Hero_SpeedBump_Level1(HeroOldPos(1), HeroNewPos(1), 1)

        'Penumpang Ikut gerak
        If AdaPenumpang(1, 1) = True Then
            ' Each passenger sits 5 units above the hero and 3 units away, at x minus 3·cos and z
            ' plus 3·sin of SudutY. It takes the hero's yaw.
            Penumpang01(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang01(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 2) = True Then
            Penumpang02(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang02(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 3) = True Then
            Penumpang03(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang03(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 4) = True Then
            Penumpang04(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang04(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 5) = True Then
            Penumpang05(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang05(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 6) = True Then
            Penumpang06(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang06(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 7) = True Then
            Penumpang07(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang07(1).SetRotation(0, SudutY(1), 0)
        End If

        If AdaPenumpang(1, 8) = True Then
            Penumpang08(1).SetPosition(PosisiHero(1).x - (3 * Math.CosT(SudutY(1))), PosisiHero(1).y + 5, PosisiHero(1).z + (3 * Math.SinT(SudutY(1))))
            Penumpang08(1).SetRotation(0, SudutY(1), 0)
        End If

        ' Animation playback grows with speed: a speed of 2 gives 120.
        Hero(1).PlayAnimation(100 + (10 * Speed(1)))

    End Sub

End Module
