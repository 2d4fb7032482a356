' Moves 30 bajaj vehicles one step each time it is called, along a shared waypoint table from
' Level2Koordinat. Bajaj 1 to 15 follow row 1 forward and bajaj 16 to 30 follow row 6 backward.
' Each one steps 8 units toward its current waypoint unless Bajaj_Coliding_Level2 reports a
' collision, and it moves to the next index once that waypoint is within 10 units on both x and z.
' An engine sound is played for each hero within 200 units of the vehicle.
Option Strict Off
Option Explicit On
Partial Module modVehicle
    Public Sub Bajaj_Moving_Level5()
        'bajaj ke kiri tengah atas
        For I = 1 To 15 'jumlah bajaj = 15
            PosisiAwal = Bajaj(I).GetPosition
            Sasaran = Level2Koordinat(1, KoordinatBajajKe(I) + 1)
            ' Int truncates both coordinates, so the 10-unit tolerance is measured in whole units
            ' on each axis separately.
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' This branch runs only when some axis is more than 10 units off, so an 8-unit
                ' step cannot pass the waypoint.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)
                ' A blocked bajaj keeps its old position, and WaktuBajaj counts its blocked calls;
                ' on the tenth the counter returns to zero.
                If LanggarBajaj(I) = True Then
                    ' Height is always set to 165, whatever y the path or collision check gives.
                    Bajaj(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)
                End If
                Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
            Else
                KoordinatBajajKe(I) = KoordinatBajajKe(I) + 1
                ' The target is index plus one, so index 544 aims at point 545, and wrapping to 1
                ' aims at point 2.
                If KoordinatBajajKe(I) > 544 Then KoordinatBajajKe(I) = 1
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                ' The slider value is scaled by 100 and added to -10000, so a value of 50 gives
                ' -5000 and 100 gives 0.
                SFXBajaj(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(1).Play()
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(2).Play()
                Global_Listener_2()
            End If
        Next
        'bajaj ke kanan tengah bawah
        For I = 16 To 30 'jumlah bajaj = 15
            PosisiAwal = Bajaj(I).GetPosition
            ' These vehicles run in reverse, aiming at index minus one.
            Sasaran = Level2Koordinat(6, KoordinatBajajKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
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
                KoordinatBajajKe(I) = KoordinatBajajKe(I) - 1
                ' Below 2 the index wraps to 545, which aims at point 544, so this group covers
                ' the same points 2 to 545 as the first.
                If KoordinatBajajKe(I) < 2 Then KoordinatBajajKe(I) = 545
            End If
            ' Unlike the first group, rotation is set even on calls that only advance the index,
            ' using the target read before the change.
            Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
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
