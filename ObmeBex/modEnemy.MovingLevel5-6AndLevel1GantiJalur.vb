' Moves the enemy becaks in slots 2 to 10 through level 5 and level 6 along lanes of waypoints,
' and switches a becak to another lane when something blocks the road ahead of it. Each Moving
' routine handles one frame: it speeds the becak up, steers toward the next waypoint, asks a
' GantiJalur routine whether to change lane, runs a collision test, then places and turns the
' model. State is kept in module arrays indexed by becak slot, such as SpeedBeca, JalurBeca,
' KoordinatBecaKe, SudutYBeca, LanggarBeca and BecaAnimasi. A lane change only rewrites JalurBeca,
' so it takes effect at the next waypoint lookup.
Imports DxVBLibA
Imports QualaLin

Partial Module modEnemy
    Public Sub Enemy_Moving_Level5()
        'Beca
        I = 2
        While I < 11
            ' Speed rises by 0.8 per frame and is capped at 18. From standstill, 23 frames give
            ' 18.4, which is cut back to 18.
            SpeedBeca(I) = SpeedBeca(I) + 0.8
            If SpeedBeca(I) > 18 Then SpeedBeca(I) = 18
            PosisiAwal = Beca(I).GetPosition()
            ' Aims at the waypoint after the current index on this becak's lane. JalurBeca picks
            ' the row, so a lane change redirects the becak here.
            Sasaran = Level2Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            ' Inside 20 units on the x/z plane the waypoint counts as reached and the target moves
            ' one step on. Height is ignored.
            If Math.GetDistance2D(PosisiAwal.x, PosisiAwal.z, Sasaran.x, Sasaran.z) < 20 Then
                KoordinatBecaKe(I) = KoordinatBecaKe(I) + 1
                ' The index wraps from 545 back to 0, so the becak loops its lane. The lookup at
                ' index + 1 then reads entry 1.
                If KoordinatBecaKe(I) = 545 Then KoordinatBecaKe(I) = 0
                Sasaran = Level2Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            End If
            '-------------------------------------------------------------------------------------------------
            Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
            ' Steps one speed length toward the target. A becak stopped by a collision therefore
            ' restarts at 0.8 units.
            PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, SpeedBeca(I)))
            ' The heading in degrees is taken from the model position, which still equals
            ' PosisiAwal at this point.
            SudutYBeca(I) = Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z)
            '-------------------------------BAGIAN YANG KEDUA (Beca)----------------------------------------------
            'BAGIAN YANG KEDUA (Beca)
            '--------------------------------------ANIMASI KIRI KANAN --------------------------------------------
            '-----------------------------------------------------------------------------------------------------
            '-----------------------------------------------------------------------------------------------------
            If SudutYBeca(I) < -10 Then
                ' A left turn goes Static then LKa, one step per frame. Coming from LKi it first
                ' returns to Static instead of jumping straight to the opposite lean.
                If BecaAnimasi(I) = "Static" Then
                    Beca(I).SetAnimationByName("LKa")
                    Beca(I).PlayAnimation(1.0!)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "LKa"
                ElseIf BecaAnimasi(I) = "LKi" Then
                    Beca(I).SetAnimationByName("Static")
                    Beca(I).PlayAnimation(1.0!)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "Static"
                End If
            ElseIf SudutYBeca(I) > 10 Then
                ' Mirror of the branch above for a turn the other way, leaning with LKi.
                If BecaAnimasi(I) = "Static" Then
                    Beca(I).SetAnimationByName("LKi")
                    Beca(I).PlayAnimation(1.0!)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "LKi"
                ElseIf BecaAnimasi(I) = "LKa" Then
                    Beca(I).SetAnimationByName("Static")
                    Beca(I).PlayAnimation(1.0!)
                    Beca(I).SetAnimationLoop(False)
                    BecaAnimasi(I) = "Static"
                End If
            ElseIf SudutYBeca(I) <= 10 And SudutYBeca(I) >= -10 Then
                ' A heading within 10 degrees either side resets to Static every frame, at a
                ' playback speed of 20 rather than 1.
                Beca(I).SetAnimationByName("Static")
                Beca(I).PlayAnimation(20.0!)
                Beca(I).SetAnimationLoop(False)
                BecaAnimasi(I) = "Static"
            End If
            '-----------------------------------------------------------------------------------------------------
            If SudutYBeca(I) > 180 Then
                ' Keeps the heading within -180..180 before the lane-change and collision routines
                ' use it. For example, 200 becomes -160.
                SudutYBeca(I) = SudutYBeca(I) - 360
            ElseIf SudutYBeca(I) < -180 Then
                SudutYBeca(I) = SudutYBeca(I) + 360
            Else
                SudutYBeca(I) = SudutYBeca(I)
            End If
            ' The lane change runs before the collision test, so a new lane only affects the next
            ' frame's target.
            Enemy_Level5_GantiJalur(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))
            LanggarBeca(I) = Enemy_Level5_Coliding(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))
            If LanggarBeca(I) Then
                ' On a hit the becak is set 7 units back against its heading, with height fixed at
                ' 156, and its speed drops to 0. The flag is then cleared so the next frame starts
                ' fresh.
                Beca(I).SetPosition(PosisiAwal.x - 7 * Math.SinT(SudutYBeca(I)), 156, PosisiAwal.z - 7 * Math.CosT(SudutYBeca(I)))
                SpeedBeca(I) = 0
                BecaAnimasi(I) = "Static"
                Beca(I).SetAnimationByName("Static")
                LanggarBeca(I) = False
            Else
                Beca(I).SetPosition(PosisiAkhir.x, 156, PosisiAkhir.z)
            End If
            ' The facing is recomputed from the new position, so after a push-back it still points
            ' at the target.
            Beca(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z), 0)
            ' Publishes the final position for code outside this loop.
            PosisiEnemy(I) = Beca(I).GetPosition
            I = I + 1

        End While
    End Sub
    '============================================================================================
    Public Sub Enemy_Moving_Level6()
        'Beca
        I = 2
        ' Same per-frame flow as level 5 but with level 3 waypoints: top speed 24 (about 30 frames
        ' from standstill), a 25-unit arrival radius, 816 waypoints and height -83.
        While I < 11
            SpeedBeca(I) = SpeedBeca(I) + 0.8
            If SpeedBeca(I) > 24 Then SpeedBeca(I) = 24
            ' Dayung starts only from Static. Its playback rate, 100 + 10 × speed, is fixed at
            ' that moment. After a collision resets the state, the rate is about 108 because the
            ' speed is back near 0.8.
            If BecaAnimasi(I) = "Static" Then
                Beca(I).SetAnimationByName("Dayung")
                BecaAnimasi(I) = "Dayung"
                Beca(I).PlayAnimation(100 + 10 * SpeedBeca(I))
            End If
            PosisiAwal = Beca(I).GetPosition()
            Sasaran = Level3Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            If Math.GetDistance2D(PosisiAwal.x, PosisiAwal.z, Sasaran.x, Sasaran.z) < 25 Then
                KoordinatBecaKe(I) = KoordinatBecaKe(I) + 1
                ' Wraps the lane index at 816, the loop length for this level.
                If KoordinatBecaKe(I) = 816 Then KoordinatBecaKe(I) = 0
                Sasaran = Level3Koordinat(JalurBeca(I), KoordinatBecaKe(I) + 1)
            End If
            '-------------------------------------------------------------------------------------------------
            Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
            PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, SpeedBeca(I)))
            SudutYBeca(I) = Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z)
            '-------------------------------BAGIAN YANG KEDUA (Beca)----------------------------------------------
            If SudutYBeca(I) > 180 Then
                SudutYBeca(I) = SudutYBeca(I) - 360
            ElseIf SudutYBeca(I) < -180 Then
                SudutYBeca(I) = SudutYBeca(I) + 360
            Else
                SudutYBeca(I) = SudutYBeca(I)
            End If
            ' Uses the level 6 lane switch and the level 3 collision test. Unlike level 5, this
            ' level has no turning animation.
            Enemy_Level6_GantiJalur(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))
            LanggarBeca(I) = Enemy_Level3_Coliding(I, PosisiAwal, PosisiAkhir, SudutYBeca(I))
            If LanggarBeca(I) Then
                ' Same 7-unit push-back as level 5, at this level's height of -83.
                Beca(I).SetPosition(PosisiAwal.x - 7 * Math.SinT(SudutYBeca(I)), -83, PosisiAwal.z - 7 * Math.CosT(SudutYBeca(I)))
                SpeedBeca(I) = 0
                BecaAnimasi(I) = "Static"
                Beca(I).SetAnimationByName("Static")
                LanggarBeca(I) = False
            Else
                Beca(I).SetPosition(PosisiAkhir.x, -83, PosisiAkhir.z)
            End If
            Beca(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Beca(I).GetPosition.x, Sasaran.z - Beca(I).GetPosition.z), 0)
            PosisiEnemy(I) = Beca(I).GetPosition
            I = I + 1

        End While
    End Sub
    '--------------------------------------------------------------------------------------------
    Public Sub Enemy_Level1_GantiJalur(ByVal I As Integer, ByVal PosisiAwal As DxVBLibA.D3DVECTOR, ByVal PosisiAkhir As DxVBLibA.D3DVECTOR, ByVal SudutYBeca As Single)
        Dim AJ
        Dim posisi1 As D3DVECTOR
        Dim posisi2 As D3DVECTOR, posisi3 As D3DVECTOR, posisi4 As D3DVECTOR
        Dim posisi5 As D3DVECTOR, posisi6 As D3DVECTOR
        Dim sudut2 As Single, sudut1 As Single
        Dim label As Boolean
        ' sudut1 and sudut2 are both the heading plus 90 degrees, wrapped into -180..180. For
        ' example, 120 gives 210, then -150.
        sudut1 = SudutYBeca + 90
        If sudut1 > 180 Then
            sudut1 = sudut1 - 360
        ElseIf sudut1 < -180 Then
            sudut1 = sudut1 + 360
        End If
        sudut2 = SudutYBeca + 90
        If sudut2 > 180 Then
            sudut2 = sudut2 - 360
        ElseIf sudut2 < -180 Then
            sudut2 = sudut2 + 360
        End If
        ' The probe runs from 150 units ahead of the start to 150 units ahead of the end of this
        ' frame's step, along the heading.
        posisi1.x = PosisiAwal.x + 150 * Math.SinT(SudutYBeca)
        posisi1.y = PosisiAwal.y
        posisi1.z = PosisiAwal.z + 150 * Math.CosT(SudutYBeca)
        posisi2.x = PosisiAkhir.x + 150 * Math.SinT(SudutYBeca)
        posisi2.y = PosisiAwal.y
        posisi2.z = PosisiAkhir.z + 150 * Math.CosT(SudutYBeca)
        posisi3.x = PosisiAwal.x + 7 * Math.SinT(sudut1)
        posisi3.y = PosisiAkhir.y
        posisi3.z = PosisiAwal.z + 7 * Math.CosT(sudut1)
        posisi4.x = PosisiAkhir.x + 7 * Math.SinT(sudut1)
        posisi4.y = PosisiAkhir.y
        posisi4.z = PosisiAkhir.z + 7 * Math.CosT(sudut1)
        posisi5.x = PosisiAwal.x - 9 * Math.SinT(sudut2)
        posisi5.y = PosisiAkhir.y
        posisi5.z = PosisiAwal.z - 9 * Math.CosT(sudut2)
        posisi6.x = PosisiAkhir.x - 9 * Math.SinT(sudut2)
        posisi6.y = PosisiAkhir.y
        posisi6.z = PosisiAkhir.z - 9 * Math.CosT(sudut2)
        ' Each block is skipped while the becak is flagged as colliding. This routine never
        ' changes that flag, so every block sees the same value.
        If LanggarBeca(I) = False Then


            ' Other becaks block only when they share this lane. The first hit changes the lane
            ' and ends the search.
            For AJ = 2 To 10
                If AJ <> I And JalurBeca(I) = JalurBeca(AJ) Then
                    If Beca(AJ).Collide(posisi1, posisi2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        ' label is passed unassigned, so it keeps its Boolean default.
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), label)
                        Exit For
                    End If
                End If
            Next
        End If

        ' Each block reads JalurBeca again, so a lane already changed above decides which later
        ' obstacle set is tested. More than one change can happen in one call.
        If LanggarBeca(I) = False Then
            ' Lanes 1 and 6 are checked against the 20 Bajaj models.
            If JalurBeca(I) = 1 Or JalurBeca(I) = 6 Then
                For AJ = 1 To 20
                    If Bajaj(AJ).Collision(posisi1, posisi2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), label)
                        Exit For
                    End If
                Next
            End If
        End If


        If LanggarBeca(I) = False Then
            ' Lanes 2 and 5 are checked against the 20 Kereta models.
            If JalurBeca(I) = 2 Or JalurBeca(I) = 5 Then
                For AJ = 1 To 20
                    If Kereta(AJ).Collision(posisi1, posisi2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), label)
                        Exit For
                    End If
                Next
            End If
        End If


        If LanggarBeca(I) = False Then
            ' Lanes 3 and 4 are checked against the 50 Car models.
            If JalurBeca(I) = 3 Or JalurBeca(I) = 4 Then
                For AJ = 1 To 50
                    If Car(AJ).Collision(posisi1, posisi2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), label)
                        Exit For
                    End If
                Next
            End If
        End If
        ' Both Hero models are checked whatever the lane.
        If LanggarBeca(I) = False Then
            For AJ = 1 To 2
                If Hero(AJ).Collide(posisi1, posisi2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), label)
                    Exit For
                End If
            Next
        End If

    End Sub
End Module
