' Runs one frame of keyboard control for two boats at once and then settles where each boat may
' end up. Both positions are saved first, and then the P, M and Escape keys are handled. After
' that, W/S/A/D drive boat 2 and the arrow keys drive boat 1, each changing a shared Speed and
' SudutY entry. The city and level collision tests then run, and a boat that hit something is put
' back at its saved spot. Last come the speed bumps, the passengers who follow each boat, and an
' animation rate set from speed.
Option Strict Off
Option Explicit On

Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia

Partial Module modInput
    Public Sub CheckInputLevel1_2Player()

        ' These snapshots must come before any MoveRelative below, so the collision tests can
        ' compare where each boat was before this frame's move with where it ended up.
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition

        HeroOldPos(2) = Hero(2).GetPosition
        HeroCityOldPos(2) = Hero(2).GetPosition
        'Beginning Check Input

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) = True And Status = "Running Level 1" Then
            Status = "Paused"
        End If

        ' Both checks run in the same call, so if P and M are held together in level 1, Status
        ' goes to Paused and straight back to "Running Level 1" in one frame.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) = True And Status = "Paused" Then
            Status = "Running Level 1"
        End If

        ' Only the music of levels 1 to 6 is stopped. For any other Level value, no track is
        ' stopped, but the unload and menu restore still run.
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
            Form1.PictureBox1.Enabled = True
            Form1.PictureBox1.Visible = True
            Form1.PictureBox1.BringToFront()
            TV.SetViewport(Viewport3, True)
            Form1.PictureBox2.Enabled = False
            Form1.PictureBox2.Visible = False
            Form1.PictureBox3.Enabled = False
            Form1.PictureBox3.Visible = False

            LevelLoading = False

            ' The animation names are reset for heroes 1 and 2 and for BecaAnimasi entries 2 to
            ' 10, so the next level starts with all of them set to "Static".
            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next I
            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I

            MainStatus = "Main Page"
            Effect.FadeIn(1000)
            ' Returning here means the movement, collision and passenger steps below do not run in
            ' the frame the level is unloaded.
            Exit Sub
        End If
        '**************** Control Player 2 *******************
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) Then
            ' Throttle adds 0.1 per frame up to HeroMaxSpeed(2). The gauge shows Speed*100/12, so
            ' a speed of 6 shows 50 and a speed of 12 shows 100.
            Speed(2) = Speed(2) + 0.1
            If Speed(2) > HeroMaxSpeed(2) Then
                Speed(2) = HeroMaxSpeed(2)
            End If
            If Speed(2) < 0 Then
                Speed(2) = 0
            End If
            Hero(2).MoveRelative(Speed(2), 0, 0)
            Form1.KecP2.Value = Speed(2) * 100 / 12
            ' The paddling animation starts only on the change from "Static", so holding W does
            ' not restart it every frame.
            If HeroAnimasi(2) = "Static" Then
                Hero(2).SetAnimationByName("Dayung")
                HeroAnimasi(2) = "Dayung"
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) Then
            ' Braking removes 0.5 per frame and is floored at 0. For example, 1.2 becomes 0.7,
            ' then 0.2, then 0. If W and S are both held, the net change is -0.4 and the animation
            ' ends as "Static".
            Speed(2) = Speed(2) - 0.5
            If Speed(2) < 0 Then
                Speed(2) = 0
            End If
            Hero(2).MoveRelative(Speed(2), 0, 0)
            Form1.KecP2.Value = Speed(2) * 100 / 12
            If HeroAnimasi(2) = "Dayung" Then
                Hero(2).SetAnimationByName("Static")
                HeroAnimasi(2) = "Static"
            End If
        End If

        ' With neither key held, the boat coasts: Berat is taken off each frame until Speed
        ' reaches 0.
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) Then
            Dayung = 0
            Speed(2) = Speed(2) - Berat
            If Speed(2) < 0 Then
                Speed(2) = 0
            End If
            Hero(2).MoveRelative(Speed(2), 0, 0)
            Form1.KecP2.Value = Speed(2) * 100 / 12
            If HeroAnimasi(2) = "Dayung" Then
                Hero(2).SetAnimationByName("Static")
                HeroAnimasi(2) = "Static"
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) Then
            ' A boat can turn only while it is moving. SudutY keeps a running total of the same
            ' 1.5-step yaw so the passengers can be turned to match later.
            If Speed(2) > 0 Then
                Hero(2).RotateY(1.5)
                SudutY(2) = SudutY(2) + 1.5
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) Then
            If Speed(2) > 0 Then
                Hero(2).RotateY(-1.5)
                SudutY(2) = SudutY(2) - 1.5
            End If
        End If

        '**************** Control Player 1 *******************

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UPARROW) Then
            ' Player 1 uses the same rules as player 2 (+0.1 throttle, -0.5 brake, Berat drag, 1.5
            ' turn steps), but on the arrow keys.
            Speed(1) = Speed(1) + 0.1
            If Speed(1) > HeroMaxSpeed(1) Then
                Speed(1) = HeroMaxSpeed(1)
            End If
            If Speed(1) < 0 Then
                Speed(1) = 0
            End If
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = Speed(1) * 100 / 12
            If HeroAnimasi(1) = "Static" Then
                Hero(1).SetAnimationByName("Dayung")
                HeroAnimasi(1) = "Dayung"
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWNARROW) Then
            Speed(1) = Speed(1) - 0.5
            If Speed(1) < 0 Then
                Speed(1) = 0
            End If
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = Speed(1) * 100 / 12
            If HeroAnimasi(1) = "Dayung" Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If
        End If

        ' This is the coast branch for boat 1, following the same rules as boat 2's.
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWNARROW) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UPARROW) Then
            Dayung = 0
            Speed(1) = Speed(1) - Berat
            If Speed(1) < 0 Then
                Speed(1) = 0
            End If
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = Speed(1) * 100 / 12
            If HeroAnimasi(1) = "Dayung" Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHTARROW) Then
            If Speed(1) > 0 Then
                Hero(1).RotateY(1.5)
                SudutY(1) = SudutY(1) + 1.5
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFTARROW) Then
            If Speed(1) > 0 Then
                Hero(1).RotateY(-1.5)
                SudutY(1) = SudutY(1) - 1.5
            End If
        End If

        Dim NPos As D3DVECTOR, NRot As D3DVECTOR

        NPos.x = 0 : NPos.y = 5454.5454 : NPos.z = -9090.909 ' this is in relative to ActorFrame Position
        NRot.x = 0 : NRot.y = 181.81818 : NRot.z = 0    ' this is in relative to ActorFrame Roatation

        ' The "City" copies have Y set to 0 on both the old and new points, so the city test sees
        ' only horizontal movement. The level obstacle test runs only if the city test found no
        ' hit.
        HeroNewPos(1) = Hero(1).GetPosition
        HeroCityNewPos(1) = Hero(1).GetPosition

        HeroCityOldPos(1).y = 0
        HeroCityNewPos(1).y = 0

        HeroLanggar(1) = False
        HeroLanggar(1) = Hero_Collision_City_Level1(HeroCityOldPos(1), HeroCityNewPos(1), 1)
        If Not HeroLanggar(1) Then
            HeroLanggar(1) = Hero_Collision_Level1(HeroOldPos(1), HeroNewPos(1), 1)
        End If

        HeroNewPos(2) = Hero(2).GetPosition
        HeroCityNewPos(2) = Hero(2).GetPosition

        HeroCityOldPos(2).y = 0
        HeroCityNewPos(2).y = 0

        HeroLanggar(2) = False
        HeroLanggar(2) = Hero_Collision_City_Level1(HeroCityOldPos(2), HeroCityNewPos(2), 2)
        If Not HeroLanggar(2) Then
            HeroLanggar(2) = Hero_Collision_Level1(HeroOldPos(2), HeroNewPos(2), 2)
        End If

        ' On a hit, the boat goes back to its saved X/Z. Either way, its height is forced to 5.
        If HeroLanggar(1) = True Then
            Hero(1).SetPosition(HeroOldPos(1).x, 5, HeroOldPos(1).z)
        Else
            Hero(1).SetPosition(HeroNewPos(1).x, 5, HeroNewPos(1).z)
        End If

        If HeroLanggar(2) = True Then
            Hero(2).SetPosition(HeroOldPos(2).x, 5, HeroOldPos(2).z)
        Else
            Hero(2).SetPosition(HeroNewPos(2).x, 5, HeroNewPos(2).z)
        End If

        ' These positions are read after the collision fix, so the passengers follow where the
        ' boat actually is.
        PosisiHero(1) = Hero(1).GetPosition
        PosisiHero(2) = Hero(2).GetPosition

        ' Speed bumps are checked with the HeroNewPos values read before the collision fix, not
        ' with the corrected position.
        Hero_SpeedBump_Level1(HeroOldPos(1), HeroNewPos(1), 1)
        Hero_SpeedBump_Level1(HeroOldPos(2), HeroNewPos(2), 2)

        ' All eight passenger slots of a boat are placed at the same point: 5 up, with a 3-unit
        ' offset set by SudutY. At SudutY 0 the offset is x-3 with z unchanged. Only slots marked
        ' in AdaPenumpang are moved.
        For I = 1 To 2
            If AdaPenumpang(I, 1) = True Then
                Penumpang01(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang01(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 2) = True Then
                Penumpang02(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang02(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 3) = True Then
                Penumpang03(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang03(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 4) = True Then
                Penumpang04(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang04(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 5) = True Then
                Penumpang05(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang05(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 6) = True Then
                Penumpang06(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang06(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 7) = True Then
                Penumpang07(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang07(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 8) = True Then
                Penumpang08(I).SetPosition(PosisiHero(I).x - 3 * Math.CosT(SudutY(I)), PosisiHero(I).y + 5, PosisiHero(I).z + 3 * Math.SinT(SudutY(I)))
                Penumpang08(I).SetRotation(0, SudutY(I), 0)
            End If
        Next I

        ' The animation rate grows with speed, so a boat at speed 5 plays at 150 and a stopped
        ' boat plays at 100.
        Hero(1).PlayAnimation(100 + 10 * Speed(1))
        Hero(2).PlayAnimation(100 + 10 * Speed(2))

    End Sub

    ''' <summary>
    ''' Picks the level 2 handler by player count. A Player value of 1 uses the one-player routine,
    ''' and any other value goes to the two-player one.
    ''' </summary>
    Public Sub CheckInputLevel2()
        If Player = 1 Then
            CheckInputLevel2_1Player()
        Else
            CheckInputLevel2_2Player()
        End If
    End Sub

End Module
