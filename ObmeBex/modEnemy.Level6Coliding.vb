' Tests one AI pedicab, index I, for collisions on level 6, using a ray from PosisiAwal to
' PosisiAkhir and its heading. It builds extra rays around that ray: two parallel side rays and
' one ray shifted forward. It tests these rays against the finish object, the other AI pedicabs,
' lane-specific obstacle arrays and the heroes, and records hits in shared module arrays. The
' first hit sets LanggarBeca(I), flags what was struck and returns at once, so later groups are
' not tested in that call. Every exit returns LanggarBeca(I).
Imports DxVBLibA

Partial Module modEnemy
    Public Function Enemy_Level6_Coliding(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim BocorMobil As D3DVECTOR
        Dim BocorMobil2 As D3DVECTOR
        Dim BocorMobil3 As D3DVECTOR
        Dim BocorMobil4 As D3DVECTOR
        Dim BocorMobil7 As D3DVECTOR
        Dim BocorMobil8 As D3DVECTOR
        ' Arah is never assigned here, so it keeps its default False when passed to Jalur_Beca.
        Dim Arah As Boolean
        Dim Sudut As Single = SudutYBeca
        ' SudutY is the heading turned by 90, used to push the side rays sideways from the line of
        ' travel.
        Dim SudutY As Single = SudutYBeca + 90
        Dim SudutYBeca2 As Single

        ' Wraps into -180..180 with one 360 step. For example, heading 120 gives 210, which
        ' becomes -150. Input further than one step out of range stays out of range.
        If SudutY > 180 Then SudutY = SudutY - 360 Else : If SudutY < -180 Then SudutY = SudutY + 360

        ' This holds the same value as SudutY. The rays below subtract along this angle, while
        ' BocorMobil4 and BocorMobil3 add along SudutY, which puts the two pairs on opposite
        ' sides.
        SudutYBeca2 = SudutYBeca + 90
        If SudutYBeca2 > 180 Then SudutYBeca2 = SudutYBeca2 - 360 Else : If SudutYBeca2 < -180 Then SudutYBeca2 = SudutYBeca2 + 360


        ' BocorMobil2 to BocorMobil is the input ray shifted 50 units along the heading and raised
        ' 10, with both ends taking y from PosisiAwal. It is used only in the finish and hero
        ' tests.
        BocorMobil2.x = PosisiAwal.x + (50 * Math.SinT(Sudut))
        BocorMobil2.y = PosisiAwal.y + 10
        BocorMobil2.z = PosisiAwal.z + (50 * Math.CosT(Sudut))

        BocorMobil.x = PosisiAkhir.x + (50 * Math.SinT(Sudut))
        BocorMobil.y = PosisiAwal.y + 10
        BocorMobil.z = PosisiAkhir.z + (50 * Math.CosT(Sudut))

        ' BocorMobil4 to BocorMobil3 lies 3 units to one side and BocorMobil8 to BocorMobil7 lies
        ' 3 units to the other, so the three parallel rays span about 6 units. Both pairs take y
        ' from PosisiAkhir plus 10.
        BocorMobil4.x = PosisiAwal.x + (3 * Math.SinT(SudutY))
        BocorMobil4.y = PosisiAkhir.y + 10
        BocorMobil4.z = PosisiAwal.z + (3 * Math.CosT(SudutY))

        BocorMobil3.x = PosisiAkhir.x + (3 * Math.SinT(SudutY))
        BocorMobil3.y = PosisiAkhir.y + 10
        BocorMobil3.z = PosisiAkhir.z + (3 * Math.CosT(SudutY))

        BocorMobil8.x = PosisiAwal.x - (3 * Math.SinT(SudutYBeca2))
        BocorMobil8.y = PosisiAkhir.y + 10
        BocorMobil8.z = PosisiAwal.z - (3 * Math.CosT(SudutYBeca2))

        BocorMobil7.x = PosisiAkhir.x - (3 * Math.SinT(SudutYBeca2))
        BocorMobil7.y = PosisiAkhir.y + 10
        BocorMobil7.z = PosisiAkhir.z - (3 * Math.CosT(SudutYBeca2))

        ' Or does not short-circuit, so all four finish tests run every time. A hit only sets
        ' PosisiFinish(I) to 1 and does not return, so the checks below still run in the same
        ' call.
        If Finish.Collision(BocorMobil2, BocorMobil, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Finish.Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Finish.Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Finish.Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
            PosisiFinish(I) = 1
        End If

        'Jika pemain bertabrakan dengan sesama AI''''''''''''''''''''''''''''''''''''''''''''''''

        For J = 2 To 10
            If J <> I And LanggarBeca(I) = False And JalurBeca(I) = JalurBeca(J) And Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Beca(J).GetPosition.x, Beca(J).GetPosition.z) < 500 Then
                ' Against other pedicabs, the forward-shifted ray is not used, only the input ray
                ' and the two side rays.
                If Beca(J).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Beca(J).Collide(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Beca(J).Collide(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                    LanggarBeca(I) = True
                    ' On a hit, the lane is replaced by Jalur_Beca's result and True is returned
                    ' at once, leaving the remaining checks for a later call.
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                    Return LanggarBeca(I)
                End If
            End If
        Next

        'Jika pemain bertabrakan dengan sesama AI dan''''''''''''''''''''''''''''''''''''''''''''
        'Menabrak object'
        'Jalur 1
        'Object Bajaj'
        'Untuk Beca'

        If LanggarBeca(I) = False Then
            ' Each lane tests its own block of an obstacle array. Lane 1 uses Bajaj 1 to 25 and
            ' lane 6 Bajaj 26 to 50. Lanes 2 and 5 use Kereta 1 to 25 and 26 to 50. Lane 3 uses
            ' Car 1 to 50 and lane 4 Car 51 to 100.
            If JalurBeca(I) = 1 Then
                For J = 1 To 25
                    ' Distance is measured from Beca(I)'s position, not from the ray ends, so the
                    ' 500-unit cutoff ignores where the rays were placed.
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(J).GetPosition.x, Bajaj(J).GetPosition.z) < 500 Then
                        If Bajaj(J).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Bajaj(J).Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Bajaj(J).Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBeca(I) = True
                            ' The obstacle is flagged as well as the pedicab, using the same index
                            ' J as in the Bajaj array.
                            LanggarBajaj(J) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If
        'Jalur 6
        If LanggarBeca(I) = False Then
            ' Every hit above returns, so these repeated False guards only reflect the state on
            ' entry.
            If JalurBeca(I) = 6 Then
                For J = 26 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(J).GetPosition.x, Bajaj(J).GetPosition.z) < 500 Then
                        If Bajaj(J).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Bajaj(J).Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Bajaj(J).Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBeca(I) = True
                            LanggarBajaj(J) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        'Jalur 2
        'Object Kereta'
        'Untuk Beca'

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 2 Then
                For J = 1 To 25
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(J).GetPosition.x, Kereta(J).GetPosition.z) < 500 Then
                        If Kereta(J).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Kereta(J).Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Kereta(J).Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBeca(I) = True
                            ' Train hits are flagged in LanggarKereta under the same index J.
                            LanggarKereta(J) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        'Jalur 5
        'Object Kereta'
        'Untuk Beca'

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 5 Then
                For J = 26 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(J).GetPosition.x, Kereta(J).GetPosition.z) < 500 Then
                        If Kereta(J).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Kereta(J).Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Kereta(J).Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBeca(I) = True
                            LanggarKereta(J) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        'Jalur 3
        'Object Mobil'

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 3 Then
                For J = 1 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(J).GetPosition.x, Car(J).GetPosition.z) < 500 Then
                        If Car(J).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Car(J).Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Car(J).Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBeca(I) = True
                            ' Car hits are flagged in the Langgar array.
                            Langgar(J) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        'Jalur 4
        'Object Mobil'

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 4 Then
                For J = 51 To 100
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(J).GetPosition.x, Car(J).GetPosition.z) < 500 Then
                        If Car(J).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Car(J).Collision(BocorMobil8, BocorMobil7, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Car(J).Collision(BocorMobil4, BocorMobil3, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBeca(I) = True
                            Langgar(J) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), Arah)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        'Menabrak object'

        'Jika pemain bertabrakan dengan HERO '''''''''''''''''''''''''''''''''''''''''''''''''''''

        If LanggarBeca(I) = False Then
            ' Hero tests use the forward-shifted ray and the input ray, but not the side rays.
            ' Player decides whether one or two heroes are checked, and any other value checks
            ' none.
            If Player = 1 Then
                If Hero(1).Collide(BocorMobil2, BocorMobil, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                    LanggarBeca(I) = True
                    HeroLanggar(1) = True
                    ' Unlike obstacle hits, a hero hit leaves JalurBeca(I) unchanged and only sets
                    ' HeroLanggar for the hero struck.
                    Return LanggarBeca(I)
                End If
            ElseIf Player = 2 Then
                ' Hero 1 is tested before hero 2, so if both are hit, only hero 1 gets flagged in
                ' this call.
                For J = 1 To 2
                    If Hero(J).Collide(BocorMobil2, BocorMobil, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Hero(J).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                        LanggarBeca(I) = True
                        HeroLanggar(J) = True
                        Return LanggarBeca(I)
                    End If
                Next
            End If
        End If

        'Jika pemain bertabrakan dengan HERO '''''''''''''''''''''''''''''''''''''''''''''''''''''

        Return LanggarBeca(I)
    End Function
End Module
