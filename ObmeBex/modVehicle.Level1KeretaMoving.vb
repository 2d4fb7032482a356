' Moves twenty trains along waypoint paths on each call and places train sounds near the two
' heroes. Trains 1 to 10 walk their path in rising waypoint order and trains 11 to 20 in falling
' order, stepping 9 units per call toward a point taken from Level1Koordinat for the train's
' JalurKereta path. Per-train state lives in shared arrays: KoordinatKeretaKe holds the waypoint
' index, and LanggarKereta and WaktuKereta hold the blocked flag and a wait counter. Motion is a
' fixed step per call, so train speed depends on how often this routine runs.
Partial Module modVehicle

    Public Sub Kereta_Moving_Level1()
        For I = 1 To 10
            PosisiAwal = Kereta(I).GetPosition()
            ' Forward trains aim at the waypoint after their index; with the index kept in 1..270,
            ' the target index runs 2..271.
            Sasaran = Level1Koordinat(JalurKereta(I), KoordinatKeretaKe(I) + 1)
            ' A waypoint counts as reached once both truncated x and z gaps are 10 or less.
            ' Example: train at x=100, z=50 and target at x=105, z=70 gives gaps 5 and 20, so the
            ' train still moves.
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition().x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition().z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' The step is the unit direction scaled by 9. This is below the 10-unit reach
                ' tolerance, so a train can still move while it is close to the waypoint.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarKereta(I) Then
                    ' A blocked train stays at its start point, and its height is forced to 9.
                    Kereta(I).SetPosition(PosisiAwal.x, 9, PosisiAwal.z)
                    WaktuKereta(I) += 1
                    ' WaktuKereta is cleared only here, after its tenth blocked call. It is not
                    ' reset on free calls, so counts carry over between separate blocks.
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 9, PosisiAkhir.z)
                End If
                ' Turns the train to face the target from wherever it ended this call.
                Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition().x, Sasaran.z - Kereta(I).GetPosition().z), 0)
            Else
                KoordinatKeretaKe(I) += 1
                ' Passing index 270 wraps to 1, so the path loops.
                If KoordinatKeretaKe(I) > 270 Then KoordinatKeretaKe(I) = 1
            End If
            ' Sound plays only within 200 units on the ground plane. When several trains are near
            ' the same hero, the last one in loop order sets the sound's position.
            If Math.GetDistance2D(Kereta(I).GetPosition().x, Kereta(I).GetPosition().z, Hero(1).GetPosition().x, Hero(1).GetPosition().z) < 200 Then
                ' Among trains 1 to 10, only 5 and 10 can match this test.
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    ' Volume is offset from -10000 by the slider. Example: a slider value of 50
                    ' gives -5000, and 100 gives 0.
                    SFXSirine(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(1).Play()
                Else
                    SFXKereta(1).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXKereta(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXKereta(1).Play()
                End If
                ' Refreshes hero 1's listener after placing its sound.
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Kereta(I).GetPosition().x, Kereta(I).GetPosition().z, Hero(2).GetPosition().x, Hero(2).GetPosition().z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXSirine(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(2).Play()
                Else
                    SFXKereta(2).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXKereta(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXKereta(2).Play()
                End If
                Global_Listener_2()
            End If
        Next
        For I = 11 To 20
            PosisiAwal = Kereta(I).GetPosition()
            ' Reverse trains aim at the previous waypoint. With the index kept in 2..271, the
            ' target index runs 1..270.
            Sasaran = Level1Koordinat(JalurKereta(I), KoordinatKeretaKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition().x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition().z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarKereta(I) Then
                    Kereta(I).SetPosition(PosisiAwal.x, 9, PosisiAwal.z)
                    WaktuKereta(I) += 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 9, PosisiAkhir.z)
                End If
            Else
                KoordinatKeretaKe(I) -= 1
                ' Dropping below 2 wraps to 271, so the next target is waypoint 270.
                If KoordinatKeretaKe(I) < 2 Then KoordinatKeretaKe(I) = 271
            End If
            ' Unlike the forward loop, rotation runs even on the call that advances the index,
            ' using this call's target.
            Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition().x, Sasaran.z - Kereta(I).GetPosition().z), 0)
            If Math.GetDistance2D(Kereta(I).GetPosition().x, Kereta(I).GetPosition().z, Hero(1).GetPosition().x, Hero(1).GetPosition().z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXSirine(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(1).Play()
                Else
                    ' Reverse trains use SFXKereta2 rather than SFXKereta for their running sound.
                    SFXKereta2(1).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXKereta2(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXKereta2(1).Play()
                End If
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Kereta(I).GetPosition().x, Kereta(I).GetPosition().z, Hero(2).GetPosition().x, Hero(2).GetPosition().z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXSirine(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXSirine(2).Play()
                Else
                    SFXKereta2(2).SetPosition(Kereta(I).GetPosition().x, Kereta(I).GetPosition().y, Kereta(I).GetPosition().z)
                    SFXKereta2(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                    SFXKereta2(2).Play()
                End If
                Global_Listener_2()
            End If
        Next
    End Sub

End Module
