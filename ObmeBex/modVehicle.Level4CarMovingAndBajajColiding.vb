' Moves fifty traffic cars one step per call along lane coordinate tables, and tests a bajaj's
' next move for collisions. Cars 1–25 walk their lane's point list forward and cars 26–50 walk it
' backward, each moving 10 units toward the next point. A car holds still when Car_Coliding_Level1
' reports a block, and it positions engine or siren sounds for any hero within 200 units.
' Bajaj_Coliding_Level4 projects a segment 50 units ahead of a bajaj and tests it against the
' bajaj ahead in its group, nearby becak and the heroes. Both rely on shared module arrays
' (positions, lane and point indices, flags, counters) that persist between calls.
Imports DxVBLibA

Partial Module modVehicle

    Sub Car_Moving_Level4()
        ' Forward-running cars aim at the point after their current index, so when KoordinatKe
        ' reaches 270 the target read is point 271 of the lane.
        For I = 1 To 25
            PosisiAwal = Car(I).GetPosition

            Sasaran = Level1Koordinat(JalurKe(I), KoordinatKe(I) + 1)

            ' A car counts as arrived when both its x and z, truncated to integers, are within 10
            ' of the target; otherwise it takes a step.
            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' The step is a fixed 10 units along the unit direction. For example, with the
                ' target 30 units straight ahead on z, the car advances from z to z+10, and it
                ' reaches the 10-unit window after two steps.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))

                Langgar(I) = Car_Coliding_Level1(I, PosisiAwal, PosisiAkhir)

                ' While blocked, the car is re-placed at its old position, and Waktu counts
                ' blocked frames. On the tenth blocked frame since the last reset, both the flag
                ' and the counter are cleared. Height is always forced to 8.
                If Langgar(I) = True Then
                    Car(I).SetPosition(PosisiAwal.X, 8, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.X, 8, PosisiAkhir.z)
                End If
                ' Heading is recomputed only while moving, so on arrival frames the car keeps its
                ' previous rotation.
                Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            Else
                KoordinatKe(I) = KoordinatKe(I) + 1
                ' Wraps the forward walk from 270 back to 1, so targets cycle through points 2 to
                ' 271.
                If KoordinatKe(I) > 270 Then
                    KoordinatKe(I) = 1
                End If
            End If

            'TURUNKAN VOLUME YANG JAUH ===============================================================
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Sirens are chosen by fixed car indices; every other car in this loop uses the
                ' SFXMobil sounds.
                If I = 15 Or I = 20 Or I = 25 Or I = 30 Or I = 30 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    ' The volume maps the slider linearly onto the range that starts at -10000. A
                    ' slider value of 100 gives 0, and 50 gives -5000.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(1).Play()
                End If
                ' Runs after this car's sound is placed. Each nearby car re-places the same
                ' per-hero sound, so the last car within range in this loop wins.
                Global_Listener_1()
            End If

            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 15 Or I = 20 Or I = 25 Or I = 30 Or I = 30 Then
                    SFXSirine(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXMobil(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(2).Play()
                End If
                Global_Listener_2()
            End If

        Next

        For I = 26 To 50
            PosisiAwal = Car(I).GetPosition

            ' Backward-running cars aim at the point before their index, which ranges from 1 to
            ' 270 given the wrap below.
            Sasaran = Level1Koordinat(JalurKe(I), KoordinatKe(I) - 1)

            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))

                Langgar(I) = Car_Coliding_Level1(I, PosisiAwal, PosisiAkhir)

                If Langgar(I) = True Then
                    Car(I).SetPosition(PosisiAwal.X, 8, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.X, 8, PosisiAkhir.z)
                End If
            Else
                KoordinatKe(I) = KoordinatKe(I) - 1
                ' Wraps the backward walk below 2 up to 271, so the target index never drops to 0.
                If KoordinatKe(I) < 2 Then
                    KoordinatKe(I) = 271
                End If
            End If
            ' Unlike the forward loop, rotation is set every frame here, including arrival frames,
            ' when Sasaran still holds the point just reached.
            Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)

            'TURUNKAN VOLUME YANG JAUH ===============================================================
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If I = 15 Or I = 20 Or I = 25 Or I = 30 Or I = 30 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    ' Cars in this loop use the separate SFXMobil2 sounds for non-siren engines.
                    SFXMobil2(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil2(1).Play()
                End If
                Global_Listener_1()
            End If

            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 15 Or I = 20 Or I = 25 Or I = 30 Or I = 30 Then
                    SFXSirine(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXMobil2(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil2(2).Play()
                End If
                Global_Listener_2()
            End If
        Next

    End Sub

    ''' <summary>
    ''' PosisiAwal and PosisiAkhir are this frame's start and end positions; Sasaran is not read.
    ''' The result is LanggarBajaj(I), which this function only ever sets to True, so once latched
    ''' it stays True until cleared by other code.
    ''' </summary>
    Function Bajaj_Coliding_Level4(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim J As Object
        Dim PosisiSementara As D3DVECTOR
        Dim PosisiSementara2 As D3DVECTOR
        Dim Sudut As Single

        Dim Rotasi As D3DVECTOR = Bajaj(I).GetRotation
        ' Folds the heading once into -180..180 before taking sine and cosine. A y of 200 becomes
        ' -160.
        If Rotasi.y > 180 Then
            Sudut = Bajaj(I).GetRotation.y - 360
        ElseIf Bajaj(I).GetRotation.y < -180 Then
            Sudut = Bajaj(I).GetRotation.y + 360
        Else
            Sudut = Bajaj(I).GetRotation.y
        End If

        ' Offsets both ends of the move by 50 units along the heading to probe the space ahead of
        ' the bajaj. At a heading of 0, sin is 0 and cos is 1, so the probe sits 50 units further
        ' along z.
        PosisiSementara.X = PosisiAwal.X + 50 * Math.SinT(Sudut)
        PosisiSementara.Y = PosisiAwal.Y
        PosisiSementara.Z = PosisiAwal.Z + 50 * Math.CosT(Sudut)

        PosisiSementara2.X = PosisiAkhir.X + 50 * Math.SinT(Sudut)
        ' Both probe points use the starting height.
        PosisiSementara2.Y = PosisiAwal.Y
        PosisiSementara2.Z = PosisiAkhir.Z + 50 * Math.CosT(Sudut)

        ' Bajaj are grouped 1–10 and 11–20, each checking the next one in its group. Index 10
        ' wraps to 1 and 20 wraps to 11, and these two end cases are tested even when the flag is
        ' already set.
        If I <> 10 And I <> 20 And LanggarBajaj(I) = False Then
            If Bajaj(I + 1).Collision(PosisiSementara, PosisiSementara2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 10 Then
            If Bajaj(1).Collision(PosisiSementara, PosisiSementara2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 20 Then
            If Bajaj(11).Collision(PosisiSementara, PosisiSementara2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        End If

        If LanggarBajaj(I) = False Then
            For J = 2 To 10
                ' Only becak indices 2 to 10 on lanes 1 or 6 within 500 units are tested. Both the
                ' probe segment and the actual move segment are checked.
                If JalurBeca(J) = 1 Or JalurBeca(J) = 6 Then
                    If Math.GetDistance2D(Beca(J).GetPosition.x, Beca(J).GetPosition.z, Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z) < 500 Then
                        If Beca(J).Collide(PosisiSementara, PosisiSementara2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Or Beca(J).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                            LanggarBajaj(I) = True
                            Return LanggarBajaj(I)
                        End If
                    End If
                End If
            Next
        End If

        If LanggarBajaj(I) = False Then
            ' In one-player mode only Hero(1) is tested. With two players, each hero is tested in
            ' turn, the first hit returns, and the horn played matches that hero's index.
            If Player = 1 Then
                If Hero(1).Collide(PosisiSementara, PosisiSementara2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Or Hero(1).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                    LanggarBajaj(I) = True
                    SFXKlakson(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                    SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKlakson(1).Play()
                    Return LanggarBajaj(I)
                End If
            ElseIf Player = 2 Then
                For J = 1 To 2
                    If Hero(J).Collide(PosisiSementara, PosisiSementara2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Or Hero(J).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                        LanggarBajaj(I) = True
                        SFXKlakson(J).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                        SFXKlakson(J).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(J).Play()
                        Return LanggarBajaj(I)
                    End If
                Next
            End If
        End If

        Return LanggarBajaj(I)
    End Function

End Module
