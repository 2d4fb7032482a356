' Detects collisions for one hero, indexed by I, as it moves from a start position to an end
' position in level 6. Both functions turn the heading SudutY(I) into four test segments and ask
' scene meshes whether any segment hits them. The segments are the direct start-to-end ray plus
' copies shifted 25 units ahead and 3 units to each side. The shared arrays HeroLanggar and Speed
' carry the result: a hit latches HeroLanggar(I) to True and zeroes Speed(I), and most later tests
' are skipped while the latch holds. The map-element check covers the city, warning and start-line
' meshes, while the main check covers the finish, the other hero, traffic and the cameras.
Imports DxVBLibA
Imports QualaLin

Partial Module modHeroes
#Region "Kolisi Dengan Elemen Map"
    ''' <summary>
    ''' Returns HeroLanggar(I) boxed as Object, since no As clause is given; True means the hero is
    ''' blocked by a static map mesh. Here the segments stay at the height of the input positions.
    ''' </summary>
    Public Function Hero_Collision_City_Level6(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim VarLine0front, VarLine0Left, VarLine0Right, VarLine1front, VarLine1Left, VarLine1Right As D3DVECTOR
        Dim VarSudutLeft, VarSudutRight As Single

        ' Wraps the stored heading once into the ±180 range and writes it back, so other code
        ' reading SudutY(I) sees the wrapped value. One step is enough only for headings within
        ' 540 degrees of zero. Example: 200 becomes -160.
        If SudutY(I) > 180 Then
            SudutY(I) = (SudutY(I) - 360)
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = (SudutY(I) + 360)
        Else
            SudutY(I) = SudutY(I)
        End If

        ' Perpendicular angle for the side offsets. Continuing the example, -160 + 90 gives -70,
        ' which needs no wrap; a heading of 120 gives 210, which wraps to -150.
        VarSudutLeft = SudutY(I) + 90
        If VarSudutLeft > 180 Then
            VarSudutLeft = VarSudutLeft - 360
        ElseIf VarSudutLeft < -180 Then
            VarSudutLeft = VarSudutLeft + 360
        End If

        ' Same angle as the left side; the right segment reaches the opposite side by subtracting
        ' its offset below, not by using a different angle.
        VarSudutRight = SudutY(I) + 90
        If VarSudutRight > 180 Then
            VarSudutRight = VarSudutRight - 360
        ElseIf VarSudutRight < -180 Then
            VarSudutRight = VarSudutRight + 360
        End If

        ' Front segment: the whole motion shifted 25 units along the heading, so an obstacle is
        ' found before the hero's centre reaches it. Start and end get the identical offset, so
        ' the segment keeps the movement's length and direction.
        VarLine0front.x = PosisiAwal.x + (25 * Math.SinT(SudutY(I)))
        VarLine0front.y = PosisiAwal.y
        VarLine0front.z = PosisiAwal.z + (25 * Math.CosT(SudutY(I)))

        VarLine1front.x = PosisiAkhir.x + (25 * Math.SinT(SudutY(I)))
        VarLine1front.y = PosisiAkhir.y
        VarLine1front.z = PosisiAkhir.z + (25 * Math.CosT(SudutY(I)))

        ' Left segment: shifted 3 units along the perpendicular angle, which gives the hero some
        ' width.
        VarLine0Left.x = PosisiAwal.x + (3 * Math.SinT(VarSudutLeft))
        VarLine0Left.y = PosisiAwal.y
        VarLine0Left.z = PosisiAwal.z + (3 * Math.CosT(VarSudutLeft))

        VarLine1Left.x = PosisiAkhir.x + (3 * Math.SinT(VarSudutLeft))
        VarLine1Left.y = PosisiAkhir.y
        VarLine1Left.z = PosisiAkhir.z + (3 * Math.CosT(VarSudutLeft))

        ' Right segment: the same 3-unit perpendicular offset is subtracted, mirroring the left
        ' segment about the centre line.
        VarLine0Right.x = PosisiAwal.x - (3 * Math.SinT(VarSudutRight))
        VarLine0Right.y = PosisiAwal.y
        VarLine0Right.z = PosisiAwal.z - (3 * Math.CosT(VarSudutRight))

        VarLine1Right.x = PosisiAkhir.x - (3 * Math.SinT(VarSudutRight))
        VarLine1Right.y = PosisiAkhir.y
        VarLine1Right.z = PosisiAkhir.z - (3 * Math.CosT(VarSudutRight))

        'Penghalang
        If HeroLanggar(I) = False Then
            ' VB's Or evaluates every operand, so all twelve mesh tests run on each call even
            ' after an earlier hit. A hit by any segment on any of the three meshes blocks the
            ' hero.
            If City3.Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                City3.Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                City3.Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                City3.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                Warning.Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                Warning.Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                Warning.Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                Warning.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                StartLine.Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                StartLine.Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                StartLine.Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                StartLine.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                ' Latching here means the whole test block is skipped on later calls until other
                ' code clears HeroLanggar(I); zeroing Speed stops the hero's advance.
                HeroLanggar(I) = True
                Speed(I) = 0
                Return HeroLanggar(I)
            End If
        End If
        Return HeroLanggar(I)
    End Function


    ''' <summary>
    ''' Also returns the latch as Object. Unlike the map check, the finish test runs regardless of
    ''' the latch, and the camera update at the end runs whenever no earlier Return fires.
    ''' </summary>
    Public Function Hero_Collision_Level6(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim VarLine0front, VarLine0Left, VarLine0Right, VarLine1front, VarLine1Left, VarLine1Right As D3DVECTOR
        Dim VarSudutLeft, VarSudutRight As Single
        Dim Idx As Object
        If SudutY(I) > 180 Then
            SudutY(I) = (SudutY(I) - 360)
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = (SudutY(I) + 360)
        Else
            SudutY(I) = SudutY(I)
        End If

        VarSudutLeft = SudutY(I) + 90
        If VarSudutLeft > 180 Then
            VarSudutLeft = VarSudutLeft - 360
        ElseIf VarSudutLeft < -180 Then
            VarSudutLeft = VarSudutLeft + 360
        End If

        VarSudutRight = SudutY(I) + 90
        If VarSudutRight > 180 Then
            VarSudutRight = VarSudutRight - 360
        ElseIf VarSudutRight < -180 Then
            VarSudutRight = VarSudutRight + 360
        End If

        VarLine0front.x = PosisiAwal.x + (25 * Math.SinT(SudutY(I)))
        ' The three offset segments are lifted 10 units above the input positions, while the
        ' direct start-to-end segment stays at the original height, so objects are probed at two
        ' heights.
        VarLine0front.y = PosisiAwal.y + (10)
        VarLine0front.z = PosisiAwal.z + (25 * Math.CosT(SudutY(I)))

        VarLine1front.x = PosisiAkhir.x + (25 * Math.SinT(SudutY(I)))
        VarLine1front.y = PosisiAkhir.y + (10)
        VarLine1front.z = PosisiAkhir.z + (25 * Math.CosT(SudutY(I)))

        VarLine0Left.x = PosisiAwal.x + (3 * Math.SinT(VarSudutLeft))
        VarLine0Left.y = PosisiAwal.y + (10)
        VarLine0Left.z = PosisiAwal.z + (3 * Math.CosT(VarSudutLeft))

        VarLine1Left.x = PosisiAkhir.x + (3 * Math.SinT(VarSudutLeft))
        VarLine1Left.y = PosisiAkhir.y + (10)
        VarLine1Left.z = PosisiAkhir.z + (3 * Math.CosT(VarSudutLeft))

        VarLine0Right.x = PosisiAwal.x - (3 * Math.SinT(VarSudutRight))
        VarLine0Right.y = PosisiAwal.y + (10)
        VarLine0Right.z = PosisiAwal.z - (3 * Math.CosT(VarSudutRight))

        VarLine1Right.x = PosisiAkhir.x - (3 * Math.SinT(VarSudutRight))
        VarLine1Right.y = PosisiAkhir.y + (10)
        VarLine1Right.z = PosisiAkhir.z - (3 * Math.CosT(VarSudutRight))

        'Finish
        If Finish.Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            Finish.Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            Finish.Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            ' A segment crossing the finish mesh marks the hero finished, sets the status text,
            ' switches to the looping animation named Anim-5 and clears the latch so the hero is
            ' no longer blocked. This branch has no Return, so execution reaches End Function and
            ' the caller receives Nothing; no collision or camera work runs on this call.
            PosisiFinish(I) = 1
            If I = 1 Then
                Status = "Finishing Level Player 1"
            Else
                Status = "Finishing Level Player 2"
            End If
            Hero(I).SetAnimationByName("Anim-5")
            Hero(I).PlayAnimation(100)
            Hero(I).SetAnimationLoop(True)
            HeroAnimasi(I) = "Winning"
            HeroLanggar(I) = False
        Else
            If Player = 2 Then
                If HeroLanggar(I) = False Then
                    If I = 1 Then
                        If Hero(2).Collide(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                            Hero(2).Collide(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                            Hero(2).Collide(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                            Hero(2).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                            HeroLanggar(1) = True
                            Speed(1) = 0
                            Return HeroLanggar(I)
                        End If

                    ElseIf I = 2 Then
                        If Hero(1).Collide(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                            Hero(1).Collide(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                            Hero(1).Collide(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                            Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                            HeroLanggar(2) = True
                            Speed(2) = 0
                            Return HeroLanggar(I)
                        End If
                    End If
                End If
            End If


            'Kolisi Dengan Mobil
            If HeroLanggar(I) = False Then
                ' Scans car slots 1 to 100 and stops at the first hit. The hit car is flagged in
                ' Langgar(Idx) as well as latching the hero, so other code can react to that car.
                For Idx = 1 To 100 Step 1
                    If Car(Idx).Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Car(Idx).Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Car(Idx).Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Car(Idx).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        ' Listed car slots also set a busted status for the player; other slots
                        ' block the hero without changing Status.
                        If Idx = 15 Or Idx = 35 Or Idx = 55 Or Idx = 95 Or Idx = 115 Or Idx = 135 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True
                        Langgar(Idx) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            'Kolisi Dengan Mobil
            If HeroLanggar(I) = False Then
                ' Same pattern for Bajaj slots 1 to 50, which flags LanggarBajaj; the direct
                ' segment is listed first, but with Or all four tests still run.
                For Idx = 1 To 50 Step 1
                    If Bajaj(Idx).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Bajaj(Idx).Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Bajaj(Idx).Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Bajaj(Idx).Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        HeroLanggar(I) = True
                        LanggarBajaj(Idx) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            If HeroLanggar(I) = False Then
                ' Kereta slots 1 to 50: a hit flags LanggarKereta(Idx), and slots 5, 10, 15, 20,
                ' 30, 35, 40 and 45 also set the busted status.
                For Idx = 1 To 50 Step 1
                    If Kereta(Idx).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Kereta(Idx).Collision(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Kereta(Idx).Collision(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Kereta(Idx).Collision(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        If Idx = 5 Or Idx = 10 Or Idx = 15 Or Idx = 20 Or Idx = 30 Or Idx = 35 Or Idx = 40 Or Idx = 45 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True
                        LanggarKereta(Idx) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            'Beca
            If HeroLanggar(I) = False Then
                ' Beca slots start at 2. A hit here latches and stops the hero but sets no
                ' per-object flag or status.
                For Idx = 2 To 10 Step 1
                    If Beca(Idx).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Beca(Idx).Collide(VarLine0front, VarLine1front, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Beca(Idx).Collide(VarLine0Left, VarLine1Left, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
                        Beca(Idx).Collide(VarLine0Right, VarLine1Right, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
                        HeroLanggar(I) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            'Kamera Ikutin Hero
            If Player = 1 Then
                ' Places each camera 50 units behind its hero along the heading and 30 units up,
                ' facing the same yaw. The cameras use SudutY(1) and SudutY(2) rather than I, so
                ' each call refreshes every active camera. This still runs when the latch was
                ' already set on entry.
                Viewport3.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport3.GetCamera.SetPosition(PosisiHero(1).x - ((50) * Math.SinT(SudutY(1))), PosisiHero(1).y + 30, PosisiHero(1).z - ((50) * Math.CosT(SudutY(1))))
            Else
                ' Two-player mode: Viewport1 follows hero 2 and Viewport2 follows hero 1.
                Viewport1.GetCamera.SetRotation(0, SudutY(2), 0)
                Viewport1.GetCamera.SetPosition(PosisiHero(2).x - ((50) * Math.SinT(SudutY(2))), PosisiHero(2).y + 30, PosisiHero(2).z - ((50) * Math.CosT(SudutY(2))))

                Viewport2.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport2.GetCamera.SetPosition(PosisiHero(1).x - ((50) * Math.SinT(SudutY(1))), PosisiHero(1).y + 30, PosisiHero(1).z - ((50) * Math.CosT(SudutY(1))))
            End If

            ' Returns False unless the latch was already True on entry, since every new hit
            ' returns earlier.
            Return HeroLanggar(I)

        End If
    End Function
#End Region
End Module
