' Moves the level-3 traffic by one step and decides whether a bajaj is blocked. Car_Moving_Level3
' sends cars 1–50 forward and cars 51–100 backward along rows of Level3Koordinat. Each car moves
' at most 10 units per call and holds still while Car_Coliding_Level3 reports a hit. After each
' car moves, an engine or siren sound is placed at it for any hero within 200 units.
' Bajaj_Coliding_Level3 tests a bajaj's step against the next bajaj in its ring, nearby becaks and
' the heroes, and keeps the result in the shared LanggarBajaj flag.
Imports DxVBLibA
Imports QualaLin

Partial Module modVehicle

    ''' <summary>
    ''' Each call moves every car by at most one 10-unit step, so car speed depends on how often
    ''' this is called; it reuses the module-level I, PosisiAwal and Sasaran.
    ''' </summary>
    Public Sub Car_Moving_Level3()
        I = 1
        While I < 51
            PosisiAwal = Car(I).GetPosition
            Sasaran = Level3Koordinat(JalurKe(I), KoordinatKe(I) + 1)
            ' A car has reached its target only when both truncated x and z are within 10; e.g.
            ' car x=100.7 and target x=108.2 give |108-100| = 8, so z decides.
            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                ' The collision test gets both ends of the proposed step before the car is moved.
                Langgar(I) = Car_Coliding_Level3(I, PosisiAwal, PosisiAkhir)
                ' A blocked car stays at its start point; Waktu counts its blocked calls and on
                ' the tenth clears the flag and restarts the count, though the next call tests
                ' again.
                If Langgar(I) = True Then
                    ' Height is fixed at -73 whatever y the path holds.
                    Car(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then Langgar(I) = False : Waktu(I) = 0
                Else
                    Car(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
                ' Rotation uses the position after the move, so the car faces what remains of the
                ' vector to its target.
                Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            Else
                ' Forward cars target indices 1 to 817: once KoordinatKe passes 816 it returns to
                ' 0, whose target is index 1.
                KoordinatKe(I) = KoordinatKe(I) + 1
                If KoordinatKe(I) > 816 Then KoordinatKe(I) = 0
            End If
            ' Slot 1 follows whichever nearby car is handled last, because each later car in the
            ' loop moves the same sound object again.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' In cars 1–50 only 15 and 35 match, so those two get the siren.
                If I = 15 Or I = 35 Or I = 55 Then
                    SFXSirine(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    ' Volume follows SuaraBar linearly: 100 gives 0, 50 gives -5000, 0 gives
                    ' -10000.
                    SFXSirine(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXSirine(1).Play()
                Else
                    SFXMobil(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                    SFXMobil(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                    SFXMobil(1).Play()
                End If
                Global_Listener_1()
            End If
            ' Same handling for Hero 2, using sound slot 2.
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(2).GetPosition.x, Hero(2).GetPosition.z) < 200 Then
                If I = 15 Or I = 35 Or I = 55 Then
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
            I = I + 1
        End While

        I = 51
        While I < 101
            PosisiAwal = Car(I).GetPosition
            ' Cars 51–100 walk the waypoint list in reverse, aiming at KoordinatKe - 1.
            Sasaran = Level3Koordinat(JalurKe(I), KoordinatKe(I) - 1)
            If System.Math.Abs(Int(Sasaran.x) - Int(Car(I).GetPosition.x)) > 10 Or System.Math.Abs(Int(Sasaran.z) - Int(Car(I).GetPosition.z)) > 10 Then
                Arah = Math.VNormalize(Math.VSubtract(Sasaran, PosisiAwal))
                PosisiAkhir = Math.VAdd(PosisiAwal, Math.VScale(Arah, 10))
                Langgar(I) = Car_Coliding_Level3(I, PosisiAwal, PosisiAkhir)
                If Langgar(I) = True Then
                    Car(I).SetPosition(PosisiAwal.x, -73, PosisiAwal.z)
                    Waktu(I) = Waktu(I) + 1
                    If Waktu(I) = 10 Then Langgar(I) = False : Waktu(I) = 0
                Else
                    Car(I).SetPosition(PosisiAkhir.x, -73, PosisiAkhir.z)
                End If
            Else
                KoordinatKe(I) = KoordinatKe(I) - 1
                ' At KoordinatKe 2 the target is index 1; stepping to 1 jumps to 817, whose target
                ' is 816, so backward cars use indices 1 to 816.
                If KoordinatKe(I) < 2 Then KoordinatKe(I) = 817
            End If
            ' Unlike the forward loop, rotation is set on every call, including the call that
            ' switches waypoint, when it still aims at the old target.
            Car(I).SetRotation(0, Math.Direction2Ang(Sasaran.x - Car(I).GetPosition.x, Sasaran.z - Car(I).GetPosition.z), 0)
            If Math.GetDistance2D(Car(I).GetPosition.x, Car(I).GetPosition.z, Hero(1).GetPosition.x, Hero(1).GetPosition.z) < 200 Then
                ' Within 51–100 only 55 and 90 match, so those cars get the siren and the others
                ' use SFXMobil2.
                If I = 55 Or I = 90 Or I = 115 Or I = 135 Then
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
                If I = 55 Or I = 90 Or I = 115 Or I = 135 Then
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
            I = I + 1
        End While
    End Sub

    ''' <summary>
    ''' Returns the bajaj's blocked flag; this function only ever sets it to True, so once raised it
    ''' is returned unchanged on later calls.
    ''' </summary>
    Public Function Bajaj_Coliding_Level3(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim Nomor As Object
        Dim Arah As Single
        ' Folds the heading once into the range -180 to 180 degrees; e.g. 270 becomes -90.
        If Bajaj(I).GetRotation.y > 180 Then
            Arah = Bajaj(I).GetRotation.y - 360
        ElseIf Bajaj(I).GetRotation.y < -180 Then
            Arah = Bajaj(I).GetRotation.y + 360
        Else
            Arah = Bajaj(I).GetRotation.y
        End If

        Dim BajajKiriAwal, BajajKiriAkhir As D3DVECTOR
        ' A second segment, shifted 50 units along the sine and cosine of the heading, is tested
        ' with the bajaj's own step in the checks below.
        BajajKiriAwal.x = PosisiAwal.x + 50 * Math.SinT(Arah)
        BajajKiriAwal.y = PosisiAwal.y
        BajajKiriAwal.z = PosisiAwal.z + 50 * Math.CosT(Arah)
        BajajKiriAkhir.x = PosisiAkhir.x + 50 * Math.SinT(Arah)
        BajajKiriAkhir.y = PosisiAwal.y
        BajajKiriAkhir.z = PosisiAkhir.z + 50 * Math.CosT(Arah)

        ' Bajajs form two rings, 1–25 and 26–50; each tests the one ahead of it, with 25 wrapping
        ' to 1 and 50 to 26.
        If I <> 50 And I <> 25 And LanggarBajaj(I) = False Then
            If Bajaj(I + 1).Collision(BajajKiriAwal, BajajKiriAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then LanggarBajaj(I) = True : Return LanggarBajaj(I)
        ElseIf I = 25 Then
            If Bajaj(1).Collision(BajajKiriAwal, BajajKiriAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then LanggarBajaj(I) = True : Return LanggarBajaj(I)
        ElseIf I = 50 Then
            If Bajaj(26).Collision(BajajKiriAwal, BajajKiriAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then LanggarBajaj(I) = True : Return LanggarBajaj(I)
        End If

        If LanggarBajaj(I) = False Then
            ' Only becaks 2–10 on JalurBeca 1 or 6 and within 500 units are tested; a hit blocks
            ' both the bajaj and that becak.
            For Nomor = 2 To 10
                If JalurBeca(Nomor) = 1 Or JalurBeca(Nomor) = 6 Then
                    If Math.GetDistance2D(Beca(Nomor).GetPosition.x, Beca(Nomor).GetPosition.z, Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.z) < 500 Then
                        If Beca(Nomor).Collide(BajajKiriAwal, BajajKiriAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Beca(Nomor).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then LanggarBajaj(I) = True : LanggarBeca(Nomor) = True : Return LanggarBajaj(I)
                    End If
                End If
            Next
        End If

        If LanggarBajaj(I) = False Then
            ' With one player only Hero 1 is tested; with two, both are, and a hit plays the horn
            ' from that hero's slot at the bajaj.
            If Player = 1 Then
                If Hero(1).Collide(BajajKiriAwal, BajajKiriAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then LanggarBajaj(I) = True : SFXKlakson(1).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z) : SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100 : SFXKlakson(1).Play() : Return LanggarBajaj(I)
            ElseIf Player = 2 Then
                For Nomor = 1 To 2
                    If Hero(Nomor).Collide(BajajKiriAwal, BajajKiriAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or Hero(Nomor).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then LanggarBajaj(I) = True : SFXKlakson(Nomor).SetPosition(Bajaj(I).GetPosition.x, Bajaj(I).GetPosition.y, Bajaj(I).GetPosition.z) : SFXKlakson(Nomor).Volume = -10000 + Form1.SuaraBar.Value * 100 : SFXKlakson(Nomor).Play() : Return LanggarBajaj(I)
                Next
            End If
        End If

        Bajaj_Coliding_Level3 = LanggarBajaj(I)
    End Function
End Module
