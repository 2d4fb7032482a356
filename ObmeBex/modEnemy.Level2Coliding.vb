Imports DxVBLibA
Imports QualaLin

Partial Module modEnemy
    ''' <summary>
    ''' Builds four parallel probe segments around the PosisiAwal to PosisiAkhir path, marks the
    ''' finish, then tests same-lane rickshaws, the obstacle range of the current lane and the
    ''' heroes, in that order. The first hit sets the shared latch LanggarBeca(I) and returns it at
    ''' once, so at most one obstacle is flagged in each call. No return type is declared, so the
    ''' Boolean comes back as Object.
    ''' </summary>
    Public Function Enemy_Level2_Coliding(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)
        Dim ki As Integer
        Dim B3 As D3DVECTOR
        Dim B2 As D3DVECTOR
        Dim A2 As D3DVECTOR
        Dim A3 As D3DVECTOR
        Dim BAck As D3DVECTOR
        Dim depAn As D3DVECTOR
        Dim IsBack As Boolean
        Dim Jarak As Single
        Dim SudutKanan As Single
        Dim SudutKiri As Single
        Dim SudutDepan As Single
        Dim SudutBelakang As Single
        Dim Result As Single
        Dim Result2 As Single
        Dim Result3 As Single
        Dim Result4 As Single
        Dim kk, Kk2, Kk3, Kk4 As Object
        Dim pos1 As D3DVECTOR
        Dim pos2 As D3DVECTOR
        Dim pos3 As D3DVECTOR
        Dim pos4 As D3DVECTOR
        Dim Kj, Kj2, Kj3, Kj4 As Object
        Dim Kl, Kl2, Kl3, Kl4 As Object
        Dim Km, Km2, Km3, Km4 As Object
        Dim Po1, Po2, po3, Po4 As D3DVECTOR
        Dim KN, KN2, KN3, KN4 As Object
        Dim JJ, JJ2, JJ3, JJ4 As Object
        Dim JK, JK2, JK3, JK4 As Object
        Dim JL, JL2, jL3, JL4 As Object
        Dim JM, JM2, jM3, JM4 As Object
        Dim KH, KH2, KH3, KH4 As Object
        Dim JN, JN2, JN3, JN4 As Object
        Dim Hl, HL2, HL3, HL4 As Object
        Dim HM, HM2, HM3, HM4 As Object
        Dim PO5, PO6, PO7, PO8 As D3DVECTOR

        Dim Cek1, Cek2, Cek3, Cek4 As Object
        ' One wrap step is enough only while SudutYBeca + 90 stays within -540 to 540. For
        ' example, 120 becomes 210 and wraps to -150.
        SudutKanan = SudutYBeca + 90
        If SudutKanan > 180 Then
            SudutKanan = SudutKanan - 360
        ElseIf SudutKanan < -180 Then
            SudutKanan = SudutKanan + 360
        End If
        ' SudutKanan Gunakan 4

        SudutKiri = SudutYBeca - 90
        ' The heading turned a quarter the other way, wrapped once. For example, -120 gives -210,
        ' which wraps to 150.
        If SudutKiri > 180 Then
            SudutKiri = SudutKiri - 360
        ElseIf SudutKiri < -180 Then
            SudutKiri = SudutKiri + 360
        End If
        ' SudutKiri Gunakan 2


        SudutDepan = SudutYBeca + 90
        If SudutDepan > 180 Then
            SudutDepan = SudutDepan - 360
        ElseIf SudutDepan < -180 Then
            SudutDepan = SudutDepan + 360
        End If
        ' SudutDepan Gunakan 1

        SudutBelakang = SudutYBeca + 90
        ' SudutBelakang, like SudutDepan, gets exactly the same value as SudutKanan. Subtracting
        ' it below therefore moves points toward the SudutKiri side rather than the SudutKanan
        ' side.
        If SudutBelakang > 180 Then
            SudutBelakang = SudutBelakang - 360
        ElseIf SudutBelakang < -180 Then
            SudutBelakang = SudutBelakang + 360
        End If
        ' SudutBelakang Gunakan 3

        'Jumlah Jarak
        B2.x = PosisiAwal.x + Math.SinT(SudutKiri) * 25
        ' B2 and B3 shift both ends of the path 25 units toward the SudutKiri side. The segment
        ' keeps the length and direction of the path.
        B2.y = PosisiAwal.y
        B2.z = PosisiAwal.z + Math.CosT(SudutKiri) * 25

        ' The far end also takes the start height, so B2 to B3 stays level even when the path
        ' climbs or falls.
        B3.x = PosisiAkhir.x + Math.SinT(SudutKiri) * 25
        B3.y = PosisiAwal.y
        B3.z = PosisiAkhir.z + Math.CosT(SudutKiri) * 25

        ' A2 and A3 lie 10 units toward the SudutKanan side, and both ends take the end height
        ' PosisiAkhir.y. This segment is used only in the finish test, never against obstacles.
        A2.x = PosisiAwal.x + Math.SinT(SudutKanan) * 10
        A2.y = PosisiAkhir.y
        A2.z = PosisiAwal.z + Math.CosT(SudutKanan) * 10

        A3.x = PosisiAkhir.x + Math.SinT(SudutKanan) * 10
        A3.y = PosisiAkhir.y
        A3.z = PosisiAkhir.z + Math.CosT(SudutKanan) * 10

        ' Because SudutBelakang equals SudutKanan, subtracting its sine and cosine places depAn 2
        ' units toward the SudutKiri side. That puts it between the path and the 25-unit B2
        ' segment.
        depAn.x = PosisiAwal.x - Math.SinT(SudutBelakang) * 2
        depAn.y = PosisiAkhir.y
        depAn.z = PosisiAwal.z - Math.CosT(SudutBelakang) * 2

        ' BAck is the far end of that 2-unit probe and sits at the same height as depAn, so the
        ' probe runs level.
        BAck.x = PosisiAkhir.x - Math.SinT(SudutBelakang) * 2
        BAck.y = PosisiAkhir.y
        BAck.z = PosisiAkhir.z - Math.CosT(SudutBelakang) * 2


        ' IsBack is True only when the coordinate is strictly between 206 and 257 or between 404
        ' and 464. Jalur_Beca receives it when it picks the new lane.
        If (KoordinatBecaKe(I) > 206) And (KoordinatBecaKe(I) < 257) Then
            ' Coordinate 207 is the first value that sets IsBack, while 206 and 257 both leave it
            ' False.
            IsBack = True
        ElseIf (KoordinatBecaKe(I) > 404) And (KoordinatBecaKe(I) < 464) Then
            IsBack = True
        Else
            IsBack = False
        End If

        ' VB Or does not short-circuit, so all four finish tests always run. A finish hit sets
        ' PosisiFinish(I) but does not return or count as a collision, so the obstacle checks
        ' still follow.
        If (Finish.Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result) Or Finish.Collision(A2, A3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result2) Or Finish.Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3)) Then
            ' Nothing in this function sets PosisiFinish(I) back, so the value stays 1 for every
            ' later call as far as this code goes.
            PosisiFinish(I) = 1
        End If

        ' Only rickshaw slots 2 to 10 are treated as obstacles here, so a rickshaw in slot 1 is
        ' never tested against.
        For ki = 2 To 10
            ' LanggarBeca(I) acts as a latch. Once it is True, every obstacle check is skipped and
            ' the function returns True without changing lane again. Nothing here resets it.
            If ki <> I And LanggarBeca(I) = False And JalurBeca(I) = JalurBeca(ki) Then
                ' The 2D distance on x and z culls anything 500 or more units away before the
                ' costlier accurate tests.
                If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Beca(ki).GetPosition.x, Beca(ki).GetPosition.z) < 500) Then
                    ' Three probes are tried against another rickshaw: the path itself, the 2-unit
                    ' side probe and the 25-unit side probe. Because VB Or does not short-circuit,
                    ' all three run and Result, Result3 and Result4 are overwritten each time.
                    If (Beca(ki).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Beca(ki).Collide(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Beca(ki).Collide(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                        ' The latch is set before the lane change, so even a repeated call with
                        ' the new lane returns True straight away.
                        LanggarBeca(I) = True
                        ' The lane changes before returning, so the next call compares against the
                        ' obstacles of the new lane.
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                        Return LanggarBeca(I)
                    End If
                End If
            End If
        Next


        ' Each lane maps to one obstacle range. Lane 1 uses Bajaj 1-15 and lane 6 uses Bajaj
        ' 16-30. Lane 2 uses Kereta 1-15 and lane 5 uses Kereta 16-30. Lane 3 uses Car 1-50 and
        ' lane 4 uses Car 51-100.
        If LanggarBeca(I) = False Then
            ' Every hit above returns at once. This means JalurBeca(I) is still its entry value
            ' when control reaches these blocks, and at most one of the six lane loops runs.
            If JalurBeca(I) = 1 Then
                For ki = 1 To 15
                    ' The cull measures from Beca(I).GetPosition, the rickshaw's current position,
                    ' not from PosisiAwal. A path that starts far from the model can therefore
                    ' still be culled.
                    If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(ki).GetPosition.x, Bajaj(ki).GetPosition.z) < 500) Then
                        If (Bajaj(ki).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Bajaj(ki).Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Bajaj(ki).Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                            ' Lower indices win: the loop returns on the first Bajaj hit, so a
                            ' later Bajaj overlapping the same probes is never flagged in this
                            ' call.
                            LanggarBeca(I) = True
                            ' The obstacle is flagged as well, so both sides register the hit.
                            LanggarBajaj(ki) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If


        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 6 Then
                ' Lane 6 scans the second half of the Bajaj array, so Bajaj 1 to 15 can never hit
                ' a rickshaw in lane 6.
                For ki = 16 To 30
                    If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Bajaj(ki).GetPosition.x, Bajaj(ki).GetPosition.z) < 500) Then
                        If (Bajaj(ki).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Bajaj(ki).Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Bajaj(ki).Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                            LanggarBeca(I) = True
                            LanggarBajaj(ki) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If


        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 2 Then
                For ki = 1 To 15
                    If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(ki).GetPosition.x, Kereta(ki).GetPosition.z) < 500) Then
                        If (Kereta(ki).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Kereta(ki).Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Kereta(ki).Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                            LanggarBeca(I) = True
                            ' Kereta hits are recorded in LanggarKereta, keyed by the same index
                            ' as the Kereta array.
                            LanggarKereta(ki) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If


        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 5 Then
                For ki = 16 To 30
                    If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Kereta(ki).GetPosition.x, Kereta(ki).GetPosition.z) < 500) Then
                        If (Kereta(ki).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Kereta(ki).Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Kereta(ki).Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                            LanggarBeca(I) = True
                            LanggarKereta(ki) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 3 Then
                For ki = 1 To 50
                    If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(ki).GetPosition.x, Car(ki).GetPosition.z) < 500) Then
                        If (Car(ki).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Car(ki).Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Car(ki).Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                            LanggarBeca(I) = True
                            ' For cars, the other side of the crash is recorded in Langgar(ki),
                            ' not in an array named after Car.
                            Langgar(ki) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 4 Then
                ' Lane 4 covers Car 51 to 100. With lane 3 taking 1 to 50, the two lanes never
                ' test the same car.
                For ki = 51 To 100
                    If (Math.GetDistance2D(Beca(I).GetPosition.x, Beca(I).GetPosition.z, Car(ki).GetPosition.x, Car(ki).GetPosition.z) < 500) Then
                        If (Car(ki).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Car(ki).Collision(depAn, BAck, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result4) Or Car(ki).Collision(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                            LanggarBeca(I) = True
                            Langgar(ki) = True
                            JalurBeca(I) = Jalur_Beca(JalurBeca(I), IsBack)
                            Return LanggarBeca(I)
                        End If
                    End If
                Next
            End If
        End If


        ' When the latch was already True on entry, the function skips the heroes too and simply
        ' returns True.
        If LanggarBeca(I) = False Then

            ' Players are tested with only the centre and B2-B3 segments and with no distance
            ' cull. Hitting a player does not change the lane. Any Player value other than 1 or 2
            ' skips this check.
            If Player = 1 Then
                ' With a single player only Hero(1) is tested, and the 2-unit and A2 to A3 probes
                ' are left out.
                If (Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Hero(1).Collide(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                    LanggarBeca(I) = True
                    HeroLanggar(1) = True
                    Return LanggarBeca(I)
                End If
            ElseIf Player = 2 Then
                ' With two players Hero(1) is tested first. If it is hit, the function returns
                ' before Hero(2) is tested, so only one HeroLanggar entry is set in each call.
                For ki = 1 To 2
                    If (Hero(ki).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result3) Or Hero(ki).Collide(B2, B3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, Result)) Then
                        LanggarBeca(I) = True
                        HeroLanggar(ki) = True
                        Return LanggarBeca(I)
                    End If
                Next
            End If
        End If

        ' This is False when nothing was hit in this call and the latch was not already set.
        Return LanggarBeca(I)
    End Function
End Module
