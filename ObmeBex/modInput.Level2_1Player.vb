' Handles one frame of keyboard input for player one on level 2 and moves Hero(1) through the
' city. P and M switch Status between running and paused; Escape stops the current level's music,
' unloads the level and returns to the main page. Otherwise the arrow keys change Speed(1) and the
' heading SudutY(1), and the hero moves forward by that speed. The new position is tested against
' city collision, then level collision, and the hero is put back at the old x and z on a hit.
' After that, speed bumps are applied, carried passengers are placed beside the hero, and the
' animation rate follows the speed.
Option Strict Off
Option Explicit On

Imports DxVBLibA
Imports QualaLin

Partial Module modInput

    '----------------- Input Level 2 1Player ---------------------
    '-------------------------------------------------------------
    '-------------------------------------------------------------
    Public Sub CheckInputLevel2_1Player()
        'Had
        HeroOldPos(1) = Hero(1).GetPosition()
        ' Both old positions are captured before any MoveRelative call, so a collision later in
        ' this frame can restore the position from the start of the frame.
        HeroCityOldPos(1) = Hero(1).GetPosition()
        Dim PosNyata, dPos As D3DVECTOR
        Dim Last_Persen_Durasi As Integer

        ' P pauses only from "Running Level 2", and M resumes only from "Paused", so a held key
        ' cannot flip the state back and forth.
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_P) And Status = "Running Level 2" Then
            Status = "Paused"
        End If
        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then
            Status = "Running Level 2"
        End If

        If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_ESCAPE) Then
            If Level = 1 Then
                ' Only the music object matching Level is stopped, and a Level outside 1 to 6
                ' stops none.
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
            Call Global_Unload_Level()
            Form1.Panel1.Visible = False
            Form1.PictureBox4.Visible = True
            ' Animation states are reset to "Static" for heroes 1 and 2 and becak 2 to 10, so the
            ' next session starts from the idle animation.
            For I = 1 To 2
                HeroAnimasi(I) = "Static"
            Next I
            For I = 2 To 10
                BecaAnimasi(I) = "Static"
            Next I
            MainStatus = "Main Page"
            Effect.FadeIn(1000)
        Else

            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then
                Status = "Running Level 2"
            End If

            ' Up adds 0.1 per frame and is clamped to HeroMaxSpeed(1). For example, 14.95 with a
            ' maximum of 15 becomes 15.05, which is clamped to 15.
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
                Speed(1) = Speed(1) + 0.1
                If Speed(1) > HeroMaxSpeed(1) Then
                    Speed(1) = HeroMaxSpeed(1)
                End If
                If Speed(1) < 0 Then
                    Speed(1) = 0
                End If
                Hero(1).MoveRelative(Speed(1), 0, 0)
                ' The gauge shows speed as a percentage of 15, so a speed of 7.5 shows 50.
                Form1.KecP1.Value = (Speed(1) * 100 / 15)
                If HeroAnimasi(1) = "Static" Then
                    Hero(1).SetAnimationByName("Dayung")
                    HeroAnimasi(1) = "Dayung"
                End If
            End If

            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
                ' Down brakes five times harder than Up accelerates, and the clamp stops
                ' reversing. For example, 0.3 becomes -0.2, which is then set to 0.
                Speed(1) = Speed(1) - 0.5!
                If Speed(1) < 0 Then
                    Speed(1) = 0
                End If
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = (Speed(1) * 100 / 15)
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            ' With neither Up nor Down held, the boat coasts and loses Berat of speed each frame
            ' until it reaches 0.
            If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) Then
                Dayung = 0
                Speed(1) = Speed(1) - Berat
                If Speed(1) < 0 Then
                    Speed(1) = 0
                End If
                Hero(1).MoveRelative(Speed(1), 0, 0)
                Form1.KecP1.Value = (Speed(1) * 100 / 15)
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_RIGHT) Then
                ' Turning works only while moving. SudutY(1) is changed in step with RotateY so
                ' that the passenger placement below follows the boat's heading.
                If Speed(1) > 0 Then
                    Hero(1).RotateY(1.5!)
                    SudutY(1) = SudutY(1) + 1.5
                End If
            End If
            If Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_LEFT) Then
                If Speed(1) > 0 Then
                    Hero(1).RotateY(-1.5!)
                    SudutY(1) = SudutY(1) - 1.5
                End If
            End If

            If Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_UP) And Not Input.IsKeyPressed(CONST_TV_KEY.TV_KEY_DOWN) Then
                If HeroAnimasi(1) = "Dayung" Then
                    Hero(1).SetAnimationByName("Static")
                    HeroAnimasi(1) = "Static"
                End If
            End If

            dPos.x = 0
            dPos.y = 5454.5454
            dPos.z = -9090.909
            PosNyata.x = 0
            PosNyata.y = 181.81818
            PosNyata.z = 0

            'Had
            HeroNewPos(1) = Hero(1).GetPosition()
            HeroCityNewPos(1) = Hero(1).GetPosition()
            ' Both city positions are forced to y = 155, so the city collision test uses a fixed
            ' height whatever the hero's real y is.
            HeroCityOldPos(1).y = 155
            HeroCityNewPos(1).y = 155
            HeroLanggar(1) = False

            ' City collision is checked first, and level collision is checked only when the city
            ' test reports no hit.
            HeroLanggar(1) = Hero_Collision_City_Level2(HeroCityOldPos(1), HeroCityNewPos(1), 1)
            If HeroLanggar(1) = False Then
                HeroLanggar(1) = Hero_Collision_Level2(HeroOldPos(1), HeroNewPos(1), 1)
            End If

            If HeroLanggar(1) = True Then
                ' On a hit the hero goes back to the x and z from the start of the frame. In both
                ' branches y is fixed at 161.
                Hero(1).SetPosition(HeroOldPos(1).x, 161, HeroOldPos(1).z)
            Else
                Hero(1).SetPosition(HeroNewPos(1).x, 161, HeroNewPos(1).z)
            End If

            'Kita aksesnya dari PosisiHero().x
            PosisiHero(1) = Hero(1).GetPosition()
            ' Speed bumps receive the old and new positions from before the collision correction.
            Call Hero_SpeedBump_Level2(HeroOldPos(1), HeroNewPos(1), 1)

            If AdaPenumpang(1, 1) = True Then
                    ' The seat offset, 5 across and 10 along the heading, is rotated by SudutY(1)
                    ' and raised 4 units. At a heading of zero this gives x + 5, y + 4, z + 10.
                    Penumpang01(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                    Penumpang01(1).SetRotation(0, SudutY(1), 0)
            End If
            ' Every passenger slot uses the same formula, so all carried passengers share one seat
            ' position and rotation.
            If AdaPenumpang(1, 2) = True Then
                    Penumpang02(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                    Penumpang02(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 3) = True Then
                    Penumpang03(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                    Penumpang03(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 4) = True Then
                    Penumpang04(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                    Penumpang04(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 5) = True Then
                Penumpang05(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                Penumpang05(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 6) = True Then
                Penumpang06(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                Penumpang06(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 7) = True Then
                Penumpang07(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                Penumpang07(1).SetRotation(0, SudutY(1), 0)
            End If
            If AdaPenumpang(1, 8) = True Then
                Penumpang08(1).SetPosition(PosisiHero(1).x + 5 * Math.CosT(SudutY(1)) + 10 * Math.SinT(SudutY(1)), PosisiHero(1).y + 4, PosisiHero(1).z + 10 * Math.CosT(SudutY(1)) - 5 * Math.SinT(SudutY(1)))
                Penumpang08(1).SetRotation(0, SudutY(1), 0)
            End If

            ' The animation rate grows with speed. At speed 0 it plays at 100, and at speed 5 it
            ' plays at 150.
            Hero(1).PlayAnimation(100.0! + 10 * Speed(1))

        End If
    End Sub
End Module
