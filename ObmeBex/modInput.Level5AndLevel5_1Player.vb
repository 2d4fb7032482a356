' Reads the keyboard once per frame for level 5 and moves the player's boat. It sends two-player
' games to a separate routine. The single-player path runs in a fixed order. It saves the starting
' position, then applies pause, escape, throttle and turning. Next it reads the new position and,
' after the collision checks, keeps that position or goes back to the saved one. Passengers and
' animation speed are set last so they follow the final position and speed.
Imports DxVBLibA
Imports QualaLin

Partial Module modInput
#Region "Level 5"
    Public Sub CheckInputLevel5()
        ' Any value of Player other than 1 takes the two-player routine.
        If Player = 1 Then
            CheckInputLevel5_1Player()
        Else
            CheckInputLevel5_2Player()
        End If
    End Sub
    Public Sub CheckInputLevel5_1Player()
        Dim Rotasi As D3DVECTOR, Posisi As D3DVECTOR

        ' These are saved before any MoveRelative call in this frame, so a collision later in the
        ' routine can put the hero back where the frame started.
        HeroOldPos(1) = Hero(1).GetPosition()
        HeroCityOldPos(1) = Hero(1).GetPosition()

        ' Both keys are checked in the same call, so holding P and M together pauses the game and
        ' then resumes it at once.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) And Status = "Running Level 5" Then Status = "Paused"
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then Status = "Running Level 5"

        ' Only the music for levels 1 to 6 is stopped; any other Level value stops none. The
        ' animation states are reset and the routine returns, so nothing below runs after the
        ' level is unloaded.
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

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
            ' The start animation plays only when the hero is at rest. Once moving, it goes back
            ' to Static only after the current animation ends and neither turn key is held.
            If Speed(1) = 0 Then
                Hero(1).SetAnimationByName("Mulai")
                Hero(1).PlayAnimation(1)
                Hero(1).SetAnimationLoop(False)
                HeroAnimasi(1) = "Mulai"
            ElseIf Speed(1) > 0 And Hero(1).IsAnimationFinished() And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If
            ' Speed rises by 0.8 per frame and is capped at HeroMaxSpeed(1): from 0, two frames of
            ' Up give 1.6.
            Speed(1) = Speed(1) + 0.8
            If Speed(1) > HeroMaxSpeed(1) Then
                Speed(1) = HeroMaxSpeed(1)
            End If
            If Speed(1) < 0 Then
                Speed(1) = 0
            End If
            Hero(1).MoveRelative(Speed(1), 0, 0)
            ' The gauge shows speed as a percentage of 20: a speed of 10 shows 50.
            Form1.KecP1.Value = CInt(Speed(1) * 100 / 20)
        End If
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
            ' Down removes 0.5 per frame and stops at zero. With Up and Down held together, both
            ' branches run, so the net change is +0.3 before the cap.
            Speed(1) = Speed(1) - 0.5
            If Speed(1) < 0 Then
                Speed(1) = 0
            End If
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = CInt(Speed(1) * 100 / 20)
        End If
        ' With neither throttle key held, speed drops by Berat each frame until it reaches zero.
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
            Dayung = 0
            Speed(1) = Speed(1) - Berat
            If Speed(1) < 0 Then
                Speed(1) = 0
            End If
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = CInt(Speed(1) * 100 / 20)
        End If
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
            ' Turning needs forward speed. SudutY(1) follows the same 2-degree steps so the
            ' passengers below can copy the heading.
            If Speed(1) > 0 Then
                Hero(1).RotateY(2, False)
                SudutY(1) = SudutY(1) + 2
                ' The chain runs Static to LKi; from LKa it plays the KaL change-over, and once
                ' KaL finishes it returns to Static. Each frame moves at most one step.
                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("LKi")
                    Hero(1).PlayAnimation(1)
                    HeroAnimasi(1) = "LKi"
                ElseIf HeroAnimasi(1) = "LKa" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("KaL")
                    Hero(1).PlayAnimation(30)
                    HeroAnimasi(1) = "KaL"
                ElseIf HeroAnimasi(1) = "KaL" And Hero(1).IsAnimationFinished() Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(10)
                    HeroAnimasi(1) = "Static"
                End If
            End If
        End If
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
            ' This mirrors the right-turn branch with the sign reversed and the LKa/KiL names
            ' swapped.
            If Speed(1) > 0 Then
                Hero(1).RotateY(-2, False)
                SudutY(1) = SudutY(1) - 2
                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("LKa")
                    Hero(1).PlayAnimation(1)
                    HeroAnimasi(1) = "LKa"
                ElseIf HeroAnimasi(1) = "LKi" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("KiL")
                    Hero(1).PlayAnimation(30)
                    HeroAnimasi(1) = "KiL"
                ElseIf HeroAnimasi(1) = "KiL" And Hero(1).IsAnimationFinished() Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(10)
                    HeroAnimasi(1) = "Static"
                End If
            End If
        End If
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
            ' Releasing both turn keys drops only LKa and LKi to Static. KaL and KiL are left to
            ' finish or are replaced by the throttle branch.
            If HeroAnimasi(1) = "LKa" Or HeroAnimasi(1) = "LKi" Then
                Hero(1).SetAnimationLoop(False)
                Hero(1).SetAnimationByName("Static")
                Hero(1).PlayAnimation(1)
                HeroAnimasi(1) = "Static"
            End If
        End If
        Posisi.x = 0
        Posisi.y = 43.636363 * 125
        Posisi.z = -363.636352 * 25
        Rotasi.x = 0
        Rotasi.y = 7.272727 * 25
        Rotasi.z = 0

        '********************** Anti Kelewat Batas Planet Level 5 **********************
        HeroNewPos(1) = Hero(1).GetPosition()
        HeroCityNewPos(1) = Hero(1).GetPosition()
        ' Both city positions use a fixed height of 155, so the city check ignores the hero's
        ' actual height.
        HeroCityOldPos(1).y = 155
        HeroCityNewPos(1).y = 155

        HeroLanggar(1) = False
        ' The city check runs first, and the level check runs only if the city check finds no hit.
        ' A hit from either check puts x and z back to the saved values. The height is set to 156
        ' in both cases.
        HeroLanggar(1) = CBool(Hero_Collision_City_Level5(HeroCityOldPos(1), HeroCityNewPos(1), 1))
        If HeroLanggar(1) = False Then
            HeroLanggar(1) = CBool(Hero_Collision_Level5(HeroOldPos(1), HeroNewPos(1), 1))
        End If
        If HeroLanggar(1) = True Then
            Hero(1).SetPosition(HeroOldPos(1).x, 156, HeroOldPos(1).z)
        Else
            Hero(1).SetPosition(HeroNewPos(1).x, 156, HeroNewPos(1).z)
        End If
        '********************** Akhir Dari Anti Kelewat Batas Planet Level 5 **********************

        '********************** Kecepatan Terhambat Level 5 **********************
        PosisiHero(1) = Hero(1).GetPosition()
        Hero_SpeedBump_Level5(HeroOldPos(1), HeroNewPos(1), 1)


        '********************** Akhir Dari Kecepatan Terhambat Level 5 **********************

        If AdaPenumpang(1, 1) = True Then
            ' Each of the eight passenger slots, when filled, is placed 14 units above the hero
            ' and turned to the hero's heading.
            Penumpang01(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang01(1).SetRotation(0, SudutY(1), 0)
        End If

        If AdaPenumpang(1, 2) = True Then
            Penumpang02(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang02(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 3) = True Then
            Penumpang03(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang03(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 4) = True Then
            Penumpang04(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang04(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 5) = True Then
            Penumpang05(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang05(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 6) = True Then
            Penumpang06(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang06(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 7) = True Then
            Penumpang07(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang07(1).SetRotation(0, SudutY(1), 0)
        End If
        If AdaPenumpang(1, 8) = True Then
            Penumpang08(1).SetPosition(PosisiHero(1).x, PosisiHero(1).y + 14, PosisiHero(1).z)
            Penumpang08(1).SetRotation(0, SudutY(1), 0)
        End If

        'Akhir dari Reaksi terhadap penumpang
        Hero(1).PlayAnimation(100 + 10 * Speed(1))
    End Sub

#End Region
End Module
