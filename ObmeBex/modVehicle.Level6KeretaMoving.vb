' Advances fifty Kereta objects one step each along point lists in Level3Koordinat and plays their
' sounds near each Hero. Indices 1 to 25 walk their JalurKereta list upward and 26 to 50 walk it
' downward. Each one steps 9 units toward its next point per call, or holds still when
' Kereta_Coliding_Level3 reports a hit. KoordinatKeretaKe, LanggarKereta and WaktuKereta keep each
' object's progress from one call to the next. Each hero has one shared emitter per sound kind, so
' the last nearby index in a loop sets where that sound plays.
Partial Module modVehicle
    Sub Kereta_Moving_Level6()
        For I = 1 To 25
            PosisiAwal = Kereta(I).GetPosition
            ' The target is the point after the stored index. When the index is 816 the target is
            ' point 817. Reaching it wraps the index to 0, so the next target is point 1.
            Sasaran = Level3Koordinat(JalurKereta(I), KoordinatKeretaKe(I) + 1)
            ' A point counts as reached when the integer-truncated x and z are both within 10 of
            ' it. Y is ignored here.
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' Each call moves a fixed 9 units toward the target, whatever the distance. That
                ' is below the 10-unit arrival band, so a step cannot jump far past a point.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarKereta(I) = True Then
                    ' When blocked, the object stays where it is, with y pinned at -71 like a
                    ' normal move. WaktuKereta counts the blocked calls and restarts from 0 after
                    ' reaching 10.
                    Kereta(I).SetPosition(PosisiAwal.x, -71, PosisiAwal.z)
                    WaktuKereta(I) = WaktuKereta(I) + 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, -71, PosisiAkhir.z)
                End If
                ' Rotation is set only on calls where the object moves or is blocked, so it keeps
                ' its old heading on the call that advances the index.
                Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)
            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) + 1
                If KoordinatKeretaKe(I) > 816 Then KoordinatKeretaKe(I) = 0
            End If

            ' The distance is measured in 2D from the position after this call's move.
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Indices 5, 10, 15 and 20 use the siren emitter, and every other index uses
                ' SFXKereta.
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    ' The volume rises linearly with the slider. A SuaraBar value of 100 gives 0,
                    ' and 50 gives -5000.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXKereta(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta(1).Play()
                End If
                Global_Listener_1()
            End If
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

        For I = 26 To 50
            PosisiAwal = Kereta(I).GetPosition
            ' This group reads the point before the stored index, so it travels its list in
            ' reverse.
            Sasaran = Level3Koordinat(JalurKereta(I), KoordinatKeretaKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))
                LanggarKereta(I) = Kereta_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarKereta(I) = True Then
                    Kereta(I).SetPosition(PosisiAwal.x, -71, PosisiAwal.z)
                    WaktuKereta(I) = WaktuKereta(I) + 1
                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If
                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, -71, PosisiAkhir.z)
                End If

            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) - 1
                ' An index of 1 wraps to 817, so the next target is point 816. Together with the
                ' check above, targets stay within points 1 to 816.
                If KoordinatKeretaKe(I) < 2 Then KoordinatKeretaKe(I) = 817
            End If

            ' Unlike the first loop, rotation is set on every call. On the call that advances the
            ' index, it still faces the point it just reached.
            Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)

            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Indices 30, 35, 40 and 45 use the siren, and the rest use SFXKereta2 rather than
                ' SFXKereta.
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
                Global_Listener_2()
            End If
        Next I
    End Sub

End Module
