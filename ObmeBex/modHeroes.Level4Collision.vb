' Runs the per-frame collision test for one hero (index 1 or 2) in level 4. The move from a start
' to an end position is swept as a centre segment plus three probe segments built from the heading
' in SudutY. These segments are tested against scenery, the other hero, and the Car, Bajaj, Kereta
' and Beca arrays. Any hit sets HeroLanggar for that hero, zeroes its Speed and returns at once,
' and hits on some vehicle indices also write a "Busted" message to Status. When nothing new is
' hit, the viewport cameras are moved behind the heroes. The city variant also tests the City1,
' Warning and StartLine meshes, while the other variant raises the probes by 10 and checks the
' Finish mesh first.
Imports DxVBLibA
Imports QualaLin
Imports ObmeBex.modGlobals

Partial Module modHeroes

    Function Hero_Collision_City_Level4(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim Vektor1 As D3DVECTOR
        Dim Vektor2 As D3DVECTOR
        Dim Vektor3 As D3DVECTOR
        Dim Vektor4 As D3DVECTOR
        Dim Vektor5 As D3DVECTOR
        Dim Vektor6 As D3DVECTOR
        Dim Sudut1 As Single
        Dim Sudut2 As Single
        Dim cl1 As Single
        Dim cl2 As Single
        Dim Nomor As Object

        ' Each heading is folded into -180..180 with a single step of 360, so 200 becomes -160. A
        ' value further out, such as 600, only becomes 240 and stays outside the range. Both
        ' heroes' angles are folded here, not only hero I's.
        If SudutY(1) > 180 Then
            SudutY(1) = SudutY(1) - 360
        ElseIf SudutY(1) < -180 Then
            SudutY(1) = SudutY(1) + 360
        Else
            SudutY(1) = SudutY(1)
        End If

        If SudutY(2) > 180 Then
            SudutY(2) = SudutY(2) - 360
        ElseIf SudutY(2) < -180 Then
            SudutY(2) = SudutY(2) + 360
        Else
            SudutY(2) = SudutY(2)
        End If

        ' Sudut2 and Sudut1 both hold the heading turned by 90 (170 gives 260, which folds to
        ' -100). They differ only in use below: one offset is added and the other subtracted,
        ' reaching opposite sides of the hero.
        Sudut2 = SudutY(I) + 90

        If Sudut2 > 180 Then
            Sudut2 = Sudut2 - 360
        ElseIf Sudut2 < -180 Then
            Sudut2 = Sudut2 + 360
        End If

        Sudut1 = SudutY(I) + 90

        If Sudut1 > 180 Then
            Sudut1 = Sudut1 - 360
        ElseIf Sudut1 < -180 Then
            Sudut1 = Sudut1 + 360
        End If

        ' Front probe: the whole move segment shifted by 35·SinT(heading) in x and
        ' 35·CosT(heading) in z, so an obstacle ahead is met before the centre segment reaches it.
        ' Heights are kept unchanged in this variant.
        Vektor2.x = PosisiAwal.x + (35 * Math.SinT(SudutY(I)))
        Vektor2.y = PosisiAwal.y
        Vektor2.z = PosisiAwal.z + (35 * Math.CosT(SudutY(I)))
        Vektor1.x = PosisiAkhir.x + (35 * Math.SinT(SudutY(I)))
        Vektor1.y = PosisiAkhir.y
        Vektor1.z = PosisiAkhir.z + (35 * Math.CosT(SudutY(I)))

        ' Side probes: the move segment shifted by 4 along the perpendicular angle here, and by -4
        ' on the other side below. Together with the centre line, this gives four parallel lines
        ' across the hero's width.
        Vektor4.x = PosisiAwal.x + (4 * Math.SinT(Sudut2))
        Vektor4.y = PosisiAwal.y
        Vektor4.z = PosisiAwal.z + (4 * Math.CosT(Sudut2))
        Vektor3.x = PosisiAkhir.x + (4 * Math.SinT(Sudut2))
        Vektor3.y = PosisiAkhir.y
        Vektor3.z = PosisiAkhir.z + (4 * Math.CosT(Sudut2))

        Vektor6.x = PosisiAwal.x - (4 * Math.SinT(Sudut1))
        Vektor6.y = PosisiAwal.y
        Vektor6.z = PosisiAwal.z - (4 * Math.CosT(Sudut1))
        Vektor5.x = PosisiAkhir.x - (4 * Math.SinT(Sudut1))
        Vektor5.y = PosisiAkhir.y
        Vektor5.z = PosisiAkhir.z - (4 * Math.CosT(Sudut1))

        If HeroLanggar(I) = False Then

            ' VB's Or does not short-circuit, so all twelve scenery tests run on every call, even
            ' after one has already hit. Each mesh is tested with the front, both side and centre
            ' segments, using bounding-box picking.
            If City1.Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or City1.Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or City1.Collision(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or City1.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Warning.Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Warning.Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Warning.Collision(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Warning.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or StartLine.Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or StartLine.Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or StartLine.Collision(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or StartLine.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                ' Stopping the hero and returning here also skips the camera update at the end of
                ' the function for this frame.
                HeroLanggar(I) = True : Speed(I) = 0 : Return HeroLanggar(I)
            End If

        End If

        'Kalo Nabrak
        If HeroLanggar(I) = False Then
            ' Hero-versus-hero testing is done only in two-player mode. Each hero is tested
            ' against the other with the front, one side and the centre segment, but not the
            ' Vektor6/Vektor5 side.
            If Player = 2 Then
                If I = 1 Then
                    If Hero(2).Collide(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Hero(2).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Or Hero(2).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Then
                        HeroLanggar(1) = True : Speed(1) = 0 : Return HeroLanggar(I)
                    End If
                ElseIf I = 2 Then
                    If Hero(1).Collide(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Or Hero(1).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Then
                        HeroLanggar(2) = True : Speed(2) = 0 : Return HeroLanggar(I)
                    End If
                End If
            End If
        End If


        If HeroLanggar(I) = False Then

            ' Car indices 1 to 50 are scanned in order, and the first hit ends the call, so at
            ' most one car gets its Langgar flag set per call. The side segment is tested twice,
            ' once by bounding box and once by geometry.
            For Nomor = 1 To 50
                If Car(Nomor).Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Or Car(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Car(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_GEOMETRY, cl1) Or Car(Nomor).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                    If Nomor = 15 Or Nomor = 20 Or Nomor = 25 Or Nomor = 30 Or Nomor = 30 = True Then
                        If I = 1 Then
                            Status = "Busted Player 1"
                        Else
                            Status = "Busted Player 2"
                        End If
                    End If
                    ' Langgar(Nomor) marks the car that was hit, alongside the hero's own flag.
                    HeroLanggar(I) = True : Langgar(Nomor) = True : Speed(I) = 0 : Return HeroLanggar(I)
                End If
            Next Nomor

        End If


        'Kalo Nabrak
        If HeroLanggar(I) = False Then

            ' Bajaj 1 to 20 are tested with the centre, front and one side segment. A hit marks
            ' LanggarBajaj for that index but never changes Status.
            For Nomor = 1 To 20
                If Bajaj(Nomor).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Or Bajaj(Nomor).Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Bajaj(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Then
                    HeroLanggar(I) = True : LanggarBajaj(Nomor) = True : Speed(I) = 0 : Return HeroLanggar(I)
                End If
            Next Nomor

        End If

        'Kalo Nabrak
        If HeroLanggar(I) = False Then

            ' Kereta 1 to 20 follow the car pattern: the side segment is tested by bounds and by
            ' geometry. Indices 5, 10, 15 and 20 set a "Busted" status before LanggarKereta is
            ' marked.
            For Nomor = 1 To 20
                If Kereta(Nomor).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl2) Or Kereta(Nomor).Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Kereta(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Kereta(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_GEOMETRY, cl1) Then
                    If Nomor = 5 Or Nomor = 10 Or Nomor = 15 Or Nomor = 20 = True Then
                        If I = 1 Then
                            Status = "Busted Player 1"
                        Else
                            Status = "Busted Player 2"
                        End If
                    End If
                    HeroLanggar(I) = True : LanggarKereta(Nomor) = True : Speed(I) = 0 : Return HeroLanggar(I)
                End If
            Next Nomor

        End If


        'Kalo Nabrak Beca
        If HeroLanggar(I) = False Then

            ' The loop starts at index 2, so Beca(1) is not tested here. The centre segment uses
            ' geometry picking, and a hit sets no per-object flag.
            For Nomor = 2 To 10
                If Beca(Nomor).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_GEOMETRY, cl2) Or Beca(Nomor).Collide(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Beca(Nomor).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND, cl1) Or Beca(Nomor).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_GEOMETRY, cl1) Then
                    HeroLanggar(I) = True : Speed(I) = 0 : Return HeroLanggar(I)
                End If
            Next Nomor

        End If

        ' Reached only when no new hit occurred in this call. Each camera is turned to its hero's
        ' heading and placed 40 units behind it (the SinT/CosT offsets are subtracted) and 25
        ' above it. The position used is the one stored in PosisiHero, not the PosisiAkhir passed
        ' in.
        If Player = 1 Then
            Viewport3.GetCamera.SetRotation(0, SudutY(1), 0)
            Viewport3.GetCamera.SetPosition(PosisiHero(1).x - (40 * Math.SinT(SudutY(1))), PosisiHero(1).y + 25, PosisiHero(1).z - (40 * Math.CosT(SudutY(1))))
        Else
            Viewport1.GetCamera.SetRotation(0, SudutY(2), 0)
            Viewport1.GetCamera.SetPosition(PosisiHero(2).x - (40 * Math.SinT(SudutY(2))), PosisiHero(2).y + 25, PosisiHero(2).z - (40 * Math.CosT(SudutY(2))))

            Viewport2.GetCamera.SetRotation(0, SudutY(1), 0)
            Viewport2.GetCamera.SetPosition(PosisiHero(1).x - (40 * Math.SinT(SudutY(1))), PosisiHero(1).y + 25, PosisiHero(1).z - (40 * Math.CosT(SudutY(1))))
        End If

        ' Only reached without a new hit, so this returns the flag as it stood on entry.
        Return HeroLanggar(I)
    End Function


    ''' <summary>
    ''' Same flow as the city variant, with three differences. The finish line is checked first,
    ''' only its Else branch runs the obstacle tests, camera update and Return, and the City1,
    ''' Warning and StartLine meshes are not tested.
    ''' </summary>
    Function Hero_Collision_Level4(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim Vektor1 As D3DVECTOR
        Dim Vektor2 As D3DVECTOR
        Dim Vektor3 As D3DVECTOR
        Dim Vektor4 As D3DVECTOR
        Dim Vektor5 As D3DVECTOR
        Dim Vektor6 As D3DVECTOR
        Dim Sudut1 As Single
        Dim Sudut2 As Single
        Dim Nomor As Object

        If SudutY(1) > 180 Then
            SudutY(1) = SudutY(1) - 360
        ElseIf SudutY(1) < -180 Then
            SudutY(1) = SudutY(1) + 360
        Else
            SudutY(1) = SudutY(1)
        End If

        If SudutY(2) > 180 Then
            SudutY(2) = SudutY(2) - 360
        ElseIf SudutY(2) < -180 Then
            SudutY(2) = SudutY(2) + 360
        Else
            SudutY(2) = SudutY(2)
        End If

        Sudut2 = SudutY(I) + 90

        If Sudut2 > 180 Then
            Sudut2 = Sudut2 - 360
        ElseIf Sudut2 < -180 Then
            Sudut2 = Sudut2 + 360
        End If

        Sudut1 = SudutY(I) + 90

        If Sudut1 > 180 Then
            Sudut1 = Sudut1 - 360
        ElseIf Sudut1 < -180 Then
            Sudut1 = Sudut1 + 360
        End If

        Vektor2.x = PosisiAwal.x + (35 * Math.SinT(SudutY(I)))
        ' All three probe segments here are raised by 10 in y, while the centre segment keeps its
        ' original height.
        Vektor2.y = PosisiAwal.y + 10
        Vektor2.z = PosisiAwal.z + (35 * Math.CosT(SudutY(I)))
        Vektor1.x = PosisiAkhir.x + (35 * Math.SinT(SudutY(I)))
        Vektor1.y = PosisiAkhir.y + 10
        Vektor1.z = PosisiAkhir.z + (35 * Math.CosT(SudutY(I)))

        Vektor4.x = PosisiAwal.x + (4 * Math.SinT(Sudut2))
        Vektor4.y = PosisiAwal.y + 10
        Vektor4.z = PosisiAwal.z + (4 * Math.CosT(Sudut2))
        Vektor3.x = PosisiAkhir.x + (4 * Math.SinT(Sudut2))
        Vektor3.y = PosisiAkhir.y + 10
        Vektor3.z = PosisiAkhir.z + (4 * Math.CosT(Sudut2))

        Vektor6.x = PosisiAwal.x - (4 * Math.SinT(Sudut1))
        Vektor6.y = PosisiAwal.y + 10
        Vektor6.z = PosisiAwal.z - (4 * Math.CosT(Sudut1))
        Vektor5.x = PosisiAkhir.x - (4 * Math.SinT(Sudut1))
        Vektor5.y = PosisiAkhir.y + 10
        Vektor5.z = PosisiAkhir.z - (4 * Math.CosT(Sudut1))

        ' The finish test uses only the centre segment. On a hit, the "Anim-5" animation loops and
        ' HeroLanggar(I) is cleared, but no obstacle test or camera move follows. Because this
        ' branch has no Return, the Object result is Nothing.
        If Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) = True Then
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
            ' The hero check sits inside the finish Else, and it tests all four segments against
            ' the other hero without the extra output arguments the city variant passes.
            If Player = 2 Then
                If HeroLanggar(I) = False Then
                    If I = 1 Then
                        If Hero(2).Collide(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Hero(2).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Hero(2).Collide(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Hero(2).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                            HeroLanggar(1) = True : Speed(1) = 0 : Return HeroLanggar(I)
                        End If
                    ElseIf I = 2 Then
                        If Hero(1).Collide(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Hero(1).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Hero(1).Collide(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                            HeroLanggar(2) = True : Speed(2) = 0 : Return HeroLanggar(I)
                        End If
                    End If
                End If
            End If


            If HeroLanggar(I) = False Then

                For Nomor = 1 To 50
                    ' Car, Bajaj, Kereta and Beca are each tested with all four segments, by
                    ' bounding box only. The busted indices and per-object flags match the city
                    ' variant.
                    If Car(Nomor).Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Car(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Car(Nomor).Collision(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Car(Nomor).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                        If Nomor = 15 Or Nomor = 20 Or Nomor = 25 Or Nomor = 30 Or Nomor = 30 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True : Langgar(Nomor) = True : Speed(I) = 0 : Return HeroLanggar(I)

                    End If
                Next Nomor

            End If


            'Kalo Nabrak
            If HeroLanggar(I) = False Then

                For Nomor = 1 To 20
                    If Bajaj(Nomor).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Bajaj(Nomor).Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Bajaj(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Bajaj(Nomor).Collision(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                        HeroLanggar(I) = True : LanggarBajaj(Nomor) = True : Speed(I) = 0 : Return HeroLanggar(I)
                    End If
                Next Nomor

            End If

            'Kalo Nabrak
            If HeroLanggar(I) = False Then

                For Nomor = 1 To 20
                    If Kereta(Nomor).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Kereta(Nomor).Collision(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Kereta(Nomor).Collision(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Kereta(Nomor).Collision(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                        If Nomor = 5 Or Nomor = 10 Or Nomor = 15 Or Nomor = 20 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True : LanggarKereta(Nomor) = True : Speed(I) = 0 : Return HeroLanggar(I)
                    End If
                Next Nomor

            End If


            'Kalo Nabrak Beca
            If HeroLanggar(I) = False Then

                ' As in the city variant, Beca(1) is skipped, but here the centre segment uses
                ' bounding-box picking.
                For Nomor = 2 To 10
                    If Beca(Nomor).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Beca(Nomor).Collide(Vektor2, Vektor1, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Beca(Nomor).Collide(Vektor4, Vektor3, CONST_TV_TESTTYPE.TV_PICK_BOUND) Or Beca(Nomor).Collide(Vektor6, Vektor5, CONST_TV_TESTTYPE.TV_PICK_BOUND) Then
                        HeroLanggar(I) = True : Speed(I) = 0 : Return HeroLanggar(I)
                    End If
                Next Nomor

            End If

            ' The camera placement is the same as in the city variant: 40 behind and 25 above the
            ' PosisiHero positions. It is skipped on the finish path and after any hit.
            If Player = 1 Then
                Viewport3.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport3.GetCamera.SetPosition(PosisiHero(1).x - (40 * Math.SinT(SudutY(1))), PosisiHero(1).y + 25, PosisiHero(1).z - (40 * Math.CosT(SudutY(1))))
            Else
                Viewport1.GetCamera.SetRotation(0, SudutY(2), 0)
                Viewport1.GetCamera.SetPosition(PosisiHero(2).x - (40 * Math.SinT(SudutY(2))), PosisiHero(2).y + 25, PosisiHero(2).z - (40 * Math.CosT(SudutY(2))))

                Viewport2.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport2.GetCamera.SetPosition(PosisiHero(1).x - (40 * Math.SinT(SudutY(1))), PosisiHero(1).y + 25, PosisiHero(1).z - (40 * Math.CosT(SudutY(1))))
            End If

            ' Returns False unless HeroLanggar(I) was already True on entry, since every new hit
            ' has returned earlier.
            Return HeroLanggar(I)
        End If
    End Function

End Module
