' Level-2 collision checks for trains (Kereta) and cars (Car), each run for one vehicle index with
' a probe segment from PosisiAwal to PosisiAkhir. The segment is shifted along the vehicle's Y
' rotation and tested in a fixed order: first the next vehicle in its ring, then nearby becaks in
' certain lanes, then the hero or heroes. The first hit sets the vehicle's flag in LanggarKereta
' or Langgar and returns it at once. A hero hit can also play a positioned horn whose volume
' follows Form1.SuaraBar. Nothing here sets a flag back to False.
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia

Partial Module modVehicle

    ''' <summary>
    ''' Returns LanggarKereta(I). Once it is True, every test below is skipped and True comes back
    ''' unchanged, so a train stays flagged across calls.
    ''' </summary>
    Function Kereta_Coliding_Level2(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim k As Object
        Dim PosDepan1, PosDepan2 As D3DVECTOR
        Dim PutarY As Single
        PutarY = Kereta(I).GetRotation.y
        ' The angle is wrapped into -180..180 with a single step, so 270 becomes -90 and -200
        ' becomes 160; only inputs within -540..540 end up in range.
        If PutarY > 180 Then
            PutarY -= 360
        ElseIf PutarY < -180 Then
            PutarY += 360
        End If
        'Backkanan
        PosDepan1.x = PosisiAwal.x + (50 * Math.SinT(PutarY))
        ' The start point moves 50 units along the heading, with x shifted by the sine and z by
        ' the cosine of PutarY; the end point below gets the same shift, so the segment keeps its
        ' length and direction.
        PosDepan1.y = PosisiAwal.y
        PosDepan1.z = PosisiAwal.z + (50 * Math.CosT(PutarY))
        'Backkiri
        PosDepan2.x = PosisiAkhir.x + (50 * Math.SinT(PutarY))
        ' Both shifted points take the start's height, so the moved segment is level even when the
        ' original one slopes.
        PosDepan2.y = PosisiAwal.y
        PosDepan2.z = PosisiAkhir.z + (50 * Math.CosT(PutarY))
        'Tubrukan dengan KEreta lain, namun bukan kereta sendiri.
        If I <> 15 And I <> 30 And LanggarKereta(I) = False Then
            ' Trains form two rings, 1–15 and 16–30, and each tests only the next one with the
            ' shifted segment; 15 wraps to 1 and 30 to 16, so I = 7 tests Kereta(8).
            If Kereta(I + 1).Collision(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) = True Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf I = 15 And LanggarKereta(I) = False Then
            If Kereta(1).Collision(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) = True Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf I = 30 And LanggarKereta(I) = False Then
            If Kereta(16).Collision(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) = True Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        End If

        'Tubrukan dengan Beca
        If LanggarKereta(I) = False Then
            ' Only becaks 2 to 10 in lanes 2 or 5 are checked, and only when within 500 units on
            ' the x–z plane; for example, a lane-5 becak 300 units away is tested and one 600 away
            ' is not.
            For k = 2 To 10
                If JalurBeca(k) = 2 Or JalurBeca(k) = 5 Then
                    If Math.GetDistance2D(Beca(k).GetPosition.x, Beca(k).GetPosition.z, Kereta(I).GetPosition.x, Kereta(I).GetPosition.z) < 500 Then
                        ' A becak counts as hit if it touches either the shifted segment or the
                        ' original one.
                        If Beca(k).Collide(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Beca(k).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                            LanggarKereta(I) = True
                            Return LanggarKereta(I)
                        End If
                    End If
                End If
            Next k
        End If

        'Tubrukan dengan Hero jika Hero tak terinjak
        If LanggarKereta(I) = False Then
            '---------------------------------------------------------------< buat player 1
            If Player = 1 Then
                ' With one player, only Hero(1) is tested, against the same two segments used for
                ' becaks.
                If Hero(1).Collide(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                    LanggarKereta(I) = True
                    ' Trains 5, 10, 15, 20, 25 and 30 never sound the horn, though their flag is
                    ' still set.
                    If I <> 5 And I <> 10 And I <> 15 And I <> 20 And I <> 25 And I <> 30 Then
                        'play sound
                        SFXKlakson(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                        ' The slider maps linearly onto the volume: value 100 gives 0 and value 50
                        ' gives -5000, with -10000 at zero.
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return LanggarKereta(I)
                End If
            ElseIf Player = 2 Then
                'collision mesh (kereta muncul dibelakang) ------------------------< buat player 2
                For k = 1 To 2
                    If Hero(k).Collide(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Hero(k).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                        ' In two-player mode the flag is set only while neither hero is busted,
                        ' but the horn still plays and the function still returns, possibly False.
                        If BustedHero1 = False And BustedHero2 = False Then LanggarKereta(I) = True

                        If I <> 5 And I <> 10 And I <> 15 And I <> 20 And I <> 25 And I <> 30 Then
                            'play sound
                            SFXKlakson(k).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                            SFXKlakson(k).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(k).Play()
                        End If
                        ' The return happens on the first hero hit, so Hero(2) is not tested when
                        ' Hero(1) is hit.
                        Return LanggarKereta(I)
                    End If
                Next
            End If
        End If
        ' Reached when nothing hit or the flag was already set; returns the flag as it stands.
        Return LanggarKereta(I)
    End Function


    ''' <summary>
    ''' Same scheme for cars. Unlike trains, the becak and neighbour tests here do not check whether
    ''' Langgar(I) is already set, so they run on every call.
    ''' </summary>
    Function Car_Coliding_Level2(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR)
        Dim k As Object
        Dim PosDepan1, PosDepan2, PosSamping1, PosSamping2, PosSamping11, PosSamping22 As D3DVECTOR
        Dim PutarY, PutarY2, PutarY22 As Single
        PutarY = Car(I).GetRotation.y
        If PutarY > 180 Then
            PutarY -= 360
        ElseIf PutarY < -180 Then
            PutarY += 360
        End If
        ' Quarter-turn heading, wrapped like PutarY; for example, PutarY = 120 gives 210, which
        ' becomes -150. It is used to move the segment sideways.
        PutarY22 = PutarY + 90
        If PutarY22 > 180 Then
            PutarY22 -= 360
        ElseIf PutarY22 < -180 Then
            PutarY22 += 360
        End If
        PutarY2 = PutarY + 90
        If PutarY2 > 180 Then
            PutarY2 -= 360
        ElseIf PutarY2 < -180 Then
            PutarY2 += 360
        End If
        'Backkanan
        PosDepan1.x = PosisiAwal.x + (50 * Math.SinT(PutarY))
        PosDepan1.y = PosisiAwal.y
        PosDepan1.z = PosisiAwal.z + (50 * Math.CosT(PutarY))
        'Backkiri
        PosDepan2.x = PosisiAkhir.x + (50 * Math.SinT(PutarY))
        PosDepan2.y = PosisiAwal.y
        PosDepan2.z = PosisiAkhir.z + (50 * Math.CosT(PutarY))

        'Sampingkanan
        PosSamping11.x = PosisiAwal.x + (5 * Math.SinT(PutarY22))
        ' The segment is moved 5 units along the quarter-turn direction and placed at the end
        ' point's height.
        PosSamping11.y = PosisiAkhir.y
        PosSamping11.z = PosisiAwal.z + (5 * Math.CosT(PutarY22))
        'Sampingkiri
        PosSamping22.x = PosisiAkhir.x + (5 * Math.SinT(PutarY22))
        PosSamping22.y = PosisiAkhir.y
        PosSamping22.z = PosisiAkhir.z + (5 * Math.CosT(PutarY22))

        'Sampingkanan
        PosSamping1.x = PosisiAwal.x - (7 * Math.SinT(PutarY2))
        ' The segment is moved 7 units the opposite way along the same quarter-turn direction.
        PosSamping1.y = PosisiAkhir.y
        PosSamping1.z = PosisiAwal.z - (7 * Math.CosT(PutarY2))
        'Sampingkiri
        PosSamping2.x = PosisiAkhir.x - (7 * Math.SinT(PutarY2))
        PosSamping2.y = PosisiAkhir.y
        PosSamping2.z = PosisiAkhir.z - (7 * Math.CosT(PutarY2))
        'Tubrukan dengan Beca
        For k = 2 To 10
            ' Cars check only becaks in lanes 3 or 4 within 500 units on the x–z plane.
            If JalurBeca(k) = 3 Or JalurBeca(k) = 4 Then
                If Math.GetDistance2D(Beca(k).GetPosition.x, Beca(k).GetPosition.z, Car(I).GetPosition.x, Car(I).GetPosition.z) < 500 Then
                    ' The becak is tested against three segments: the original one, the 5-unit
                    ' side shift and the 50-unit forward shift.
                    If Beca(k).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Beca(k).Collide(PosSamping11, PosSamping22, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Beca(k).Collide(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then

                        Langgar(I) = True
                        Return Langgar(I)
                    End If
                End If
            End If
        Next k

        'Tubrukan dengan Mobil lain, bukan kendaraan sendiri.
        If I <> 100 And I <> 50 Then
            ' Cars form two rings, 1–50 and 51–100, and each tests the next car with the forward
            ' segment; 50 wraps to 1 and 100 to 51.
            If Car(I + 1).Collision(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then

                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 50 Then
            If Car(1).Collision(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 100 Then
            If Car(51).Collision(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        End If

        'Tubrukan dengan Hero
        If Langgar(I) = False Then
            '---------------------------------------------------------------< buat player 1
            If Player = 1 Then
                ' The hero test runs only while Langgar(I) is still False, and uses the forward
                ' and original segments.
                If Hero(1).Collide(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                    Langgar(I) = True
                    ' Cars 15, 35, 55, 75 and 95 hit the hero silently.
                    If I <> 15 And I <> 35 And I <> 55 And I <> 75 And I <> 95 Then
                        'play sound
                        SFXKlakson(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return Langgar(I)
                End If
                '----------------------------------------------------------------< buat player 2
            ElseIf Player = 2 Then
                'collision mesh (kereta muncul dibelakang) --------------------------
                For k = 1 To 2
                    If Hero(k).Collide(PosDepan1, PosDepan2, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Or Hero(k).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_BOUND) Then
                        ' As with trains, a busted hero leaves the flag unchanged, but the horn
                        ' plays and the function returns on the first hero hit.
                        If BustedHero1 = False And BustedHero2 = False Then Langgar(I) = True
                        If I <> 15 And I <> 35 And I <> 55 And I <> 75 And I <> 95 Then
                            'play sound
                            SFXKlakson(k).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                            SFXKlakson(k).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(k).Play()
                        End If
                        Return Langgar(I)
                    End If
                Next
            End If
        End If
        ' Returns the flag unchanged when no test hit.
        Return Langgar(I)
    End Function

End Module
