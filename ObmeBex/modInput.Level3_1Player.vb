' Reads the keyboard once per call for the single-player boat in level 3. Key states become speed,
' turning and paddling-animation changes for hero 1. The routine then resolves collisions and
' carries any passengers along with the boat. Positions saved at the start let a blocked move fall
' back to where the boat was. Escape instead stops the current level's music, unloads the level
' and returns to the main page.
Imports DxVBLibA
Imports QualaLin

Partial Module modInput

    '------------------------------------------------------------
    'Beginning of Level 3
    'This InputLevel3 is only for 1 Player
    '------------------------------------------------------------
    Public Sub CheckInputLevel3_1Player()

        ' Snapshots are taken before any movement this call. HeroOldPos is the fallback position
        ' when a collision is found, and HeroCityOldPos feeds the city collision check.
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition

        'Physic + Input Boat 1
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) And Status = "Running Level 3" Then
            ' P only pauses from "Running Level 3", and M only resumes from "Paused", so each key
            ' acts in just one state.
            Status = "Paused"
        End If
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then
            Status = "Running Level 3"
        End If

        'Input Global
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_ESCAPE) Then
            ' Only levels 1 to 6 have music to stop here; any other Level value goes straight to
            ' unloading.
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

            ' Both heroes and entries 2 to 10 of BecaAnimasi are put back to "Static", so the next
            ' level starts with no paddling state left over.
            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next I
            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I

            MainStatus = "Main Page"
            Effect.FadeIn(1000)
        Else

            'Hero 1
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
                ' Acceleration is 0.1 per call, clamped to the range 0 to HeroMaxSpeed(1). The
                ' gauge shows Speed*100/15, so a speed of 3 reads 20 and a speed of 15 reads 100.
                Speed(1) = Speed(1) + 0.1
                If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 15
                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationByName("Dayung")
                    HeroAnimasi(1) = "Dayung"
                End If
            End If

            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
                ' Braking takes 0.5 per call, five times the acceleration step. From a speed of
                ' 1.2, held presses give 0.7, then 0.2, then the floor of 0.
                Speed(1) = Speed(1) - 0.5
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 15
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            ' With neither key held, speed decays by Berat each call and stops at 0, and the boat
            ' keeps drifting at whatever speed remains.
            If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
                Dayung = 0
                Speed(1) = Speed(1) - Berat
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 15
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
                ' Steering only works while the boat is moving, by 1.5 per call. SudutY tracks the
                ' same yaw so passengers can be turned to match the boat.
                If Speed(1) > 0 Then
                    Hero(1).RotateY(1.5, False)
                    SudutY(1) = SudutY(1) + 1.5
                End If
            End If

            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
                If Speed(1) > 0 Then
                    Hero(1).RotateY(-1.5, False)
                    SudutY(1) = SudutY(1) - 1.5
                End If
            End If

            If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            Dim Muat As D3DVECTOR
            Muat.X = 0
            Muat.Y = 5454.5454
            Muat.Z = -9090.909

            Dim rot As D3DVECTOR
            rot.X = 0
            rot.Y = 181.81818
            rot.Z = 0

            HeroNewPos(1) = Hero(1).GetPosition
            HeroCityNewPos(1) = Hero(1).GetPosition

            ' Both city positions are pinned to Y = -82, so the city check compares them on one
            ' fixed plane whatever the boat's actual height.
            HeroCityOldPos(1).Y = -82
            HeroCityNewPos(1).Y = -82
            HeroLanggar(1) = False
            ' The city check runs first, and the level check is only consulted when the city check
            ' found no hit. On a hit the boat keeps its old X and Z, and Y is always set to -82 +
            ' 6 = -76 either way.
            HeroLanggar(1) = Hero_Collision_City_Level3(HeroCityOldPos(1), HeroCityNewPos(1), 1)
            If HeroLanggar(1) = False Then HeroLanggar(1) = Hero_Collision_Level3(HeroOldPos(1), HeroNewPos(1), 1)
            If HeroLanggar(1) = True Then
                Hero(1).SetPosition(HeroOldPos(1).X, -82 + 6, HeroOldPos(1).Z)
            Else
                Hero(1).SetPosition(HeroNewPos(1).X, -82 + 6, HeroNewPos(1).Z)
            End If
            PosisiHero(1) = Hero(1).GetPosition
            ' The speed-bump check gets the unadjusted old and new positions after the final
            ' position has been set.
            Hero_SpeedBump_Level3(HeroOldPos(1), HeroNewPos(1), 1)

            'Pengunjung
            If AdaPenumpang(1, 1) = True Then
                ' Each seated passenger is placed at the same offset from the boat. At SudutY = 0
                ' (CosT 1, SinT 0) that puts it at X + 4, Y + 4, Z - 5. All eight slots use this
                ' one formula, so the passengers share that spot.
                Penumpang01(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang01(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 2) = True Then
                Penumpang02(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang02(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 3) = True Then
                Penumpang03(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang03(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 4) = True Then
                Penumpang04(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang04(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 5) = True Then
                Penumpang05(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang05(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 6) = True Then
                Penumpang06(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang06(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 7) = True Then
                Penumpang07(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang07(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 8) = True Then
                Penumpang08(1).SetPosition(Hero(1).GetPosition.X + 4 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)), Hero(1).GetPosition.Y + 4, Hero(1).GetPosition.Z - 5 * Math.CosT(SudutY(1)) - 4 * Math.SinT(SudutY(1)))
                Penumpang08(1).SetRotation(0, SudutY(1), 0)
            End If

            ' Animation speed grows with boat speed: 100 + 10 * Speed, so a speed of 2 plays at
            ' 120 and a stopped boat at 100.
            Hero(1).PlayAnimation((100) + (10 * Speed(1)))
        End If
    End Sub
    'End of Level 3
    '--------------------------------------------------------
End Module
