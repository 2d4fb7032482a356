' Checks one Beca's move for the current step against the finish object, the other Beca, the
' Bajaj, Kereta or Car group tied to its lane, and then the heroes. From the start-to-end move it
' builds four parallel segments: the centre, one shifted 50 units ahead along the heading, one 7
' units to one side and one 9 units to the other. A hit sets LanggarBeca(I) and a flag on the
' other party. Vehicle hits also move the Beca to the lane returned by Jalur_Beca, and the first
' hit returns at once. Once LanggarBeca(I) is True, only the finish test still runs.
Imports DxVBLibA
Imports QualaLin

Partial Module modEnemy
    ''' <summary>
    ''' The result is the value of LanggarBeca(I). No return type is declared, so callers receive it
    ''' as an Object holding a Boolean.
    ''' </summary>
    Function Enemy_Level1_Coliding(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim X As D3DVECTOR, Y As D3DVECTOR, Z As D3DVECTOR, A As D3DVECTOR, B As D3DVECTOR, C As D3DVECTOR
        Dim Hasil As Boolean
        Dim SudutKananKir As Single, SudutKananKan As Single
        ' Angles are in degrees, as the ±180/360 wrapping shows. The heading plus 90 is folded
        ' back into -180..180. For example, a heading of 120 gives 210, which wraps to -150, while
        ' -100 gives -10 with no wrap.
        SudutKananKir = SudutYBeca + 90
        If (SudutKananKir > 180) Then
            SudutKananKir = SudutKananKir - 360
        ElseIf (SudutKananKir < -180) Then
            SudutKananKir = SudutKananKir + 360
        End If
        ' This is computed exactly like SudutKananKir. The two side segments still end up on
        ' opposite sides because A and Z subtract their offset while C and B add theirs.
        SudutKananKan = SudutYBeca + 90
        If (SudutKananKan > 180) Then
            SudutKananKan = SudutKananKan - 360
        ElseIf (SudutKananKan < -180) Then
            SudutKananKan = SudutKananKan + 360
        End If
        ' Y to X is the move shifted 50 units forward along the heading. Both ends take their
        ' height from PosisiAwal.
        Y.x = PosisiAwal.x + (50 * Math.SinT(SudutYBeca))
        Y.y = PosisiAwal.y
        Y.z = PosisiAwal.z + (50 * Math.CosT(SudutYBeca))

        X.x = PosisiAkhir.x + (50 * Math.SinT(SudutYBeca))
        X.y = PosisiAwal.y
        X.z = PosisiAkhir.z + (50 * Math.CosT(SudutYBeca))

        ' C to B is the move shifted 7 units along SudutKananKir, with both ends at PosisiAkhir's
        ' height.
        C.x = PosisiAwal.x + (7 * Math.SinT(SudutKananKir))
        C.y = PosisiAkhir.y
        C.z = PosisiAwal.z + (7 * Math.CosT(SudutKananKir))

        B.x = PosisiAkhir.x + (7 * Math.SinT(SudutKananKir))
        B.y = PosisiAkhir.y
        B.z = PosisiAkhir.z + (7 * Math.CosT(SudutKananKir))

        ' Subtracting puts A to Z 9 units on the side opposite C to B.
        A.x = PosisiAwal.x - (9 * Math.SinT(SudutKananKan))
        A.y = PosisiAkhir.y
        A.z = PosisiAwal.z - (9 * Math.CosT(SudutKananKan))

        Z.x = PosisiAkhir.x - (9 * Math.SinT(SudutKananKan))
        Z.y = PosisiAkhir.y
        Z.z = PosisiAkhir.z - (9 * Math.CosT(SudutKananKan))

        ' Or, unlike OrElse, runs all four Collision calls. Reaching the finish only sets
        ' PosisiFinish(I) and does not return, so the collision checks below still run in the same
        ' call.
        If Finish.Collision(Y, X, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Finish.Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Finish.Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then PosisiFinish(I) = 1

        For Temp As Object = 2 To 10
            If Temp <> I And LanggarBeca(I) = False And JalurBeca(I) = JalurBeca(Temp) And Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Beca(Temp).GetPosition.x, Beca(Temp).GetPosition.z) < 500 Then
                If Beca(Temp).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Beca(Temp).Collide(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Beca(Temp).Collide(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                    LanggarBeca(I) = True
                    ' Hasil is never assigned in this function, so it is passed as False. The
                    ' Beca's lane becomes whatever Jalur_Beca returns for its current lane.
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                    Return LanggarBeca(I)
                End If
            End If
        Next
        ' Each lane checks one fixed group: lane 1 checks Bajaj 1-10, 6 checks Bajaj 11-20, 2
        ' checks Kereta 1-10, 5 checks Kereta 11-20, 3 checks Car 1-25 and 4 checks Car 26-50. A
        ' hit returns before the changed lane is read again, so at most one of these blocks scans
        ' per call.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 1 Then
                For Temp1 As Object = 1 To 10
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(Temp1).GetPosition.x, Bajaj(Temp1).GetPosition.z) < 500 Then
                        If Bajaj(Temp1).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Bajaj(Temp1).Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Bajaj(Temp1).Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                            LanggarBeca(I) = True
                            ' The Bajaj is flagged as hit along with the Beca.
                            LanggarBajaj(Temp1) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        If LanggarBeca(I) = False Then
            ' Lane 6 pairs with the upper half of the Bajaj array, mirroring lane 1.
            If JalurBeca(I) = 6 Then
                For Temp3 As Object = 11 To 20
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(Temp3).GetPosition.x, Bajaj(Temp3).GetPosition.z) < 500 Then
                        If Bajaj(Temp3).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Bajaj(Temp3).Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Bajaj(Temp3).Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                            LanggarBeca(I) = True
                            LanggarBajaj(Temp3) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        If LanggarBeca(I) = False Then
            ' Lane 2 checks the lower half of the Kereta array.
            If JalurBeca(I) = 2 Then
                For Temp4 As Object = 1 To 10
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(Temp4).GetPosition.x, Kereta(Temp4).GetPosition.z) < 500 Then
                        If Kereta(Temp4).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Kereta(Temp4).Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Kereta(Temp4).Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                            LanggarBeca(I) = True
                            ' The Kereta that was hit is flagged in LanggarKereta.
                            LanggarKereta(Temp4) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        If LanggarBeca(I) = False Then
            ' Lane 5 checks Kereta 11-20, mirroring lane 2.
            If JalurBeca(I) = 5 Then
                For Temp5 As Object = 11 To 20
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(Temp5).GetPosition.x, Kereta(Temp5).GetPosition.z) < 500 Then
                        If Kereta(Temp5).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Kereta(Temp5).Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Kereta(Temp5).Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                            LanggarBeca(I) = True
                            LanggarKereta(Temp5) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        If LanggarBeca(I) = False Then
            ' Lane 3 checks Car 1-25, 25 entries instead of the 10 used for the other groups.
            If JalurBeca(I) = 3 Then
                For Temp2 As Object = 1 To 25
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(Temp2).GetPosition.x, Car(Temp2).GetPosition.z) < 500 Then
                        If Car(Temp2).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Car(Temp2).Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Car(Temp2).Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                            LanggarBeca(I) = True
                            ' Car hits are recorded in Langgar, not in a Car-specific array.
                            Langgar(Temp2) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        If LanggarBeca(I) = False Then
            ' Lane 4 covers the second block of cars, 26-50.
            If JalurBeca(I) = 4 Then
                For Temp1 As Object = 26 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(Temp1).GetPosition.x, Car(Temp1).GetPosition.z) < 500 Then
                        If Car(Temp1).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Car(Temp1).Collision(A, Z, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Car(Temp1).Collision(C, B, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                            LanggarBeca(I) = True
                            Langgar(Temp1) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Hasil)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        ' Hero tests use the forward and centre segments, not the side ones, and have no distance
        ' or lane filter. A hero hit flags HeroLanggar but does not change the Beca's lane.
        If LanggarBeca(I) = False Then
            ' With Player 1 only Hero(1) is tested, and with Player 2 both heroes are. Any other
            ' value skips the hero checks.
            If Player = 1 Then
                If Hero(1).Collide(Y, X, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                    LanggarBeca(I) = True
                    HeroLanggar(1) = True
                    Return LanggarBeca(I)
                End If
            ElseIf Player = 2 Then
                For Temp1 As Object = 1 To 2
                    If Hero(Temp1).Collide(Y, X, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Or Hero(Temp1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_SPHERE_POINT) Then
                        LanggarBeca(I) = True
                        HeroLanggar(Temp1) = True
                        Return LanggarBeca(I)
                    End If
                Next
            End If
        End If
        ' This is reached with False when nothing was hit, or with True when LanggarBeca(I) was
        ' already set on entry and every check above was skipped.
        Return LanggarBeca(I)
    End Function

End Module
