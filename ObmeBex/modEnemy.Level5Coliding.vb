Imports DxVBLibA
Imports QualaLin

Partial Module modEnemy

    ''' <summary>
    ''' Returns LanggarBeca(I) once the checks finish. With no declared return type, the result
    ''' comes back as Object.
    ''' </summary>
    Public Function Enemy_Level5_Coliding(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim O As Object
        Dim KiriJauh As D3DVECTOR, KiriDekat As D3DVECTOR
        Dim KananJauh As D3DVECTOR, KananDekat As D3DVECTOR
        Dim BelakangKanan As D3DVECTOR, BelakangKiri As D3DVECTOR
        Dim KoordFinish As Boolean
        Dim A As Single, JarakKanan As Single, B As Single

        ' JarakKanan and B hold the same value: the angle turned by 90 and wrapped into -180..180.
        ' For example, an angle of 120 gives 210, which wraps to -150. JarakKanan is added to
        ' offset one side and B is subtracted to offset the other.
        JarakKanan = SudutYBeca + 90
        If JarakKanan > 180 Then JarakKanan -= 360 Else If JarakKanan < -180 Then JarakKanan += 360
        B = SudutYBeca + 90
        If B > 180 Then B -= 360 Else If B < -180 Then B += 360

        ' Forward pair: both ends are shifted 25 units along the angle itself and raised by 10.
        ' Both take their y from PosisiAwal. At angle 0 each end moves +25 in z, because sine is 0
        ' and cosine is 1.
        A = SudutYBeca
        KiriJauh.x = PosisiAwal.x + (25 * Math.SinT(A))
        KiriJauh.y = PosisiAwal.y + 10
        KiriJauh.z = PosisiAwal.z + (25 * Math.CosT(A))

        KananJauh.x = PosisiAkhir.x + (25 * Math.SinT(A))
        KananJauh.y = PosisiAwal.y + 10
        KananJauh.z = PosisiAkhir.z + (25 * Math.CosT(A))

        ' Right side segment: each end is moved 3 units along the perpendicular. Its y comes from
        ' PosisiAkhir plus 10.
        BelakangKanan.x = PosisiAwal.x + (3 * Math.SinT(JarakKanan))
        BelakangKanan.y = PosisiAkhir.y + 10
        BelakangKanan.z = PosisiAwal.z + (3 * Math.CosT(JarakKanan))

        KananDekat.x = PosisiAkhir.x + (3 * Math.SinT(JarakKanan))
        KananDekat.y = PosisiAkhir.y + 10
        KananDekat.z = PosisiAkhir.z + (3 * Math.CosT(JarakKanan))

        ' Left side segment mirrors the right one by subtracting the same perpendicular offset.
        ' The centre and side segments together span about 6 units across.
        BelakangKiri.x = PosisiAwal.x - (3 * Math.SinT(B))
        BelakangKiri.y = PosisiAkhir.y + 10
        BelakangKiri.z = PosisiAwal.z - (3 * Math.CosT(B))

        KiriDekat.x = PosisiAkhir.x - (3 * Math.SinT(B))
        KiriDekat.y = PosisiAkhir.y + 10
        KiriDekat.z = PosisiAkhir.z - (3 * Math.CosT(B))

        ' KoordFinish is True only when KoordinatBecaKe(I) lies strictly inside 206..257 or
        ' 404..464. It is passed to Jalur_Beca, whose result becomes the new lane after a hit.
        If KoordinatBecaKe(I) > 206 And KoordinatBecaKe(I) < 257 Then
            KoordFinish = True
        ElseIf KoordinatBecaKe(I) > 404 And KoordinatBecaKe(I) < 464 Then
            KoordFinish = True
        Else
            KoordFinish = False
        End If

        ' If any of the four segments touches Finish, PosisiFinish(I) is set to 1. This runs
        ' before every early return, so it is checked on each call whatever else happens, and
        ' nothing here resets it to 0.
        If Finish.Collision(KiriJauh, KananJauh, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
            Finish.Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                Finish.Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
            PosisiFinish(I) = 1
        End If

        For O = 2 To 10
            If (O <> I) And _
                (LanggarBeca(I) = False) And _
                (JalurBeca(I) = JalurBeca(O)) And _
                (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Beca(O).GetPosition.x, Beca(O).GetPosition.z) < 500) Then
                If Beca(O).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                    Beca(O).Collide(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                        Beca(O).Collide(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                    LanggarBeca(I) = True
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                    Return LanggarBeca(I)
                End If
            End If
        Next O
        ' Each lane value selects one block of objects: lane 1 Bajaj 1-15, lane 6 Bajaj 16-30,
        ' lane 2 Kereta 1-15, lane 5 Kereta 16-30, lane 3 Car 1-50, lane 4 Car 51-100. A lane
        ' outside 1..6 skips all of these blocks.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 1 Then
                For O = 1 To 15
                    ' The distance test skips the bounding-box calls for anything 500 or more
                    ' units away in the x/z plane.
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(O).GetPosition.x, Bajaj(O).GetPosition.z) < 500 Then
                        If Bajaj(O).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                            Bajaj(O).Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                                Bajaj(O).Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                            ' Unlike a Beca-to-Beca hit, both sides are flagged here: the Beca and
                            ' the Bajaj it struck.
                            LanggarBeca(I) = True
                            LanggarBajaj(O) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next O
            End If
        End If
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 6 Then
                For O = 16 To 30
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(O).GetPosition.x, Bajaj(O).GetPosition.z) < 500 Then
                        If Bajaj(O).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                            Bajaj(O).Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                                Bajaj(O).Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                            LanggarBeca(I) = True
                            LanggarBajaj(O) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next O
            End If
        End If
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 2 Then
                For O = 1 To 15
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(O).GetPosition.x, Kereta(O).GetPosition.z) < 500 Then
                        ' Kereta blocks follow the Bajaj pattern, and the struck Kereta is flagged
                        ' in LanggarKereta at the same index.
                        If Kereta(O).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                            Kereta(O).Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                                Kereta(O).Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                            LanggarBeca(I) = True
                            LanggarKereta(O) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next O
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 5 Then
                For O = 16 To 30
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(O).GetPosition.x, Kereta(O).GetPosition.z) < 500 Then
                        If Kereta(O).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                            Kereta(O).Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                                Kereta(O).Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                            LanggarBeca(I) = True
                            LanggarKereta(O) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next O
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 3 Then
                For O = 1 To 50
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(O).GetPosition.x, Car(O).GetPosition.z) < 500 Then
                        If Car(O).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                            Car(O).Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                                Car(O).Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                            LanggarBeca(I) = True
                            ' Car hits are flagged in Langgar, using the same index as Car.
                            Langgar(O) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next O
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 4 Then
                For O = 51 To 100
                    If Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(O).GetPosition.x, Car(O).GetPosition.z) < 500 Then
                        If Car(O).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                            Car(O).Collision(BelakangKiri, KiriDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                                Car(O).Collision(BelakangKanan, KananDekat, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                            LanggarBeca(I) = True
                            Langgar(O) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), KoordFinish)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next O
            End If
        End If

        ' Heroes are tested with the forward and centre segments only, with no lane or distance
        ' filter. A hero hit flags HeroLanggar but leaves JalurBeca(I) unchanged.
        If LanggarBeca(I) = False Then
            ' When Player is 1, only Hero(1) is tested. When Player is 2, Hero(1) and then Hero(2)
            ' are tested, stopping at the first hit. Any other Player value tests no hero.
            If Player = 1 Then
                If Hero(1).Collide(KiriJauh, KananJauh, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                    Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                    LanggarBeca(I) = True
                    HeroLanggar(1) = True
                    Return LanggarBeca(I)
                End If
            ElseIf Player = 2 Then
                For O = 1 To 2
                    If Hero(O).Collide(KiriJauh, KananJauh, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Or _
                        Hero(O).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX, 0) Then
                        LanggarBeca(I) = True
                        HeroLanggar(O) = True
                        Return LanggarBeca(I)
                    End If
                Next O
            End If
        End If

        ' This line is reached only when no new hit was found. It returns the value LanggarBeca(I)
        ' had on entry, which is True if an earlier call already marked this Beca.
        Return LanggarBeca(I)
    End Function

End Module
