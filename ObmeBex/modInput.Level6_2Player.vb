' Reads one frame of keyboard input for the two-player game on level 6. It handles pause and
' resume, and Escape, which leaves the level for the main page. It then drives Hero(2) with
' W/S/A/D and Hero(1) with the arrow keys: each hero moves forward by its current speed and turns
' by 2 per frame. After both have moved, their new positions go through Hero_Collision_City_Level6
' and then Hero_Collision_Level6, and a hero that collides is put back at its start-of-frame x and
' z. Passengers riding each hero are then placed on it, and the animation rate follows each hero's
' speed.
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia   'Falcon Sound System
Imports System.Media

Partial Module modInput

    Public Sub CheckInputLevel6_2Player()
        ' The start-of-frame positions must be saved before any MoveRelative call below, because
        ' the collision checks compare them with the positions read after movement and restore
        ' them when a collision is reported.
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition
        HeroOldPos(2) = Hero(2).GetPosition
        HeroCityOldPos(2) = Hero(2).GetPosition

        ' P pauses only from exactly "Running Level 6", and M resumes only from "Paused"; since
        ' the M test runs after the P test, holding both keys in one frame pauses and resumes
        ' straight away.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) And Status = "Running Level 6" Then Status = "Paused"
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then Status = "Running Level 6"

        ' Escape stops the music of whichever level is current, unloads the level, brings back the
        ' menu picture boxes and viewport, and resets the animation state names; Exit Sub keeps
        ' the movement and collision code below from running after the unload.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_ESCAPE) Then
            'Select Case That Level
            If Level = 1 Then MusikLevel1.Stop_()
            If Level = 2 Then MusikLevel2.Stop_()
            If Level = 3 Then MusikLevel3.Stop_()

            If Level = 4 Then MusikLevel4.Stop_()
            If Level = 5 Then MusikLevel5.Stop_()
            If Level = 6 Then MusikLevel6.Stop_()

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
            For i = 1 To 2
                HeroAnimasi(i) = "Static"
            Next
            For i = 2 To 10
                BecaAnimasi(i) = "Static"
            Next
            MainStatus = "Main Page"

            Effect.FadeIn(1000)

            Exit Sub
        End If


        Dim Vector1 As D3DVECTOR
        Dim Vector2 As D3DVECTOR

        ' W accelerates Hero(2) by 0.5 per frame up to HeroMaxSpeed(2); starting from rest plays
        ' the one-shot "Mulai" clip, and once the hero is moving with that clip finished and no
        ' turn key held, the state returns to "Static".
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) Then
            If Speed(2) = 0 Then
                Hero(2).SetAnimationByName("Mulai")
                Hero(2).PlayAnimation(10)
                Hero(2).SetAnimationLoop(False)
                HeroAnimasi(2) = "Mulai"
            ElseIf Speed(2) > 0 And Hero(2).IsAnimationFinished = True And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) Then
                Hero(2).SetAnimationByName("Static")
                HeroAnimasi(2) = "Static"
            End If

            Speed(2) = Speed(2) + 0.5
            If Speed(2) > HeroMaxSpeed(2) Then Speed(2) = HeroMaxSpeed(2)
            If Speed(2) < 0 Then Speed(2) = 0

            Hero(2).MoveRelative(Speed(2), 0, 0)
            ' The speed bar maps speed 25 to 100, so a speed of 12.5 shows 50; CInt rounds the
            ' result to a whole number.
            Form1.KecP2.Value = CInt(Speed(2) * 100 / 25)
        End If


        ' S brakes by 0.5 per frame and is clamped at zero, so holding it never makes the hero
        ' reverse.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) Then
            Speed(2) = Speed(2) - 0.5
            If Speed(2) < 0 Then Speed(2) = 0

            Hero(2).MoveRelative(Speed(2), 0, 0)
            Form1.KecP2.Value = CInt(Speed(2) * 100 / 25)
        End If


        ' With neither throttle key held, speed decays by Berat every frame until it reaches zero;
        ' Dayung is shared by both players and is zeroed whenever either one has no throttle
        ' input.
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) Then
            Dayung = 0
            Speed(2) = Speed(2) - Berat
            If Speed(2) < 0 Then Speed(2) = 0

            Hero(2).MoveRelative(Speed(2), 0, 0)
            Form1.KecP2.Value = CInt(Speed(2) * 100 / 25)
        End If


        ' Turning works only while the hero is moving; SudutY accumulates the same 2 per frame as
        ' RotateY, so it stays in step with the mesh heading and can later orient the passengers.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) Then
            If Speed(2) > 0 Then
                Hero(2).RotateY(2)
                SudutY(2) = SudutY(2) + 2
                ' A small animation state machine: from Static the hero leans right (LKi); if it
                ' was leaning left (LKa), the KaL transition plays first, and only when KaL has
                ' finished does the state return to Static.
                If HeroAnimasi(2) = "Static" Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("LKi")
                    Hero(2).PlayAnimation(5)
                    HeroAnimasi(2) = "LKi"
                ElseIf HeroAnimasi(2) = "LKa" Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("KaL")
                    Hero(2).PlayAnimation(30)
                    HeroAnimasi(2) = "KaL"
                ElseIf HeroAnimasi(2) = "KaL" And Hero(2).IsAnimationFinished = True Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("Static")
                    Hero(2).PlayAnimation(10)
                    HeroAnimasi(2) = "Static"
                End If
            End If
        End If


        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) Then
            If Speed(2) > 0 Then
                Hero(2).RotateY(-2)
                SudutY(2) = SudutY(2) - 2
                If HeroAnimasi(2) = "Static" Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("LKa")
                    Hero(2).PlayAnimation(5)
                    HeroAnimasi(2) = "LKa"
                ElseIf HeroAnimasi(2) = "LKi" Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("KiL")
                    Hero(2).PlayAnimation(30)
                    HeroAnimasi(2) = "KiL"
                ElseIf HeroAnimasi(2) = "KiL" And Hero(2).IsAnimationFinished = True Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("Static")
                    Hero(2).PlayAnimation(10)
                    HeroAnimasi(2) = "Static"
                End If
            End If
        End If

        ' Releasing both turn keys snaps a plain lean back to Static, while a running KaL or KiL
        ' transition is left to finish.
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) Then
            If HeroAnimasi(2) = "LKa" Or HeroAnimasi(2) = "LKi" Then
                Hero(2).SetAnimationLoop(False)
                Hero(2).SetAnimationByName("Static")
                Hero(2).PlayAnimation(10)
                HeroAnimasi(2) = "Static"
            End If
        End If


        ' Hero(1) follows the same rules as Hero(2) but accelerates faster, by 0.8 per frame.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
            If Speed(1) = 0 Then
                Hero(1).SetAnimationLoop(False)
                Hero(1).SetAnimationByName("Mulai")
                Hero(1).PlayAnimation(10)
                HeroAnimasi(1) = "Mulai"
            ElseIf Speed(1) > 0 And Hero(1).IsAnimationFinished = True And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If

            ' From rest, three frames of UP give speeds of 0.8, 1.6 and 2.4, each one capped at
            ' HeroMaxSpeed(1).
            Speed(1) = Speed(1) + 0.8
            If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
            If Speed(1) < 0 Then Speed(1) = 0

            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = CInt(Speed(1) * 100 / 25)
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
            Speed(1) = Speed(1) - 0.5
            If Speed(1) < 0 Then Speed(1) = 0

            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = CInt(Speed(1) * 100 / 25)
        End If

        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
            Dayung = 0
            Speed(1) = Speed(1) - Berat
            If Speed(1) < 0 Then Speed(1) = 0
            Hero(1).MoveRelative(Speed(1), 0, 0)
            Form1.KecP1.Value = CInt(Speed(1) * 100 / 25)
        End If


        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
            If Speed(1) > 0 Then
                Hero(1).RotateY(2)
                SudutY(1) = SudutY(1) + 2
                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("LKi")
                    Hero(1).PlayAnimation(5)
                    HeroAnimasi(1) = "LKi"
                ElseIf HeroAnimasi(1) = "LKa" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("KaL")
                    Hero(1).PlayAnimation(30)
                    HeroAnimasi(1) = "KaL"
                ElseIf HeroAnimasi(1) = "KaL" And Hero(1).IsAnimationFinished = True Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(10)
                    HeroAnimasi(1) = "Static"
                End If
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
            If Speed(1) > 0 Then
                Hero(1).RotateY(-2)
                SudutY(1) = SudutY(1) - 2

                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("LKa")
                    Hero(1).PlayAnimation(5)
                    HeroAnimasi(1) = "LKa"
                ElseIf HeroAnimasi(1) = "LKi" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("KiL")
                    Hero(1).PlayAnimation(30)
                    HeroAnimasi(1) = "KiL"
                ElseIf HeroAnimasi(1) = "KiL" And Hero(1).IsAnimationFinished = True Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(10)
                    HeroAnimasi(1) = "Static"
                End If
            End If
        End If

        ' Here the snap back to Static plays at rate 1, where Hero(2) uses 10.
        If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
            If HeroAnimasi(1) = "LKa" Or HeroAnimasi(1) = "LKi" Then
                Hero(1).SetAnimationLoop(False)
                Hero(1).SetAnimationByName("Static")
                Hero(1).PlayAnimation(1)
                HeroAnimasi(1) = "Static"
            End If

        End If

        Vector2.x = 0
        Vector2.y = 5454.5454F
        Vector2.z = -9090.909F

        Vector1.x = 0
        Vector1.y = 181.81818F
        Vector1.z = 0

        ' These positions are read after every move of this frame, so they include both the
        ' throttle and the decay movement.
        HeroNewPos(1) = Hero(1).GetPosition
        HeroCityNewPos(1) = Hero(1).GetPosition


        ' The city check compares both positions at a fixed height of -82, so a vertical offset
        ' cannot affect it; the second collision test runs only when the city test finds nothing.
        HeroCityOldPos(1).y = -82
        HeroCityNewPos(1).y = -82
        HeroLanggar(1) = False
        HeroLanggar(1) = Hero_Collision_City_Level6(HeroCityOldPos(1), HeroCityNewPos(1), 1)
        If HeroLanggar(1) = False Then
            HeroLanggar(1) = Hero_Collision_Level6(HeroOldPos(1), HeroNewPos(1), 1)
        End If

        HeroNewPos(2) = Hero(2).GetPosition
        HeroCityNewPos(2) = Hero(2).GetPosition


        HeroCityOldPos(2).y = -82
        HeroCityNewPos(2).y = -82
        HeroLanggar(2) = False
        HeroLanggar(2) = Hero_Collision_City_Level6(HeroCityOldPos(2), HeroCityNewPos(2), 2)
        If HeroLanggar(2) = False Then
            HeroLanggar(2) = Hero_Collision_Level6(HeroOldPos(2), HeroNewPos(2), 2)
        End If

        ' On a collision the hero goes back to its start-of-frame x and z, and in every case y is
        ' forced to -83, so the hero always ends the frame at that height.
        If HeroLanggar(1) = True Then
            Hero(1).SetPosition(HeroOldPos(1).x, -83, HeroOldPos(1).z)
        Else
            Hero(1).SetPosition(HeroNewPos(1).x, -83, HeroNewPos(1).z)
        End If

        If HeroLanggar(2) = True Then
            Hero(2).SetPosition(HeroOldPos(2).x, -83, HeroOldPos(2).z)
        Else
            Hero(2).SetPosition(HeroNewPos(2).x, -83, HeroNewPos(2).z)
        End If

        ' PosisiHero holds the final, collision-corrected positions that the passenger loop below
        ' uses.
        PosisiHero(1) = Hero(1).GetPosition
        PosisiHero(2) = Hero(2).GetPosition

        ' The speed-bump routine receives the start position and the position read before any
        ' collision rollback, not the corrected one in PosisiHero.
        Hero_SpeedBump_Level6(HeroOldPos(1), HeroNewPos(1), 1)
        Hero_SpeedBump_Level6(HeroOldPos(2), HeroNewPos(2), 2)


        ' For each hero, every one of the eight passenger slots that is occupied is placed 15
        ' units above the hero and turned about Y only, to the hero's accumulated heading SudutY.
        For I = 1 To 2
            If AdaPenumpang(I, 1) = True Then
                Penumpang01(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang01(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 2) = True Then
                Penumpang02(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang02(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 3) = True Then
                Penumpang03(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang03(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 4) = True Then
                Penumpang04(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang04(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 5) = True Then
                Penumpang05(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang05(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 6) = True Then
                Penumpang06(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang06(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 7) = True Then
                Penumpang07(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang07(I).SetRotation(0, SudutY(I), 0)
            End If

            If AdaPenumpang(I, 8) = True Then
                Penumpang08(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 15, PosisiHero(I).z)
                Penumpang08(I).SetRotation(0, SudutY(I), 0)
            End If
        Next


        ' These calls run last, so they override the clip rates set above; the rate is 100 + 10 ×
        ' speed, so a hero at speed 5 plays at 150 and a hero at rest plays at 100.
        Hero(1).PlayAnimation(100 + 10 * Speed(1))
        Hero(2).PlayAnimation(100 + 10 * Speed(2))
    End Sub
End Module
