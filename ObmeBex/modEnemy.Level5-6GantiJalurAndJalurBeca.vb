' Lets an enemy Beca on levels 5 and 6 move out of its lane when something is ahead of it, and
' picks the lane it moves to. Each level routine builds a probe segment 150 units ahead of the
' Beca along its heading. It tests that segment against other Becas in the same lane, against the
' vehicle array tied to the current lane, and against both Heroes. On a hit, Jalur_Beca maps the
' lane number to a neighbouring lane, at random where two are allowed, and the result is written
' back into the shared JalurBeca array. While LanggarBeca for that Beca is True, no test runs and
' the lane stays as it is.
Option Strict Off
Option Explicit On

Imports QualaLin
Imports DxVBLibA

Partial Module modEnemy

#Region "Pas Lewat Simpang Ganti Jalur"

    Public Sub Enemy_Level5_GantiJalur(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)

        Dim SudutKibasMobil As Single
        Dim SudutKibasRumput As Single

        Dim PosKiri As D3DVECTOR
        Dim PosKanan As D3DVECTOR
        Dim PosKibas1 As D3DVECTOR
        Dim PosKibas2 As D3DVECTOR
        Dim PosKibas3 As D3DVECTOR
        Dim PosKibas4 As D3DVECTOR

        Dim Simpang As Boolean

        Dim J

        ' A single wrap brings the heading into -180..180, so this only holds for inputs between
        ' -540 and 540. Example: 270 becomes -90, and 200 becomes -160.
        If SudutYBeca > 180 Then
            SudutYBeca -= 360
        ElseIf SudutYBeca < -180 Then
            SudutYBeca += 360
        Else
            SudutYBeca = SudutYBeca
        End If


        ' Both side angles are the heading turned 90 degrees and wrapped again. Example: heading
        ' -160 gives -70, and heading 100 gives 190, which wraps to -170.
        SudutKibasRumput = SudutYBeca + 90
        If SudutKibasRumput > 180 Then
            SudutKibasRumput -= 360
        ElseIf SudutKibasRumput < -180 Then
            SudutKibasRumput += 360
        End If

        SudutKibasMobil = SudutYBeca + 90
        If SudutKibasMobil > 180 Then
            SudutKibasMobil -= 360
        ElseIf SudutKibasMobil < -180 Then
            SudutKibasMobil += 360
        End If

        ' The probe runs from PosisiAwal to PosisiAkhir, with both ends pushed 150 units forward
        ' along the heading and raised 10 units. Anything it touches is treated as being in the
        ' Beca's way.
        PosKiri.x = PosisiAwal.x + (150 * Math.SinT(SudutYBeca))
        PosKiri.y = PosisiAwal.y + 10
        PosKiri.z = PosisiAwal.z + (150 * Math.CosT(SudutYBeca))

        ' Both probe ends take their height from PosisiAwal, so the segment is level at
        ' PosisiAwal.y + 10 even when the two input points differ in height.
        PosKanan.x = PosisiAkhir.x + (150 * Math.SinT(SudutYBeca))
        PosKanan.y = PosisiAwal.y + 10
        PosKanan.z = PosisiAkhir.z + (150 * Math.CosT(SudutYBeca))

        PosKibas2.x = PosisiAwal.x + (3 * Math.SinT(SudutKibasRumput))
        PosKibas2.y = PosisiAkhir.y + 10
        PosKibas2.z = PosisiAwal.z + (3 * Math.CosT(SudutKibasRumput))

        PosKibas1.x = PosisiAkhir.x + (3 * Math.SinT(SudutKibasRumput))
        PosKibas1.y = PosisiAkhir.y + 10
        PosKibas1.z = PosisiAkhir.z + (3 * Math.CosT(SudutKibasRumput))

        PosKibas4.x = PosisiAwal.x - (3 * Math.SinT(SudutKibasMobil))
        PosKibas4.y = PosisiAkhir.y + 10
        PosKibas4.z = PosisiAwal.z - (3 * Math.CosT(SudutKibasMobil))

        PosKibas3.x = PosisiAkhir.x - (3 * Math.SinT(SudutKibasMobil))
        PosKibas3.y = PosisiAkhir.y + 10
        PosKibas3.z = PosisiAkhir.z - (3 * Math.CosT(SudutKibasMobil))

        ' The bounds are strict, so KoordinatBecaKe(I) = 230 or 410 counts as a junction, while
        ' 206, 257, 404 and 464 do not. Simpang decides which lane table Jalur_Beca uses.
        If KoordinatBecaKe(I) > 206 And KoordinatBecaKe(I) < 257 Then
            Simpang = True
        ElseIf KoordinatBecaKe(I) > 404 And KoordinatBecaKe(I) < 464 Then
            Simpang = True
        Else
            Simpang = False
        End If

        ' The Beca scan checks indexes 2 to 10, skips the Beca itself, and only looks at Becas
        ' whose lane number matches this one.
        If LanggarBeca(I) = False Then
            ' cek satu sama lain
            For J = 2 To 10
                If J <> I And JalurBeca(I) = JalurBeca(J) Then
                    If Beca(J).Collide(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        ' After a hit the loop exits, so one blocker triggers at most one lane
                        ' change per scan. The later scans read the updated JalurBeca(I). Example:
                        ' lane 1 becomes 2 here, and then the Kereta scan below applies to lane 2.
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                End If
            Next J
        End If

        ' Lanes 1 and 6 are only checked against Bajaj entries 1 to 30.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 1 Or JalurBeca(I) = 6 Then
                For J = 1 To 30
                    If Bajaj(J).Collision(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                Next J
            End If
        End If

        ' Lanes 2 and 5 are only checked against Kereta entries 1 to 30.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 2 Or JalurBeca(I) = 5 Then
                For J = 1 To 30
                    If Kereta(J).Collision(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                Next J
            End If
        End If

        ' Lanes 3 and 4 are only checked against Car entries 1 to 100. Because earlier scans can
        ' move the Beca, more than one of these vehicle scans may run in a single call.
        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 3 Or JalurBeca(I) = 4 Then
                For J = 1 To 100
                    If Car(J).Collision(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                Next J
            End If
        End If

        ' Both Heroes are tested whatever the current lane is. This is the last chance in the call
        ' to change lane.
        If LanggarBeca(I) = False Then
            For J = 1 To 2
                If Hero(J).Collide(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                    Exit For
                End If
            Next J
        End If

    End Sub

    ''' <summary>
    ''' Level 6 version: the probe and the scan order are the same as in level 5, but the Bajaj and
    ''' Kereta scans cover 50 entries each and no junction test is made.
    ''' </summary>
    Public Sub Enemy_Level6_GantiJalur(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal SudutYBeca As Single)

        Dim SudutKibasMobil As Single
        Dim SudutKibasRumput As Single

        Dim PosKiri As D3DVECTOR
        Dim PosKanan As D3DVECTOR
        Dim PosKibas1 As D3DVECTOR
        Dim PosKibas2 As D3DVECTOR
        Dim PosKibas3 As D3DVECTOR
        Dim PosKibas4 As D3DVECTOR

        Dim Simpang As Boolean

        Dim J

        If SudutYBeca > 180 Then
            SudutYBeca -= 360
        ElseIf SudutYBeca < -180 Then
            SudutYBeca += 360
        Else
            SudutYBeca = SudutYBeca
        End If


        SudutKibasRumput = SudutYBeca + 90
        If SudutKibasRumput > 180 Then
            SudutKibasRumput -= 360
        ElseIf SudutKibasRumput < -180 Then
            SudutKibasRumput += 360
        End If

        SudutKibasMobil = SudutYBeca + 90
        If SudutKibasMobil > 180 Then
            SudutKibasMobil -= 360
        ElseIf SudutKibasMobil < -180 Then
            SudutKibasMobil += 360
        End If

        PosKiri.x = PosisiAwal.x + (150 * Math.SinT(SudutYBeca))
        PosKiri.y = PosisiAwal.y + 10
        PosKiri.z = PosisiAwal.z + (150 * Math.CosT(SudutYBeca))

        PosKanan.x = PosisiAkhir.x + (150 * Math.SinT(SudutYBeca))
        PosKanan.y = PosisiAwal.y + 10
        PosKanan.z = PosisiAkhir.z + (150 * Math.CosT(SudutYBeca))

        PosKibas2.x = PosisiAwal.x + (3 * Math.SinT(SudutKibasRumput))
        PosKibas2.y = PosisiAkhir.y + 10
        PosKibas2.z = PosisiAwal.z + (3 * Math.CosT(SudutKibasRumput))

        PosKibas1.x = PosisiAkhir.x + (3 * Math.SinT(SudutKibasRumput))
        PosKibas1.y = PosisiAkhir.y + 10
        PosKibas1.z = PosisiAkhir.z + (3 * Math.CosT(SudutKibasRumput))

        PosKibas4.x = PosisiAwal.x - (3 * Math.SinT(SudutKibasMobil))
        PosKibas4.y = PosisiAkhir.y + 10
        PosKibas4.z = PosisiAwal.z - (3 * Math.CosT(SudutKibasMobil))

        PosKibas3.x = PosisiAkhir.x - (3 * Math.SinT(SudutKibasMobil))
        PosKibas3.y = PosisiAkhir.y + 10
        PosKibas3.z = PosisiAkhir.z - (3 * Math.CosT(SudutKibasMobil))

        ' Simpang is never assigned in this routine, so it stays False. Every lane change here
        ' therefore follows the plain-road table in Jalur_Beca.
        If LanggarBeca(I) = False Then
            ' cek satu sama lain
            For J = 2 To 10
                If J <> I And JalurBeca(I) = JalurBeca(J) Then
                    If Beca(J).Collide(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                End If
            Next J
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 1 Or JalurBeca(I) = 6 Then
                ' The upper bound of 50 means Bajaj and Kereta must have at least 50 entries on
                ' this level.
                For J = 1 To 50
                    If Bajaj(J).Collision(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                Next J
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 2 Or JalurBeca(I) = 5 Then
                For J = 1 To 50
                    If Kereta(J).Collision(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                Next J
            End If
        End If

        If LanggarBeca(I) = False Then
            If JalurBeca(I) = 3 Or JalurBeca(I) = 4 Then
                For J = 1 To 100
                    If Car(J).Collision(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                        JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                        Exit For
                    End If
                Next J
            End If
        End If

        If LanggarBeca(I) = False Then
            For J = 1 To 2
                If Hero(J).Collide(PosKiri, PosKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) = True Then
                    JalurBeca(I) = Jalur_Beca(JalurBeca(I), Simpang)
                    Exit For
                End If
            Next J
        End If

    End Sub

    ''' <summary>
    ''' Maps a lane number from 1 to 6 to a neighbouring lane. Any other value falls through both
    ''' Select blocks and comes back unchanged. The parameter is ByVal, so the caller's array only
    ''' changes through the assignment of the returned value.
    ''' </summary>
    Public Function Jalur_Beca(ByVal JalurBeca As Integer, ByVal Simpang As Boolean)

        Dim Pilihan As Integer
        ' On a plain road, every lane can move to either neighbour: 1 goes to 2, 6 goes to 5, and
        ' lanes 2 to 5 go one step down or up at random.
        Select Case Simpang
            Case False
                ' saat di jalan biasa
                Select Case JalurBeca
                    Case 1
                        ' ganti ke ke kiri beca
                        JalurBeca = 2
                    Case 2
                        ' ganti ke kanan atau kiri acak
                        Pilihan = 1 + Int(2 * Rnd())
                        If Pilihan = 1 Then
                            ' ganti ke kiri
                            JalurBeca = 1
                        Else
                            ' ganti ke kanan
                            JalurBeca = 3
                        End If
                    Case 3
                        ' ganti ke kiri atau kanan acak
                        Pilihan = 1 + Int(2 * Rnd())
                        If Pilihan = 1 Then
                            ' ganti ke kiri
                            JalurBeca = 2
                        Else
                            ' ganti ke kanan
                            JalurBeca = 4
                        End If
                    Case 4
                        ' antara tetap ke kiri atau kanan acak
                        Pilihan = 1 + Int(2 * Rnd())
                        If Pilihan = 1 Then
                            ' tetap kiri
                            JalurBeca = 3
                        Else
                            ' ganti ke kanan
                            JalurBeca = 5
                        End If
                    Case 5
                        ' antara tetap kanan atau balik dengan jalur kiri acak
                        Pilihan = 1 + Int(2 * Rnd())
                        If Pilihan = 1 Then
                            ' tetap kanan
                            JalurBeca = 4
                        Else
                            ' balik arah ke kiri
                            JalurBeca = 6
                        End If
                    Case 6
                        ' tetap terus di posisi kanan berlawanan
                        JalurBeca = 5
                End Select
            ' At a junction the table is narrower. Lanes 1, 3, 4 and 6 have one fixed target, and
            ' only lanes 2 and 5 choose at random.
            Case True
                ' saat melewati simpang
                Select Case JalurBeca
                    Case 1
                        ' ganti ke ke kiri beca
                        JalurBeca = 2
                    Case 2
                        ' ganti ke kanan atau kiri
                        Pilihan = 1 + Int(2 * Rnd())
                        If Pilihan = 1 Then
                            ' ganti ke kiri
                            JalurBeca = 1
                        Else
                            ' ganti ke kanan
                            JalurBeca = 3
                        End If
                    ' Lane 3 can only go back to 2 here, and lane 4 can only go to 5, so a Beca
                    ' never crosses between lanes 3 and 4 at a junction.
                    Case 3
                        ' tetap di jalur kiri
                        JalurBeca = 2
                    Case 4
                        ' ganti di jalur kanan
                        JalurBeca = 5
                    Case 5
                        ' atau balik di jalur kiri, atau oper ke jalur kanan
                        Pilihan = 1 + Int(2 * Rnd())
                        If Pilihan = 1 Then
                            ' tetap di kanan
                            JalurBeca = 4
                        Else
                            ' balik ke kiri
                            JalurBeca = 6
                        End If
                    Case 6
                        ' tetap di jalur berlawanan
                        JalurBeca = 5
                End Select
        End Select

        ' The chosen lane is returned, and each caller stores it straight into JalurBeca(I).
        Return JalurBeca

    End Function

#End Region

End Module
