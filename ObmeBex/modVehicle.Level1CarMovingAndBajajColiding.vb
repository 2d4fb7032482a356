' Advances level-1 traffic each frame and checks a bajaj's path for obstacles. Cars 1–25 walk
' forward through the waypoints of their lane in Level1Koordinat and cars 26–50 walk backward,
' stepping 10 units at a time unless Car_Coliding_Level1 reports a block; cars near a hero also
' play engine or siren sound. Bajaj_Coliding_Level1 tests a bajaj's swept path against the next
' bajaj in its group, nearby becak and the heroes, latching the result in LanggarBajaj.
' Module-level state is shared: KoordinatKe, JalurKe, Langgar, Waktu and the scratch vectors
' PosisiAwal, Sasaran, Arah and PosisiAkhir.
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia
Partial Module modVehicle
    Public Sub Car_Moving_Level1()
        For I = 1 To 25
            PosisiAwal = Car(I).GetPosition
            ' The target is the waypoint after the car's current index, in the lane chosen by
            ' JalurKe(I).
            Sasaran = Level1Koordinat(JalurKe(I), KoordinatKe(I) + 1)
            ' A car has arrived only when both truncated x and z are within 10 of the target. For
            ' example, from x=0 toward x=25 it steps to 10 and then 20, where the gap is 5, so the
            ' index advances.
            If (System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10) Or (System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10) Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                ' Normalising before scaling gives a fixed 10-unit step whatever the distance; y
                ' is ignored because the height is forced to 8.
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = Car_Coliding_Level1(I, PosisiAwal, PosisiAkhir)
                ' A blocked car keeps its old position, and Waktu counts blocked frames. On the
                ' tenth, both the flag and the counter are cleared.
                If Langgar(I) Then
                    Car(I).SetPosition(PosisiAwal.x, 8, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.x, 8, PosisiAkhir.z)
                End If
                ' The car is turned to face the target from wherever it now stands.
                Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            Else
                KoordinatKe(I) = KoordinatKe(I) + 1
                If KoordinatKe(I) > 270 Then
                    KoordinatKe(I) = 1
                End If
            End If
            ' Sound plays only within 200 units of hero 1 on the xz plane. Of the listed ids, only
            ' 15, 20 and 25 can match in this loop and get the siren. Volume runs from -10000 at
            ' slider 0 up to 0 at 100; at 50 it is -5000.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                If (I = 15) Or (I = 20) Or (I = 25) Or (I = 30) Or (I = 30) Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(1).Play()
                End If
                Global_Listener_1()
            End If
            ' Same check for hero 2, using its own sound slot.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If (I = 15) Or (I = 20) Or (I = 25) Or (I = 30) Or (I = 30) Then
                    SFXSirine(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXMobil(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(2).Play()
                End If
                Global_Listener_2()
            End If
        Next
        ' Reverse traffic targets index-1, so these cars walk the same waypoints backward.
        For I = 26 To 50
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level1Koordinat(JalurKe(I), KoordinatKe(I) - 1)
            If (System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10) Or (System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10) Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = Car_Coliding_Level1(I, PosisiAwal, PosisiAkhir)
                If Langgar(I) Then
                    Car(I).SetPosition(PosisiAwal.x, 8, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then
                        Langgar(I) = False
                        Waktu(I) = 0
                    End If
                Else
                    Car(I).SetPosition(PosisiAkhir.x, 8, PosisiAkhir.z)
                End If
            Else
                KoordinatKe(I) = KoordinatKe(I) - 1
                ' Dropping below 2 resets the index to 271, so the next target is waypoint 270.
                If KoordinatKe(I) < 2 Then
                    KoordinatKe(I) = 271
                End If
            End If
            ' Unlike the forward loop, rotation is applied on arrival frames as well, using the
            ' target read before the index changed.
            Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' In this loop only car 30 matches the siren check; other cars use the SFXMobil2
                ' sounds.
                If (I = 15) Or (I = 20) Or (I = 25) Or (I = 30) Or (I = 30) Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil2(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil2(1).Play()
                End If
                Global_Listener_1()
            End If
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If (I = 15) Or (I = 20) Or (I = 25) Or (I = 30) Or (I = 30) Then
                    SFXSirine(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXSirine(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(2).Play()
                Else
                    SFXMobil2(2).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil2(2).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil2(2).Play()
                End If
                Global_Listener_2()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns LanggarBajaj(I) with no declared type. The flag is only ever set to True here, so
    ''' once set it stays True until something else clears it.
    ''' </summary>
    Public Function Bajaj_Coliding_Level1(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim n
        Dim PinggirKiri, PinggirKanan As D3DVECTOR
        Dim TakStandar As Single
        ' The heading is normalised into -180..180 before the trig calls; 270 becomes -90.
        If Bajaj(I).GetRotation.y > 180 Then
            TakStandar = Bajaj(I).GetRotation.y - 360
        ElseIf Bajaj(I).GetRotation.y < -180 Then
            TakStandar = Bajaj(I).GetRotation.y + 360
        Else
            TakStandar = Bajaj(I).GetRotation.y
        End If
        ' A segment offset 50 units along the heading is built, from the start point to the end
        ' point. Both this and the centre path are tested below.
        PinggirKiri.x = PosisiAwal.x + (50 * Math.SinT(TakStandar))
        PinggirKiri.y = PosisiAwal.y
        PinggirKiri.z = PosisiAwal.z + (50 * Math.CosT(TakStandar))
        PinggirKanan.x = PosisiAkhir.x + (50 * Math.SinT(TakStandar))
        PinggirKanan.y = PosisiAwal.y
        PinggirKanan.z = PosisiAkhir.z + (50 * Math.CosT(TakStandar))
        ' Bajaj are tested against the next one in groups 1–10 and 11–20, with 10 wrapping to 1
        ' and 20 to 11. For those two wrap ids the check runs even when already blocked.
        If (I <> 10) And (I <> 20) And (LanggarBajaj(I) = False) Then
            If Bajaj(I + 1).Collision(PinggirKiri, PinggirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 10 Then
            If Bajaj(1).Collision(PinggirKiri, PinggirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        ElseIf I = 20 Then
            If Bajaj(11).Collision(PinggirKiri, PinggirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                LanggarBajaj(I) = True
                Return LanggarBajaj(I)
            End If
        End If
        If LanggarBajaj(I) = False Then
            ' Only becak 2–10 on lanes 1 or 6 and within 500 units are tested, which limits the
            ' costly accurate collision calls.
            For n = 2 To 10
                If (JalurBeca(n) = 1) Or (JalurBeca(n) = 6) Then
                    If Math.GetDistance2D(Beca(n).GetPosition.x, Beca(n).GetPosition.z, Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z) < 500 Then
                        If Beca(n).Collide(PinggirKiri, PinggirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Beca(n).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                            LanggarBajaj(I) = True
                            Return LanggarBajaj(I)
                        End If
                    End If
                End If
            Next
        End If
        If LanggarBajaj(I) = False Then
            ' With one player only hero 1 is tested. With two, each hero is tested, and a block
            ' plays a horn at the bajaj through that hero's sound slot.
            If Player = 1 Then
                If Hero(1).Collide(PinggirKiri, PinggirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                    LanggarBajaj(I) = True
                    SFXKlakson(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                    SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXKlakson(1).Play()
                    Return LanggarBajaj(I)
                End If
            ElseIf Player = 2 Then
                For n = 1 To 2
                    If Hero(n).Collide(PinggirKiri, PinggirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Or Hero(n).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING, 0) Then
                        LanggarBajaj(I) = True
                        SFXKlakson(n).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z)
                        SFXKlakson(n).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(n).Play()
                        Return LanggarBajaj(I)
                    End If
                Next
            End If
        End If
        ' Reached when no new hit was found, so this returns whatever value the flag already held.
        Return LanggarBajaj(I)
    End Function
End Module
