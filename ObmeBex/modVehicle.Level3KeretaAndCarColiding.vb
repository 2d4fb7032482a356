' Detects whether a level-3 train (Kereta) or car (Car) is blocked. It records the result in the
' shared LanggarKereta or Langgar flag array, which each function also returns. Both functions use
' the vehicle's yaw to push the caller's start/end segment 50 units ahead. They then test that
' segment against the vehicle ahead in its ring, nearby Beca objects on certain lanes, and the
' heroes. The first hit sets the flag and returns at once, and a hero hit can also play a
' positioned horn; nothing here resets a flag to False.
Imports DxVBLibA
Imports QualaLin

Partial Module modVehicle

    ''' <summary>
    ''' Returns LanggarKereta(I) for train I. Once that flag is True, the ring, Beca and hero tests
    ''' are all skipped and True comes back unchanged.
    ''' </summary>
    Function Kereta_Coliding_Level3(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim a As Object
        Dim aA, aB As D3DVECTOR
        Dim u As D3DVECTOR
        Dim ya As Single

        ' Wraps the yaw into -180..180 before it feeds SinT/CosT: 200 becomes -160 and -190
        ' becomes 170. Only one 360 shift is applied, so values beyond ±540 stay outside the
        ' range.
        u = Kereta(I).GetRotation
        If u.y > 180 Then
            ya = u.y - 360
        ElseIf u.y < -180 Then
            ya = u.y + 360
        Else
            u = Kereta(I).GetRotation
            ya = u.y
        End If
        ' Shifts the start point 50 units along the heading. With ya = 0, SinT gives 0 and CosT
        ' gives 1, so aA is PosisiAwal moved +50 on z only.
        aA.x = PosisiAwal.x + (50 * Math.SinT(ya))
        aA.y = PosisiAwal.y
        aA.z = PosisiAwal.z + (50 * Math.CosT(ya))

        aB.x = PosisiAkhir.x + (50 * Math.SinT(ya))
        ' aB takes the start point's height, so the forward probe stays level.
        aB.y = PosisiAwal.y
        aB.z = PosisiAkhir.z + (50 * Math.CosT(ya))

        ' Trains form two rings, 1..25 and 26..50. Each tests the train with the next index, and
        ' the last of each ring wraps to its first: 25 looks at 1 and 50 looks at 26.
        If I <> 25 And I <> 50 Then

            If LanggarKereta(I) = False Then
                If Kereta(I + 1).Collision(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                    LanggarKereta(I) = True
                    Return LanggarKereta(I)
                End If
            End If
        ElseIf I = 25 Then
            If LanggarKereta(I) = False Then
                If Kereta(1).Collision(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                    LanggarKereta(I) = True
                    Return LanggarKereta(I)
                End If
            End If
        ElseIf I = 50 Then
            If LanggarKereta(I) = False Then
                If Kereta(26).Collision(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                    LanggarKereta(I) = True
                    Return LanggarKereta(I)
                End If
            End If
        End If

        If LanggarKereta(I) = False Then
            ' Only Beca 2..10 on lanes 2 or 5 and within 500 units on the x/z plane are tested,
            ' against both the forward probe and the raw start/end segment.
            For a = 2 To 10
                If JalurBeca(a) = 2 Or JalurBeca(a) = 5 Then
                    If Math.GetDistance2D(Beca(a).GetPosition.x, Beca(a).GetPosition.z, Kereta(I).GetPosition.x, Kereta(I).GetPosition.z) < 500 Then
                        If Beca(a).Collide(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or Beca(a).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                            LanggarKereta(I) = True
                            Return LanggarKereta(I)
                        End If
                    End If
                End If
            Next
        End If

        If LanggarKereta(I) = False Then
            ' With one player only Hero(1) is tested, and the flag is set before the horn so the
            ' return reports the hit.
            If Player = 1 Then
                If Hero(1).Collide(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or _
                Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                    LanggarKereta(I) = True
                    ' The listed train indices set the flag without sounding the horn; every other
                    ' train plays horn 1 at its own position.
                    If I <> 5 And I <> 10 And I <> 15 And I <> 20 And I <> 30 And _
                        I <> 35 And I <> 40 And I <> 45 Then
                        SFXKlakson(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                        ' Maps the volume slider onto the sound volume scale: Value 100 gives 0,
                        ' 50 gives -5000, 0 gives -10000.
                        SFXKlakson(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                        SFXKlakson(1).Play()
                    End If
                    Return LanggarKereta(I)
                End If
            ElseIf Player = 2 Then
                For a = 1 To 2
                    If Hero(a).Collide(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or Hero(a).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                        ' The flag is only set when neither hero is busted, yet the horn still
                        ' sounds and the function returns on the first hero hit. Since the flag
                        ' was False on entry to this block, a hit while a hero is busted returns
                        ' False.
                        If BustedHero1 = False And BustedHero2 = False Then
                            LanggarKereta(I) = True
                        End If


                        If I <> 5 And I <> 10 And I <> 15 And I <> 20 And I <> 30 And _
                            I <> 35 And I <> 40 And I <> 45 Then
                            ' Each hero has its own horn sound, indexed by the loop variable a.
                            SFXKlakson(a).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                            SFXKlakson(a).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                            SFXKlakson(a).Play()
                        End If
                        Return LanggarKereta(I)
                    End If
                Next
            End If
        End If

        ' Reached with no new hit; returns the flag as it stood, which may be True from an earlier
        ' call.
        Return LanggarKereta(I)

    End Function

    ''' <summary>
    ''' Same result contract as the train version, but on Langgar(I). Here the Beca and ring tests
    ''' run even when Langgar(I) is already True; only the hero tests are guarded by it.
    ''' </summary>
    Function Car_Coliding_Level3(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR)
        Dim a As Object
        Dim aA, aB, sudut_Kanan, aC, aE, a_Kanan As D3DVECTOR
        Dim u As D3DVECTOR
        Dim ya, sudut_Kiri As Single
        Dim da_Kanan As Single

        u = Car(I).GetRotation

        ' Same single-step yaw wrap as for trains.
        If u.y > 180 Then
            ya = u.y - 360
        ElseIf u.y < -180 Then
            u = Car(I).GetRotation
            ya = u.y + 360
        Else
            u = Car(I).GetRotation
            ya = u.y
        End If

        ' Heading 90 degrees off ya, rewrapped: ya = 120 gives 210, then -150.
        da_Kanan = ya + 90
        If da_Kanan > 180 Then
            da_Kanan = da_Kanan - 360
        ElseIf da_Kanan < -180 Then
            da_Kanan = da_Kanan + 360
        End If

        ' sudut_Kiri is computed exactly like da_Kanan, so the 7-unit points below reach the
        ' opposite side by subtraction rather than by a different angle.
        sudut_Kiri = ya + 90
        If sudut_Kiri > 180 Then
            sudut_Kiri = sudut_Kiri - 360
        ElseIf sudut_Kiri < -180 Then
            sudut_Kiri = sudut_Kiri + 360
        End If

        aA.x = PosisiAwal.x + (50 * Math.SinT(ya))
        aA.y = PosisiAwal.y
        aA.z = PosisiAwal.z + (50 * Math.CosT(ya))

        aB.x = PosisiAkhir.x + (50 * Math.SinT(ya))
        aB.y = PosisiAwal.y
        aB.z = PosisiAkhir.z + (50 * Math.CosT(ya))

        ' a_Kanan and aC form a segment parallel to the caller's, shifted 5 units sideways along
        ' da_Kanan, which widens the Beca test to the car's flank.
        a_Kanan.x = PosisiAwal.x + (5 * Math.SinT(da_Kanan))
        a_Kanan.y = PosisiAkhir.y
        a_Kanan.z = PosisiAwal.z + (5 * Math.CosT(da_Kanan))

        aC.x = PosisiAkhir.x + (5 * Math.SinT(da_Kanan))
        aC.y = PosisiAkhir.y
        aC.z = PosisiAkhir.z + (5 * Math.CosT(da_Kanan))

        aE.x = PosisiAwal.x - (7 * Math.SinT(sudut_Kiri))
        aE.y = PosisiAkhir.y
        aE.z = PosisiAwal.z - (7 * Math.CosT(sudut_Kiri))

        sudut_Kanan.x = PosisiAkhir.x - (7 * Math.SinT(sudut_Kiri))
        sudut_Kanan.y = PosisiAkhir.y
        sudut_Kanan.z = PosisiAkhir.z - (7 * Math.CosT(sudut_Kiri))

        ' Beca on lanes 3 or 4 within 500 units are tested against three segments: raw,
        ' sideways-shifted and forward-shifted.
        For a = 2 To 10
            If JalurBeca(a) = 3 Or JalurBeca(a) = 4 Then
                If Math.GetDistance2D(Beca(a).GetPosition.x, Beca(a).GetPosition.z, Car(I).GetPosition.x, Car(I).GetPosition.z) < 500 Then
                    If Beca(a).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or _
                    Beca(a).Collide(a_Kanan, aC, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or _
                    Beca(a).Collide(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                        Langgar(I) = True
                        Return Langgar(I)
                    End If
                End If
            End If
        Next


        ' Cars form two rings, 1..50 and 51..100, with 50 wrapping to 1 and 100 to 51. Only the
        ' forward probe is used against the car ahead.
        If I <> 100 And I <> 50 Then
            If Car(I + 1).Collision(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 50 Then
            If Car(1).Collision(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 100 Then
            If Car(51).Collision(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        End If

        If Langgar(I) = False Then
            If Player = 1 Then
                If Hero(1).Collide(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or _
               Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                    Langgar(I) = True

                    ' The listed car indices set the flag without a horn.
                    If I <> 15 And I <> 35 And I <> 55 And I <> 95 And I <> 115 And _
                        I <> 135 Then
                        SFXKlakson(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                        SFXKlakson(1).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                        SFXKlakson(1).Play()
                    End If
                    Return Langgar(I)
                End If
            ElseIf Player = 2 Then
                For a = 1 To 2
                    If Hero(a).Collide(aA, aB, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Or _
                    Hero(a).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISIONTYPE_FACE, 0) = True Then
                        ' As with trains, a busted hero leaves the flag unset, but the horn and
                        ' early return still happen.
                        If BustedHero1 = False And BustedHero2 = False Then
                            Langgar(I) = True
                        End If


                        If I <> 15 And I <> 35 And I <> 55 And I <> 95 And I <> 115 And _
                            I <> 135 Then
                            SFXKlakson(a).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                            SFXKlakson(a).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                            SFXKlakson(a).Play()
                        End If
                        Return Langgar(I)
                    End If
                Next

            End If
        End If
        Return Langgar(I)

    End Function


End Module
