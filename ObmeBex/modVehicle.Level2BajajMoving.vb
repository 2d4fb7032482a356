' Moves thirty vehicles one step per call along a shared waypoint table, then plays positional
' engine sounds near either hero. Vehicles 1 to 15 walk row 1 of Level2Koordinat forward, and
' vehicles 16 to 30 walk row 6 backward. Each vehicle keeps its own waypoint cursor in
' KoordinatBajajKe. A step goes 8 units toward the target unless Bajaj_Coliding_Level2 reports a
' hit, in which case the vehicle holds still and WaktuBajaj counts the blocked calls.
Partial Module modVehicle

    Sub Bajaj_Moving_Level2()
        For I = 1 To 15
            PosisiAwal = Bajaj(I).GetPosition
            ' The cursor is offset by one, so cursor values 1 to 544 read row indexes 2 to 545.
            Sasaran = Level2Koordinat(1, KoordinatBajajKe(I) + 1)
            'GROUND BAJAJ
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 _
            Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                ' A target more than 10 units away on x or z (after Int truncation) gets a fixed
                ' 8-unit step: from (0,0,0) toward (30,0,40) the direction is (0.6,0,0.8), so the
                ' end point is (4.8,0,6.4).
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)
                'GROUND BAJAJ
                If LanggarBajaj(I) = True Then
                    Bajaj(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    ' The blocked count resets only on reaching 10, while the flag itself is
                    ' recomputed on every call.
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If
                Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition().x, _
                                               Sasaran.z - Bajaj(I).GetPosition().z), 0)
            Else
                ' On arrival the vehicle does not move this call and the cursor advances; past 544
                ' it wraps to 1, looping the route.
                KoordinatBajajKe(I) = KoordinatBajajKe(I) + 1
                If KoordinatBajajKe(I) > 544 Then
                    KoordinatBajajKe(I) = 1
                End If
            End If
            'GROUND BAJAJ
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                ' A slider value of 50 gives a volume of -10000 + 5000 = -5000.
                SFXBajaj(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(1).Play()
                ' Each hero within 200 units on x/z has its own buffer, so with several vehicles
                ' nearby the buffer ends at the last one checked.
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(2).Play()
                Global_Listener_2()
            End If
        Next

        For I = 16 To 30
            PosisiAwal = Bajaj(I).GetPosition
            ' Subtracting one from the cursor and counting down walks row 6 in reverse.
            Sasaran = Level2Koordinat(6, KoordinatBajajKe(I) - 1)
            'ON TEMPAT PARKIR 1 (KIRI)
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 _
            Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarBajaj(I) = True Then
                    Bajaj(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If
            Else
                ' A cursor below 2 wraps to 545, keeping the read index between 1 and 544.
                KoordinatBajajKe(I) = KoordinatBajajKe(I) - 1
                If KoordinatBajajKe(I) < 2 Then
                    KoordinatBajajKe(I) = 545
                End If
            End If
            ' Unlike the first group, this group's rotation is updated on every call, including
            ' arrival calls.
            Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition().x, _
                                           Sasaran.z - Bajaj(I).GetPosition().z), 0)
            'ON TEMPAT PARKIR 1 (KIRI)
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj2(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj2(1).Play()
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj2(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj2(2).Play()
                Global_Listener_2()
            End If
        Next
    End Sub


End Module
