Imports DxVBLibA
Imports QualaLin

Partial Module modEnemy

    ''' <summary>
    ''' Level 2 variant: scans 30 Bajaj, 30 Kereta and 100 Car entries, and is the only variant that
    ''' sets Kiri from KoordinatBecaKe(I).
    ''' </summary>
    Public Sub Enemy_Level2_GantiJalur(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim GarisPandangan As D3DVECTOR
        Dim GarisPandangan2 As D3DVECTOR
        Dim GarisPandangan5 As D3DVECTOR
        Dim GarisPandangan6 As D3DVECTOR
        Dim GarisPandangan7 As D3DVECTOR
        Dim GarisPandangan8 As D3DVECTOR
        Dim Kiri As Boolean
        Dim j As Single
        Dim S As Single
        Dim Sudut As Single
        Dim k As Object

        ' A single wrap into the -180..180 range: 200 becomes -160 and -250 becomes 110, but 600
        ' only becomes 240, so an angle more than one turn out stays outside the range.
        If SudutYBeca > 180 Then
            SudutYBeca = SudutYBeca - 360
        ElseIf SudutYBeca < (-180) Then
            SudutYBeca = SudutYBeca + 360
        Else
            SudutYBeca = SudutYBeca
        End If

        ' S is the heading turned by 90 degrees and wrapped once. A heading of -160 gives -70, and
        ' a heading of 120 gives 210, which wraps to -150.
        S = SudutYBeca + 90
        If S > 180 Then
            S = S - 360
        ElseIf S < (-180) Then
            S = S + 360
        End If

        ' Sudut is computed exactly like S, so the two always hold the same value.
        Sudut = SudutYBeca + 90
        If Sudut > 180 Then
            Sudut = Sudut - 360
        ElseIf Sudut < (-180) Then
            Sudut = Sudut + 360
        End If

        ' Both endpoints get the same forward offset of 150 along the heading, so the tested
        ' segment is the start-to-end path moved 150 units ahead. Both ends are kept at
        ' PosisiAwal's height.
        GarisPandangan2.x = PosisiAwal.x + (150 * Math.SinT(SudutYBeca))
        GarisPandangan2.y = PosisiAwal.y
        GarisPandangan2.z = PosisiAwal.z + (150 * Math.CosT(SudutYBeca))
        GarisPandangan.x = PosisiAkhir.x + (150 * Math.SinT(SudutYBeca))
        GarisPandangan.y = PosisiAwal.y
        GarisPandangan.z = PosisiAkhir.z + (150 * Math.CosT(SudutYBeca))

        GarisPandangan8.x = PosisiAwal.x + (10 * Math.SinT(S))
        GarisPandangan8.y = PosisiAkhir.y
        GarisPandangan8.z = PosisiAwal.z + (10 * Math.CosT(S))
        GarisPandangan7.x = PosisiAkhir.x + (10 * Math.SinT(S))
        GarisPandangan7.y = PosisiAkhir.y
        GarisPandangan7.z = PosisiAkhir.z + (10 * Math.CosT(S))
        GarisPandangan6.x = PosisiAwal.x - (2 * Math.SinT(Sudut))
        GarisPandangan6.y = PosisiAkhir.y
        GarisPandangan6.z = PosisiAwal.z - (2 * Math.CosT(Sudut))
        GarisPandangan5.x = PosisiAkhir.x - (2 * Math.SinT(Sudut))
        GarisPandangan5.y = PosisiAkhir.y
        GarisPandangan5.z = PosisiAkhir.z - (2 * Math.CosT(Sudut))

        ' Kiri is the flag passed to Jalur_Beca. It is True only when KoordinatBecaKe(I) lies
        ' strictly inside 206..257 or 404..464, so the bound values 206, 257, 404 and 464
        ' themselves give False.
        If (KoordinatBecaKe(I) > 206) And (KoordinatBecaKe(I) < 257) Then
            Kiri = True
        ElseIf (KoordinatBecaKe(I) > 404) And (KoordinatBecaKe(I) < 464) Then
            Kiri = True
        Else
            Kiri = False
        End If

        ' Each block is skipped while LanggarBeca(I) is True. This becak check scans only indexes
        ' 2 to 10, skips the becak itself and tests only becaks sharing its current lane. The
        ' first hit changes the lane and ends the loop.
        If LanggarBeca(I) = False Then
            For k = 2 To 10
                If (k <> I) And (JalurBeca(I) = JalurBeca(CInt(k))) Then
                    If Beca(k).Collide(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                End If
            Next
        End If

        ' Lanes 1 and 6 are tested against Bajaj. The lane read here may already have been changed
        ' by the becak check above, so this block can run for a lane the call did not start in.
        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 1) Or (JalurBeca(I) = 6) Then
                For k = 1 To 30
                    If Bajaj(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        ' Lanes 2 and 5 use Kereta with the same rule: the first hit changes the lane, then the
        ' loop stops.
        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 2) Or (JalurBeca(I) = 5) Then
                For k = 1 To 30
                    If Kereta(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        ' Lanes 3 and 4 use Car. With a lane outside 1..6, none of the three vehicle blocks runs
        ' and only the becak and Hero checks apply.
        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 3) Or (JalurBeca(I) = 4) Then
                For k = 1 To 100
                    If Car(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        ' Hero entries 1 and 2 are tested whatever the lane, so this check can change the lane
        ' again after an earlier block already did.
        If LanggarBeca(I) = False Then
            For k = 1 To 2
                If Hero(k).Collide(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Level 3 variant: identical to level 2 except that 50 Bajaj and 50 Kereta entries are scanned
    ''' and Kiri is never assigned. Kiri therefore keeps its default False for every Jalur_Beca
    ''' call.
    ''' </summary>
    Public Sub Enemy_Level3_GantiJalur(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim GarisPandangan As D3DVECTOR
        Dim GarisPandangan2 As D3DVECTOR
        Dim GarisPandangan5 As D3DVECTOR
        Dim GarisPandangan6 As D3DVECTOR
        Dim GarisPandangan7 As D3DVECTOR
        Dim GarisPandangan8 As D3DVECTOR
        Dim Kiri As Boolean
        Dim j As Single
        Dim S As Single
        Dim Sudut As Single
        Dim k As Object

        If SudutYBeca > 180 Then
            SudutYBeca = SudutYBeca - 360
        ElseIf SudutYBeca < (-180) Then
            SudutYBeca = SudutYBeca + 360
        Else
            SudutYBeca = SudutYBeca
        End If

        ' Same single wrap as in level 2, applied after SudutYBeca itself was wrapped once above.
        S = SudutYBeca + 90
        If S > 180 Then
            S = S - 360
        ElseIf S < (-180) Then
            S = S + 360
        End If

        Sudut = SudutYBeca + 90
        If Sudut > 180 Then
            Sudut = Sudut - 360
        ElseIf Sudut < (-180) Then
            Sudut = Sudut + 360
        End If

        GarisPandangan2.x = PosisiAwal.x + (150 * Math.SinT(SudutYBeca))
        GarisPandangan2.y = PosisiAwal.y
        GarisPandangan2.z = PosisiAwal.z + (150 * Math.CosT(SudutYBeca))
        GarisPandangan.x = PosisiAkhir.x + (150 * Math.SinT(SudutYBeca))
        GarisPandangan.y = PosisiAwal.y
        GarisPandangan.z = PosisiAkhir.z + (150 * Math.CosT(SudutYBeca))

        GarisPandangan8.x = PosisiAwal.x + (10 * Math.SinT(S))
        GarisPandangan8.y = PosisiAkhir.y
        GarisPandangan8.z = PosisiAwal.z + (10 * Math.CosT(S))
        GarisPandangan7.x = PosisiAkhir.x + (10 * Math.SinT(S))
        GarisPandangan7.y = PosisiAkhir.y
        GarisPandangan7.z = PosisiAkhir.z + (10 * Math.CosT(S))
        GarisPandangan6.x = PosisiAwal.x - (2 * Math.SinT(Sudut))
        GarisPandangan6.y = PosisiAkhir.y
        GarisPandangan6.z = PosisiAwal.z - (2 * Math.CosT(Sudut))
        GarisPandangan5.x = PosisiAkhir.x - (2 * Math.SinT(Sudut))
        GarisPandangan5.y = PosisiAkhir.y
        GarisPandangan5.z = PosisiAkhir.z - (2 * Math.CosT(Sudut))

        ' Any lane change made from here on asks Jalur_Beca with Kiri set to False.
        If LanggarBeca(I) = False Then
            For k = 2 To 10
                If (k <> I) And (JalurBeca(I) = JalurBeca(CInt(k))) Then
                    If Beca(k).Collide(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                End If
            Next
        End If

        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 1) Or (JalurBeca(I) = 6) Then
                ' Fifty Bajaj entries are scanned at this level, against 30 at level 2.
                For k = 1 To 50
                    If Bajaj(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 2) Or (JalurBeca(I) = 5) Then
                For k = 1 To 50
                    If Kereta(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 3) Or (JalurBeca(I) = 4) Then
                ' The Car scan stays at 100 entries, the same as level 2.
                For k = 1 To 100
                    If Car(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        ' The Hero check runs last and sees the lane left by all earlier blocks.
        If LanggarBeca(I) = False Then
            For k = 1 To 2
                If Hero(k).Collide(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Level 4 variant: scans 20 Bajaj, 20 Kereta and 50 Car entries and also leaves Kiri False. It
    ''' does not wrap SudutYBeca itself, while S and Sudut are still wrapped once.
    ''' </summary>
    Public Sub Enemy_Level4_GantiJalur(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim GarisPandangan As D3DVECTOR
        Dim GarisPandangan2 As D3DVECTOR
        Dim GarisPandangan5 As D3DVECTOR
        Dim GarisPandangan6 As D3DVECTOR
        Dim GarisPandangan7 As D3DVECTOR
        Dim GarisPandangan8 As D3DVECTOR
        Dim Kiri As Boolean
        Dim j As Single
        Dim S As Single
        Dim Sudut As Single
        Dim k As Object

        ' With SudutYBeca = 200, S = 290 wraps to -70, while the forward segment below still uses
        ' 200 unchanged.
        S = SudutYBeca + 90
        If S > 180 Then
            S = S - 360
        ElseIf S < (-180) Then
            S = S + 360
        End If

        Sudut = SudutYBeca + 90
        If Sudut > 180 Then
            Sudut = Sudut - 360
        ElseIf Sudut < (-180) Then
            Sudut = Sudut + 360
        End If

        ' The caller's angle goes straight into SinT and CosT here, with no prior wrap.
        GarisPandangan2.x = PosisiAwal.x + (150 * Math.SinT(SudutYBeca))
        GarisPandangan2.y = PosisiAwal.y
        GarisPandangan2.z = PosisiAwal.z + (150 * Math.CosT(SudutYBeca))
        GarisPandangan.x = PosisiAkhir.x + (150 * Math.SinT(SudutYBeca))
        GarisPandangan.y = PosisiAwal.y
        GarisPandangan.z = PosisiAkhir.z + (150 * Math.CosT(SudutYBeca))

        GarisPandangan8.x = PosisiAwal.x + (5 * Math.SinT(S))
        GarisPandangan8.y = PosisiAkhir.y
        GarisPandangan8.z = PosisiAwal.z + (5 * Math.CosT(S))
        GarisPandangan7.x = PosisiAkhir.x + (5 * Math.SinT(S))
        GarisPandangan7.y = PosisiAkhir.y
        GarisPandangan7.z = PosisiAkhir.z + (5 * Math.CosT(S))
        GarisPandangan6.x = PosisiAwal.x - (7 * Math.SinT(Sudut))
        GarisPandangan6.y = PosisiAkhir.y
        GarisPandangan6.z = PosisiAwal.z - (7 * Math.CosT(Sudut))
        GarisPandangan5.x = PosisiAkhir.x - (7 * Math.SinT(Sudut))
        GarisPandangan5.y = PosisiAkhir.y
        GarisPandangan5.z = PosisiAkhir.z - (7 * Math.CosT(Sudut))

        ' Same becak check as the other levels: indexes 2 to 10, same lane only, the becak itself
        ' skipped.
        If LanggarBeca(I) = False Then
            For k = 2 To 10
                If (k <> I) And (JalurBeca(I) = JalurBeca(CInt(k))) Then
                    If Beca(k).Collide(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                End If
            Next
        End If

        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 1) Or (JalurBeca(I) = 6) Then
                ' Only the first 20 Bajaj entries are checked at this level.
                For k = 1 To 20
                    If Bajaj(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 2) Or (JalurBeca(I) = 5) Then
                For k = 1 To 20
                    If Kereta(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If (JalurBeca(I) = 3) Or (JalurBeca(I) = 4) Then
                ' The Car scan shrinks to 50 here, so Car entries above 50 never trigger a lane
                ' change at level 4.
                For k = 1 To 50
                    If Car(k).Collision(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                        Exit For
                    End If
                Next
            End If
        End If

        ' As in the other levels, both Hero entries are tested regardless of the lane now held in
        ' JalurBeca(I).
        If LanggarBeca(I) = False Then
            For k = 1 To 2
                If Hero(k).Collide(GarisPandangan2, GarisPandangan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Kiri)
                    Exit For
                End If
            Next
        End If

    End Sub

End Module
