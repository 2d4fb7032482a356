Imports DxVBLibA

Partial Module modHeroes
    Public Function Hero_Collision_City_Level2(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim PosisiCariDepan As D3DVECTOR
        Dim PosisiCariBelakang As D3DVECTOR
        Dim PosisiCariTengah As D3DVECTOR
        Dim PosisiCariTengahDepan As D3DVECTOR
        Dim PosisiCariTengah2 As D3DVECTOR
        Dim PosisiCariTengahDepan2 As D3DVECTOR
        Dim SudutDepanTengah1 As Single, SudutTengah1 As Single


        ' Both racers' headings are folded here, not just racer I's, and the result is written
        ' back to the shared SudutY array. Any code reading SudutY after this call sees the folded
        ' value. For example, 200 becomes -160 and -190 becomes 170.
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


        ' Heading plus 90 degrees points sideways. For example, 170 becomes 260, which folds to
        ' -100.
        SudutDepanTengah1 = SudutY(I) + 90
        If SudutDepanTengah1 > 180 Then
            SudutDepanTengah1 = SudutDepanTengah1 - 360
        ElseIf SudutDepanTengah1 < -180 Then
            SudutDepanTengah1 = SudutDepanTengah1 + 360
        End If
        ' This is computed the same way as SudutDepanTengah1, so both hold the same angle. The two
        ' side probes land on opposite sides only because one adds its offset and the other
        ' subtracts it.
        SudutTengah1 = SudutY(I) + 90
        If SudutTengah1 > 180 Then
            SudutTengah1 = SudutTengah1 - 360
        ElseIf SudutTengah1 < -180 Then
            SudutTengah1 = SudutTengah1 + 360
        End If


        ' Each probe is a segment from a point near PosisiAwal to the matching point near
        ' PosisiAkhir. This one is pushed 25 units along the heading. At heading 0 it moves z by
        ' +25 and x by 0.
        PosisiCariDepan.x = PosisiAwal.x + 25 * Math.SinT(SudutY(I)) 'depan
        ' Every probe keeps the Y of the movement segment, so all tests run at the racer's own
        ' height.
        PosisiCariDepan.y = PosisiAwal.y
        PosisiCariDepan.z = PosisiAwal.z + 25 * Math.CosT(SudutY(I))

        ' The far end is shifted by the same 25 units, so the probe is the movement segment slid
        ' forward and parallel to it. With PosisiAwal at z=0 and PosisiAkhir at z=5 at heading 0,
        ' the probe runs from z=25 to z=30.
        PosisiCariBelakang.x = PosisiAkhir.x + 25 * Math.SinT(SudutY(I)) 'belakang
        PosisiCariBelakang.y = PosisiAkhir.y
        PosisiCariBelakang.z = PosisiAkhir.z + 25 * Math.CosT(SudutY(I))

        ' Side probe, 10 units to the heading+90 side. At heading 0 it sits at x+10.
        PosisiCariTengahDepan.x = PosisiAwal.x + 10 * Math.SinT(SudutDepanTengah1)
        PosisiCariTengahDepan.y = PosisiAwal.y
        PosisiCariTengahDepan.z = PosisiAwal.z + 10 * Math.CosT(SudutDepanTengah1)

        ' Both ends of this probe get the same 10-unit side shift as PosisiCariTengahDepan, so it
        ' also stays parallel to the movement.
        PosisiCariTengah.x = PosisiAkhir.x + 10 * Math.SinT(SudutDepanTengah1)
        PosisiCariTengah.y = PosisiAkhir.y
        PosisiCariTengah.z = PosisiAkhir.z + 10 * Math.CosT(SudutDepanTengah1)

        ' Opposite-side probe, 2 units the other way. At heading 0 it sits at x-2.
        PosisiCariTengahDepan2.x = PosisiAwal.x - 2 * Math.SinT(SudutTengah1)
        PosisiCariTengahDepan2.y = PosisiAwal.y
        PosisiCariTengahDepan2.z = PosisiAwal.z - 2 * Math.CosT(SudutTengah1)


        ' This side is shifted 2 units, while the other side is shifted 10, so the side probes are
        ' uneven. At heading 0 they sit at x+10 and x-2, which puts them 12 units apart.
        PosisiCariTengah2.x = PosisiAkhir.x - 2 * Math.SinT(SudutTengah1)
        PosisiCariTengah2.y = PosisiAkhir.y
        PosisiCariTengah2.z = PosisiAkhir.z - 2 * Math.CosT(SudutTengah1)

        ' A racer already stopped is not tested again, so Speed is not re-zeroed every frame.
        If Not HeroLanggar(I) Then

            ' All twelve tests run before any result is checked. Each result goes into its own
            ' variable, and the final If joins them with Or, which does not short-circuit.
            Dim City_Depan As Boolean = City2.Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
            Dim City_TengahDepan As Boolean = City2.Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim City_Belakang As Boolean = City2.Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            ' This tests the unshifted movement segment itself, so a mesh lying directly on the
            ' racer's path is caught even when every offset probe misses.
            Dim City_Bawah As Boolean = City2.Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim Warning_Depan As Boolean = Warning.Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
            Dim Warning_TengahDepan As Boolean = Warning.Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim Warning_Belakang As Boolean = Warning.Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim Warning_Bawah As Boolean = Warning.Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim Start_Depan As Boolean = StartLine.Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
            Dim Start_TengahDepan As Boolean = StartLine.Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim Start_Belakang As Boolean = StartLine.Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            Dim Start_Bawah As Boolean = StartLine.Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

            ' City, barrier and start-line meshes all count as solid. A hit on any of the four
            ' segments of any mesh stops the racer.
            If City_Depan Or City_TengahDepan Or City_Belakang Or City_Bawah Or _
             Warning_Depan Or Warning_TengahDepan Or Warning_Belakang Or Warning_Bawah Or _
             Start_Depan Or Start_TengahDepan Or Start_Belakang Or Start_Bawah Then
                HeroLanggar(I) = True
                Speed(I) = 0
                Return HeroLanggar(I)
            End If

        End If

        ' Reached when the racer was already stopped on entry or nothing was hit. In the second
        ' case the latch is still False.
        Return HeroLanggar(I)

    End Function

    ''' <summary>
    ''' Checks the finish line, the other racer, traffic cars, Bajaj, Kereta and Beca for racer I,
    ''' then moves the follow cameras. The first hit found stops the racer and returns at once, so
    ''' the later checks and the camera update are skipped for that call.
    ''' </summary>
    Public Function Hero_Collision_Level2(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        ' Nomor is declared As Object, so the For loops below hold it as an object. Each
        ' Car(Nomor) or Bajaj(Nomor) index, and each comparison such as Nomor = 15, converts it at
        ' run time.
        Dim PosisiCariDepan As D3DVECTOR
        Dim PosisiCariBelakang As D3DVECTOR
        Dim PosisiCariTengah As D3DVECTOR
        Dim PosisiCariTengahDepan As D3DVECTOR
        Dim PosisiCariTengah2 As D3DVECTOR
        Dim PosisiCariTengahDepan2 As D3DVECTOR
        Dim SudutDepanTengah1 As Single, SudutTengah1 As Single
        Dim Nomor As Object

        ' This repeats the single-step fold from Hero_Collision_City_Level2. A heading more than
        ' one full turn out of range moves one turn per call. For example, 600 becomes 240 after
        ' the first call and -120 after the second.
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

        ' The probe angles and offsets below match Hero_Collision_City_Level2 exactly, so scenery
        ' and traffic are tested with the same segments. A change to one set of offsets should be
        ' made in both functions.
        SudutDepanTengah1 = SudutY(I) + 90
        If SudutDepanTengah1 > 180 Then
            SudutDepanTengah1 = SudutDepanTengah1 - 360
        ElseIf SudutDepanTengah1 < -180 Then
            SudutDepanTengah1 = SudutDepanTengah1 + 360
        End If
        SudutTengah1 = SudutY(I) + 90
        If SudutTengah1 > 180 Then
            SudutTengah1 = SudutTengah1 - 360
        ElseIf SudutTengah1 < -180 Then
            SudutTengah1 = SudutTengah1 + 360
        End If


        PosisiCariDepan.x = PosisiAwal.x + 25 * Math.SinT(SudutY(I)) 'depan
        PosisiCariDepan.y = PosisiAwal.y
        PosisiCariDepan.z = PosisiAwal.z + 25 * Math.CosT(SudutY(I))

        PosisiCariBelakang.x = PosisiAkhir.x + 25 * Math.SinT(SudutY(I)) 'belakang
        PosisiCariBelakang.y = PosisiAkhir.y
        PosisiCariBelakang.z = PosisiAkhir.z + 25 * Math.CosT(SudutY(I))

        PosisiCariTengahDepan.x = PosisiAwal.x + 10 * Math.SinT(SudutDepanTengah1)
        PosisiCariTengahDepan.y = PosisiAwal.y
        PosisiCariTengahDepan.z = PosisiAwal.z + 10 * Math.CosT(SudutDepanTengah1)

        PosisiCariTengah.x = PosisiAkhir.x + 10 * Math.SinT(SudutDepanTengah1)
        PosisiCariTengah.y = PosisiAkhir.y
        PosisiCariTengah.z = PosisiAkhir.z + 10 * Math.CosT(SudutDepanTengah1)

        PosisiCariTengahDepan2.x = PosisiAwal.x - 2 * Math.SinT(SudutTengah1)
        PosisiCariTengahDepan2.y = PosisiAwal.y
        PosisiCariTengahDepan2.z = PosisiAwal.z - 2 * Math.CosT(SudutTengah1)


        PosisiCariTengah2.x = PosisiAkhir.x - 2 * Math.SinT(SudutTengah1)
        PosisiCariTengah2.y = PosisiAkhir.y
        PosisiCariTengah2.z = PosisiAkhir.z - 2 * Math.CosT(SudutTengah1)


        ' The finish line is tested before the HeroLanggar guard, so a stopped racer touching it
        ' still finishes.
        Dim Finish_Depan As Boolean = Finish.Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        Dim Finish_TengahDepan As Boolean = Finish.Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        Dim Finish_Belakang As Boolean = Finish.Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        Dim Finish_Bawah As Boolean = Finish.Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        ' A finish hit skips the whole Else part. On that call no racer, traffic or Beca test
        ' runs, and neither camera is moved.
        If Finish_Depan Or Finish_TengahDepan Or Finish_Belakang Or Finish_Bawah Then
            PosisiFinish(I) = 1
            If I = 1 Then
                Status = "Finishing Level Player 1"
            Else
                Status = "Finishing Level Player 2"
            End If
            ' The actor's animation is chosen by name, started and set to loop. HeroAnimasi keeps
            ' a text label of that state alongside it.
            Hero(I).SetAnimationByName("Anim-5")
            Hero(I).PlayAnimation(100)
            Hero(I).SetAnimationLoop(True)
            HeroAnimasi(I) = "Winning"
            ' Finishing clears the crash latch.
            HeroLanggar(I) = False
        Else
            ' Racer-against-racer tests run only when Player is 2. Each racer tests its four
            ' probes against the other racer's actor. TVActor2 uses Collide where the meshes use
            ' Collision.
            If Player = 2 Then
                If Not HeroLanggar(I) Then
                    If I = 1 Then
                        Dim Hero_Depan As Boolean = Hero(2).Collide(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                        Dim Hero_TengahDepan As Boolean = Hero(2).Collide(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                        Dim Hero_Belakang As Boolean = Hero(2).Collide(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                        Dim Hero_Bawah As Boolean = Hero(2).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                        If Hero_Depan Or Hero_TengahDepan Or Hero_Belakang Or Hero_Bawah Then
                            ' Only the racer doing the test is stopped. The racer that was hit
                            ' keeps its speed and its latch.
                            HeroLanggar(1) = True
                            Speed(1) = 0
                            Return HeroLanggar(I)
                        End If
                    ElseIf I = 2 Then
                        Dim Hero_Depan As Boolean = Hero(1).Collide(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                        Dim Hero_TengahDepan As Boolean = Hero(1).Collide(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                        Dim Hero_Belakang As Boolean = Hero(1).Collide(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                        Dim Hero_Bawah As Boolean = Hero(1).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                        If Hero_Depan Or Hero_TengahDepan Or Hero_Belakang Or Hero_Bawah Then
                            HeroLanggar(2) = True
                            Speed(2) = 0
                            Return HeroLanggar(I)
                        End If
                    End If
                End If
            End If

            ' Any hit returns at once, so these repeated latch checks only matter when the latch
            ' was already True on entry. In that case every test loop is skipped, and control goes
            ' straight to the camera update.
            If Not HeroLanggar(I) Then
                ' Only Car(1) to Car(100) are tested. Each of those slots must hold a mesh: the
                ' array is declared without New, so an unassigned slot is Nothing and its
                ' Collision call throws NullReferenceException.
                For Nomor = 1 To 100
                    Dim Car_Depan As Boolean = Car(Nomor).Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Car_TengahDepan As Boolean = Car(Nomor).Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Car_Belakang As Boolean = Car(Nomor).Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                    Dim Car_Bawah As Boolean = Car(Nomor).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                    If Car_Depan Or Car_TengahDepan Or Car_Belakang Or Car_Bawah Then
                        ' Only these indices set the busted status. Any other car still stops the
                        ' racer and is marked in Langgar.
                        If Nomor = 15 Or Nomor = 35 Or Nomor = 55 Or Nomor = 95 Or Nomor = 115 Or Nomor = 135 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True
                        ' Flags the hit car as well as the racer.
                        Langgar(Nomor) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            If Not HeroLanggar(I) Then
                ' Bajaj(1) to Bajaj(30) are tested. The local names do not match their probes
                ' (Bajaji_Depan holds the raw segment), but all four are joined with Or, so only
                ' the set matters. A Bajaj hit marks LanggarBajaj and never changes Status.
                For Nomor = 1 To 30
                    Dim Bajaji_Depan As Boolean = Bajaj(Nomor).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Bajaji_Belakang As Boolean = Bajaj(Nomor).Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Bajaji_TengahDepan As Boolean = Bajaj(Nomor).Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Bajaji_Bawah As Boolean = Bajaj(Nomor).Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                    If Bajaji_Depan Or Bajaji_TengahDepan Or Bajaji_Belakang Or Bajaji_Bawah Then
                        HeroLanggar(I) = True
                        LanggarBajaj(Nomor) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            If Not HeroLanggar(I) Then
                ' Kereta(1) to Kereta(30) are tested, with the same name swap as the Bajaj loop.
                ' LanggarKereta marks the one that was hit.
                For Nomor = 1 To 30
                    Dim Kereta_Depan As Boolean = Kereta(Nomor).Collision(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Kereta_Belakang As Boolean = Kereta(Nomor).Collision(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Kereta_TengahDepan As Boolean = Kereta(Nomor).Collision(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Kereta_Bawah As Boolean = Kereta(Nomor).Collision(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

                    If Kereta_Depan Or Kereta_TengahDepan Or Kereta_Belakang Or Kereta_Bawah Then
                        ' As with cars, only these indices set the busted status; any other hit
                        ' still stops the racer.
                        If Nomor = 5 Or Nomor = 10 Or Nomor = 15 Or Nomor = 20 Or Nomor = 30 Or Nomor = 35 _
                               Or Nomor = 40 Or Nomor = 45 Then
                            If I = 1 Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If
                        End If
                        HeroLanggar(I) = True
                        LanggarKereta(Nomor) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            If Not HeroLanggar(I) Then
                ' The loop starts at 2, so Beca(0) and Beca(1) are never tested here. A Beca hit
                ' stops the racer but sets no flag in LanggarBeca.
                For Nomor = 2 To 10
                    Dim Beca_Bawah As Boolean = Beca(Nomor).Collide(PosisiAwal, PosisiAkhir, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Beca_Depan As Boolean = Beca(Nomor).Collide(PosisiCariDepan, PosisiCariBelakang, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Beca_Tengahdepan As Boolean = Beca(Nomor).Collide(PosisiCariTengahDepan, PosisiCariTengah, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    Dim Beca_Belakang As Boolean = Beca(Nomor).Collide(PosisiCariTengahDepan2, PosisiCariTengah2, QualaLin.CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
                    If Beca_Depan Or Beca_Tengahdepan Or Beca_Belakang Or Beca_Bawah Then
                        HeroLanggar(I) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            ' Each camera sits 50 units behind its racer along the heading and 15 units above,
            ' turned to the same heading. At heading 0 that is z-50, y+15. The cameras use
            ' PosisiHero, not PosisiAwal.
            If Player = 1 Then
                Viewport3.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport3.GetCamera.SetPosition(PosisiHero(1).x - 50 * Math.SinT(SudutY(1)), PosisiHero(1).y + 15, _
                                                PosisiHero(1).z - 50 * Math.CosT(SudutY(1)))
            Else
                Viewport1.GetCamera.SetRotation(0, SudutY(2), 0)
                Viewport1.GetCamera.SetPosition(PosisiHero(2).x - 50 * Math.SinT(SudutY(2)), PosisiHero(2).y + 15, _
                                                       PosisiHero(2).z - 50 * Math.CosT(SudutY(2)))

                ' This uses SudutY(1) after the fold at the top. The camera heading is therefore
                ' within -180 to 180 whenever the stored heading was less than one turn out of
                ' range.
                Viewport2.GetCamera.SetRotation(0, SudutY(1), 0)

                Viewport2.GetCamera.SetPosition(PosisiHero(1).x - 50 * Math.SinT(SudutY(1)), PosisiHero(1).y + 15, _
                                                PosisiHero(1).z - 50 * Math.CosT(SudutY(1)))
            End If
            ' Reached only when no hit was found in this call. It can still be True from an
            ' earlier latched crash.
            Return HeroLanggar(I)
        End If

    End Function

End Module
