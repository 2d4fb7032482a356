' Moves the level's traffic each frame and tests bajaj against whatever is ahead of them.
' Car_Moving_Level6 walks cars 1–50 forward through the Level3Koordinat waypoint table and cars
' 51–100 backward through it. Each car steps 10 units at a time, stops while Car_Coliding_Level3
' reports a block, and turns to face its waypoint. It also plays a siren or engine sound when it
' is within 200 units of either hero. Bajaj_Coliding_Level6 checks a bajaj's movement segment,
' pushed 50 units ahead along its heading, against the next bajaj in its group, nearby becak and
' the heroes, and records any hit in LanggarBajaj.
Imports DxVBLibA
Imports QualaLin

Partial Module modVehicle
    Public Sub Car_Moving_Level6()
        I = 1
        Do Until I = 51
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level3Koordinat(JalurKe(I), KoordinatKe(I) + 1)
            ' A car counts as having reached its waypoint only when both its x gap and its z gap
            ' are 10 or less after truncation. Otherwise it takes one 10-unit step along the
            ' normalized direction. For example, a waypoint 30 units away in x is reached after
            ' about two steps, and then the index advances.
            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or _
            System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = Car_Coliding_Level3(I, PosisiAwal, PosisiAkhir)
                If Langgar(I) Then
                    ' When blocked, the car is set back to its starting point with its height held
                    ' at -73, so it waits in place.
                    Car(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    ' Waktu counts the passes spent blocked. On the tenth pass it clears the flag
                    ' and starts counting again from 0.
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
                Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            Else
                KoordinatKe(I) = KoordinatKe(I) + 1
                ' Moving past index 816 wraps back to 0, so forward cars keep circling the route.
                If KoordinatKe(I) > 816 Then KoordinatKe(I) = 0
            End If
            ' Hero(1) and Hero(2) are tested separately, each with its own slot in the sound
            ' arrays. If both heroes are within 200 units, the car plays a sound for each of them.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Or I = 55 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    ' The volume rises in steps of 100 from -10000 as the slider value grows. For
                    ' example, a slider value of 60 gives -4000 and a value of 100 gives 0.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(1).Play()
                End If
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Or I = 55 Then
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
            I = I + 1
        Loop
        I = 51
        ' Cars 51 through 100 run the route in reverse, toward the waypoint at index KoordinatKe -
        ' 1.
        Do Until I = 101
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level3Koordinat(JalurKe(I), KoordinatKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or _
            System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = Car_Coliding_Level3(I, PosisiAwal, PosisiAkhir)
                If Langgar(I) Then
                    Car(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
            Else
                KoordinatKe(I) = KoordinatKe(I) - 1
                ' Dropping below index 2 wraps to 817. Because the target is index - 1, the car
                ' then heads for waypoint 816.
                If KoordinatKe(I) < 2 Then KoordinatKe(I) = 817
            End If
            ' Unlike the forward loop, this rotation runs on every pass, including the frame when
            ' a waypoint is reached.
            Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Cars at the listed indices play the siren, and every other car uses the
                ' SFXMobil2 engine sound.
                If I = 55 Or I = 90 Or I = 115 Or I = 135 Then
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
                If I = 55 Or I = 90 Or I = 115 Or I = 135 Then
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
            I = I + 1
        Loop
    End Sub

    Public Function Bajaj_Coliding_Level6(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim N As Object
        Dim TempSudutY As Single
        Dim Temp1 As D3DVECTOR
        Dim Temp2 As D3DVECTOR
        ' The yaw is folded into the range -180 to 180 before the sine and cosine are taken. For
        ' example, a yaw of 270 becomes -90.
        If Bajaj(I).GetRotation.y > 180 Then
            TempSudutY = Bajaj(I).GetRotation.y - 360
        ElseIf Bajaj(I).GetRotation.y < -180 Then
            TempSudutY = Bajaj(I).GetRotation.y + 360
        Else
            TempSudutY = Bajaj(I).GetRotation.y
        End If
        ' The probe segment runs from start to end but is shifted 50 units along the heading, so
        ' it tests the space in front of the bajaj's nose. Both of its points keep the starting
        ' height.
        Temp1.x = PosisiAwal.x + 50 * Math.SinT(TempSudutY)
        Temp1.y = PosisiAwal.y
        Temp1.z = PosisiAwal.z + 50 * Math.CosT(TempSudutY)
        Temp2.x = PosisiAkhir.x + 50 * Math.SinT(TempSudutY)
        Temp2.y = PosisiAwal.y
        Temp2.z = PosisiAkhir.z + 50 * Math.CosT(TempSudutY)
        ' Bajaj form two rings: 1–25 and 26–50. Each one checks only the next bajaj in its ring,
        ' so 25 wraps to 1 and 50 wraps to 26. A bajaj already marked as blocked skips this test.
        If (I <> 50 And I <> 25) And Not LanggarBajaj(I) Then
            If Bajaj(I + 1).Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 25 Then
            ' Bajaj 25 closes the first ring by checking bajaj 1.
            If Bajaj(1).Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 50 Then
            If Bajaj(26).Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        End If
        ' LanggarBajaj is only ever set to True here, never cleared. Once a bajaj is flagged,
        ' every later check falls straight through to the final return.
        If Not LanggarBajaj(I) Then
            For N = 2 To 10
                ' Only becak 2 through 10 on lanes 1 or 6 are tested, and only within 500 units,
                ' to keep the number of collision calls down. Both the shifted probe and the raw
                ' movement segment are tested. A hit flags the becak as well as the bajaj.
                If JalurBeca(N) = 1 Or JalurBeca(N) = 6 Then
                    If Math.GetDistance2D(Beca(N).GetPosition.x, Beca(N).GetPosition.z, Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z) < 500.0 Then
                        If Beca(N).Collide(Temp1, Temp2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Beca(N).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                            LanggarBajaj(I) = True
                            LanggarBeca(N) = True
                            Return LanggarBajaj(I)
                        End If
                    End If
                End If
            Next N
        End If
        If Not LanggarBajaj(I) Then
            ' With one player, only Hero(1) is checked. With two players, both heroes are checked,
            ' and the first one hit triggers the horn.
            If Player = 1 Then
                If Hero(1).Collide(Temp1, Temp2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                    LanggarBajaj(I) = True
                    ' The horn is placed at the bajaj's position and played through the hit hero's
                    ' own sound slot.
                    SFXKlakson(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                    SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKlakson(1).Play()
                    Return LanggarBajaj(I)
                End If
            ElseIf Player = 2 Then
                For N = 1 To 2
                    If Hero(N).Collide(Temp1, Temp2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Hero(N).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        LanggarBajaj(I) = True
                        SFXKlakson(N).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                        SFXKlakson(N).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(N).Play()
                        Return LanggarBajaj(I)
                    End If
                Next N
            End If
        End If
        ' This returns True if an earlier call already flagged the bajaj, and False if no test
        ' hit.
        Return LanggarBajaj(I)
    End Function
End Module
