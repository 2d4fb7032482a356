' Handles keyboard input for player one's vehicle in level 4 on each call. P pauses, M resumes,
' and Escape stops the current level's music, unloads the level and returns to the main page.
' Without Escape, the arrow keys change Speed(1) and SudutY(1), move and turn Hero(1), and pick
' its animation. The move is then checked against the city and level collisions, and any carried
' passenger models are placed on the result. Old positions are captured first, so each call
' compares where the hero was with where input moved it.
Imports DxVBLibA
Imports QualaLin

Partial Module modInput

    Public Sub CheckInputLevel4_1Player()

        'pos hero
        HeroOldPos(1) = Hero(1).GetPosition

        'posisi hero kota
        HeroCityOldPos(1) = Hero(1).GetPosition

        'pause dan lanjutkan game
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) = True And Status = "Running Level 4" Then
            ' The status string must match exactly, so P only pauses a running level 4 and M only
            ' resumes from "Paused". Both checks run in the same call, so pressing P and M
            ' together pauses and then resumes at once.
            Status = "Paused"
        End If
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) = True And Status = "Paused" Then
            Status = "Running Level 4"
        End If

        'Keluar dari game
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_ESCAPE) = True Then

            ' Only Level values 1 to 6 stop a track; any other value stops none before the level
            ' is unloaded.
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

            'form 1
            Form1.Panel1.Visible = False
            Form1.PictureBox4.Visible = True

            'viewport to default
            TV.SetViewport(Viewport3, True)

            'update keadaan
            LevelLoading = False

            'reset animasi
            For I = 1 To 2
                ' Both hero slots and vehicle slots 2 to 10 go back to "Static", so a later level
                ' starts from the idle animation state.
                HeroAnimasi(I) = "Static"
            Next I

            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I

            'looping
            MainStatus = "Main Page"
            ' The Escape branch skips all movement below, so the hero is not moved in the call
            ' that leaves the level.
            Effect.FadeIn(1000)

        Else

            'GAS
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then

                ' From a standstill, pressing up starts the one-shot "Mulai" animation. Once it
                ' finishes, and while not steering, the animation drops back to "Static".
                If Speed(1) = 0 Then
                    Hero(1).SetAnimationByName("Mulai")
                    Hero(1).PlayAnimation(10)
                    Hero(1).SetAnimationLoop(False)
                    HeroAnimasi(1) = "Mulai"
                ElseIf Speed(1) > 0 And Hero(1).IsAnimationFinished = True And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If

                ' Each call with up held adds 0.8, capped at HeroMaxSpeed(1) and floored at 0. For
                ' example, 2.0 becomes 2.8.
                Speed(1) = Speed(1) + 0.8

                If Speed(1) > HeroMaxSpeed(1) Then
                    Speed(1) = HeroMaxSpeed(1)
                End If

                If Speed(1) < 0 Then
                    Speed(1) = 0
                End If

                Hero(1).MoveRelative(Speed(1), 0, 0)
                ' The gauge maps speed onto 0 to 100 with 15 as full scale. Speed 7.5 shows 50.
                Form1.KecP1.Value = Speed(1) * 100 / 15
            End If

            'MUNDUR
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then

                ' Down only brakes: speed falls by 0.5 per call and is clamped at 0, so the hero
                ' never reverses. With up and down both held, the net change is +0.3 and
                ' MoveRelative runs twice in that call.
                Speed(1) = Speed(1) - 0.5

                If Speed(1) < 0 Then
                    Speed(1) = 0
                End If
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 15

            End If

            'DIAM
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) = False Then

                ' With neither up nor down held, the hero coasts and loses Berat of speed per call
                ' until it reaches 0.
                Dayung = 0
                Speed(1) = Speed(1) - Berat

                If Speed(1) < 0 Then
                    Speed(1) = 0
                End If
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 15

            End If

            'KANAN
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then

                ' Turning needs forward speed. SudutY(1) tracks the same 2-step yaw applied to the
                ' model, because the passenger placement below reads it.
                If Speed(1) > 0 Then

                    Hero(1).RotateY(2, False)
                    SudutY(1) = SudutY(1) + 2

                    ' Right-turn animation steps: Static starts LKi. A pending LKa switches to
                    ' KaL. A finished KaL returns to Static.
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

            'KIRI
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
                ' Mirror of the right-turn block: Static starts LKa, a pending LKi switches to
                ' KiL, and a finished KiL returns to Static.
                If Speed(1) > 0 Then

                    Hero(1).RotateY(-2, False)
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

            'DIAM
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) = False Then
                ' Only the LKa and LKi states are cleared on release. KaL and KiL stay until a
                ' later turn finishes them.
                If HeroAnimasi(1) = "LKa" Or HeroAnimasi(1) = "LKi" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(1)
                    HeroAnimasi(1) = "Static"
                End If

            End If

            HeroNewPos(1) = Hero(1).GetPosition
            HeroCityNewPos(1) = Hero(1).GetPosition

            ' Height is zeroed on the city pair only, so the city collision test compares
            ' positions in the flat x/z plane.
            HeroCityOldPos(1).y = 0
            HeroCityNewPos(1).y = 0

            HeroLanggar(1) = False

            ' The level collision test runs only when the city test reports no hit, so a city hit
            ' skips it.
            HeroLanggar(1) = Hero_Collision_City_Level4(HeroCityOldPos(1), HeroCityNewPos(1), 1)
            If HeroLanggar(1) = False Then
                HeroLanggar(1) = Hero_Collision_Level4(HeroOldPos(1), HeroNewPos(1), 1)
            End If

            ' On a hit, the hero goes back to its old x and z. Either way, y is forced to -2.
            If HeroLanggar(1) = True Then
                'ketabrak
                Hero(1).SetPosition(HeroOldPos(1).x, -2, HeroOldPos(1).z)
            Else
                'Kalau tidak di tabrak
                Hero(1).SetPosition(HeroNewPos(1).x, -2, HeroNewPos(1).z)
            End If

            ' PosisiHero(1) holds the position after collision handling and anchors the passengers
            ' below.
            PosisiHero(1) = Hero(1).GetPosition()

            ' The speed-bump check gets the unresolved new position, even when a collision has
            ' moved the hero back.
            Hero_SpeedBump_Level4(HeroOldPos(1), HeroNewPos(1), 1)

            'penumpang
            If AdaPenumpang(1, 1) = True Then
                ' Each present passenger slot is placed 13 above the hero and 1 unit along the
                ' SinT/CosT of SudutY(1), then turned to the same yaw. All eight slots use the
                ' same point.
                Penumpang01(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang01(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 2) = True Then
                Penumpang02(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang02(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 3) = True Then
                Penumpang03(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang03(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 4) = True Then
                Penumpang04(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang04(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 5) = True Then
                Penumpang05(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang05(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 6) = True Then
                Penumpang06(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang06(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 7) = True Then
                Penumpang07(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang07(1).SetRotation(0, SudutY(1), 0)
            End If

            If AdaPenumpang(1, 8) = True Then
                Penumpang08(1).SetPosition(PosisiHero(1).x + (1 * (Math.SinT(SudutY(1)))), PosisiHero(1).y + 13, PosisiHero(1).z + (1 * (Math.CosT(SudutY(1)))))
                Penumpang08(1).SetRotation(0, SudutY(1), 0)
            End If

            ' This call runs after every earlier PlayAnimation in the pass and scales with speed.
            ' At speed 5 it passes 150, and at rest it passes 100.
            Hero(1).PlayAnimation(100 + (10 * (Speed(1))))

        End If

    End Sub

End Module
