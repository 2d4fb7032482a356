' Advances the level-two trains by one step per call along waypoint routes. Waypoints come from
' Level2Koordinat, indexed by each train's track (JalurKereta) and its waypoint counter
' (KoordinatKeretaKe). Trains 1–15 walk the counter upward and trains 16–30 walk it downward. Each
' moving train steps 9 units toward its waypoint unless Kereta_Coliding_Level2 reports a block,
' and LanggarKereta and WaktuKereta carry that blocked state between calls. A train within 200
' units of either hero on the XZ plane then plays a positioned sound for that hero and refreshes
' that hero's listener.
Imports QualaLin
Imports TV3DMedia

Partial Module modVehicle

    Public Sub Kereta_Moving_Level2()
        Dim Langgar As Boolean

        'Kereta Ke 1 - 15

        For I = 1 To 15

            PosisiAwal = Kereta(I).GetPosition

            Sasaran = Level2Koordinat(JalurKereta(I), KoordinatKeretaKe(I) + 1)


            ' A waypoint counts as reached when the whole-number parts of x and z are both within
            ' 10. For example, target x 100.7 and train x 95.2 give 100 and 95, a gap of 5. Height
            ' is ignored.
            Langgar = System.Math.Abs(Int(Sasaran.x) - Int(PosisiAwal.x)) > 10

            Langgar = Langgar Or System.Math.Abs(Int(Sasaran.z) - Int(PosisiAwal.z)) > 10

            If Langgar Then


                ' Normalizing makes every step exactly 9 units long. Moving implies a gap above
                ' 10, so a step cannot pass the waypoint.
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))


                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))


                ' The result is stored per train so other code can see which trains are currently
                ' held.
                LanggarKereta(I) = Kereta_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarKereta(I) Then

                    ' Height is pinned at 165, so a held train stays at its old x and z.
                    Kereta(I).SetPosition(PosisiAwal.x, 165, PosisiAwal.z)

                    ' The train stays held while the check keeps reporting a block. Once the count
                    ' reaches 10, the flag and counter reset.
                    WaktuKereta(I) = WaktuKereta(I) + 1

                    If WaktuKereta(I) = 10 Then
                        LanggarKereta(I) = False
                        WaktuKereta(I) = 0
                    End If

                Else
                    Kereta(I).SetPosition(PosisiAkhir.x, 165, PosisiAkhir.z)

                End If



                ' The heading is taken from the position just set, so the train faces the waypoint
                ' it is approaching.
                Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)


            Else
                KoordinatKeretaKe(I) = KoordinatKeretaKe(I) + 1

                ' The counter wraps from 544 back to 1, so forward targets span indices 2 to 545.
                If KoordinatKeretaKe(I) > 544 Then
                    KoordinatKeretaKe(I) = 1
                End If
            End If



            ' The hero 1 channel is used only when this train is within 200 units of hero 1 on the
            ' ground plane.
            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    ' The slider scales volume linearly, so a value of 50 gives -5000 and 100
                    ' gives 0.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXKereta(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta(1).Play()
                End If

                Call Global_Listener_1()
            End If


            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 5 Or I = 10 Or I = 15 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXKereta(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta(2).Play()
                End If

                Call Global_Listener_2()
            End If
        Next I


        'Kereta Ke 16 - 30

        For I = 16 To 30

            PosisiAwal = Kereta(I).GetPosition

            ' Reverse trains target the previous index instead of the next one.
            Sasaran = Level2Koordinat(JalurKereta(I), KoordinatKeretaKe(I) - 1)


            Langgar = System.Math.Abs(Int(Sasaran.x) - Int(Kereta(I).GetPosition.x)) > 10

            Langgar = Langgar Or System.Math.Abs(Int(Sasaran.z) - Int(Kereta(I).GetPosition.z)) > 10

            If Langgar Then

                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))

                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 9))

                LanggarKereta(I) = Kereta_Coliding_Level2(I, PosisiAwal, PosisiAkhir, Sasaran)

                If LanggarKereta(I) Then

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

                ' The counter wraps from 1 back to 545, so reverse targets span indices 1 to 544,
                ' the mirror of the forward range.
                If KoordinatKeretaKe(I) < 2 Then
                    KoordinatKeretaKe(I) = 545
                End If

            End If

            ' Unlike the first loop, this runs on arrival steps too, using the waypoint just
            ' reached.
            Kereta(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Kereta(I).GetPosition.x, Sasaran.z - Kereta(I).GetPosition.z), 0)


            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Trains 20, 25 and 30 use the siren, and the others use the second train sound
                ' set.
                If I = 20 Or I = 25 Or I = 30 Then
                    SFXSirine(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXKereta2(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta2(1).Play()
                End If

                Call Global_Listener_1()
            End If


            If Math.GetDistance2D(Kereta(I).GetPosition.x, Kereta(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 20 Or I = 25 Or I = 30 Then
                    SFXSirine(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXKereta2(2).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                    SFXKereta2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKereta2(2).Play()
                End If

                Call Global_Listener_2()
            End If

        Next I
    End Sub

End Module
