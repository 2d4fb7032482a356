' Handles one frame of keyboard input for the two-player boat race on level 2, and dispatches
' level 3 input by player count. Each call records both heroes' positions, handles pause and
' escape, then applies throttle, brake, drag and steering. It then resolves collisions, applies
' speed bumps, moves any carried passengers and sets the animation rate. Module-level arrays
' indexed by player (1 or 2) carry the shared state, so step order matters: positions are read
' before movement, collisions are checked after it, and passengers follow the resolved position.
Imports DxVBLibA
Imports DxVBLibA.CONST_DIKEYFLAGS

Partial Module modInput

    ''' <summary>
    ''' Each call first reads Hero(1) and Hero(2) to keep the pre-move position, which the collision
    ''' step restores on a hit.
    ''' </summary>
    Public Sub CheckInputLevel2_2Player()
        'PEMAIN 02
        HeroOldPos(1) = Hero(1).GetPosition
        ' A second copy goes into HeroCityOldPos because its y is overwritten with 155 later,
        ' which leaves HeroOldPos untouched for the level collision test.
        HeroCityOldPos(1) = Hero(1).GetPosition
        'PEMAIN 02
        HeroOldPos(2) = Hero(2).GetPosition
        HeroCityOldPos(2) = Hero(2).GetPosition
        'PEMAIN 01
        If Input.IsKeyPressed(DIK_P) And Status = "Running Level 2" Then 'Pause Console
            Status = "Paused"
        End If
        If Input.IsKeyPressed(DIK_M) And Status = "Paused" Then
            Status = "Running Level 2"
        End If
        ' Escape is checked regardless of Status, so it also leaves a paused game; when taken, no
        ' movement or collision runs this frame. Only the music of the current Level (1 to 6) is
        ' stopped, and any other value stops none.
        If Input.IsKeyPressed(DIK_ESCAPE) Then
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
            ' The level is unloaded before the form is switched back to the main page panels and
            ' viewport.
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

            ' Animation names are reset so that the next level start sees "Static" and the first
            ' throttle press switches to "Dayung" again.
            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next I
            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I
            MainStatus = "Main Page"
            Effect.FadeIn(1000)
        Else
            ' Player 2 steers with W, A, S and D. Throttle adds 0.1 per frame and clamps to
            ' HeroMaxSpeed(2); for example, from 2.95 with a max of 3 it becomes 3.05, then 3.
            If Input.IsKeyPressed(DIK_W) Then
                Speed(2) = Speed(2) + 0.1
                If Speed(2) > HeroMaxSpeed(2) Then Speed(2) = HeroMaxSpeed(2)
                If Speed(2) < 0 Then Speed(2) = 0
                Hero(2).MoveRelative(Speed(2), 0, 0)
                ' The speed bar shows speed as a percent of 15, so a speed of 7.5 shows 50.
                Form1.KecP2.Value = (Speed(2) * 100) / 15
                If HeroAnimasi(2) = "Static" Then
                    Hero(2).SetAnimationByName("Dayung")
                    HeroAnimasi(2) = "Dayung"
                End If
            End If
            ' Braking takes 0.5 per frame and floors at 0. If W and S are both held, both blocks
            ' run: speed goes +0.1 then -0.5, and the hero is moved twice.
            If Input.IsKeyPressed(DIK_S) Then
                Speed(2) = Speed(2) - 0.5
                If Speed(2) < 0 Then Speed(2) = 0
                Hero(2).MoveRelative(Speed(2), 0, 0)
                Form1.KecP2.Value = (Speed(2) * 100) / 15
                If HeroAnimasi(2) = "Dayung" Then
                    Hero(2).SetAnimationByName("Static")
                    HeroAnimasi(2) = "Static"
                End If
            End If
            ' With neither key held, speed decays by Berat each frame until it reaches 0, so the
            ' boat coasts to a stop instead of halting at once.
            If Not Input.IsKeyPressed(DIK_W) And Not Input.IsKeyPressed(DIK_S) Then
                Dayung = 0
                Speed(2) -= Berat
                If Speed(2) < 0 Then Speed(2) = 0
                Hero(2).MoveRelative(Speed(2), 0, 0)

                Form1.KecP2.Value = (Speed(2) * 100) / 15
                If HeroAnimasi(2) = "Dayung" Then
                    Hero(2).SetAnimationByName("Static")
                    HeroAnimasi(2) = "Static"
                End If
            End If

            ' Turning only happens while moving. SudutY(2) tracks the same 1.5 step so passengers
            ' can be placed along the hero's heading.
            If Input.IsKeyPressed(DIK_D) Then
                If Speed(2) > 0 Then
                    Hero(2).RotateY(1.5, False)
                    SudutY(2) += 1.5
                End If
            End If

            If Input.IsKeyPressed(DIK_A) Then
                If Speed(2) > 0 Then
                    Hero(2).RotateY(-1.5, False)
                    SudutY(2) -= 1.5
                End If
            End If

            '    'PEMAIN 02
            If Input.IsKeyPressed(DIK_UP) Then
                ' Player 1 mirrors the block above using the arrow keys, with the same step sizes
                ' and clamps.
                Speed(1) = Speed(1) + 0.1
                If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = (Speed(1) * 100) / 15
                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationByName("Dayung")
                    HeroAnimasi(1) = "Dayung"
                End If
            End If
            If Input.IsKeyPressed(DIK_DOWN) Then
                Speed(1) = Speed(1) - 0.5
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = (Speed(1) * 100) / 15
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            If Not Input.IsKeyPressed(DIK_DOWN) And Not Input.IsKeyPressed(DIK_UP) Then
                Dayung = 0
                Speed(1) -= Berat
                If Speed(1) < 0 Then Speed(1) = 0
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = (Speed(1) * 100) / 15
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            If Input.IsKeyPressed(DIK_RIGHT) Then
                If Speed(1) > 0 Then
                    Hero(1).RotateY(1.5, False)
                    SudutY(1) += 1.5
                End If
            End If

            If Input.IsKeyPressed(DIK_LEFT) Then
                If Speed(1) > 0 Then
                    Hero(1).RotateY(-1.5, False)
                    SudutY(1) -= 1.5
                End If
            End If
            Dim vhGravity As D3DVECTOR, vhJump As D3DVECTOR
            vhGravity.x = 0
            vhGravity.y = 30 * 181.81818
            vhGravity.z = 10 * -909.0909
            vhJump.x = 0
            vhJump.y = 10 * 18.181818
            vhJump.z = 0
            'level 2 pemainx.
            'Collision Detection
            HeroNewPos(1) = Hero(1).GetPosition
            HeroCityNewPos(1) = Hero(1).GetPosition
            ' The city test uses both positions at a fixed height of 155, so only the x and z
            ' movement decides a city hit.
            HeroCityOldPos(1).y = 155
            HeroCityNewPos(1).y = 155


            'Cityy
            HeroLanggar(1) = False
            ' The level collision is only tested when the city test reports no hit, so
            ' HeroLanggar(1) is true if either test hits.
            HeroLanggar(1) = Hero_Collision_City_Level2(HeroCityOldPos(1), HeroCityNewPos(1), 1)
            If HeroLanggar(1) = False Then
                HeroLanggar(1) = Hero_Collision_Level2(HeroOldPos(1), HeroNewPos(1), 1)
            End If



            HeroNewPos(2) = Hero(2).GetPosition
            HeroCityNewPos(2) = Hero(2).GetPosition
            HeroCityOldPos(2).y = 155
            HeroCityNewPos(2).y = 155


            HeroLanggar(2) = False

            HeroLanggar(2) = Hero_Collision_City_Level2(HeroCityOldPos(2), HeroCityNewPos(2), 2)
            If HeroLanggar(2) = False Then
                HeroLanggar(2) = Hero_Collision_Level2(HeroOldPos(2), HeroNewPos(2), 2)
            End If

            'p1'
            If HeroLanggar(1) = True Then
                ' On a hit the hero goes back to its pre-move x and z. The y is set to 161 in both
                ' branches, so the boat keeps one height whatever the move did.
                Hero(1).SetPosition(HeroOldPos(1).x, 161, HeroOldPos(1).z)
            Else
                Hero(1).SetPosition(HeroNewPos(1).x, 161, HeroNewPos(1).z)
            End If
            'p2'
            If HeroLanggar(2) = True Then
                Hero(2).SetPosition(HeroOldPos(2).x, 161, HeroOldPos(2).z)
            Else
                Hero(2).SetPosition(HeroNewPos(2).x, 161, HeroNewPos(2).z)
            End If

            '**Posisi HERo untuk index selanjutnya.
            PosisiHero(1) = Hero(1).GetPosition
            PosisiHero(2) = Hero(2).GetPosition
            'End of Collision Detection
            ''UPDATE POSITION
            Hero_SpeedBump_Level2(HeroOldPos(1), HeroNewPos(1), 1)
            Hero_SpeedBump_Level2(HeroOldPos(2), HeroNewPos(2), 2)

            ' Each occupied passenger slot, eight per player, is placed at the same offset from
            ' the resolved hero position in PosisiHero, rotated by SudutY.
            For I = 1 To 2
                If AdaPenumpang(I, 1) Then
                    ' The local offset (5 along x, 4 up, 10 along z) is rotated by SudutY(I); at
                    ' an angle of 0 the passenger sits at x+5, y+4, z+10.
                    Penumpang01(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang01(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 2) Then
                    Penumpang02(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang02(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 3) Then
                    Penumpang03(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang03(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 4) Then
                    Penumpang04(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang04(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 5) Then
                    Penumpang05(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang05(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 6) Then
                    Penumpang06(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang06(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 7) Then
                    Penumpang07(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang07(I).SetRotation(0, SudutY(I), 0)
                End If
                If AdaPenumpang(I, 8) Then
                    Penumpang08(I).SetPosition(PosisiHero(I).x + 5 * Math.CosT(SudutY(I)) + 10 * Math.SinT(SudutY(I)), PosisiHero(I).y + 4, PosisiHero(I).z + 10 * Math.CosT(SudutY(I)) - 5 * Math.SinT(SudutY(I)))
                    Penumpang08(I).SetRotation(0, SudutY(I), 0)
                End If
            Next I
            ' Animation rate grows with speed: a Speed of 3 gives 100 + 30 = 130, and a stopped
            ' boat plays at 100.
            Hero(1).PlayAnimation(100 + (10 * Speed(1)))
            Hero(2).PlayAnimation(100 + (10 * Speed(2)))
        End If
    End Sub

    ''' <summary>
    ''' Any Player value other than 1 takes the two-player path.
    ''' </summary>
    Public Sub CheckInputLevel3()
        If Player = 1 Then
            CheckInputLevel3_1Player()
        Else
            CheckInputLevel3_2Player()
        End If
    End Sub
End Module
