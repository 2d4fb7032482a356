' Advances 50 vehicles by one step along waypoint paths and plays a positional engine sound near
' either hero. Vehicles 1 to 25 walk forward through row 1 of Level3Koordinat, and vehicles 26 to
' 50 walk backward through row 6. KoordinatBajajKe holds each vehicle's waypoint index between
' calls. LanggarBajaj and WaktuBajaj hold each vehicle's blocked state and its count of blocked
' steps.
Option Strict Off
Option Explicit On

Imports QualaLin
Imports DxVBLibA
Partial Module modVehicle
    Public Sub Bajaj_Moving_Level6()
        For I = 1 To 25
            PosisiAwal = Bajaj(I).GetPosition()
            ' Targets the waypoint after the stored index, so indices 0 to 816 reach waypoints 1
            ' to 817.
            Sasaran = Level3Koordinat(1, KoordinatBajajKe(I) + 1)

            ' Coordinates are truncated before comparing; target x 105.7 against position x 95.2
            ' gives 105 - 95 = 10, which is not above 10, so that axis counts as arrived.
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition().x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition().z)) > 10 Then

                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))

                ' Moves a fixed 8 units toward the target, the same step for every vehicle.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))


                ' The collision check compares the current position, the proposed position and the
                ' target; when it reports a hit, the vehicle stays put this step.
                LanggarBajaj(I) = Bajaj_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarBajaj(I) Then
                    Bajaj(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    ' WaktuBajaj keeps counting across blocked steps and is cleared on the tenth,
                    ' together with the flag.
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If

                Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition().x, Sasaran.z - Bajaj(I).GetPosition().z), 0)
            Else
                KoordinatBajajKe(I) = KoordinatBajajKe(I) + 1
                ' Wraps past the last index back to 0, so the forward route loops.
                If KoordinatBajajKe(I) > 816 Then
                    KoordinatBajajKe(I) = 0
                End If
            End If


            If Math.GetDistance2D(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().z, Hero(1).GetPosition().x, Hero(1).GetPosition().z) < 200 Then
                SFXBajaj(1).SetPosition(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().y, Bajaj(I).GetPosition().z)
                ' The slider value scales the volume linearly; a value of 50 gives -10000 + 5000 =
                ' -5000.
                SFXBajaj(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(1).Play()
                Call Global_Listener_1()
            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().z, Hero(2).GetPosition().x, Hero(2).GetPosition().z) < 200 Then
                SFXBajaj(2).SetPosition(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().y, Bajaj(I).GetPosition().z)
                SFXBajaj(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj(2).Play()
                Call Global_Listener_2()
            End If
        Next I

        For I = 26 To 50
            PosisiAwal = Bajaj(I).GetPosition()
            ' Targets the waypoint before the stored index, so indices 2 to 817 reach waypoints 1
            ' to 816.
            Sasaran = Level3Koordinat(6, KoordinatBajajKe(I) - 1)

            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition().x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition().z)) > 10 Then

                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))

                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))


                LanggarBajaj(I) = Bajaj_Coliding_Level3(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarBajaj(I) Then
                    Bajaj(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1
                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
            Else
                KoordinatBajajKe(I) = KoordinatBajajKe(I) - 1
                ' Dropping below 2 wraps the index to 817, so the backward route loops.
                If KoordinatBajajKe(I) < 2 Then
                    KoordinatBajajKe(I) = 817
                End If
            End If

            ' Runs on every step, including the step that advances the index, and faces the target
            ' read at the top of this step.
            Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition().x, Sasaran.z - Bajaj(I).GetPosition().z), 0)

            If Math.GetDistance2D(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().z, Hero(1).GetPosition().x, Hero(1).GetPosition().z) < 200 Then
                SFXBajaj2(1).SetPosition(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().y, Bajaj(I).GetPosition().z)
                SFXBajaj2(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj2(1).Play()
                Call Global_Listener_1()
            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().z, Hero(2).GetPosition().x, Hero(2).GetPosition().z) < 200 Then
                SFXBajaj2(2).SetPosition(Bajaj(I).GetPosition().x, Bajaj(I).GetPosition().y, Bajaj(I).GetPosition().z)
                SFXBajaj2(2).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                SFXBajaj2(2).Play()
                Call Global_Listener_2()
            End If
        Next I
    End Sub

End Module
