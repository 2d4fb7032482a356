' Moves the level-3 cars one step per call, using a waypoint table per route. Cars 1–25 follow
' their route forward and cars 26–50 follow it backward. Each car steps 9 units toward its next
' waypoint unless the collision check blocks it. A car already near its target only advances its
' waypoint index, so it moves on the next call. Per-car arrays (route, waypoint index, blocked
' flag, wait counter) carry progress between calls, and each car near either hero becomes that
' hero's 3D sound source.
Partial Module modVehicle


    Sub Kereta_Moving_Level3()

        '!================================================================
        '!LEVEL 3 : KERETA : ARAH JALAN A
        '!================================================================
        For I = 1 To 25
            PosisiAwal = Kereta(I).GetPosition
            Sasaran = Level3Koordinat(JalurKereta(I), KoordinatKeretaKe(I) + 1)
            ' Coordinates are truncated before comparing, and the car counts as arrived only when
            ' both gaps are at most 10. For example, a target x of 105.7 against a car x of 95.2
            ' gives 105 - 95 = 10, which is not above 10.
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10 Then

                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' The car steps 9 units along the unit direction. Its height is dropped later
                ' because the car is pinned to y = -71.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)

                ' A blocked car stays at its start position. Its wait counter grows by one per
                ' blocked call and is reset to 0 on the 10th.
                If LanggarKereta(I) = True Then
                    Kereta(I).SetPosition(PosisiAwal.x, -71, PosisiAwal.z)

                    WaktuKereta(I) = WaktuKereta(I) + 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = 0
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, -71, PosisiAkhir.z)
                End If


                ' The heading is taken from the car's new position toward the same target, so it
                ' faces where it is still travelling.
                Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)

            Else

                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) + 1
                ' The index wraps from 817 to 0, and targets use index + 1, so they run 1..817. At
                ' index 816 the target is 817; once it is reached the index becomes 0 and the next
                ' target is 1.
                If KoordinatKeretaKe(I) > 816 Then KoordinatKeretaKe(I) = 0

            End If

            '(Kereta dengan klakson) SFX ketiga HERO 1
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then

                ' Cars 5, 10, 15 and 20 play the siren sound, and every other car plays the train
                ' sound.
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then

                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    ' The slider value scales the volume from -10000 upward, so a slider of 80
                    ' gives -2000 and a slider of 100 gives 0.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()

                Else

                    SFXKereta(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta(1).Play()
                End If

                ' The hero 1 listener is refreshed after the emitter is placed and played.
                Global_Listener_1()
            End If

            '(Kereta dengan klakson) SFX ketiga HERO 2
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then

                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then

                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()

                Else

                    SFXKereta(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta(2).Play()

                End If

                Global_Listener_2()
            End If

        Next I


        '!================================================================
        '!LEVEL 3 : KERETA : ARAH JALAN B
        '!================================================================
        For I = 26 To 50


            PosisiAwal = Kereta(I).GetPosition
            ' This direction walks the table backward, so the target is index - 1.
            Sasaran = Level3Koordinat(JalurKereta(I), KoordinatKeretaKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10 Then

                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarKereta(I) = True Then
                    Kereta(I).SetPosition(PosisiAwal.x, -71, PosisiAwal.z)

                    WaktuKereta(I) = WaktuKereta(I) + 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = 0
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, -71, PosisiAkhir.z)
                End If


            Else

                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) - 1
                ' When the index drops below 2 it wraps to 817. Targets therefore run 1..816:
                ' index 2 targets 1, then wraps so the next target is 816.
                If KoordinatKeretaKe(I) < 2 Then KoordinatKeretaKe(I) = 817

            End If
            ' Unlike direction A, the rotation here also runs on calls that only advance the
            ' index, and then it still faces the waypoint just reached.
            Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)

            '(Kereta dengan klakson) SFX ketiga HERO 1
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then

                ' Cars 30, 35, 40 and 45 get the siren, while the others use the second train
                ' sound buffers, so the two directions sound different.
                If I = 30 Or I = 35 Or I = 40 Or I = 45 Then

                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXKereta2(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta2(1).Play()

                End If
                Global_Listener_1()
            End If

            '(Kereta dengan klakson) SFX ketiga HERO 2
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then

                If I = 30 Or I = 35 Or I = 40 Or I = 45 Then

                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()

                Else

                    SFXKereta2(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta2(2).Play()
                End If
                ' The hero 2 listener is updated last, after its emitter for this car is set.
                Global_Listener_2()
            End If

        Next I

    End Sub


End Module
