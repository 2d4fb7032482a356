' Collision tests for a hero moving from PosisiAwal to PosisiAkhir in level 5. Both functions
' first wrap the two heroes' SudutY headings back toward -180..180. They then build four line
' segments: the raw move, a copy pushed 25 units along the heading, and two side lines offset 3
' units across it. The city function tests these lines against City2, Warning and StartLine. The
' other function tests Finish, the other hero, Car, Bajaj, Kereta and Beca, stopping at the first
' hit. A hit sets HeroLanggar(I) and zeroes Speed(I); these module arrays are shared with the
' callers.
Imports DxVBLibA
Imports QualaLin

Partial Module modHeroes
    Public Function Hero_Collision_City_Level5(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)

        Dim Cekkiri As Single, Cekkanan As Single, CekLangkah As D3DVECTOR, CekLangkahAkhir As D3DVECTOR
        Dim kiri2 As D3DVECTOR, kanan2 As D3DVECTOR, kiri3 As D3DVECTOR, kanan3 As D3DVECTOR

        If (SudutY(1) > 180) Then SudutY(1) = SudutY(1) - 360 Else If SudutY(1) < -180 Then SudutY(1) = SudutY(1) + 360 Else SudutY(1) = SudutY(1)
        If (SudutY(2) > 180) Then SudutY(2) = SudutY(2) - 360 Else If SudutY(2) < -180 Then SudutY(2) = SudutY(2) + 360 Else SudutY(2) = SudutY(2)

        ' Both side angles are SudutY(I)+90 wrapped the same way; for SudutY(I)=120 the sum 210
        ' wraps to -150.
        Cekkiri = SudutY(I) + 90
        If Cekkiri > 180 Then Cekkiri = Cekkiri - 360 Else If Cekkiri < -180 Then Cekkiri = Cekkiri + 360

        Cekkanan = SudutY(I) + 90
        If Cekkanan > 180 Then Cekkanan = Cekkanan - 360 Else If Cekkanan < -180 Then Cekkanan = Cekkanan + 360

        ' The forward probe is the whole move segment offset by 25·SinT and 25·CosT of the heading
        ' on x and z, with y unchanged.
        CekLangkah.x = PosisiAwal.x + (25 * Math.SinT(SudutY(I)))
        CekLangkah.y = PosisiAwal.y
        CekLangkah.z = PosisiAwal.z + (25 * Math.CosT(SudutY(I)))

        CekLangkahAkhir.x = PosisiAkhir.x + (25 * Math.SinT(SudutY(I)))
        CekLangkahAkhir.y = PosisiAkhir.y
        CekLangkahAkhir.z = PosisiAkhir.z + (25 * Math.CosT(SudutY(I)))

        '===========================================================
        'Begin Kiri Kanan
        kiri2.x = PosisiAwal.x + (3 * Math.SinT(Cekkiri))
        kiri2.y = PosisiAwal.y
        kiri2.z = PosisiAwal.z + (3 * Math.CosT(Cekkiri))

        ' kanan2 takes the same offset as kiri2 but from PosisiAkhir, so kiri2–kanan2 runs
        ' parallel to the move.
        kanan2.x = PosisiAkhir.x + (3 * Math.SinT(Cekkiri))
        kanan2.y = PosisiAkhir.y
        kanan2.z = PosisiAkhir.z + (3 * Math.CosT(Cekkiri))

        ' kiri3 and kanan3 subtract the offset that kiri2 and kanan2 add, and both use the same
        ' angle. The two side lines therefore sit 3 units on opposite sides of the move.
        kiri3.x = PosisiAwal.x - (3 * Math.SinT(Cekkanan))
        kiri3.y = PosisiAwal.y
        kiri3.z = PosisiAwal.z - (3 * Math.CosT(Cekkanan))

        kanan3.x = PosisiAkhir.x - (3 * Math.SinT(Cekkanan))
        kanan3.y = PosisiAkhir.y
        kanan3.z = PosisiAkhir.z - (3 * Math.CosT(Cekkanan))

        'End Kiri Kanan
        '=========================================================


        If (HeroLanggar(I) = False) Then
            'Cek City2
            If (City2.Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or City2.Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or City2.Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or City2.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Warning.Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Warning.Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Warning.Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Warning.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or StartLine.Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or StartLine.Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or StartLine.Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or StartLine.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                ' VB's Or does not short-circuit, so all twelve Collision calls run before the
                ' result is known. A hit on any of them stops the hero.
                HeroLanggar(I) = True
                Speed(I) = 0
                Return HeroLanggar(I)
            End If
        End If

        ' Nothing here clears HeroLanggar(I), so once it is True, later calls skip every test and
        ' return True.
        Return HeroLanggar(I)
    End Function
    ''' <summary>
    ''' Builds the same probes as the city test but raises every probe point by 10 in y. It also
    ''' returns Object.
    ''' </summary>
    Public Function Hero_Collision_Level5(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        Dim CekLangkah As D3DVECTOR, CekLangkahAkhir As D3DVECTOR
        Dim Cekkiri As Single, Cekkanan As Single
        Dim kiri2 As D3DVECTOR, kanan2 As D3DVECTOR, kiri3 As D3DVECTOR, kanan3 As D3DVECTOR
        ' Ky is declared Object, so the loop counters and the array indexing below are late-bound.
        Dim Ky As Object

        If (SudutY(1) > 180) Then SudutY(1) = SudutY(1) - 360 Else If SudutY(1) < -180 Then SudutY(1) = SudutY(1) + 360 Else SudutY(1) = SudutY(1)
        If (SudutY(2) > 180) Then SudutY(2) = SudutY(2) - 360 Else If SudutY(2) < -180 Then SudutY(2) = SudutY(2) + 360 Else SudutY(2) = SudutY(2)
        Cekkiri = SudutY(I) + 90
        If Cekkiri > 180 Then Cekkiri = Cekkiri - 360 Else If Cekkiri < -180 Then Cekkiri = Cekkiri + 360
        Cekkanan = SudutY(I) + 90
        If Cekkanan > 180 Then Cekkanan = Cekkanan - 360 Else If Cekkanan < -180 Then Cekkanan = Cekkanan + 360

        'Hitung Posisi With New Coordinate Based On Angle
        CekLangkah.x = PosisiAwal.x + (25 * Math.SinT(SudutY(I)))
        ' The direct PosisiAwal–PosisiAkhir line is still tested at its original height; only the
        ' derived probes are raised.
        CekLangkah.y = PosisiAwal.y + 10
        CekLangkah.z = PosisiAwal.z + (25 * Math.CosT(SudutY(I)))

        CekLangkahAkhir.x = PosisiAkhir.x + (25 * Math.SinT(SudutY(I)))
        CekLangkahAkhir.y = PosisiAkhir.y + 10
        CekLangkahAkhir.z = PosisiAkhir.z + (25 * Math.CosT(SudutY(I)))

        'Begin Kiri Kanan
        kiri2.x = PosisiAwal.x + (3 * Math.SinT(Cekkiri))
        kiri2.y = PosisiAwal.y + 10
        kiri2.z = PosisiAwal.z + (3 * Math.CosT(Cekkiri))

        kanan2.x = PosisiAkhir.x + (3 * Math.SinT(Cekkiri))
        kanan2.y = PosisiAkhir.y + 10
        kanan2.z = PosisiAkhir.z + (3 * Math.CosT(Cekkiri))

        kiri3.x = PosisiAwal.x - (3 * Math.SinT(Cekkanan))
        kiri3.y = PosisiAwal.y + 10
        kiri3.z = PosisiAwal.z - (3 * Math.CosT(Cekkanan))

        kanan3.x = PosisiAkhir.x - (3 * Math.SinT(Cekkanan))
        kanan3.y = PosisiAkhir.y + 10
        kanan3.z = PosisiAkhir.z - (3 * Math.CosT(Cekkanan))
        'End Kiri Kanan

        If (Finish.Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Finish.Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Finish.Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
            ' The finish test runs even when HeroLanggar(I) is already True. Reaching the finish
            ' clears the flag and starts the looping Anim-5 animation. This branch has no Return,
            ' so the function yields Nothing instead of a Boolean, and the camera update below is
            ' skipped.
            PosisiFinish(I) = 1
            If (I = 1) Then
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
            ' Hero-to-hero testing happens only in two-player mode and only while this hero is not
            ' already flagged. A hit stops only the hero being checked, not the one it ran into.
            If (Player = 2) Then
                If (HeroLanggar(I) = False) Then
                    If (I = 1) Then
                        'Cek Dengan Player 2
                        If (Hero(2).Collide(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Hero(2).Collide(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Hero(2).Collide(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Hero(2).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                            HeroLanggar(1) = True
                            Speed(1) = 0
                            Return HeroLanggar(I)
                        End If
                    ElseIf (I = 2) Then
                        'Cek Dengan Player 1
                        If (Hero(1).Collide(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Hero(1).Collide(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Hero(1).Collide(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                            HeroLanggar(2) = True
                            Speed(2) = 0
                            Return HeroLanggar(I)
                        End If
                    End If
                End If

            End If
            ' Each loop below returns at its first hit, so later vehicles and the camera update
            ' are skipped for that call.
            If (HeroLanggar(I) = False) Then
                'Cek Mobil
                For Ky = 1 To 100
                    If (Car(Ky).Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Car(Ky).Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Car(Ky).Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Car(Ky).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                        ' Only these car indices change Status to Busted. Any other hit still
                        ' stops the hero and marks the car in Langgar.
                        If (Ky = 15 Or Ky = 35 Or Ky = 55 Or Ky = 95 Or Ky = 115 Or Ky = 135) Then
                            If 1 = I Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If

                        End If
                        HeroLanggar(I) = True
                        ' Langgar(Ky) records which car was struck; only the first car hit in
                        ' index order is marked.
                        Langgar(Ky) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            'Cek Bajaj
            If (HeroLanggar(I) = False) Then
                For Ky = 1 To 30
                    ' The raw move line is tested first here, unlike the car loop.
                    ' LanggarBajaj(Ky) records the Bajaj that was struck.
                    If (Bajaj(Ky).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Bajaj(Ky).Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Bajaj(Ky).Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Bajaj(Ky).Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                        HeroLanggar(I) = True
                        LanggarBajaj(Ky) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If

            'Cek Kereta
            If (HeroLanggar(I) = False) Then
                For Ky = 1 To 30
                    If (Kereta(Ky).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Kereta(Ky).Collision(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Kereta(Ky).Collision(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Kereta(Ky).Collision(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                        ' As with cars, only the listed Kereta indices set a Busted status; every
                        ' hit still stops the hero.
                        If (Ky = 5 Or Ky = 10 Or Ky = 15 Or Ky = 20 Or Ky = 30 Or Ky = 35 Or Ky = 40 Or Ky = 45) Then
                            If 1 = I Then
                                Status = "Busted Player 1"
                            Else
                                Status = "Busted Player 2"
                            End If

                        End If
                        HeroLanggar(I) = True
                        LanggarKereta(Ky) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If
            'End Cek Kereta
            'begin cek beca
            If (HeroLanggar(I) = False) Then
                ' The loop starts at 2, so Beca(1) is never tested. Beca is tested with Collide
                ' and has no per-object hit flag.
                For Ky = 2 To 10
                    If (Beca(Ky).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Beca(Ky).Collide(CekLangkah, CekLangkahAkhir, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Beca(Ky).Collide(kiri2, kanan2, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0) Or Beca(Ky).Collide(kiri3, kanan3, CONST_TV_TESTTYPE.TV_COLLISION_LINE, 0)) Then
                        HeroLanggar(I) = True
                        Speed(I) = 0
                        Return HeroLanggar(I)
                    End If
                Next
            End If
            'End Cek Beca

            If (Player = 1) Then
                ' Reached only when no obstacle was hit this call, or when the hero was already
                ' flagged on entry, which skips every loop. In one-player mode Viewport3 follows
                ' hero 1.
                Viewport3.GetCamera.SetRotation(0, SudutY(1), 0)
                ' Places the camera 50 units back along the heading and 25 above, using PosisiHero
                ' rather than this call's PosisiAkhir.
                Viewport3.GetCamera.SetPosition(PosisiHero(1).x - (50 * Math.SinT(SudutY(1))), PosisiHero(1).y + 25, PosisiHero(1).z - (50 * Math.CosT(SudutY(1))))
            Else
                Viewport1.GetCamera.SetRotation(0, SudutY(2), 0)
                Viewport1.GetCamera.SetPosition(PosisiHero(2).x - (50 * Math.SinT(SudutY(2))), PosisiHero(2).y + 25, PosisiHero(2).z - (50 * Math.CosT(SudutY(2))))
                Viewport2.GetCamera.SetRotation(0, SudutY(1), 0)
                Viewport2.GetCamera.SetPosition(PosisiHero(1).x - (50 * Math.SinT(SudutY(1))), PosisiHero(1).y + 25, PosisiHero(1).z - (50 * Math.CosT(SudutY(1))))
            End If
            ' Returns False here unless the hero was already flagged on entry.
            Return HeroLanggar(I)
        End If
    End Function
End Module
