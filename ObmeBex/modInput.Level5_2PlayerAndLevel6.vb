' Runs one frame of keyboard handling for the two-player mode of level 5, and routes level 6 input
' by player count. Each hero's position is saved first, then the keys move and turn it: player 2
' uses W/S/A/D and player 1 uses the arrow keys. The moved positions are then tested for
' collision, and a hero that collides is put back at the saved position. Riders are moved onto
' their hero, and animation playback is scaled by speed. The HeroAnimasi strings act as a per-hero
' animation state that persists across frames and decides which clip plays next.
Option Strict Off
Option Explicit On
Imports DxVBLibA
Imports TV3DMedia
Imports QualaLin
Partial Module modInput

    Public Sub CheckInputLevel5_2Player()
        ' Positions are saved before any MoveRelative in this frame, so a collision later can undo
        ' the whole frame's movement. The City copies are kept separately because their height is
        ' overwritten with 155 before the city test.
        HeroOldPos(1) = Hero(1).GetPosition
        HeroCityOldPos(1) = Hero(1).GetPosition
        HeroOldPos(2) = Hero(2).GetPosition
        HeroCityOldPos(2) = Hero(2).GetPosition
        ' P only pauses while Status is exactly "Running Level 5". Pressing P while paused does
        ' nothing, and only M resumes.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) = True Then
            If Status = "Running Level 5" Then
                Status = "Paused"
            End If
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) = True And Status = "Paused" Then
            Status = "Running Level 5"
        End If

        ' Escape stops the music for whichever Level is loaded (1 to 6) and switches the form back
        ' to the menu pictures and viewport. It resets every hero and BecaAnimasi state to
        ' "Static" so a new game starts clean. Exit Sub then skips all movement code for this
        ' frame.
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

            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next

            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next

            MainStatus = "Main Page"
            Effect.FadeIn(1000)
            Exit Sub
        End If

        ' W accelerates player 2. From rest, the one-shot "Mulai" clip starts. Once moving, that
        ' clip is swapped to "Static" after it finishes, unless A or D is held, so steering clips
        ' are not cut off.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) Then
            If Speed(2) = 0 Then
                Hero(2).SetAnimationByName("Mulai")
                Hero(2).PlayAnimation(10.0#)
                Hero(2).SetAnimationLoop(False)
                HeroAnimasi(2) = "Mulai"
            ElseIf Speed(2) > 0 And Hero(2).IsAnimationFinished() = True And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) = False Then
                Hero(2).SetAnimationByName("Static")
                HeroAnimasi(2) = "Static"
            End If

            ' Speed grows 0.8 per frame held, up to HeroMaxSpeed(2). For example, from 0, three
            ' frames give 2.4. The gauge shows Speed*100/20, so a speed of 2.4 reads 12 and a
            ' speed of 20 reads 100.
            Speed(2) = Speed(2) + 0.8

            If Speed(2) > HeroMaxSpeed(2) Then Speed(2) = HeroMaxSpeed(2)
            If Speed(2) < 0 Then Speed(2) = 0

            Hero(2).MoveRelative(Speed(2), 0, 0)

            Form1.KecP2.Value = Speed(2) * 100 / 20
        End If

        ' S brakes by 0.5 per frame, floored at 0. With W and S both held, the speed nets +0.3 per
        ' frame, and MoveRelative runs once in each block.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) Then
            Speed(2) = Speed(2) - 0.5
            If Speed(2) < 0 Then Speed(2) = 0
            Hero(2).MoveRelative(Speed(2), 0, 0)

            Form1.KecP2.Value = Speed(2) * 100 / 20
        End If

        ' With neither W nor S held, the boat coasts: speed falls by Berat each frame until 0, and
        ' the hero keeps moving at the reduced speed. Dayung is cleared here and again in the
        ' player 1 block.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_W) = False And _
           Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_S) = False Then

            Dayung = 0
            Speed(2) = Speed(2) - Berat

            If Speed(2) < 0 Then Speed(2) = 0
            Hero(2).MoveRelative(Speed(2), 0, 0)

            Form1.KecP2.Value = Speed(2) * 100 / 20
        End If

        ' Turning works only while moving and rotates 2 units per frame. SudutY mirrors the
        ' heading so riders can be rotated to match. Animation states: Static goes to LKi. LKa
        ' goes to the KaL transition clip. KaL goes back to Static only after that clip finishes.
        ' Holding D while already in LKi changes nothing.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) Then
            If Speed(2) > 0 Then
                Hero(2).RotateY(2, False)
                SudutY(2) = SudutY(2) + 2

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

        ' This is the mirror of the D block: Static goes to LKa, LKi goes to the KiL transition,
        ' and a finished KiL goes back to Static.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) Then
            If Speed(2) > 0 Then
                Hero(2).RotateY(-2, False)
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

        ' Releasing both steering keys drops a held lean (LKa or LKi) straight back to Static. A
        ' transition state (KaL or KiL) is left as it is here.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_A) = False And _
           Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_D) = False Then
            If HeroAnimasi(2) = "LKa" Or HeroAnimasi(2) = "LKi" Then
                Hero(2).SetAnimationLoop(False)
                Hero(2).SetAnimationByName("Static")
                Hero(2).PlayAnimation(10)
                HeroAnimasi(2) = "Static"
            End If
        End If

        ' Player 1's block repeats player 2's rules on the arrow keys: UP to accelerate, DOWN to
        ' brake, LEFT and RIGHT to turn. It uses Speed(1), HeroMaxSpeed(1), SudutY(1) and the
        ' KecP1 gauge.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
            If Speed(1) = 0 Then
                Hero(1).SetAnimationLoop(False)
                Hero(1).SetAnimationByName("Mulai")
                Hero(1).PlayAnimation(10.0#)
                HeroAnimasi(1) = "Mulai"
            ElseIf Speed(1) > 0 And Hero(1).IsAnimationFinished() = True And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) = False And Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) = False Then
                Hero(1).SetAnimationByName("Static")
                HeroAnimasi(1) = "Static"
            End If

            Speed(1) = Speed(1) + 0.8

            If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
            If Speed(1) < 0 Then Speed(1) = 0

            Hero(1).MoveRelative(Speed(1), 0, 0)

            Form1.KecP1.Value = Speed(1) * 100 / 20
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
            Speed(1) = Speed(1) - 0.5

            If Speed(1) < 0 Then Speed(1) = 0
            Hero(1).MoveRelative(Speed(1), 0, 0)

            Form1.KecP1.Value = Speed(1) * 100 / 20
        End If


        ' Player 1 coasts by Berat when neither UP nor DOWN is held, floored at 0, just like
        ' player 2.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) = False And _
           Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) = False Then

            Dayung = 0
            Speed(1) = Speed(1) - Berat

            If Speed(1) < 0 Then Speed(1) = 0
            Hero(1).MoveRelative(Speed(1), 0, 0)

            Form1.KecP1.Value = Speed(1) * 100 / 20
        End If

        ' RIGHT turns player 1 by +2 per frame, and only when Speed(1) > 0. It uses the same
        ' Static/LKa/KaL state steps as player 2's D key.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
            If Speed(1) > 0 Then
                Hero(1).RotateY(2, False)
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

        ' LEFT turns player 1 by -2 per frame while moving, using the Static/LKi/KiL steps.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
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

        ' Releasing both arrows returns a lean to Static. Player 1's clip here is started with 1.0
        ' rather than 10.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) = False And _
           Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) = False Then

            If HeroAnimasi(1) = "LKa" Or HeroAnimasi(1) = "LKi" Then
                Hero(1).SetAnimationLoop(False)
                Hero(1).SetAnimationByName("Static")
                Hero(1).PlayAnimation(1.0#)
                HeroAnimasi(1) = "Static"
            End If
        End If

        'Jika tidak tabrakan maka update posisi
        Dim NewPosRot As D3DVECTOR
        Dim NewPos As D3DVECTOR

        NewPos.x = 0
        NewPos.y = 5454.54541015625!
        NewPos.z = -9090.90918

        NewPosRot.x = 0
        NewPosRot.y = 181.818176269531!
        NewPosRot.z = 0


        ' The new position is read after all of this frame's moves. Both position copies are
        ' levelled to y 155, so the city test compares flat positions.
        HeroNewPos(1) = Hero(1).GetPosition
        HeroCityNewPos(1) = Hero(1).GetPosition

        HeroCityOldPos(1).y = 155
        HeroCityNewPos(1).y = 155

        HeroLanggar(1) = False

        ' City geometry is tested first. The level test runs only when the city test found
        ' nothing, and a hit from either one marks the hero as colliding.
        HeroLanggar(1) = Hero_Collision_City_Level5(HeroCityOldPos(1), HeroCityNewPos(1), 1)
        If HeroLanggar(1) = False Then
            HeroLanggar(1) = Hero_Collision_Level5(HeroOldPos(1), HeroNewPos(1), 1)
        End If

        HeroNewPos(2) = Hero(2).GetPosition
        HeroCityNewPos(2) = Hero(2).GetPosition

        HeroCityOldPos(2).y = 155
        HeroCityNewPos(2).y = 155

        HeroLanggar(2) = False

        HeroLanggar(2) = Hero_Collision_City_Level5(HeroCityOldPos(2), HeroCityNewPos(2), 2)
        If HeroLanggar(2) = False Then
            HeroLanggar(2) = Hero_Collision_Level5(HeroOldPos(2), HeroNewPos(2), 2)
        End If

        ' A colliding hero is put back at the start-of-frame x/z, but its rotation from this frame
        ' is kept. The height is forced to 156 in both cases, so MoveRelative never changes the
        ' height.
        If HeroLanggar(1) = True Then
            Hero(1).SetPosition(HeroOldPos(1).x, 156, HeroOldPos(1).z)
        Else
            Hero(1).SetPosition(HeroNewPos(1).x, 156, HeroNewPos(1).z)
        End If

        If HeroLanggar(2) = True Then
            Hero(2).SetPosition(HeroOldPos(2).x, 156, HeroOldPos(2).z)
        Else
            Hero(2).SetPosition(HeroNewPos(2).x, 156, HeroNewPos(2).z)
        End If

        ' PosisiHero holds the final corrected positions, which the rider placement below reads.
        PosisiHero(1) = Hero(1).GetPosition
        PosisiHero(2) = Hero(2).GetPosition

        ' The speed-bump checks receive the uncorrected HeroNewPos, not the position after a
        ' collision push-back.
        Hero_SpeedBump_Level5(HeroOldPos(1), HeroNewPos(1), 1)
        Hero_SpeedBump_Level5(HeroOldPos(2), HeroNewPos(2), 2)

        ' Each hero has up to eight rider slots. Every occupied slot is drawn 14 units above the
        ' hero with the hero's tracked heading, so riders follow the boat each frame.
        For I = 1 To 2
            If AdaPenumpang(I, 1) Then
                Penumpang01(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang01(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 2) Then
                Penumpang02(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang02(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 3) Then
                Penumpang03(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang03(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 4) Then
                Penumpang04(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang04(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 5) Then
                Penumpang05(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang05(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 6) Then
                Penumpang06(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang06(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 7) Then
                Penumpang07(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang07(I).SetRotation(0, SudutY(I), 0)
            End If
            If AdaPenumpang(I, 8) Then
                Penumpang08(I).SetPosition(PosisiHero(I).x, PosisiHero(I).y + 14, PosisiHero(I).z)
                Penumpang08(I).SetRotation(0, SudutY(I), 0)
            End If
        Next I

        ' This is the last PlayAnimation call each frame, so playback rate follows speed. For
        ' example, Speed 5 gives 100 + 50 = 150, and a stopped hero plays at 100.
        Hero(1).PlayAnimation(100 + (10 * Speed(1)))
        Hero(2).PlayAnimation(100 + (10 * Speed(2)))

    End Sub

    ''' <summary>
    ''' Player = 1 selects the one-player handler, and any other value selects the two-player
    ''' handler.
    ''' </summary>
    Public Sub CheckInputLevel6()
        If Player = 1 Then
            CheckInputLevel6_1Player()
        Else
            CheckInputLevel6_2Player()
        End If
    End Sub

End Module
