' Advances the level 5 road traffic by one step and tests bajaj collisions. Car_Moving_Level5
' moves cars 1–50 forward and cars 51–100 backward along waypoint paths from Level2Koordinat. Each
' car moves 10 units per call unless Car_Coliding_Level2 reports the move as blocked, and engine
' or siren sounds play at cars near each hero. Bajaj_Coliding_Level5 sweeps a probe 50 units ahead
' of a bajaj against its neighbour bajaj, nearby Beca and the heroes, and records hits in the
' shared LanggarBajaj and LanggarBeca flags. The code relies on module-level state such as I,
' PosisiAwal, Sasaran, JalurKe, KoordinatKe, Langgar and Waktu.
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia

Partial Module modVehicle

    Sub Car_Moving_Level5()
        '1. Masuk Kanan Car
        '---------------------
        I = 1
        Do Until I = 51
            PosisiAwal = Car(I).GetPosition
            ' The target is the next waypoint of lane JalurKe(I); KoordinatKe(I) stays within
            ' 1..544, so the target index is 2..545.
            Sasaran = Level2Koordinat(JalurKe(I), KoordinatKe(I) + 1)
            ' A car has arrived when x and z, floored by Int, both differ from the target by 10 or
            ' less; e.g. car x 100, target x 108, same z, so the index advances instead of the car
            ' moving.
            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' Steps exactly 10 units along the unit direction; arrival is declared within 10,
                ' so a moving car is always more than 10 away and the step cannot pass the target.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                ' The current and proposed positions go to Car_Coliding_Level2, whose result is
                ' converted to Boolean and kept per car.
                Langgar(I) = CBool(Car_Coliding_Level2(I, PosisiAwal, PosisiAkhir))
                If Langgar(I) = True Then
                    ' When blocked, the car stays where it was; every placement here fixes the
                    ' height at 165.
                    Car(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    ' Waktu counts blocked calls; on the tenth it returns to 0 and Langgar(I) is
                    ' cleared.
                    Waktu(I) += 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If

                ' Facing is computed from the position after the move, so a blocked car still
                ' turns toward its target.
                Car(I).SetRotation(0, Math.Direction2Ang((Sasaran.x - Car(I).GetPosition.x), (Sasaran.z - Car(I).GetPosition.z)), 0)
            Else
                KoordinatKe(I) += 1
                ' After index 544 the path restarts at 1, so the next target is waypoint 2.
                If KoordinatKe(I) > 544 Then KoordinatKe(I) = 1
            End If
            ' Within 200 units of the first hero in the x/z plane, the car's sound is placed at
            ' the car; cars 15 and 35 use the siren.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    ' Volume runs from -10000 at slider value 0 to 0 at slider value 100; e.g.
                    ' value 60 gives -4000.
                    SFXSirine(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(1).Play()
                Else
                    SFXMobil(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXMobil(1).Play()
                End If
                Global_Listener_1()
            End If
            ' Same test for the second hero, using channel 2 of each sound array and the second
            ' listener update.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Then
                    SFXSirine(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(2).Play()
                Else
                    SFXMobil(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXMobil(2).Play()
                End If
                Global_Listener_2()
            End If

            I = I + 1
        Loop
        '=========================================================================================================

        '2. Masuk Kiri Car
        '---------------------
        I = 51
        ' Cars 51 to 100 travel the paths in the opposite direction, aiming at the previous
        ' waypoint.
        Do Until I = 101
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level2Koordinat(JalurKe(I), KoordinatKe(I) - 1)

            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = CBool(Car_Coliding_Level2(I, PosisiAwal, PosisiAkhir))
                If Langgar(I) = True Then
                    Car(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    Waktu(I) += 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If
            Else
                KoordinatKe(I) -= 1
                ' The index is kept at 2 or more so the target KoordinatKe-1 is at least 1; after
                ' waypoint 1 is reached the index jumps to 545 and the target becomes 544.
                If KoordinatKe(I) < 2 Then KoordinatKe(I) = 545
            End If

            ' Unlike the first loop, the rotation is also set on an arrival pass, toward the
            ' waypoint just reached.
            Car(I).SetRotation(0, Math.Direction2Ang((Sasaran.x - Car(I).GetPosition.x), (Sasaran.z - Car(I).GetPosition.z)), 0)
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Here cars 55, 75 and 95 carry the siren; the others use SFXMobil2.
                If I = 55 Or I = 75 Or I = 95 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(1).Play()
                Else
                    SFXMobil2(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXMobil2(1).Play()
                End If
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 55 Or I = 75 Or I = 95 Then
                    SFXSirine(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(2).Play()
                Else
                    SFXMobil2(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXMobil2(2).Play()
                End If
                Global_Listener_2()
            End If

            I = I + 1
        Loop
    End Sub

    Function Bajaj_Coliding_Level5(ByVal I As Int32, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim M As Object, Burung As D3DVECTOR, BurungAkhir As D3DVECTOR, PutMak As Single
        ' Folds the heading by one turn toward -180..180; e.g. 270 becomes -90 and -200 becomes
        ' 160.
        If Bajaj(I).GetRotation.y > 180 Then
            PutMak = Bajaj(I).GetRotation.y - 360
        ElseIf Bajaj(I).GetRotation.y < -180 Then
            PutMak = Bajaj(I).GetRotation.y + 360
        Else
            PutMak = Bajaj(I).GetRotation.y
        End If

        ' Burung lies 50 units ahead of the start along the heading (x from SinT, z from CosT),
        ' and BurungAkhir has the same offset from the end; the segment between them is what the
        ' tests sweep.
        Burung.x = PosisiAwal.x + (50 * (Math.SinT(PutMak)))
        Burung.y = PosisiAwal.y
        Burung.z = PosisiAwal.z + (50 * (Math.CosT(PutMak)))

        BurungAkhir.x = PosisiAkhir.x + (50 * (Math.SinT(PutMak)))
        BurungAkhir.y = PosisiAwal.y
        BurungAkhir.z = PosisiAkhir.z + (50 * (Math.CosT(PutMak)))

        '------------ Langgar Mobil -----------------
        If I <> 30 And I <> 15 And LanggarBajaj(I) = False Then
            ' Bajaj form two rings, 1–15 and 16–30, and each tests only the next bajaj in its
            ' ring: 15 wraps to 1 and 30 wraps to 16.
            If Bajaj(I + 1).Collision(Burung, BurungAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 15 Then
            If Bajaj(1).Collision(Burung, BurungAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 30 Then
            If Bajaj(16).Collision(Burung, BurungAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        End If

        '------------ Langgar Beca -----------------
        If LanggarBajaj(I) = False Then
            ' Only Beca 2 to 10 on lanes 1 or 6 and within 500 units are tested, against both the
            ' probe segment and the bajaj's own move; a hit flags the Beca as well.
            For M = 2 To 10
                If JalurBeca(M) = 1 Or JalurBeca(M) = 6 Then
                    If Math.GetDistance2D(Beca(M).GetPosition.x, Beca(M).GetPosition.z, Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z) < 500 Then
                        If Beca(M).Collide(Burung, BurungAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Or Beca(M).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                            LanggarBajaj(I) = True
                            LanggarBeca(M) = True
                            Return LanggarBajaj(I)
                        End If
                    End If
                End If
            Next
        End If

        '------------ Langgar Player -----------------
        If LanggarBajaj(I) = False Then
            ' With one player only Hero(1) is tested; with two, both heroes are, and the horn
            ' plays at the bajaj on the channel of the hero hit.
            If Player = 1 Then
                If Hero(1).Collide(Burung, BurungAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                    LanggarBajaj(I) = True
                    SFXKlakson(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                    SFXKlakson(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXKlakson(1).Play()
                    Return LanggarBajaj(I)
                End If
            ElseIf Player = 2 Then
                For M = 1 To 2
                    If Hero(M).Collide(Burung, BurungAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Or Hero(M).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                        LanggarBajaj(I) = True
                        SFXKlakson(M).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                        SFXKlakson(M).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                        SFXKlakson(M).Play()
                        Return LanggarBajaj(I)
                    End If
                Next
            End If
        End If

        ' Reached when nothing was hit; returns the current flag, False unless it was set before
        ' the call.
        Return LanggarBajaj(I)
    End Function


End Module
