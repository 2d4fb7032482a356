' Moves twenty objects held in Kereta one step per call along waypoint paths from Level1Koordinat,
' then places and plays sounds for those near either Hero. Kereta 1 to 10 walk their path forward
' by index and Kereta 11 to 20 walk it backward. Each object takes its path row from JalurKereta
' and its position on that path from KoordinatKeretaKe. All work goes through module-level
' variables (I, PosisiAwal, Sasaran, PosisiAkhir, Arah) that this routine overwrites. Each call
' moves an object at most 9 units, so progress along a path needs repeated calls.
Partial Module modVehicle
    Sub Kereta_Moving_Level4()
        I = 1
        Do Until I >= 11
            PosisiAwal = Kereta(I).GetPosition
            ' The target is the next waypoint. The counter wraps only after passing 270, so the
            ' target index reaches 271 and Level1Koordinat must hold that many points per path.
            Sasaran = Level1Koordinat(JalurKereta(I), KoordinatKeretaKe(I) + 1)
            ' A waypoint counts as reached when the truncated x and z each differ by at most 10.
            ' For example, at x=100 with a target at x=108 and equal z, the else branch advances
            ' the index instead of moving.
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' The object is still more than 10 units from the target, so a fixed 9-unit step
                ' along the unit direction never passes it.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                ' The collision result is kept per object, and it decides whether this step is
                ' applied.
                LanggarKereta(I) = Kereta_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarKereta(I) = True Then
                    ' When blocked, the object stays at its old x and z, with y forced to 9 just
                    ' as in the moving case.
                    Kereta(I).SetPosition(PosisiAwal.x, 9, PosisiAwal.z)
                    ' WaktuKereta counts blocked calls in a row. On the 10th, both it and the flag
                    ' are cleared.
                    WaktuKereta(I) = WaktuKereta(I) + 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 9, PosisiAkhir.z)
                End If
                ' In this loop the heading changes only while moving, and it uses the position
                ' after this step.
                Kereta(I).SetRotation(0, Math.Direction2Ang((Sasaran.x - Kereta(I).GetPosition.x), (Sasaran.z - Kereta(I).GetPosition.z)), 0)
            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) + 1

                ' After index 270 the counter becomes 1, so on the next call the target is
                ' waypoint 2.
                If KoordinatKeretaKe(I) > 270 Then KoordinatKeretaKe(I) = 1
            End If

            ' Distance is measured in the x/z plane only, and sound plays within 200 units of
            ' Hero(1).
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Indices 5, 10, 15 and 20 use SFXSirine, and all others use SFXKereta.
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    ' Volume follows the SuaraBar slider linearly: a value of 100 gives 0, 50
                    ' gives -5000, and 0 gives -10000.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXKereta(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta(1).Play()
                End If
                Global_Listener_1()
            End If

            ' This repeats the check for Hero(2), using the second slot of each sound array and
            ' listener 2.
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

            I = I + 1
        Loop

        I = 11
        Do Until I >= 21
            PosisiAwal = Kereta(I).GetPosition
            ' Objects in this loop walk backward, so the target is the previous waypoint and its
            ' index stays within 1 to 270.
            Sasaran = Level1Koordinat(JalurKereta(I), KoordinatKeretaKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarKereta(I) = True Then
                    Kereta(I).SetPosition(PosisiAwal.x, 9, PosisiAwal.z)
                    WaktuKereta(I) = WaktuKereta(I) + 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 9, PosisiAkhir.z)
                End If
            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) - 1

                ' When the counter drops below 2 it jumps to 271, which makes waypoint 270 the
                ' next target.
                If KoordinatKeretaKe(I) < 2 Then KoordinatKeretaKe(I) = 271
            End If
            ' Unlike the first loop, the heading is set on every call, including the call that
            ' only advances the index; on that call Sasaran is still the waypoint just reached.
            Kereta(I).SetRotation(0, Math.Direction2Ang((Sasaran.x - Kereta(I).GetPosition.x), (Sasaran.z - Kereta(I).GetPosition.z)), 0)

            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    ' Objects with other indices in this loop use SFXKereta2 rather than
                    ' SFXKereta.
                    SFXKereta2(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta2(1).Play()
                End If
                Global_Listener_1()
            End If

            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXKereta2(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta2(2).Play()
                End If
                Global_Listener_2()
            End If

            I = I + 1
        Loop
    End Sub

End Module
