' Advances the 50 level-3 bajaj vehicles by one step per call along a waypoint table. Vehicles
' 1–25 walk row 1 forward and vehicles 26–50 walk row 6 backward. Each step moves 8 units toward
' the current waypoint unless Bajaj_Coliding_Level3 reports a block, and the waypoint index
' changes only once the vehicle is close. Any vehicle within 200 units of a hero places and plays
' that hero's emitter.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Module modVehicle
    Sub Bajaj_Moving_Level3()


        For I = 1 To 25 'Motor Searah Jarum jam

            PosisiAwal = Bajaj(I).GetPosition
            ' The index runs from 0 to 816, so the target is always a waypoint from 1 to 817.
            Sasaran = Level3Koordinat(1, KoordinatBajajKe(I) + 1)
            ' The test truncates to whole units and checks x and z separately. A vehicle counts as
            ' arrived only when both axes are within 10 units.
            If Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarBajaj(I) Then
                    ' A blocked vehicle stays at its start point. Height is pinned to -73 in both
                    ' branches.
                    Bajaj(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    WaktuBajaj(I) += 1
                    ' WaktuBajaj counts blocked steps and restarts at zero after the tenth.
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
                Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
            Else
                KoordinatBajajKe(I) += 1
                ' An index of 817 wraps to 0, so after waypoint 817 the next target is waypoint 1.
                If KoordinatBajajKe(I) > 816 Then KoordinatBajajKe(I) = 0
            End If

            ' All 25 vehicles share one emitter per hero. The last vehicle in loop order that is
            ' in range decides where the sound plays.
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                ' The slider maps linearly, so a value of 50 gives a volume of -5000.
                SFXBajaj(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(1).Play()
                'Global Listener
                Global_Listener_1()

            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(2).Play()
                'Global Listener
                Global_Listener_2()

            End If

        Next

        For I = 26 To 50 ' Berlawanan Arah

            PosisiAwal = Bajaj(I).GetPosition
            ' This loop walks backward, so the target is one below the index.
            Sasaran = Level3Koordinat(6, KoordinatBajajKe(I) - 1)
            If Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)
                If LanggarBajaj(I) Then
                    Bajaj(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    WaktuBajaj(I) += 1
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
            Else
                KoordinatBajajKe(I) -= 1
                ' The index stays between 2 and 817. When it falls to 1 it jumps to 817, so the
                ' targets are waypoints 1 to 816.
                If KoordinatBajajKe(I) < 2 Then KoordinatBajajKe(I) = 817
            End If
            ' Unlike the first loop, rotation runs on every call, even when the waypoint index has
            ' just changed.
            Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj2(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj2(1).Play()
                'Global Listener
                Global_Listener_1()
            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj2(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj2(2).Play()
                'Global Listener
                Global_Listener_2()
            End If

        Next

    End Sub
End Module
