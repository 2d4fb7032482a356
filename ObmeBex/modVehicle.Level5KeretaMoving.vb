' Advances thirty vehicles along waypoint paths once per call and plays their sounds near two
' heroes. Vehicles 1 to 15 walk their path forward and 16 to 30 walk it backward. Each vehicle
' steps 9 units toward its next waypoint, unless Kereta_Coliding_Level2 reports a collision, in
' which case it holds position. A waypoint counts as reached once it is within 10 units on both x
' and z, and the stored waypoint index then moves on. The arrays KoordinatKeretaKe, LanggarKereta
' and WaktuKereta carry each vehicle's state from one call to the next.
Partial Module modVehicle

    Public Sub Kereta_Moving_Level5()

        'titre
        For I = 1 To 15

            PosisiAwal = Kereta(I).GetPosition
            ' The target is the waypoint after the stored index on this vehicle's path
            ' (JalurKereta).
            Sasaran = Level2Koordinat(JalurKereta(I), KoordinatKeretaKe(I) + 1)

            ' Each axis is checked on its own after truncating with Int. For example, a target x
            ' of 120 and a position x of 105.7 give 120 - 105 = 15, which is more than 10, so the
            ' vehicle keeps moving.
            If Int(Sasaran.x) - Int(Kereta(I).GetPosition.x) > 10 Or Int(Sasaran.z) - Int(Kereta(I).GetPosition.z) > 10 Or Int(Sasaran.x) - Int(Kereta(I).GetPosition.x) < -10 Or Int(Sasaran.z) - Int(Kereta(I).GetPosition.z) < -10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' The vehicle takes a fixed step of 9 units along the unit direction, so it stops
                ' moving once it is within 10 units on each axis of the target.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)

                ' A blocked vehicle stays where it is, and its height is always forced to 165.
                If LanggarKereta(I) = True Then
                    Kereta(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    WaktuKereta(I) = WaktuKereta(I) + 1
                    ' After 10 blocked calls in a row, the flag and counter are cleared. The next
                    ' call runs the collision test again and sets a fresh result.
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If

                ' Rotation for forward vehicles is set only on calls where they move.
                Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)
            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) + 1
                ' Targets run from index 2 up to 545. Reaching index 545 makes the index 545,
                ' which is over 544, so it wraps to 1 and the next target is 2.
                If KoordinatKeretaKe(I) > (272 * 2) Then KoordinatKeretaKe(I) = 1
            End If


            ' Sound plays only when the vehicle is within 200 units of Hero 1 on the x/z plane.
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Vehicles 5, 10 and 15 use the siren sound, and all other vehicles use the
                ' ordinary vehicle sound.
                If I = 5 Or I = 10 Or I = 15 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    ' The volume is computed from the slider as -10000 + value * 100. For example,
                    ' a slider value of 60 gives -4000, and a value of 100 gives 0.
                    SFXSirine(1).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXSirine(1).Play()
                Else
                    SFXKereta(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(1).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXKereta(1).Play()
                End If
                Global_Listener_1()
            End If


            ' These steps repeat the ones above for Hero 2, using that hero's own sound slots and
            ' listener call.
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXSirine(2).Play()
                Else
                    SFXKereta(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(2).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXKereta(2).Play()
                End If
                Global_Listener_2()
            End If

        Next

        'ekor
        For I = 16 To 30

            PosisiAwal = Kereta(I).GetPosition
            ' Backward vehicles target the waypoint before their stored index.
            Sasaran = Level2Koordinat(JalurKereta(I), KoordinatKeretaKe(I) - 1)

            If Int(Sasaran.x) - Int(Kereta(I).GetPosition.x) > 10 Or Int(Sasaran.z) - Int(Kereta(I).GetPosition.z) > 10 Or Int(Sasaran.x) - Int(Kereta(I).GetPosition.x) < -10 Or Int(Sasaran.z) - Int(Kereta(I).GetPosition.z) < -10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarKereta(I) = True Then
                    Kereta(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    WaktuKereta(I) = WaktuKereta(I) + 1

                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If
            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) - 1
                ' Reaching index 1 wraps the index to 545, so the next target is 544, and targets
                ' stay in the range 1 to 544.
                If KoordinatKeretaKe(I) < 2 Then KoordinatKeretaKe(I) = (272 * 2) + 1
            End If

            ' Here rotation is applied on every call, whether the vehicle moved, was blocked or
            ' reached its waypoint.
            Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)

            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Vehicles 20, 25 and 30 use the siren sound. The other backward vehicles use the
                ' SFXKereta2 slots instead of SFXKereta.
                If I = 20 Or I = 25 Or I = 30 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(1).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXSirine(1).Play()
                Else
                    SFXKereta2(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(1).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXKereta2(1).Play()
                End If
                Global_Listener_1()
            End If


            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 20 Or I = 25 Or I = 30 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXSirine(2).Play()
                Else
                    SFXKereta2(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(2).Volume = (-10000) + (Form1.SuaraBar.Value * 100)
                    SFXKereta2(2).Play()
                End If
                Global_Listener_2()
            End If

        Next


    End Sub

End Module
