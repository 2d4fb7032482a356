' Decides whether Beca number I, moving along the segment from PosisiAwal to PosisiAkhir with
' heading SudutYBeca, has reached the finish or struck something. It builds probe segments
' parallel to that path and one pushed ahead of it. It tests them first against Finish, then
' against nearby Beca, Bajaj, Kereta or Car objects chosen by the Beca's lane in JalurBeca, and
' last against the Hero objects. A vehicle hit flags both parties in the shared Langgar arrays and
' moves the Beca to another lane through Jalur_Beca, while a Hero hit only sets flags. The result
' is LanggarBeca(I), returned boxed as Object.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports DxVBLibA
Imports QualaLin
Partial Module modEnemy

    ''' <summary>
    ''' The function returns at the first hit. If LanggarBeca(I) is already True on entry, every
    ''' obstacle check is skipped and only the finish test runs, so that flag must be cleared
    ''' elsewhere before new collisions can be detected.
    ''' </summary>
    Public Function Enemy_Level3_Coliding(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single) As Object
        Dim J As Object
        Dim OffsetTitik1 As D3DVECTOR
        Dim OffsetTitik2 As D3DVECTOR
        Dim OffsetTitik3 As D3DVECTOR
        Dim OffsetTitik4 As D3DVECTOR
        Dim FlagJalurBecaBerubah As Boolean
        Dim AM As Single
        ' Heading plus 90 gives the sideways direction for the lateral probes, wrapped once into
        ' the -180 to 180 range: a heading of 120 gives 210, which becomes -150, while a heading
        ' of -100 gives -10 and is left unchanged.
        Dim SudutBeca3 As Single = SudutYBeca + 90
        Dim ColR1 As Single
        Dim ColR2 As Single
        Dim ColR3 As Single
        Dim ColR4 As Single

        If SudutBeca3 > 180 Then
            SudutBeca3 = SudutBeca3 - 360
        ElseIf SudutBeca3 < -180 Then
            SudutBeca3 = SudutBeca3 + 360
        End If

        ' This is computed exactly like SudutBeca3, so both side probes share one perpendicular
        ' direction. The R pair below lies on the opposite side only because its offset is
        ' subtracted.
        Dim SudutBeca2 As Single = SudutYBeca + 90
        If SudutBeca2 > 180 Then
            SudutBeca2 = SudutBeca2 - 360
        ElseIf SudutBeca2 < -180 Then
            SudutBeca2 = SudutBeca2 + 360
        End If

        ' AM is the rickshaw heading, so this segment is the path shifted 50 units
        ' along SinT(AM), CosT(AM).
        AM = SudutYBeca
        OffsetTitik1.X = PosisiAwal.X + 50 * Math.SinT(AM)
        OffsetTitik1.Y = PosisiAwal.Y
        OffsetTitik1.Z = PosisiAwal.Z + 50 * Math.CosT(AM)

        OffsetTitik2.X = PosisiAkhir.X + (50) * Math.SinT(AM)
        OffsetTitik2.Y = PosisiAwal.Y
        OffsetTitik2.Z = PosisiAkhir.Z + (50) * Math.CosT(AM)

        ' This side probe runs 10 units toward heading plus 90, with the same length and direction
        ' as the path itself.
        OffsetTitik3.X = PosisiAwal.X + 10 * Math.SinT(SudutBeca3)
        OffsetTitik3.Y = PosisiAkhir.Y
        OffsetTitik3.Z = PosisiAwal.Z + 10 * Math.CosT(SudutBeca3)

        OffsetTitik4.X = PosisiAkhir.X + 10 * Math.SinT(SudutBeca3)
        OffsetTitik4.Y = PosisiAkhir.Y
        OffsetTitik4.Z = PosisiAkhir.Z + 10 * Math.CosT(SudutBeca3)

        Dim OffsetTitikR1 As D3DVECTOR
        Dim OffsetTitikR2 As D3DVECTOR

        ' This probe lies 2 units to the other side. Together with the path and the 10-unit probe,
        ' it gives three parallel lines spanning 12 units across the Beca.
        OffsetTitikR1.X = PosisiAwal.X - 2 * Math.SinT(SudutBeca2)
        OffsetTitikR1.Y = PosisiAkhir.Y
        OffsetTitikR1.Z = PosisiAwal.Z - 2 * Math.CosT(SudutBeca2)

        OffsetTitikR2.X = PosisiAkhir.X - 2 * Math.SinT(SudutBeca2)
        OffsetTitikR2.Y = PosisiAkhir.Y
        OffsetTitikR2.Z = PosisiAkhir.Z - 2 * Math.CosT(SudutBeca2)

        ' VB's Or does not short-circuit, so all four Collision calls run even after one succeeds.
        ' A finish hit only sets PosisiFinish(I) and does not return, so the collision checks
        ' below still run in the same call.
        If Finish.Collision(OffsetTitik1, OffsetTitik2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR1) Or _
            Finish.Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Or _
                Finish.Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or _
                    Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) Then
            PosisiFinish(I) = 1
        End If

        For J = 2 To 10
            ' A cheap planar distance on X and Z between the two Beca positions drops anything 500
            ' units or more away before the costlier mesh tests run. Only Beca in the same lane
            ' are considered.
            If J <> I And LanggarBeca(I) = False And JalurBeca(I) = JalurBeca(J) And Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Beca(J).GetPosition.X, Beca(J).GetPosition.Z) < 500 Then
                ' The forward probe OffsetTitik1 to OffsetTitik2 is left out here and in all
                ' vehicle tests below. It is used only for the Finish and Hero tests.
                If Beca(J).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) Or Beca(J).Collide(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Beca(J).Collide(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                    LanggarBeca(I) = True
                    ' The new lane comes from Jalur_Beca, given the current lane and
                    ' FlagJalurBecaBerubah, which this function never assigns.
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                    Return (LanggarBeca(I))
                End If
            End If
        Next J

        Dim K As Object

        ' Each lane checks exactly one group: lane 1 checks Bajaj 1 to 25, lane 6 Bajaj 26 to 50,
        ' lane 2 Kereta 1 to 25, lane 5 Kereta 26 to 50, lane 3 Car 1 to 50 and lane 4 Car 51 to
        ' 100. A lane outside 1 to 6 skips all of them and goes straight to the Hero test.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 1 Then
                For K = 1 To 25
                    If Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Bajaj(K).GetPosition.X, Bajaj(K).GetPosition.Z) < 500 Then

                        If Bajaj(K).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) _
                            Or Bajaj(K).Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Bajaj(K).Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                            LanggarBeca(I) = True
                            ' Both sides of the crash are flagged, so Bajaj(K) also records it.
                            LanggarBajaj(K) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next

            End If
        End If


        ' Every hit above returns at once, so this guard can only be False if LanggarBeca(I) was
        ' True on entry. JalurBeca(I) is still unchanged, so at most one of these lane blocks
        ' matches.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 6 Then
                For K = 26 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Bajaj(K).GetPosition.X, Bajaj(K).GetPosition.Z) < 500 Then

                        If Bajaj(K).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) _
                            Or Bajaj(K).Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Bajaj(K).Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                            LanggarBeca(I) = True
                            LanggarBajaj(K) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 2 Then
                For K = 1 To 25
                    If Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Kereta(K).GetPosition.X, Kereta(K).GetPosition.Z) < 500 Then

                        If Kereta(K).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) _
                            Or Kereta(K).Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Kereta(K).Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                            LanggarBeca(I) = True
                            LanggarKereta(K) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next
            End If
        End If


        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 5 Then
                For K = 26 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Kereta(K).GetPosition.X, Kereta(K).GetPosition.Z) < 500 Then

                        If Kereta(K).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) _
                            Or Kereta(K).Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Kereta(K).Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                            LanggarBeca(I) = True
                            LanggarKereta(K) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 3 Then
                For K = 1 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Car(K).GetPosition.X, Car(K).GetPosition.Z) < 500 Then

                        If Car(K).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) _
                            Or Car(K).Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Car(K).Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                            LanggarBeca(I) = True
                            ' Hits with Car objects are recorded in Langgar, which is indexed by
                            ' the same K, from 1 to 100.
                            Langgar(K) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 4 Then
                For K = 51 To 100
                    If Math.GetDistance2D(Beca(I).GetPosition.X, Beca(I).GetPosition.Z, Car(K).GetPosition.X, Car(K).GetPosition.Z) < 500 Then

                        If Car(K).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) _
                            Or Car(K).Collision(OffsetTitikR1, OffsetTitikR2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Or Car(K).Collision(OffsetTitik3, OffsetTitik4, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR2) Then
                            LanggarBeca(I) = True
                            Langgar(K) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), FlagJalurBecaBerubah)
                            Return (LanggarBeca(I))
                        End If
                    End If
                Next
            End If
        End If
        ' The Hero test uses the forward probe and the plain path instead of the side probes, and
        ' it changes no lane.
        If LanggarBeca(I) = False Then
            ' Player sets how many Hero entries are tested; any value other than 1 or 2 skips this
            ' check entirely.
            If Player = 1 Then
                If Hero(1).Collide(OffsetTitik1, OffsetTitik2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Then
                    LanggarBeca(I) = True
                    HeroLanggar(1) = True
                    Return (LanggarBeca(I))
                End If
            ElseIf Player = 2 Then
                Dim L As Object
                For L = 1 To 2
                    If Hero(L).Collide(OffsetTitik1, OffsetTitik2, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR4) Or Hero(L).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_TRANSFORMED, ColR3) Then
                        LanggarBeca(I) = True
                        HeroLanggar(L) = True
                        Return (LanggarBeca(I))
                    End If
                Next L
            End If

        End If


        ' Reached only when no new hit occurred, so this returns LanggarBeca(I) as it was on
        ' entry, which is False unless the flag was still set from before.
        Return (LanggarBeca(I))
    End Function

End Module
