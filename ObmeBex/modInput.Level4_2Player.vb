' Reads the keyboard each frame for the two-player level 4 race, driving Hero(2) with W, A, S and
' D and Hero(1) with the arrow keys. Each hero's position is saved before it moves. The keys then
' change its speed and heading, and collision checks compare the old and new positions, sending
' the hero back to its old spot on a hit. Speed, heading and animation state live in shared arrays
' indexed 1 and 2, which the turn animation state machine, the speed gauges on Form1 and the
' passenger placement all read. Escape leaves the level and returns to the main page instead of
' doing any movement.
Imports QualaLin
Imports TV3DMedia
Imports DxVBLibA
Partial Module modInput


    Public Sub CheckInputLevel4_2Player()

        'Gerak Hero
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition

        HeroOldPos(2) = Hero(2).GetPosition
        HeroCityOldPos(2) = Hero(2).GetPosition

        ' P only pauses from "Running Level 4" and M only resumes from "Paused", so each key does
        ' nothing while the status is in the other state.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) And Status = "Running Level 4" Then
            Status = "Paused"
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then
            Status = "Running Level 4"
        End If

        ' Escape takes priority: when it is pressed, no movement runs this frame and the level is
        ' torn down.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_ESCAPE) Then
            ' Only the track of the current Level from 1 to 6 is stopped; any other Level value
            ' stops no music.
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
            ' After unloading, the game panel is hidden, the menu pictures are shown, rendering
            ' switches to Viewport3, and PictureBox2 and PictureBox3 are disabled.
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

            ' Animation state names are reset so a later level starts from the "Static" branch of
            ' the turn state machine. Only BecaAnimasi slots 2 to 10 are reset here; slot 1 is
            ' left as it is.
            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next I
            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I
            MainStatus = "Main Page"
            Effect.FadeIn(1000)
        Else
            ' W accelerates Hero(2). From a standstill it plays "Mulai". Once moving, and when the
            ' previous animation has finished with no turn key held, it drops back to "Static" so
            ' the turn branches below can start from there.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) Then
                If Speed(2) = 0 Then
                    Hero(2).SetAnimationByName("Mulai")
                    Hero(2).PlayAnimation(10)
                    Hero(2).SetAnimationLoop(False)
                    HeroAnimasi(2) = "Mulai"
                ElseIf Speed(2) > 0 And Hero(2).IsAnimationFinished = True And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) = False Then
                    Hero(2).SetAnimationByName("Static")
                    HeroAnimasi(2) = "Static"
                End If
                ' Speed rises by 0.8 per frame and is clamped to HeroMaxSpeed(2); for example,
                ' from 0, five held frames give 4.0 if the maximum allows it.
                Speed(2) = Speed(2) + 0.8
                If Speed(2) > HeroMaxSpeed(2) Then Speed(2) = HeroMaxSpeed(2)
                If Speed(2) < 0 Then Speed(2) = 0
                Hero(2).MoveRelative(Speed(2), 0, 0)
                ' The gauge shows speed as a share of 15: a speed of 4.0 gives CInt(26.67) = 27,
                ' and 15 gives 100.
                Form1.KecP2.Value = CInt(Speed(2) * 100 / 15)
            End If
            ' S brakes by 0.5 per frame, floored at 0. With W and S both held, both blocks run and
            ' the hero moves twice: from 2.0, W moves it 2.8, then S moves it 2.3 in the same
            ' frame, for a net speed gain of 0.3.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) Then
                Speed(2) = Speed(2) - 0.5
                If Speed(2) < 0 Then Speed(2) = 0
                Hero(2).MoveRelative(Speed(2), 0, 0)
                Form1.KecP2.Value = CInt(Speed(2) * 100 / 15)
            End If
            ' With neither key held the boat coasts: speed falls by Berat each frame until it
            ' reaches 0, and the hero still moves by the reduced speed. Dayung is a single shared
            ' value, so either player coasting clears it.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) = False Then
                Dayung = 0
                Speed(2) = Speed(2) - Berat
                If Speed(2) < 0 Then Speed(2) = 0
                Hero(2).MoveRelative(Speed(2), 0, 0)
                Form1.KecP2.Value = CInt(Speed(2) * 100 / 15)
            End If
            ' Turning only happens while moving. RotateY and SudutY change together, so SudutY
            ' stays equal to the heading used to place passengers.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) Then
                If Speed(2) > 0 Then
                    Hero(2).RotateY(2)
                    SudutY(2) = SudutY(2) + 2
                    ' In the turn animation state machine, Static goes to LKi on D. From LKa, D
                    ' switches to KaL, which returns to Static only once it has finished and D is
                    ' still held.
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
            ' This mirrors the D block. If A and D are both held while moving, the two rotations
            ' cancel; from Static, the D block sets LKi and this block then immediately turns it
            ' into KiL.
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
            ' Releasing both turn keys sends only LKa and LKi back to Static. KaL and KiL stay
            ' until their own key is held again after they finish.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) = False Then
                If HeroAnimasi(2) = "LKa" Or HeroAnimasi(2) = "LKi" Then
                    Hero(2).SetAnimationLoop(False)
                    Hero(2).SetAnimationByName("Static")
                    Hero(2).PlayAnimation(10)
                    HeroAnimasi(2) = "Static"
                End If
            End If

            'Pemain Ke2
            '--------------------------------------------------------------------------------------------------------
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
                If Speed(1) = 0 Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Mulai")
                    Hero(1).PlayAnimation(10)
                    HeroAnimasi(1) = "Mulai"
                ElseIf Speed(1) > 0 And Hero(1).IsAnimationFinished = True And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) = False Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
                Speed(1) = Speed(1) + 0.8
                If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = CInt(Speed(1) * 100 / 15)
            End If
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
                Speed(1) = Speed(1) - 0.5
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = CInt(Speed(1) * 100 / 15)
            End If
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) = False Then
                Dayung = 0
                Speed(1) = Speed(1) - Berat
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = CInt(Speed(1) * 100 / 15)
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
            ' This is the same release rule as for Hero(2), except that the Static animation is
            ' played at rate 1 instead of 10.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) = False Then
                If HeroAnimasi(1) = "LKa" Or HeroAnimasi(1) = "LKi" Then
                    Hero(1).SetAnimationLoop(False)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(1)
                    HeroAnimasi(1) = "Static"
                End If
            End If
            Dim NewRotation As D3DVECTOR, NewPosition As D3DVECTOR
            NewPosition.x = 0 : NewPosition.y = 5454.5454 : NewPosition.z = -9090.909
            NewRotation.x = 0 : NewRotation.y = 181.81818 : NewRotation.z = 0

            ' New positions are read after all movement. The city copies have y forced to 0 at
            ' both ends, so that check works only on the ground plane.
            HeroNewPos(1) = Hero(1).GetPosition
            HeroCityNewPos(1) = Hero(1).GetPosition
            HeroCityOldPos(1).y = 0
            HeroCityNewPos(1).y = 0

            HeroLanggar(1) = False
            ' The city check runs first, and the second level 4 check runs only if the first
            ' reports no hit, so either check alone is enough to block the move.
            HeroLanggar(1) = Hero_Collision_City_Level4(HeroCityOldPos(1), HeroCityNewPos(1), 1)
            If HeroLanggar(1) = False Then
                HeroLanggar(1) = Hero_Collision_Level4(HeroOldPos(1), HeroNewPos(1), 1)
            End If
            HeroNewPos(2) = Hero(2).GetPosition
            HeroCityNewPos(2) = Hero(2).GetPosition
            HeroCityOldPos(2).y = 0
            HeroCityNewPos(2).y = 0

            HeroLanggar(2) = False
            HeroLanggar(2) = Hero_Collision_City_Level4(HeroCityOldPos(2), HeroCityNewPos(2), 2)
            If HeroLanggar(2) = False Then
                HeroLanggar(2) = Hero_Collision_Level4(HeroOldPos(2), HeroNewPos(2), 2)
            End If

            ' On a hit, the hero goes back to its x and z from the start of the frame. In both
            ' cases its height is pinned to 5.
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
            ' Positions are read back after the correction, so passengers follow where the hero
            ' actually ends up rather than where it tried to go.
            PosisiHero(1) = Hero(1).GetPosition
            PosisiHero(2) = Hero(2).GetPosition

            ' The speed bump check receives the pre-correction new position, not the position
            ' after a collision rollback.
            Hero_SpeedBump_Level4(HeroOldPos(1), HeroNewPos(1), 1)
            Hero_SpeedBump_Level4(HeroOldPos(2), HeroNewPos(2), 2)

            ' Each of the eight passenger slots per hero is placed only when AdaPenumpang marks
            ' it. A passenger sits 13 units above the hero and 1 unit along its heading, turned to
            ' SudutY; at a SudutY of 0, SinT gives 0 and CosT gives 1, so the passenger lands at
            ' x+0, z+1.
            For I = 1 To 2
                If AdaPenumpang(I, 1) = True Then
                    Penumpang01(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang01(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 2) = True Then
                    Penumpang02(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang02(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 3) = True Then
                    Penumpang03(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang03(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 4) = True Then
                    Penumpang04(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang04(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 5) = True Then
                    Penumpang05(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang05(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 6) = True Then
                    Penumpang06(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang06(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 7) = True Then
                    Penumpang07(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang07(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 8) = True Then
                    Penumpang08(I).SetPosition(PosisiHero(I).x + (1 * Math.SinT(SudutY(I))), PosisiHero(I).y + 13, PosisiHero(I).z + (1 * Math.CosT(SudutY(I))))
                    Penumpang08(I).SetRotation(0, SudutY(I), 0)
                End If
            Next I

            ' The animation rate follows speed, and this call runs after every other PlayAnimation
            ' call in the frame: a speed of 0 gives 100, and a speed of 4.0 gives 140.
            Hero(1).PlayAnimation(100 + (10 * Speed(1)))
            Hero(2).PlayAnimation(100 + (10 * Speed(2)))

        End If

    End Sub

End Module
