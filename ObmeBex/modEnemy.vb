' Moves nine enemy objects, indices 2 through 10, around waypoint paths once per call, using a
' separate routine for each value of Level. Each routine speeds the enemy up and picks its next
' waypoint on its own lane. It then steps the enemy toward that waypoint and works out a heading
' angle. Next it calls that level's lane-change routine and then its collision test, in that
' order. On a hit the enemy is pushed back and stopped; otherwise it takes the step. Working
' values such as PosisiAwal, Sasaran, Arah and PosisiAkhir are overwritten for each enemy in turn,
' so only PosisiEnemy keeps each result for other code.
Partial Module modEnemy

    ''' <summary>
    ''' Entry point for enemy movement. Level picks exactly one routine; any other Level value moves
    ''' nothing.
    ''' </summary>
    Public Sub Enemy_Moving()

        If Level = 1 Then Enemy_Moving_Level1()
        If Level = 2 Then Enemy_Moving_Level2()
        If Level = 3 Then Enemy_Moving_Level3()
        If Level = 4 Then Enemy_Moving_Level4()
        If Level = 5 Then Enemy_Moving_Level5()
        If Level = 6 Then Enemy_Moving_Level6()

    End Sub

    ''' <summary>
    ''' Level 1 uses lane paths from Level1Koordinat, a 10-unit arrival radius, a speed cap of 9 and
    ''' a fixed height of 5.
    ''' </summary>
    Public Sub Enemy_Moving_Level1()
        For I = 2 To 10
            ' Speed grows by 0.8 per call, so an enemy starting from 0 reaches 9.6 on the 12th
            ' call and is clamped to 9.
            SpeedBeca(I) += 0.8
            If SpeedBeca(I) > 9 Then SpeedBeca(I) = 9
            ' The animation rate is set only when switching out of Static. Speed has already been
            ' raised by then, so after a stop (speed 0) it restarts at 100 + 10 * 0.8 = 108.
            If BecaAnimasi(I) = "Static" Then
                Beca(I).SetAnimationByName("Dayung")
                BecaAnimasi(I) = "Dayung"
                Beca(I).PlayAnimation(100 + 10 * SpeedBeca(I))
            End If

            PosisiAwal = Beca(I).GetPosition()
            ' The target is always one entry past KoordinatBecaKe on the enemy's lane JalurBeca.
            Sasaran = Level1Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)

            ' Only X and Z are compared, so height differences do not affect arrival. On arrival
            ' the index advances, and a value of 270 becomes 271, which wraps to 0, so the new
            ' target is entry 1 again.
            If Math.GetDistance2D(PosisiAwal.x, PosisiAwal.z, Sasaran.x, Sasaran.z) < 10 Then
                KoordinatBecaKe(I) += 1
                If KoordinatBecaKe(I) = 271 Then KoordinatBecaKe(I) = 0
                Sasaran = Level1Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)

            End If

            ' The direction is normalised in 3D, so any height difference between enemy and
            ' waypoint shortens the horizontal step. The height is then overwritten with the
            ' level's constant.
            Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
            PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, SpeedBeca(I)))

            SudutYBeca(I) = Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z)
            ' Keeps the heading in the range -180 to 180 before it goes to the lane-change and
            ' collision routines.
            If SudutYBeca(I) > 180 Then SudutYBeca(I) -= 360 Else If SudutYBeca(I) < -180 Then SudutYBeca(I) += 360 Else SudutYBeca(I) = SudutYBeca(I)

            ' The lane change runs before the collision test, and both receive the same start, end
            ' and heading values.
            Enemy_Level1_GantiJalur(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))
            LanggarBeca(I) = Enemy_Level1_Coliding(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))

            If LanggarBeca(I) = True Then
                ' On a hit the enemy is placed 7 units back from its start along the heading angle
                ' rather than at PosisiAkhir. Its speed drops to 0, so the next call ramps it up
                ' again from 0.8.
                Beca(I).SetPosition(PosisiAwal.x - (7 * Math.SinT(SudutYBeca(I))), 5, PosisiAwal.z - (7 * Math.CosT(SudutYBeca(I))))
                SpeedBeca(I) = 0
                BecaAnimasi(I) = "Static"
                Beca(I).SetAnimationByName("Static")
                ' The flag is cleared straight away, so each call's collision result stands on its
                ' own.
                LanggarBeca(I) = False
            Else
                Beca(I).SetPosition(PosisiAkhir.x, 5, PosisiAkhir.z)
            End If

            ' The facing is taken from the position after the move, so it can differ slightly from
            ' SudutYBeca, which was measured before the move.
            Beca(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z), 0)
            ' Saves each enemy's final position for use outside this loop.
            PosisiEnemy(I) = Beca(I).GetPosition()
        Next

    End Sub

    ''' <summary>
    ''' Same as level 1, except for the paths from Level2Koordinat, a 15-unit arrival radius, a
    ''' speed cap of 14, a wrap at 545 and a height of 161.
    ''' </summary>
    Public Sub Enemy_Moving_Level2()
        For I = 2 To 10
            SpeedBeca(I) += 0.8
            If SpeedBeca(I) > 14 Then SpeedBeca(I) = 14
            If BecaAnimasi(I) = "Static" Then
                Beca(I).SetAnimationByName("Dayung")
                BecaAnimasi(I) = "Dayung"
                Beca(I).PlayAnimation(100 + 10 * SpeedBeca(I))
            End If

            PosisiAwal = Beca(I).GetPosition()
            Sasaran = Level2Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)

            If Math.GetDistance2D(PosisiAwal.x, PosisiAwal.z, Sasaran.x, Sasaran.z) < 15 Then
                KoordinatBecaKe(I) += 1
                If KoordinatBecaKe(I) = 545 Then KoordinatBecaKe(I) = 0
                Sasaran = Level2Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            End If

            Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
            PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, SpeedBeca(I)))

            SudutYBeca(I) = Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z)
            If SudutYBeca(I) > 180 Then SudutYBeca(I) -= 360 Else If SudutYBeca(I) < -180 Then SudutYBeca(I) += 360 Else SudutYBeca(I) = SudutYBeca(I)

            Enemy_Level2_GantiJalur(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))
            LanggarBeca(I) = Enemy_Level2_Coliding(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))

            If LanggarBeca(I) = True Then
                Beca(I).SetPosition(PosisiAwal.x - (7 * Math.SinT(SudutYBeca(I))), 161, PosisiAwal.z - (7 * Math.CosT(SudutYBeca(I))))
                SpeedBeca(I) = 0
                BecaAnimasi(I) = "Static"
                Beca(I).SetAnimationByName("Static")
                LanggarBeca(I) = False
            Else
                Beca(I).SetPosition(PosisiAkhir.x, 161, PosisiAkhir.z)
            End If

            Beca(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z), 0)
            PosisiEnemy(I) = Beca(I).GetPosition()
        Next
    End Sub
    ''' <summary>
    ''' Same as level 2, except for the paths from Level3Koordinat, a wrap at 816 and a height of
    ''' -76.
    ''' </summary>
    Public Sub Enemy_Moving_Level3()
        For I = 2 To 10
            SpeedBeca(I) += 0.8
            If SpeedBeca(I) > 14 Then SpeedBeca(I) = 14
            If BecaAnimasi(I) = "Static" Then
                Beca(I).SetAnimationByName("Dayung")
                BecaAnimasi(I) = "Dayung"
                Beca(I).PlayAnimation(100 + 10 * SpeedBeca(I))
            End If

            PosisiAwal = Beca(I).GetPosition()
            Sasaran = Level3Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)

            If Math.GetDistance2D(PosisiAwal.x, PosisiAwal.z, Sasaran.x, Sasaran.z) < 15 Then
                KoordinatBecaKe(I) += 1
                If KoordinatBecaKe(I) = 816 Then KoordinatBecaKe(I) = 0
                Sasaran = Level3Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            End If

            Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
            PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, SpeedBeca(I)))
            SudutYBeca(I) = Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z)

            If SudutYBeca(I) > 180 Then SudutYBeca(I) -= 360 Else If SudutYBeca(I) < -180 Then SudutYBeca(I) += 360 Else SudutYBeca(I) = SudutYBeca(I)

            Enemy_Level3_GantiJalur(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))

            LanggarBeca(I) = Enemy_Level3_Coliding(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))

            If LanggarBeca(I) = True Then
                Beca(I).SetPosition(PosisiAwal.x - (7 * Math.SinT(SudutYBeca(I))), -76, PosisiAwal.z - (7 * Math.CosT(SudutYBeca(I))))
                SpeedBeca(I) = 0
                BecaAnimasi(I) = "Static"
                Beca(I).SetAnimationByName("Static")
                LanggarBeca(I) = False
            Else
                Beca(I).SetPosition(PosisiAkhir.x, -76, PosisiAkhir.z)
            End If

            Beca(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z), 0)
            PosisiEnemy(I) = Beca(I).GetPosition()
        Next
    End Sub

    ''' <summary>
    ''' Reuses the level 1 paths and wrap at 271, with a 15-unit radius, a cap of 13 and a height of
    ''' -2. In place of the paddling animation it plays lean animations chosen from the heading.
    ''' </summary>
    Public Sub Enemy_Moving_Level4()
        For I = 2 To 10
            SpeedBeca(I) += 0.8
            If SpeedBeca(I) > 13 Then SpeedBeca(I) = 13

            PosisiAwal = Beca(I).GetPosition()
            Sasaran = Level1Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)

            If Math.GetDistance2D(PosisiAwal.x, PosisiAwal.z, Sasaran.x, Sasaran.z) < 15 Then
                KoordinatBecaKe(I) += 1
                If KoordinatBecaKe(I) = 271 Then KoordinatBecaKe(I) = 0
                Sasaran = Level1Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            End If

            Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
            PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, SpeedBeca(I)))

            ' SudutYBeca still holds the previous call's heading here. It is recomputed only
            ' later, so the lean follows the turn by one call.
            If SudutYBeca(I) < -10 Then
                ' Leaning passes through Static. An opposite lean (LKi) first returns to Static,
                ' and only a later call, while the angle stays below -10, switches to LKa.
                If BecaAnimasi(I) = "Static" Then
                    Beca(I).SetAnimationByName("LKa")
                    Beca(I).PlayAnimation(1)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "LKa"
                ElseIf BecaAnimasi(I) = "LKi" Then
                    Beca(I).SetAnimationByName("Static")
                    Beca(I).PlayAnimation(1)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "Static"
                End If

            ElseIf SudutYBeca(I) > 10 Then
                If BecaAnimasi(I) = "Static" Then
                    Beca(I).SetAnimationByName("LKi")
                    Beca(I).PlayAnimation(1)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "LKi"
                ElseIf BecaAnimasi(I) = "LKa" Then
                    Beca(I).SetAnimationByName("Static")
                    Beca(I).PlayAnimation(1)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "Static"
                End If
            ElseIf SudutYBeca(I) <= 10 And SudutYBeca(I) >= -10 Then
                Beca(I).SetAnimationByName("Static")
                Beca(I).PlayAnimation(20)
                Beca(I).SetAnimationLoop(False)
                BecaAnimasi(I) = "Static"
            End If

            ' The heading is refreshed here for this call's lane-change and collision routines and
            ' for the next call's lean choice.
            SudutYBeca(I) = Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z)

            If SudutYBeca(I) > 180 Then SudutYBeca(I) -= 360 Else If SudutYBeca(I) < -180 Then SudutYBeca(I) += 360 Else SudutYBeca(I) = SudutYBeca(I)

            Enemy_Level4_GantiJalur(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))

            LanggarBeca(I) = Enemy_Level4_Coliding(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))

            If LanggarBeca(I) = True Then
                ' The collision push-back works as in the other levels, but at height -2. Static
                ' set here means the next turn starts a fresh lean.
                Beca(I).SetPosition(PosisiAwal.x - (7 * Math.SinT(SudutYBeca(I))), -2, PosisiAwal.z - (7 * Math.CosT(SudutYBeca(I))))
                SpeedBeca(I) = 0
                BecaAnimasi(I) = "Static"
                Beca(I).SetAnimationByName("Static")
                LanggarBeca(I) = False
            Else
                Beca(I).SetPosition(PosisiAkhir.x, -2, PosisiAkhir.z)

            End If

            Beca(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z), 0)
            PosisiEnemy(I) = Beca(I).GetPosition()
        Next
    End Sub

End Module
