' Advances twenty bajaj objects by one step along waypoint rows of Level1Koordinat and plays
' engine sounds near each hero. Bajaj 1 to 10 walk row 1 forward and bajaj 11 to 20 walk row 6
' backward, with KoordinatBajajKe holding each one's current waypoint index. Each call moves every
' bajaj at most 8 units, so the sub must be called repeatedly to produce motion. Positions are
' also read back to aim rotation and sound.
Imports QualaLin
Partial Module modVehicle
    Public Sub Bajaj_Moving_Level4()
        For I = 1 To 10
            PosisiAwal = Bajaj(I).GetPosition
            ' The target is always one index ahead. For example, index 270 targets 271; on arrival
            ' the index wraps to 1, so the next target is waypoint 2.
            Sasaran = Level1Koordinat(1, KoordinatBajajKe(I) + 1)

            ' The waypoint counts as reached when both truncated x and z differences are 10 or
            ' less. Otherwise the bajaj steps 8 units along the normalized direction toward it.
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)

                ' On a collision the bajaj stays at its start point. WaktuBajaj counts the blocked
                ' frames and clears the flag and the counter at the tenth.
                If LanggarBajaj(I) = True Then
                    ' Height is pinned at 7 whatever y the waypoint holds.
                    Bajaj(I).SetPosition(PosisiAwal.x, 7, PosisiAwal.z)
                    WaktuBajaj(I) = WaktuBajaj(I) + 1

                    If WaktuBajaj(I) = 10 Then
                        LanggarBajaj(I) = False
                        WaktuBajaj(I) = 0
                    End If
                Else
                    Bajaj(I).SetPosition(PosisiAkhir.x, 7, PosisiAkhir.z)
                End If

                ' In this group, rotation changes only on frames where the bajaj moves toward its
                ' target.
                Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)
            Else
                KoordinatBajajKe(I) = KoordinatBajajKe(I) + 1
                If KoordinatBajajKe(I) > 270 Then KoordinatBajajKe(I) = 1
            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                SFXBajaj(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                ' With the volume bar at 100 this gives 0, and at 50 it gives -5000.
                SFXBajaj(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                ' There is one sound object per hero for this group. When several bajaj are within
                ' 200 units, the last one in the loop sets the sound position.
                SFXBajaj(1).Play()
                Call Global_Listener_1()
            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj(2).Play()
                Call Global_Listener_2()
            End If
        Next I

        For I = 11 To 20
            PosisiAwal = Bajaj(I).GetPosition
            ' Here the target is one index behind. Index 2 targets waypoint 1; on arrival the
            ' index drops to 1, which resets it to 271, so the next target is 270.
            Sasaran = Level1Koordinat(6, KoordinatBajajKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Bajaj(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Bajaj(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 8))
                LanggarBajaj(I) = Bajaj_Coliding_Level1(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarBajaj(I) = True Then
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
                If KoordinatBajajKe(I) < 2 Then KoordinatBajajKe(I) = 271
            End If

            ' Unlike the first group, rotation is applied every frame, including frames where the
            ' bajaj switches waypoints.
            Bajaj(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Bajaj(I).GetPosition.x, Sasaran.z - Bajaj(I).GetPosition.z), 0)

            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' This group uses the separate SFXBajaj2 objects, so it does not move the sounds
                ' of bajaj 1 to 10.
                SFXBajaj2(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj2(1).Play()
                Call Global_Listener_1()
            End If

            If Math.GetDistance2D(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                SFXBajaj2(2).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                SFXBajaj2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                SFXBajaj2(2).Play()
                Call Global_Listener_2()
            End If
        Next I
    End Sub

End Module
