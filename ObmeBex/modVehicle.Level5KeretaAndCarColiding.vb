' Runs the per-call collision checks for level 5 traffic, with one function for trains (Kereta)
' and one for cars. Each function wraps the vehicle's yaw once into -180..180 and shifts the given
' start and end points 50 units along that yaw to make a probe segment. It then tests the probe,
' and sometimes the raw segment, against the next vehicle in its ring, against nearby becak on
' certain lanes, and against the hero or heroes. A hit sets the vehicle's flag in LanggarKereta or
' Langgar and returns it. The flag is never cleared here, so it carries over between calls.
Imports DxVBLibA

Partial Module modVehicle
    'Cek Kokok Semua Kereta Level5
    Public Function Kereta_Coliding_Level5(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim Y As Single
        Dim P1, P2 As D3DVECTOR
        ' Applies a single wrap, so 270 becomes -90 and -200 becomes 160, while values already
        ' inside -180..180 pass through unchanged.
        If Kereta(I).GetRotation.y > 180 Then
            Y = Kereta(I).GetRotation.y - 360
        Else
            If Kereta(I).GetRotation.y < -180 Then
                Y = Kereta(I).GetRotation.y + 360
            Else
                Y = Kereta(I).GetRotation.y
            End If
        End If
        ' Moves both ends 50 units along the yaw direction, so the probe reaches ahead of the
        ' train; both ends keep the start height.
        P1.x = PosisiAwal.x + (50 * Math.SinT(Y))
        P1.y = PosisiAwal.y
        P1.z = PosisiAwal.z + (50 * Math.CosT(Y))
        P2.x = PosisiAkhir.x + (50 * Math.SinT(Y))
        P2.y = PosisiAwal.y
        P2.z = PosisiAkhir.z + (50 * Math.CosT(Y))
        ' Trains form two rings, 1–15 and 16–30, where each train checks the one after it and 15
        ' and 30 wrap to 1 and 16. This test is skipped once the flag is already set.
        If (I <> 15) And (I <> 30) And (LanggarKereta(I) = False) Then
            If Kereta(I + 1).Collision(P1, P2) = True Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf (I = 15) And (LanggarKereta(I) = False) Then
            If Kereta(1).Collision(P1, P2) = True Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf (I = 30) And (LanggarKereta(I) = False) Then
            If Kereta(16).Collision(P1, P2) = True Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        End If
        If LanggarKereta(I) = False Then
            ' Only becak 2 to 10 on lanes 2 or 5 are tested, and only when they are within 500
            ' units on the ground plane; the test covers both the probe and the raw segment.
            For H As Integer = 2 To 10
                If (JalurBeca(H) = 2) Or (JalurBeca(H) = 5) Then
                    If Math.GetDistance2D(Beca(H).GetPosition.x, Beca(H).GetPosition.z, Kereta(I).GetPosition.x, Kereta(I).GetPosition.z) < 500.0F Then
                        If Beca(H).Collide(P1, P2) = True Or Beca(H).Collide(PosisiAwal, PosisiAkhir) = True Then
                            LanggarKereta(I) = True
                            Return LanggarKereta(I)
                        End If
                    End If
                End If
            Next
        End If
        If LanggarKereta(I) = False Then
            If Player = 1 Then
                If Hero(1).Collide(P1, P2) = True Or Hero(1).Collide(PosisiAwal, PosisiAkhir) = True Then
                    LanggarKereta(I) = True
                    ' Trains 5, 10, 15, 20, 25 and 30 never sound a horn, but they still set the
                    ' flag.
                    If (I <> 5) And (I <> 10) And (I <> 15) And (I <> 20) And (I <> 25) And (I <> 30) Then
                        SFXKlakson(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                        ' Volume rises linearly with the slider: a value of 100 gives 0, 60 gives
                        ' -4000 and 0 gives -10000.
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return LanggarKereta(I)
                End If
            ElseIf Player = 2 Then
                ' The Return inside the loop means only the first hero hit is handled. The flag is
                ' set only when neither hero is busted, yet the horn still plays and the current
                ' flag is returned.
                For A As Integer = 1 To 2
                    If Hero(A).Collide(P1, P2) = True Or Hero(A).Collide(PosisiAwal, PosisiAkhir) = True Then
                        If BustedHero1 = False And BustedHero2 = False Then
                            LanggarKereta(I) = True
                        End If
                        If (I <> 5) And (I <> 10) And (I <> 15) And (I <> 20) And (I <> 25) And (I <> 30) Then
                            SFXKlakson(A).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                            SFXKlakson(A).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(A).Play()
                        End If
                        Return LanggarKereta(I)
                    End If
                Next
            End If
        End If
        ' When nothing is hit the flag keeps its old value, so the result also reflects earlier
        ' calls.
        Return LanggarKereta(I)
    End Function
    'Cek Kokok Semua Car Level5
    Public Function Car_Coliding_Level5(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR)
        Dim Y, YF, YB As Single
        Dim P1, P2, PD, PS, PF, PB As D3DVECTOR
        'Normal
        If Car(I).GetRotation.y > 180 Then
            Y = Car(I).GetRotation.y - 360
        Else
            If Car(I).GetRotation.y < -180 Then
                Y = Car(I).GetRotation.y + 360
            Else
                Y = Car(I).GetRotation.y
            End If
        End If
        ' YF and YB are the yaw turned by 90 and wrapped the same way as Y.
        YF = Y + 90
        If YF > 180 Then
            YF = YF - 360
        Else
            If YF < -180 Then
                YF = YF + 360
            End If
        End If
        YB = Y + 90
        If YB > 180 Then
            YB = YB - 360
        Else
            If YB < -180 Then
                YB = YB + 360
            End If
        End If
        P1.x = PosisiAwal.x + (50 * Math.SinT(Y))
        P1.y = PosisiAwal.y
        P1.z = PosisiAwal.z + (50 * Math.CosT(Y))
        P2.x = PosisiAkhir.x + (50 * Math.SinT(Y))
        P2.y = PosisiAwal.y
        P2.z = PosisiAkhir.z + (50 * Math.CosT(Y))
        'Kanan ke Kiri
        PF.x = PosisiAwal.x + (5 * Math.SinT(YF))
        PF.y = PosisiAkhir.y
        PF.z = PosisiAwal.z + (5 * Math.CosT(YF))
        PB.x = PosisiAkhir.x + (5 * Math.SinT(YF))
        PB.y = PosisiAkhir.y
        PB.z = PosisiAkhir.z + (5 * Math.CosT(YF))
        'Depan ke Belakang
        PS.x = PosisiAwal.x - (7 * Math.SinT(YB))
        PS.y = PosisiAkhir.y
        PS.z = PosisiAwal.z - (7 * Math.CosT(YB))
        PD.x = PosisiAkhir.x - (7 * Math.SinT(YB))
        PD.y = PosisiAkhir.y
        PD.z = PosisiAkhir.z - (7 * Math.CosT(YB))
        ' Unlike the train version, the becak and next-car tests run even when Langgar(I) is
        ' already true; becak count here only on lanes 3 or 4, and each one is tested with three
        ' segments.
        For H As Integer = 2 To 10
            If (JalurBeca(H) = 3) Or (JalurBeca(H) = 4) Then
                If Math.GetDistance2D(Beca(H).GetPosition.x, Beca(H).GetPosition.z, Car(I).GetPosition.x, Car(I).GetPosition.z) < 500.0F Then
                    If Beca(H).Collide(PosisiAwal, PosisiAkhir) = True Or Beca(H).Collide(PF, PB) = True Or Beca(H).Collide(P1, P2) = True Then
                        Langgar(I) = True
                        Return Langgar(I)
                    End If
                End If
            End If
        Next
        ' Cars form two rings, 1–50 and 51–100, where 50 wraps to 1 and 100 wraps to 51.
        If (I <> 100) And (I <> 50) Then
            If Car(I + 1).Collision(P1, P2) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 50 Then
            If Car(1).Collision(P1, P2) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 100 Then
            If Car(51).Collision(P1, P2) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        End If
        If Langgar(I) = False Then
            If Player = 1 Then
                If Hero(1).Collide(P1, P2) = True Or Hero(1).Collide(PosisiAwal, PosisiAkhir) = True Then
                    Langgar(I) = True
                    ' Cars 15, 35, 55, 75 and 95 flag a hero hit without sounding a horn.
                    If (I <> 15) And (I <> 35) And (I <> 55) And (I <> 75) And (I <> 95) Then
                        SFXKlakson(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return Langgar(I)
                End If
            ElseIf Player = 2 Then
                ' Matches the train logic: the first hero hit ends the loop, and the flag is set
                ' only while neither hero is busted.
                For A As Integer = 1 To 2
                    If Hero(A).Collide(P1, P2) = True Or Hero(A).Collide(PosisiAwal, PosisiAkhir) = True Then
                        If BustedHero1 = False And BustedHero2 = False Then
                            Langgar(I) = True
                        End If
                        If (I <> 15) And (I <> 35) And (I <> 55) And (I <> 75) And (I <> 95) Then
                            SFXKlakson(A).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                            SFXKlakson(A).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(A).Play()
                        End If
                        Return Langgar(I)
                    End If
                Next
            End If
        End If
        ' Returns the stored flag, which may be true from an earlier call even when nothing was
        ' hit now.
        Return Langgar(I)
    End Function
End Module
