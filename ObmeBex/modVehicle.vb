' Advances the traffic on each call for the current level. Vehicle_Moving picks one per-level
' routine by Level; each routine does nothing until Start is set, then moves cars, bajaj and
' trains in that order. The level-1 bajaj routine drives bajaj 1 to 10 forward along row 1 of
' Level1Koordinat and bajaj 11 to 20 backward along row 6, stepping each 8 units toward its
' current waypoint. A blocked bajaj holds its place, and engine sounds play for each hero within
' 200 units.
Partial Module modVehicle

    Public KoordinatBeca As Integer
    Public KoordinatKe(546) As Integer
    Public JalurKe(150) As Integer

    Public Sub Vehicle_Moving()
        ' Any Level outside 1 to 6 leaves every vehicle where it is for this call.
        If Level = 1 Then
            Vehicle_Moving_Level1()
        ElseIf Level = 2 Then
            Vehicle_Moving_Level2()
        ElseIf Level = 3 Then
            Vehicle_Moving_Level3()
        ElseIf Level = 4 Then
            Vehicle_Moving_Level4()
        ElseIf Level = 5 Then
            Vehicle_Moving_Level5()
        ElseIf Level = 6 Then
            Vehicle_Moving_Level6()
        End If
    End Sub

    Public Sub Vehicle_Moving_Level1()
        If Start Then
            Car_Moving_Level1()
            Bajaj_Moving_Level1()
            Kereta_Moving_Level1()
        End If
    End Sub

    Public Sub Vehicle_Moving_Level2()
        If Start Then
            Car_Moving_Level2()
            Bajaj_Moving_Level2()
            Kereta_Moving_Level2()
        End If
    End Sub

    Public Sub Vehicle_Moving_Level3()
        If Start Then
            Car_Moving_Level3()
            Bajaj_Moving_Level3()
            Kereta_Moving_Level3()
        End If
    End Sub

    Public Sub Vehicle_Moving_Level4()
        If Start Then
            Car_Moving_Level4()
            Bajaj_Moving_Level4()
            Kereta_Moving_Level4()
        End If
    End Sub

    Public Sub Vehicle_Moving_Level5()
        If Start Then
            Car_Moving_Level5()
            Bajaj_Moving_Level5()
            Kereta_Moving_Level5()
        End If
    End Sub

    Public Sub Vehicle_Moving_Level6()
        If Start Then
            Car_Moving_Level6()
            Bajaj_Moving_Level6()
            Kereta_Moving_Level6()
        End If
    End Sub

    Public Sub Bajaj_Moving_Level1()
        For I = 1 To 10
            PosisiAwal = Bajaj(I).GetPosition
            ' The target is the waypoint one past the stored index, so a stored index of 5 aims at
            ' column 6 of row 1.
            Sasaran = Level1Koordinat(1, KoordinatBajajKe(I) + 1)
            ' Arrival is tested per axis on floored coordinates. A gap of more than 10 on either x
            ' or z keeps the bajaj moving; for example, x gap 5 and z gap 12 still moves it.
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' Moving only happens while some axis gap exceeds 10, so the 8-unit step cannot
                ' carry the bajaj past its target.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                ' The collision result decides whether the bajaj stays at its old position or
                ' takes the step. Height is pinned to 7 either way.
                LanggarBajaj(I) = Bajaj_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarBajaj(I) Then
                    Bajaj(I).SetPosition(PosisiAwal.x, 7, PosisiAwal.z)
                    ' Blocked calls are counted, and the count is not cleared when the bajaj
                    ' moves. On the tenth blocked call, the flag and the count are both reset.
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, 7, PosisiAkhir.z)
                End If
                ' In this group, heading is updated only while the bajaj is travelling, never on
                ' the call that switches waypoints.
                Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
            Else
                ' The index cycles from 1 to 270: 270 becomes 271, which wraps to 1, so targets
                ' run over columns 2 to 271.
                KoordinatBajajKe(I) = KoordinatBajajKe(I) + 1
                If KoordinatBajajKe(I) > 270 Then KoordinatBajajKe(I) = 1
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                ' The slider value maps linearly to volume: 0 gives -10000, 50 gives -5000 and 100
                ' gives 0.
                SFXBajaj(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj(1).Play()
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj(2).Play()
                Global_Listener_2()
            End If
        Next
        For I = 11 To 20
            PosisiAwal = Bajaj(I).GetPosition
            ' This group walks row 6 backward, aiming at the column one before the stored index.
            Sasaran = Level1Koordinat(6, KoordinatBajajKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarBajaj(I) Then
                    Bajaj(I).SetPosition(PosisiAwal.x, 7, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, 7, PosisiAkhir.z)
                End If
            Else
                KoordinatBajajKe(I) = KoordinatBajajKe(I) - 1
                ' The index cycles from 271 down to 2. A stored 2 aims at column 1, and on arrival
                ' it becomes 1, wraps to 271, and aims at 270.
                If KoordinatBajajKe(I) < 2 Then KoordinatBajajKe(I) = 271
            End If
            ' Unlike the first group, heading is set on every call, including the call that
            ' switches waypoints.
            Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' This group uses the separate SFXBajaj2 pair, so its sound is set apart from the
                ' forward group's SFXBajaj sound.
                SFXBajaj2(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj2(1).Play()
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj2(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj2(2).Play()
                Global_Listener_2()
            End If
        Next
    End Sub

End Module
