' Collision tests for the two player heroes, each moving from a start position to an end position
' on every call. Both functions first wrap the shared heading array SudutY into the ±180 range.
' They then build four parallel probe segments around the hero's path and test them against scene
' objects with bounding-box collision. A hit sets HeroLanggar(I) to True and zeroes Speed(I), and
' the flag stays set: only the finish-line branch of the level function clears it. The level
' function also checks the other hero, the traffic arrays and Beca, and moves the chase cameras
' when it finds no new hit.
Imports DxVBLibA
Imports QualaLin

Partial Module modHeroes

    Public Function Hero_Collision_City_Level1(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim PAkhir1 As D3DVECTOR
        Dim PAwal1 As D3DVECTOR
        Dim PAkhir2 As D3DVECTOR
        Dim PAwal2 As D3DVECTOR
        Dim Sudut1 As Single
        Dim Sudut2 As Single
        Dim Temp1 As D3DVECTOR
        Dim Temp2 As D3DVECTOR
        If SudutY(1) > 180.0! Then
            SudutY(1) = SudutY(1) - 360.0!
        ElseIf SudutY(1) < -180.0! Then
            SudutY(1) = SudutY(1) + 360.0!
        Else
            SudutY(1) = SudutY(1)
        End If
        If SudutY(2) > 180.0! Then
            SudutY(2) = SudutY(2) - 360.0!
        ElseIf SudutY(2) < -180.0! Then
            SudutY(2) = SudutY(2) + 360.0!
        Else
            SudutY(2) = SudutY(2)
        End If
        ' Sudut1 and Sudut2 hold the same perpendicular heading, and the two side probes differ
        ' only in sign and distance. For example, heading 100 gives 190, which wraps to -170.
        Sudut1 = SudutY(I) + 90
        If Sudut1 > 180 Then
            Sudut1 = Sudut1 - 360
        ElseIf Sudut1 < -180 Then
            Sudut1 = Sudut1 + 360
        End If
        Sudut2 = SudutY(I) + 90
        If Sudut2 > 180 Then
            Sudut2 = Sudut2 - 360
        ElseIf Sudut2 < -180 Then
            Sudut2 = Sudut2 + 360
        End If
        ' Front probe: the path shifted 20 units along the heading, with x taken from the sine and
        ' z from the cosine. If SinT and CosT take degrees, heading 0 moves it to z+20.
        PAwal1.x = PosisiAwal.x + (20 * Math.SinT(SudutY(I)))
        PAwal1.y = PosisiAwal.y
        PAwal1.z = PosisiAwal.z + (20 * Math.CosT(SudutY(I)))
        PAkhir1.x = PosisiAkhir.x + (20 * Math.SinT(SudutY(I)))
        PAkhir1.y = PosisiAkhir.y
        PAkhir1.z = PosisiAkhir.z + (20 * Math.CosT(SudutY(I)))
        ' Side probe shifted 7 units along the perpendicular heading; at heading 0 that is x+7.
        PAwal2.x = PosisiAwal.x + (7 * Math.SinT(Sudut1))
        PAwal2.y = PosisiAwal.y
        PAwal2.z = PosisiAwal.z + (7 * Math.CosT(Sudut1))
        PAkhir2.x = PosisiAkhir.x + (7 * Math.SinT(Sudut1))
        PAkhir2.y = PosisiAkhir.y
        PAkhir2.z = PosisiAkhir.z + (7 * Math.CosT(Sudut1))
        ' The subtraction puts this probe 9 units on the opposite side, so at heading 0 it is x-9.
        ' With the front probe, the other side probe and the unshifted path, these segments cover
        ' the hero's footprint.
        Temp1.x = PosisiAwal.x - (9 * Math.SinT(Sudut2))
        Temp1.y = PosisiAwal.y
        Temp1.z = PosisiAwal.z - (9 * Math.CosT(Sudut2))
        Temp2.x = PosisiAkhir.x - (9 * Math.SinT(Sudut2))
        Temp2.y = PosisiAkhir.y
        Temp2.z = PosisiAkhir.z - (9 * Math.CosT(Sudut2))
        If Not HeroLanggar(I) Then
            ' VB Or evaluates all twelve collision calls before it decides, so every test runs
            ' even when an early one already hits.
            If City1.Collision(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or City1.Collision(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or City1.Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or City1.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Warning.Collision(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Warning.Collision(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Warning.Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Warning.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or StartLine.Collision(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or StartLine.Collision(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or StartLine.Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or StartLine.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                ' Sets the flag and stops the hero. Later calls return True without testing until
                ' HeroLanggar(I) is reset somewhere else.
                HeroLanggar(I) = True
                Speed(I) = 0
                Return HeroLanggar(I)
            End If
        End If

        Return HeroLanggar(I)

    End Function

    ''' <summary>
    ''' Checks the finish first. Otherwise it stops at the first hit, in this order: other hero,
    ''' Car, Bajaj, Kereta, Beca. The finish branch has no Return, so the untyped result is Nothing
    ''' there rather than a Boolean.
    ''' </summary>
    Public Function Hero_Collision_Level1(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim PAkhir1 As D3DVECTOR
        Dim PAwal1 As D3DVECTOR
        Dim PAkhir2 As D3DVECTOR
        Dim PAwal2 As D3DVECTOR
        Dim Sudut1 As Single
        Dim Sudut2 As Single
        Dim j
        Dim Temp1 As D3DVECTOR
        Dim Temp2 As D3DVECTOR
        If SudutY(1) > 180.0! Then
            SudutY(1) = SudutY(1) - 360.0!
        ElseIf SudutY(1) < -180.0! Then
            SudutY(1) = SudutY(1) + 360.0!
        Else
            SudutY(1) = SudutY(1)
        End If
        If SudutY(2) > 180.0! Then
            SudutY(2) = SudutY(2) - 360.0!
        ElseIf SudutY(2) < -180.0! Then
            SudutY(2) = SudutY(2) + 360.0!
        Else
            SudutY(2) = SudutY(2)
        End If

        Sudut1 = SudutY(I) + 90
        If Sudut1 > 180 Then
            Sudut1 = Sudut1 - 360
        ElseIf Sudut1 < -180 Then
            Sudut1 = Sudut1 + 360
        End If
        Sudut2 = SudutY(I) + 90
        If Sudut2 > 180 Then
            Sudut2 = Sudut2 - 360
        ElseIf Sudut2 < -180 Then
            Sudut2 = Sudut2 + 360
        End If
        PAwal1.x = PosisiAwal.x + (20 * Math.SinT(SudutY(I)))
        PAwal1.y = PosisiAwal.y
        PAwal1.z = PosisiAwal.z + (20 * Math.CosT(SudutY(I)))
        PAkhir1.x = PosisiAkhir.x + (20 * Math.SinT(SudutY(I)))
        PAkhir1.y = PosisiAkhir.y
        PAkhir1.z = PosisiAkhir.z + (20 * Math.CosT(SudutY(I)))
        PAwal2.x = PosisiAwal.x + (7 * Math.SinT(Sudut1))
        PAwal2.y = PosisiAwal.y
        PAwal2.z = PosisiAwal.z + (7 * Math.CosT(Sudut1))
        PAkhir2.x = PosisiAkhir.x + (7 * Math.SinT(Sudut1))
        PAkhir2.y = PosisiAkhir.y
        PAkhir2.z = PosisiAkhir.z + (7 * Math.CosT(Sudut1))
        Temp1.x = PosisiAwal.x - (9 * Math.SinT(Sudut2))
        Temp1.y = PosisiAwal.y
        Temp1.z = PosisiAwal.z - (9 * Math.CosT(Sudut2))
        Temp2.x = PosisiAkhir.x - (9 * Math.SinT(Sudut2))
        Temp2.y = PosisiAkhir.y
        Temp2.z = PosisiAkhir.z - (9 * Math.CosT(Sudut2))


        ' Only the unshifted path is tested against Finish. This runs even when HeroLanggar(I) is
        ' already True, and it clears the flag so a finished hero is not left marked as crashed.
        If Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
            PosisiFinish(I) = 1
            If I = 1 Then
                Status = "Finishing Level Player 1"
            Else
                Status = "Finishing Level Player 2"
            End If
            Hero(I).SetAnimationByName("Anim-5")
            Hero(I).PlayAnimation(100.0!)
            Hero(I).SetAnimationLoop(1)
            HeroAnimasi(I) = "Winning"
            HeroLanggar(I) = False
        Else
            If Player = 2 Then
                If Not HeroLanggar(I) Then
                    If I = 1 Then
                        If Hero(2).Collide(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Hero(2).Collide(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Hero(2).Collide(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Hero(2).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                            HeroLanggar(1) = True
                            Speed(1) = 0
                            Return HeroLanggar(I)
                        End If
                    ElseIf I = 2 Then
                        If Hero(1).Collide(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Hero(1).Collide(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Hero(1).Collide(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                            HeroLanggar(2) = True
                            Speed(2) = 0
                            Return HeroLanggar(I)
                        End If
                    End If
                End If
            End If
            If Not HeroLanggar(I) Then
                ' Cars are scanned from 1 to 50 and the lowest hit index wins. Langgar(j) marks
                ' that car as hit as well.
                For j = 1 To 50
                    If Car(j).Collision(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Car(j).Collision(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Car(j).Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Car(j).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                        ' Only some car indices set a Busted status. The hero is stopped for any
                        ' car either way.
                        If j = 15 Or j = 20 Or j = 25 Or j = 30 Or j = 30 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True
                        Langgar(j) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If
            If Not HeroLanggar(I) Then
                For j = 1 To 20
                    ' Bajaj hits record LanggarBajaj(j) but never change Status.
                    If Bajaj(j).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Bajaj(j).Collision(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Bajaj(j).Collision(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Bajaj(j).Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                        HeroLanggar(I) = True
                        LanggarBajaj(j) = True
                        Speed(I) = 0

                        Return HeroLanggar(I)
                    End If
                Next
            End If
            If Not HeroLanggar(I) Then
                For j = 1 To 20
                    If Kereta(j).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Kereta(j).Collision(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Kereta(j).Collision(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Kereta(j).Collision(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                        ' For Kereta, indices 5, 10, 15 and 20 also set the Busted status.
                        If j = 5 Or j = 10 Or j = 15 Or j = 20 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True
                        LanggarKereta(j) = True
                        Speed(I) = 0

                        Return HeroLanggar(I)
                    End If
                Next

            End If
            If Not HeroLanggar(I) Then
                ' Beca is scanned from index 2, so Beca(1) is never tested here, and no per-object
                ' flag is recorded.
                For j = 2 To 10
                    If Beca(j).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Beca(j).Collide(PAwal1, PAkhir1, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Beca(j).Collide(PAwal2, PAkhir2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Or Beca(j).Collide(Temp1, Temp2, CONST_TV_TESTTYPE.TV_COLLISION_BOUNDINGBOX) Then
                        HeroLanggar(I) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If
            ' Reached only when this call found no new hit or the hero was already flagged. The
            ' chase camera sits 50 units behind the hero along its heading and 15 units up; at
            ' heading 0 that is (x, y+15, z-50).
            If Player = 1 Then
                Viewport3.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport3.GetCamera.SetPosition(PosisiHero(1).x - (50 * Math.SinT(SudutY(1))), PosisiHero(1).y + 15, PosisiHero(1).z - (50 * Math.CosT(SudutY(1))))
            Else
                Viewport1.GetCamera.SetRotation(0, SudutY(2), 0)
                Viewport1.GetCamera.SetPosition(PosisiHero(2).x - (50 * Math.SinT(SudutY(2))), PosisiHero(2).y + 15, PosisiHero(2).z - (50 * Math.CosT(SudutY(2))))
                Viewport2.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport2.GetCamera.SetPosition(PosisiHero(1).x - (50 * Math.SinT(SudutY(1))), PosisiHero(1).y + 15, PosisiHero(1).z - (50 * Math.CosT(SudutY(1))))
            End If
            ' False here unless the flag was already set before this call, because every new hit
            ' returns earlier.
            Return HeroLanggar(I)
        End If

    End Function

End Module
