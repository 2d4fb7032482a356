' Runs one frame of keyboard handling for player one in level 6. P and M toggle the pause status,
' and Escape tears the level down and returns to the main page. Otherwise the arrow keys change
' Hero(1)'s speed and heading and step its animation state, which is kept in HeroAnimasi(1). The
' move is then checked against the city and the level: a hit puts the hero back at the position
' taken at entry. Speed bumps come next, and any passengers are moved to follow.
Imports DxVBLibA
Imports QualaLin
Imports QualaLin.CONST_TV_KEY

Partial Module modInput

    Public Sub CheckInputLevel6_1Player()
        ' Taken before any MoveRelative call, so these are the last collision-free positions that
        ' a hit falls back to.
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition

        '----------------------------------------------[ MAIN MENU ]------------------------------------------------------

        If Input.IsKeyPressed(TV_KEY_P) And Status = "Running Level 6" Then Status = "Paused"
        ' If P and M are both held while running, this line sees "Paused" and turns the status
        ' straight back, so the game does not pause.
        If Input.IsKeyPressed(TV_KEY_M) And Status = "Paused" Then Status = "Running Level 6"

        ' The Escape branch skips all movement and collision work for this frame.
        If Input.IsKeyPressed(TV_KEY_ESCAPE) Then
            ' Only levels 1 to 6 have music to stop; any other Level value stops nothing.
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

            ' The level is unloaded before the UI switches to the picture box and viewport of the
            ' main page.
            Global_Unload_Level()

            Form1.Panel1.Visible = False
            Form1.PictureBox4.Visible = True
            TV.SetViewport(Viewport3, 1)
            LevelLoading = False

            ' Resets the animation names of both heroes, plus those of BecaAnimasi entries 2 to
            ' 10, so the next level starts them from "Static".
            For I = 1 To 2 Step 1
                HeroAnimasi(I) = "Static"
            Next I

            For I = 2 To 10 Step 1
                BecaAnimasi(I) = "Static"
            Next I

            MainStatus = "Main Page"
            Effect.FadeIn(1000)
        Else

            '----------------------------------------------[ Player 01 Hero ]------------------------------------------------------

            If Input.IsKeyPressed(TV_KEY_UP) Then
                ' From rest, "Mulai" plays once. Once moving, it is replaced by "Static" when it
                ' has finished and no turn key is held, so turn animations are not cut off.
                If Speed(1) = 0 Then
                    Hero(1).SetAnimationByName("Mulai")
                    Hero(1).PlayAnimation(1)
                    Hero(1).SetAnimationLoop(0)
                    HeroAnimasi(1) = "Mulai"
                ElseIf Speed(1) > 0 And Hero(1).IsAnimationFinished And Not Input.IsKeyPressed(TV_KEY_LEFT) And Not Input.IsKeyPressed(TV_KEY_RIGHT) Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If

                ' Speed rises 0.5 per frame up to HeroMaxSpeed(1). The gauge shows Speed*4, so a
                ' speed of 12.5 reads 50.
                Speed(1) = Speed(1) + 0.5
                If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
                If Speed(1) < 0 Then Speed(1) = 0

                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 25
            End If

            ' Braking lowers speed 0.5 per frame but stops at 0, so the hero never reverses.
            If Input.IsKeyPressed(TV_KEY_DOWN) Then
                Speed(1) = Speed(1) - 0.5
                If Speed(1) < 0 Then Speed(1) = 0

                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 25
            End If

            ' With neither key held, speed drains by Berat each frame until it reaches 0, and the
            ' hero still coasts at the reduced speed.
            If Input.IsKeyPressed(TV_KEY_DOWN) = 0 And Input.IsKeyPressed(TV_KEY_UP) = 0 Then
                Dayung = 0
                Speed(1) = Speed(1) - Berat
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = Speed(1) * 100 / 25
            End If

            ' Steering only works while moving. Each frame adds 2 degrees, and SudutY(1) copies
            ' the hero's yaw so passengers can be turned to match.
            If Input.IsKeyPressed(TV_KEY_RIGHT) Then
                If Speed(1) > 0 Then
                    Hero(1).RotateY(2)
                    SudutY(1) = SudutY(1) + 2

                    ' Turning from rest starts the "LKi" lean. Turning against an "LKa" lean plays
                    ' the "KaL" transition at rate 30, and once that finishes the hero returns to
                    ' "Static".
                    If HeroAnimasi(1) = "Static" Then
                        Hero(1).SetAnimationLoop(0)
                        Hero(1).SetAnimationByName("LKi")
                        Hero(1).PlayAnimation(1)
                        HeroAnimasi(1) = "LKi"
                    ElseIf HeroAnimasi(1) = "LKa" Then
                        Hero(1).SetAnimationLoop(0)
                        Hero(1).SetAnimationByName("KaL")
                        Hero(1).PlayAnimation(30)
                        HeroAnimasi(1) = "KaL"

                    ElseIf HeroAnimasi(1) = "KaL" And Hero(1).IsAnimationFinished Then
                        Hero(1).SetAnimationLoop(0)
                        Hero(1).SetAnimationByName("Static")
                        Hero(1).PlayAnimation(10)
                        HeroAnimasi(1) = "Static"
                    End If
                End If
            End If

            If Input.IsKeyPressed(TV_KEY_LEFT) Then
                If Speed(1) > 0 Then
                    Hero(1).RotateY(-2)
                    SudutY(1) = SudutY(1) - 2

                    ' Mirrors the right-turn states: "LKa" from rest, "KiL" out of an "LKi" lean,
                    ' then "Static".
                    If HeroAnimasi(1) = "Static" Then
                        Hero(1).SetAnimationLoop(0)
                        Hero(1).SetAnimationByName("LKa")
                        Hero(1).PlayAnimation(1)
                        HeroAnimasi(1) = "LKa"
                    ElseIf HeroAnimasi(1) = "LKi" Then
                        Hero(1).SetAnimationLoop(0)
                        Hero(1).SetAnimationByName("KiL")
                        Hero(1).PlayAnimation(30)
                        HeroAnimasi(1) = "KiL"

                    ElseIf HeroAnimasi(1) = "KiL" And Hero(1).IsAnimationFinished Then
                        Hero(1).SetAnimationLoop(0)
                        Hero(1).SetAnimationByName("Static")
                        Hero(1).PlayAnimation(10)
                        HeroAnimasi(1) = "Static"
                    End If
                End If
            End If

            ' Releasing both turn keys drops a lean at once, but a running KaL/KiL transition is
            ' left to end on its own.
            If Input.IsKeyPressed(TV_KEY_RIGHT) = 0 And Input.IsKeyPressed(TV_KEY_LEFT) = 0 Then
                If HeroAnimasi(1) = "LKa" Or HeroAnimasi(1) = "LKi" Then
                    Hero(1).SetAnimationLoop(0)
                    Hero(1).SetAnimationByName("Static")
                    Hero(1).PlayAnimation(1)
                    HeroAnimasi(1) = "Static"
                End If
            End If

            '---------------------------------------------------------------------------------------------------------------

            HeroNewPos(1) = Hero(1).GetPosition()
            HeroCityNewPos(1) = Hero(1).GetPosition()

            ' Both city-test positions are set to the same height of -82, so height changes do not
            ' count as a hit.
            HeroCityOldPos(1).y = -82
            HeroCityNewPos(1).y = -82

            HeroLanggar(1) = 0
            ' The level test runs only when the city test returns 0, so at most one hit is
            ' recorded.
            HeroLanggar(1) = Hero_Collision_City_Level6(HeroCityOldPos(1), HeroCityNewPos(1), 1)

            If HeroLanggar(1) = 0 Then HeroLanggar(1) = Hero_Collision_Level6(HeroOldPos(1), HeroNewPos(1), 1)

            ' On a hit only x and z are put back. The rotation from this frame is kept, and y is
            ' pinned at -83 in both cases.
            If HeroLanggar(1) Then
                Hero(1).SetPosition(HeroOldPos(1).x, -83, HeroOldPos(1).z)
            Else
                Hero(1).SetPosition(HeroNewPos(1).x, -83, HeroNewPos(1).z)
            End If

            ' Read after collision has been resolved, so passengers follow the position that was
            ' accepted.
            PosisiHero(1) = Hero(1).GetPosition

            Hero_SpeedBump_Level6(HeroOldPos(1), HeroNewPos(1), 1)
            ' Each occupied seat, 1 to 8, places its passenger 15 units above the hero and turns
            ' it to the hero's yaw.
            If AdaPenumpang(1, 1) Then Penumpang01(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang01(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 2) Then Penumpang02(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang02(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 3) Then Penumpang03(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang03(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 4) Then Penumpang04(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang04(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 5) Then Penumpang05(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang05(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 6) Then Penumpang06(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang06(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 7) Then Penumpang07(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang07(1).SetRotation(0, SudutY(1), 0)
            If AdaPenumpang(1, 8) Then Penumpang08(1).SetPosition(PosisiHero(1).x, PosisiHero(1).Y + 15, PosisiHero(1).z) : Penumpang08(1).SetRotation(0, SudutY(1), 0)

            ' Animation rate grows with speed: at Speed 5 the rate is 150, and at rest it is 100.
            Hero(1).PlayAnimation(100 + Speed(1) * 10)
        End If

    End Sub

End Module
