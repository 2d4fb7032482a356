' Each call advances the level's traffic by one step and handles a three-wheeler's collision test.
' Cars 1 to 50 walk forward through the Level2Koordinat waypoints, and cars 51 to 100 walk
' backward through the same table. Each car moves 10 units toward its next waypoint unless
' Car_Coliding_Level2 reports a block. Cars within 200 units of a hero get positioned engine or
' siren sounds. Bajaj_Coliding_Level2 probes a segment ahead of a three-wheeler and checks it
' against the three-wheeler ahead of it, nearby pedicabs and the heroes, recording hits in the
' shared LanggarBajaj and LanggarBeca flags.
Imports TV3DMedia
Imports QualaLin
Imports DxVBLibA

Partial Module modVehicle

    Public Sub Car_Moving_Level2()
        For I = 1 To 50
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level2Koordinat(JalurKe(I), KoordinatKe(I) + 1)
            ' The waypoint counts as reached once the integer parts of both x and z are within 10
            ' of the car's. Any step of 10 units therefore lands inside that window rather than
            ' overshooting it for long.
            If (System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10) Then
                ' The step is the unit direction scaled to 10. For example, a car at (0,0,0)
                ' heading for (100,0,0) gets a PosisiAkhir of (10,0,0).
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                ' Langgar(I) is overwritten on every moving step, so clearing it below only lasts
                ' until this car's next collision test.
                Langgar(I) = Car_Coliding_Level2(I, PosisiAwal, PosisiAkhir)
                ' A blocked car keeps its old x and z, and Y is pinned to 165 either way. Waktu
                ' counts blocked steps, and on the tenth one both the flag and the counter are
                ' reset.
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
                ' Heading is recomputed only while the car is moving; on the step that advances
                ' the waypoint index the rotation is left unchanged.
                Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            Else
                ' The index wraps from 545 back to 1, so the waypoint looked up by KoordinatKe + 1
                ' stays within 2 to 545.
                KoordinatKe(I) += 1
                If KoordinatKe(I) > 544 Then KoordinatKe(I) = 1
            End If


            ' Distance is measured in the x/z plane only. Cars 15 and 35 use the siren sound, and
            ' the others use the engine sound.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    ' The slider maps linearly onto volume: 100 gives 0, 50 gives -5000 and 0
                    ' gives -10000.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(1).Play()
                End If
                ' Called after each nearby car's sound, so it runs up to once per car within
                ' range.
                Global_Listener_1()
            End If

            ' Same proximity check as above, but against the second hero and its own set of sound
            ' slots.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Then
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
        ' Cars 51 to 100 follow the path in reverse, using KoordinatKe - 1 as their target and
        ' SFXMobil2 as their engine sound.
        For I = 51 To 100
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level2Koordinat(JalurKe(I), KoordinatKe(I) - 1)
            If (System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10) Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = Car_Coliding_Level2(I, PosisiAwal, PosisiAkhir)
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
                ' Once the index drops below 2 it jumps to 545. For example, 2 becomes 1 and then
                ' 545, so the next target is waypoint 544, which keeps the looked-up index between
                ' 1 and 544.
                KoordinatKe(I) -= 1
                If KoordinatKe(I) < 2 Then KoordinatKe(I) = 545
            End If

            ' Unlike the first loop, rotation is also applied on waypoint-advance steps, still
            ' using the Sasaran fetched before the index changed.
            Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)

            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Cars 55, 75 and 95 carry the siren in this group.
                If I = 55 Or I = 75 Or I = 95 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil2(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil2(1).Play()
                End If
                Global_Listener_1()
            End If

            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 55 Or I = 75 Or I = 95 Then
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

    Public Function Bajaj_Coliding_Level2(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim RotY As Single, RotY2 As D3DVECTOR, bawah2 As D3DVECTOR, bawah1 As D3DVECTOR, H
        RotY2 = Bajaj(I).GetRotation
        ' The heading is normalised into the range -180 to 180. For example, 270 becomes -90 and
        ' -200 becomes 160.
        If RotY2.y > 180 Then
            RotY = (Bajaj(I).GetRotation.y) - 360
        ElseIf Bajaj(I).GetRotation.y < -180 Then
            RotY2 = Bajaj(I).GetRotation
            RotY = RotY2.y + 360
        Else
            RotY = Bajaj(I).GetRotation.y
        End If

        ' Both ends of the probe sit 50 units along the heading, one at the start position and one
        ' at the end position. Both ends use the start height.
        bawah1.x = PosisiAwal.x + (50 * Math.SinT(RotY))
        bawah1.y = PosisiAwal.y
        bawah1.z = PosisiAwal.z + (50 * Math.CosT(RotY))

        bawah2.x = PosisiAkhir.x + (50 * Math.SinT(RotY))
        bawah2.y = PosisiAwal.y
        bawah2.z = PosisiAkhir.z + (50 * Math.CosT(RotY))

        ' Three-wheelers 1 to 15 and 16 to 30 each form a ring: each one tests the next, 15 tests
        ' 1 and 30 tests 16. Indices 15 and 30 skip the flag check here.
        If I <> 30 And I <> 15 And LanggarBajaj(I) = False Then
            If Bajaj(I + 1).Collision(bawah1, bawah2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 15 Then
            If Bajaj(1).Collision(bawah1, bawah2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 30 Then
            If Bajaj(16).Collision(bawah1, bawah2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) = True Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        End If
        ' Nothing in this function clears LanggarBajaj. If the flag was already set on entry,
        ' every later check is skipped and True is returned.
        If LanggarBajaj(I) = False Then
            ' Only pedicabs 2 to 10 on lanes 1 or 6 within 500 units are tested. Both the probe
            ' and the movement segment itself are checked, and a hit flags the pedicab as well.
            For H = 2 To 10
                If JalurBeca(H) = 1 Or JalurBeca(H) = 6 Then
                    If Math.GetDistance2D(Beca(H).GetPosition.x, Beca(H).GetPosition.z, Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z) < 500 Then
                        If Beca(H).Collide(bawah1, bawah2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Beca(H).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                            LanggarBajaj(I) = True
                            LanggarBeca(H) = True
                            Return LanggarBajaj(I)
                        End If
                    End If
                End If
            Next
        End If
        If LanggarBajaj(I) = False Then
            ' In single-player mode only Hero(1) is tested. In two-player mode the horn plays in
            ' the sound slot of whichever hero was hit first.
            If Player = 1 Then
                If Hero(1).Collide(bawah1, bawah2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                    LanggarBajaj(I) = True
                    SFXKlakson(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                    SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKlakson(1).Play()
                    Return LanggarBajaj(I)
                End If
            ElseIf Player = 2 Then
                For H = 1 To 2
                    If Hero(H).Collide(bawah1, bawah2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Hero(H).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        LanggarBajaj(I) = True
                        SFXKlakson(H).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                        SFXKlakson(H).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(H).Play()
                        Return LanggarBajaj(I)
                    End If
                Next
            End If
        End If
        ' Returns False when nothing was hit, or the carried-over flag when it was already set.
        Return LanggarBajaj(I)
    End Function

End Module
