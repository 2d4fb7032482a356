' Tests one enemy pedicab, indexed by I, against the level 4 world for a single movement step from
' PosisiAwal to PosisiAkhir. It builds a centre segment, two parallel side probes and an offset
' front segment around that step, and marks the finish when the finish mesh is crossed. It then
' checks other pedicabs, lane-bound traffic and the player vehicles. A traffic hit sets
' LanggarBeca(I), flags the struck vehicle's own hit array where one exists, and moves the pedicab
' to a new lane through Jalur_Beca. The result is LanggarBeca(I), so a pedicab already flagged on
' entry skips every vehicle test and reports True.
Imports DxVBLibA
Imports QualaLin

Partial Module modEnemy
    ''' <summary>
    ''' The step and heading come from the caller, and the result is the Boolean held in
    ''' LanggarBeca(I), returned through an undeclared (Object) return type. The arrays it reads and
    ''' writes are module state shared with other enemy code.
    ''' </summary>
    Public Function Enemy_Level4_Coliding(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)

        Dim c, d, e, f As D3DVECTOR
        Dim LebarMobil1 As D3DVECTOR
        Dim LebarMobil2 As D3DVECTOR
        Dim CekFinish, CekFinish1, CekFinish2, CekFinish3 As Single

        Dim SudutYJalur As Single
        Dim SudutYJalur2 As Single

        Dim Obj As Object
        Dim Tukar As Boolean

        ' Turns the heading a quarter turn to get the sideways direction and wraps it back into
        ' -180..180. For example, a heading of 120 gives 210, which becomes -150, while a heading
        ' of -100 gives -10 and is left as is.
        SudutYJalur = SudutYBeca + 90
        If SudutYJalur > 180 Then
            SudutYJalur = SudutYJalur - 360
        Else
            If SudutYJalur < -180 Then
                SudutYJalur = SudutYJalur + 360
            End If
        End If
        ' Computed the same way as SudutYJalur, so both side probes point the same way and differ
        ' only in distance.
        SudutYJalur2 = SudutYBeca + 90
        If SudutYJalur2 > 180 Then
            SudutYJalur2 = SudutYJalur2 - 360
        Else
            If SudutYJalur2 < -180 Then
                SudutYJalur2 = SudutYJalur2 + 360
            End If
        End If

        ' Shifts both ends of the step 15 units ahead and 5 units to the side along the heading,
        ' giving a segment that covers the vehicle's front. Both ends take the starting height.
        LebarMobil1.x = (PosisiAwal.x + (15 * Math.SinT(SudutYBeca))) + (5 * Math.CosT(SudutYBeca))
        LebarMobil1.y = PosisiAwal.y
        LebarMobil1.z = (PosisiAwal.z + (15 * Math.CosT(SudutYBeca))) - (5 * Math.SinT(SudutYBeca))

        LebarMobil2.x = (PosisiAkhir.x + (15 * Math.SinT(SudutYBeca))) + (5 * Math.CosT(SudutYBeca))
        LebarMobil2.y = PosisiAwal.y
        LebarMobil2.z = (PosisiAkhir.z + (15 * Math.CosT(SudutYBeca))) - (5 * Math.SinT(SudutYBeca))

        ' Probe 1 unit to the side of the path, at the ending height.
        e.x = PosisiAwal.x + 1 * Math.SinT(SudutYJalur)
        e.y = PosisiAkhir.y
        e.z = PosisiAwal.z + 1 * Math.CosT(SudutYJalur)

        f.x = PosisiAkhir.x + 1 * Math.SinT(SudutYJalur)
        f.y = PosisiAkhir.y
        f.z = PosisiAkhir.z + 1 * Math.CosT(SudutYJalur)

        ' Probe 8 units to the side, so together with the centre and 1-unit probes the step is
        ' swept across a strip rather than along a single line.
        c.x = PosisiAwal.x + 8 * Math.SinT(SudutYJalur2)
        c.y = PosisiAkhir.y
        c.z = PosisiAwal.z + 8 * Math.CosT(SudutYJalur2)

        d.x = PosisiAkhir.x + 8 * Math.SinT(SudutYJalur2)
        d.y = PosisiAkhir.y
        d.z = PosisiAkhir.z + 8 * Math.CosT(SudutYJalur2)

        'Finish
        If Finish.Collision(LebarMobil1, LebarMobil2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Or Finish.Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Finish.Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish2, Single)) Or Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Then
            ' All four finish tests run because Or does not short-circuit. Any one hit marks this
            ' pedicab as having reached the finish, and the function carries on into the vehicle
            ' tests rather than returning.
            PosisiFinish(I) = 1
        End If

        'Beca lain
        For Obj = 2 To 10
            ' Only pedicabs 2 to 10 are tested, skipping the pedicab itself. A test runs only when
            ' this pedicab is not already flagged, shares the same lane value and lies within 500
            ' units on the XZ plane of its current mesh position, so far objects skip the accurate
            ' tests.
            If (Obj <> I) And (LanggarBeca(I) = False) And (JalurBeca(I) = JalurBeca(Obj)) And Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Beca(Obj).GetPosition.x, Beca(Obj).GetPosition.z) < 500 Then
                ' A pedicab hit uses the centre and the two side probes, not the front segment,
                ' and flags only this pedicab, not the one it struck.
                If Beca(Obj).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Beca(Obj).Collide(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Beca(Obj).Collide(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                    LanggarBeca(I) = True
                    ' Returning at the first hit means at most one lane change happens per call.
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                    Return (LanggarBeca(I))
                End If
            End If
        Next Obj

        ' Each lane holds its own traffic group: lane 1 checks Bajaj 1-10, lane 6 Bajaj 11-20,
        ' lane 2 Kereta 1-10, lane 5 Kereta 11-20, lane 3 Car 1-25 and lane 4 Car 26-50. A pedicab
        ' in any other lane skips these traffic tests.
        If LanggarBeca(I) = False Then 'Bajaj
            If JalurBeca(I) = 1 Then
                For Obj = 1 To 10
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(Obj).GetPosition.x, Bajaj(Obj).GetPosition.z) < 500 Then
                        If Bajaj(Obj).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Bajaj(Obj).Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Bajaj(Obj).Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                            LanggarBeca(I) = True
                            ' Marks the struck vehicle as well, so its own handling can react to
                            ' the hit.
                            LanggarBajaj(Obj) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next Obj
            End If
        End If

        If LanggarBeca(I) = False Then 'Bajaj
            If JalurBeca(I) = 6 Then
                For Obj = 11 To 20
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(Obj).GetPosition.x, Bajaj(Obj).GetPosition.z) < 500 Then
                        If Bajaj(Obj).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Bajaj(Obj).Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Bajaj(Obj).Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                            LanggarBeca(I) = True
                            LanggarBajaj(Obj) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next Obj
            End If
        End If

        If LanggarBeca(I) = False Then 'kereta
            If JalurBeca(I) = 2 Then
                For Obj = 1 To 10
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(Obj).GetPosition.x, Kereta(Obj).GetPosition.z) < 500 Then
                        If Kereta(Obj).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Kereta(Obj).Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Kereta(Obj).Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                            LanggarBeca(I) = True
                            LanggarKereta(Obj) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next Obj
            End If
        End If

        If LanggarBeca(I) = False Then 'kereta
            If JalurBeca(I) = 5 Then
                For Obj = 11 To 20
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(Obj).GetPosition.x, Kereta(Obj).GetPosition.z) < 500 Then
                        If Kereta(Obj).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Kereta(Obj).Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Kereta(Obj).Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                            LanggarBeca(I) = True
                            LanggarKereta(Obj) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next Obj
            End If
        End If

        'Mobil
        If LanggarBeca(I) = False Then
            ' Car hits are recorded in Langgar, which both car groups share, with indices 1-25 and
            ' 26-50 keeping the groups apart.
            If JalurBeca(I) = 3 Then
                For Obj = 1 To 25
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(Obj).GetPosition.x, Car(Obj).GetPosition.z) < 500 Then
                        If Car(Obj).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Car(Obj).Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Car(Obj).Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                            LanggarBeca(I) = True
                            Langgar(Obj) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next Obj
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 4 Then
                For Obj = 26 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(Obj).GetPosition.x, Car(Obj).GetPosition.z) < 500 Then
                        If Car(Obj).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish3, Single)) Or Car(Obj).Collision(c, d, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Car(Obj).Collision(e, f, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish, Single)) Then
                            LanggarBeca(I) = True
                            Langgar(Obj) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Tukar)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next Obj
            End If
        End If

        ' Player vehicles are tested with the front segment and the centre path only. A hit here
        ' sets the flag without calling Jalur_Beca, so the pedicab keeps its lane.
        If LanggarBeca(I) = False Then
            If Player = 1 Then
                If Hero(1).Collide(LebarMobil1, LebarMobil2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish2, Single)) Then
                    LanggarBeca(I) = True
                    Return (LanggarBeca(I))
                End If
            Else
                If Player = 2 Then
                    ' With two players, both Hero entries are checked and the first hit returns.
                    ' Any Player value other than 1 or 2 skips this test.
                    For Obj = 1 To 2
                        If Hero(Obj).Collide(LebarMobil1, LebarMobil2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish1, Single)) Or Hero(Obj).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, CType(CekFinish2, Single)) Then
                            LanggarBeca(I) = True
                            Return (LanggarBeca(I))
                        End If
                    Next
                End If
            End If
        End If
        ' Reached only when no test above returned early, so this is False unless the flag was
        ' already set on entry.
        Return (LanggarBeca(I))

    End Function

End Module
