' Level-six collision tests for the two traffic fleets: Kereta_Coliding_Level6 handles the Kereta
' array and Car_Coliding_Level6 handles the Car array. Each takes a vehicle index and a probe
' segment from PosisiAwal to PosisiAkhir. It shifts that segment along the vehicle's heading and
' tests it against the next vehicle in the same ring, against nearby Beca on chosen lanes, and
' against the heroes. A hit is stored in a shared per-vehicle flag array (LanggarKereta or
' Langgar), and that flag is the return value. A hero hit can also play a positioned horn through
' SFXKlakson.
Imports DxVBLibA
Imports QualaLin

Partial Module modVehicle
    ''' <summary>
    ''' Returns LanggarKereta(I) after testing in a fixed order: the next Kereta, then nearby Beca,
    ''' then the heroes. The first hit sets the flag and returns at once. This function never clears
    ''' the flag, so once it is True every later call skips all tests and returns True.
    ''' </summary>
    Function Kereta_Coliding_Level6(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        'Beca I
        Dim Indeks As Object

        Dim D3DVETOR1 As D3DVECTOR
        Dim D3DVETOR2 As D3DVECTOR

        Dim SudutTarget As Single 'Sudut Target

        ' Folds the yaw into -180..180 with a single wrap, in degrees: 270 becomes -90 and -200
        ' becomes 160. Only values within ±540 end up in range.
        If Kereta(I).GetRotation().y > 180 Then
            SudutTarget = Kereta(I).GetRotation().y - 360
        ElseIf Kereta(I).GetRotation().y < -180 Then
            SudutTarget = Kereta(I).GetRotation().y + 360
        Else
            SudutTarget = Kereta(I).GetRotation().y
        End If

        ' Moves both ends of the probe 50 units forward along the heading, using sine on x and
        ' cosine on z. At heading 0 the segment shifts +50 on z, and at 90 it shifts +50 on x. The
        ' shifted segment keeps the start point's height.
        D3DVETOR1.x = PosisiAwal.x + (Math.SinT(SudutTarget) * 50)
        D3DVETOR1.y = PosisiAwal.y
        D3DVETOR1.z = PosisiAwal.z + (Math.CosT(SudutTarget) * 50)
        D3DVETOR2.x = PosisiAkhir.x + (Math.SinT(SudutTarget) * 50)
        D3DVETOR2.y = PosisiAwal.y
        D3DVETOR2.z = PosisiAkhir.z + (Math.CosT(SudutTarget) * 50)

        ' Kereta form two rings, 1..25 and 26..50. Each one tests the one after it, and the last
        ' of each ring wraps to its first, so 25 checks 1 and 50 checks 26.
        If I <> 25 And I <> 50 And LanggarKereta(I) = False Then
            If Kereta(I + 1).Collision(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf I = 25 And LanggarKereta(I) = False Then
            If Kereta(1).Collision(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf I = 50 And LanggarKereta(I) = False Then
            If Kereta(26).Collision(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        End If

        If LanggarKereta(I) = False Then

            ' Only Beca 2 to 10 on lanes 2 or 5 are tested, and only when they are within 500
            ' units on the x/z plane, so the mesh tests run only for nearby riders. A hit on
            ' either the shifted or the raw segment counts.
            For Indeks = 2 To 10

                If JalurBeca(Indeks) = 2 Or JalurBeca(Indeks) = 5 Then

                    If Math.GetDistance2D(Beca(Indeks).GetPosition().x, Beca(Indeks).GetPosition().z, Kereta(I).GetPosition().x, Kereta(I).GetPosition().z) < 500 Then

                        If Beca(Indeks).Collide(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Beca(Indeks).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then
                            LanggarKereta(I) = True
                            Return LanggarKereta(I)
                        End If
                    End If

                End If

            Next

        End If

        If LanggarKereta(I) = False Then

            ' With one player only Hero(1) is tested. The flag is set on any hit, but the horn
            ' stays silent for Kereta 5, 10, 15, 20, 30, 35, 40 and 45.
            If Player = 1 Then
                If Hero(1).Collide(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                    LanggarKereta(I) = True
                    If I <> 5 And I <> 10 And I <> 15 And I <> 20 And I <> 30 And I <> 35 And I <> 40 And I <> 45 Then
                        SFXKlakson(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                        ' Maps the SuaraBar slider to volume: value 100 gives 0, 50 gives -5000,
                        ' and 0 gives -10000.
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()

                    End If
                    Return LanggarKereta(I)
                End If

            ElseIf Player = 2 Then
                ' With two players the first hero hit ends the loop. The flag is set only while
                ' neither hero is busted, so if a hero is busted the horn still sounds from that
                ' hero's SFXKlakson slot but the call returns False.
                For Indeks = 1 To 2
                    If Hero(Indeks).Collide(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Hero(Indeks).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then
                        If BustedHero1 = False And BustedHero2 = False Then
                            LanggarKereta(I) = True
                        End If
                        If I <> 5 And I <> 10 And I <> 15 And I <> 20 And I <> 30 And I <> 35 And I <> 40 And I <> 45 Then
                            SFXKlakson(Indeks).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                            SFXKlakson(Indeks).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(Indeks).Play()

                        End If
                        Return LanggarKereta(I)
                    End If
                Next
            End If

        End If

        ' Reached with no new hit, so this returns whatever the flag already held.
        Return LanggarKereta(I)

    End Function

    ''' <summary>
    ''' Runs the same tests for Car, but with the Beca check first and an extra side probe. Here the
    ''' Beca and next-car tests run even when Langgar(I) is already True; only the hero test is
    ''' skipped then.
    ''' </summary>
    Function Car_Coliding_Level6(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR)
        'Coliding Von ke BECA
        Dim Indeks As Object

        Dim D3DVETOR1 As D3DVECTOR
        Dim D3DVETOR2 As D3DVECTOR
        Dim D3DVETOR3 As D3DVECTOR
        Dim D3DVETOR4 As D3DVECTOR
        Dim CD3DVETOR1 As D3DVECTOR
        Dim CD3DVETOR2 As D3DVECTOR

        Dim SudutTarget As Single, SudutkekananTarget As Single 'Sudut Target
        Dim Sudutkekiri As Single 'Sudut Target

        If Car(I).GetRotation().y > 180 Then
            SudutTarget = Car(I).GetRotation().y - 360
        ElseIf Car(I).GetRotation().y < -180 Then
            SudutTarget = Car(I).GetRotation().y + 360
        Else
            SudutTarget = Car(I).GetRotation().y
        End If

        ' Turns the heading 90 degrees and wraps it once: heading 120 gives 210, which becomes
        ' -150.
        SudutkekananTarget = (SudutTarget + 90)
        If SudutkekananTarget > 180 Then
            SudutkekananTarget = SudutkekananTarget - 360
        ElseIf SudutkekananTarget < -180 Then
            SudutkekananTarget = SudutkekananTarget + 360
        End If

        Sudutkekiri = (SudutTarget + 90)
        If Sudutkekiri > 180 Then
            Sudutkekiri = Sudutkekiri - 360
        ElseIf Sudutkekiri < -180 Then
            Sudutkekiri = Sudutkekiri + 360
        End If

        D3DVETOR1.x = PosisiAwal.x + (Math.SinT(SudutTarget) * 50)
        D3DVETOR1.y = PosisiAwal.y
        D3DVETOR1.z = PosisiAwal.z + (Math.CosT(SudutTarget) * 50)
        D3DVETOR2.x = PosisiAkhir.x + (Math.SinT(SudutTarget) * 50)
        D3DVETOR2.y = PosisiAwal.y
        D3DVETOR2.z = PosisiAkhir.z + (Math.CosT(SudutTarget) * 50)

        ' Side probe: the segment shifted 5 units along the turned heading, at the end point's
        ' height. At heading 0 that is +5 on x.
        D3DVETOR4.x = PosisiAwal.x + (Math.SinT(SudutkekananTarget) * 5)
        D3DVETOR4.y = PosisiAkhir.y
        D3DVETOR4.z = PosisiAwal.z + (Math.CosT(SudutkekananTarget) * 5)
        D3DVETOR3.x = PosisiAkhir.x + (Math.SinT(SudutkekananTarget) * 5)
        D3DVETOR3.y = PosisiAkhir.y
        D3DVETOR3.z = PosisiAkhir.z + (Math.CosT(SudutkekananTarget) * 5)

        CD3DVETOR2.x = PosisiAwal.x - (Math.SinT(Sudutkekiri) * 7)
        CD3DVETOR2.y = PosisiAkhir.y
        CD3DVETOR2.z = PosisiAwal.z - (Math.CosT(Sudutkekiri) * 7)
        CD3DVETOR1.x = PosisiAkhir.x - (Math.SinT(Sudutkekiri) * 7)
        CD3DVETOR1.y = PosisiAkhir.y
        CD3DVETOR1.z = PosisiAkhir.z - (Math.CosT(Sudutkekiri) * 7)

        ' Cars check Beca on lanes 3 and 4 instead of 2 and 5. A hit within 500 units on the raw,
        ' side-shifted or forward-shifted segment sets Langgar(I).
        For Indeks = 2 To 10

            If JalurBeca(Indeks) = 3 Or JalurBeca(Indeks) = 4 Then

                If Math.GetDistance2D(Beca(Indeks).GetPosition().x, Beca(Indeks).GetPosition().z, Car(I).GetPosition().x, Car(I).GetPosition().z) < 500 Then

                    If Beca(Indeks).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Beca(Indeks).Collide(D3DVETOR4, D3DVETOR3, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Beca(Indeks).Collide(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then
                        Langgar(I) = True
                        Return Langgar(I)
                    End If
                End If

            End If

        Next

        ' Cars form rings 1..50 and 51..100, so 50 checks Car 1 and 100 checks Car 51. Every other
        ' index checks Car I+1.
        If I <> 100 And I <> 50 Then
            If Car(I + 1).Collision(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                Langgar(I) = True

                Return Langgar(I)
            End If
        ElseIf I = 50 Then
            If Car(1).Collision(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                Langgar(I) = True

                Return Langgar(I)
            End If

        ElseIf I = 100 Then
            If Car(51).Collision(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                Langgar(I) = True
                Return Langgar(I)
            End If

        End If

        If Langgar(I) = False Then

            ' Hero handling matches the Kereta version, with horn exclusions for Car 15, 35, 55,
            ' 95, 115 and 135. With two players a busted hero still sounds the horn while the flag
            ' stays False.
            If Player = 1 Then
                If Hero(1).Collide(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then

                    Langgar(I) = True
                    If I <> 15 And I <> 35 And I <> 55 And I <> 95 And I <> 115 And I <> 135 Then
                        SFXKlakson(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return Langgar(I)
                End If

            ElseIf Player = 2 Then
                For Indeks = 1 To 2
                    If Hero(Indeks).Collide(D3DVETOR1, D3DVETOR2, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Or Hero(Indeks).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEST) Then
                        If BustedHero1 = False And BustedHero2 = False Then
                            Langgar(I) = True
                        End If
                        If I <> 15 And I <> 35 And I <> 55 And I <> 95 And I <> 115 And I <> 135 Then
                            SFXKlakson(Indeks).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                            SFXKlakson(Indeks).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(Indeks).Play()
                        End If
                        Return Langgar(I)
                    End If
                Next
            End If

        End If

        ' Reached with no new hit, so this returns the flag unchanged, which may already be True
        ' from an earlier call.
        Return Langgar(I)

    End Function

End Module
