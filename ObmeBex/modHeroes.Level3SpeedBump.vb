Imports DxVBLibA
Imports QualaLin

Partial Module modHeroes
    Public Sub Hero_SpeedBump_Level3(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)

        ' Loop index used only when clearing the eight AdaPenumpang flags at the end of the
        ' slowdown.
        Dim N As Integer

        ' Both angles are the hero heading SudutY(I) turned by 90, wrapped the same way as the
        ' heading; they steer the sideways offsets of two of the extra test segments.
        Dim SudutKanan As Single
        Dim SudutTengah As Single

        ' Kiri, Kanan and Tengah are copies of the movement segment shifted sideways or forwards,
        ' so the test covers the hero's width and not just one thin line.
        Dim PosisiAwalKiri As D3DVECTOR
        Dim PosisiAwalKanan As D3DVECTOR
        Dim PosisiAwalTengah As D3DVECTOR
        Dim PosisiAkhirKiri As D3DVECTOR
        Dim PosisiAkhirKanan As D3DVECTOR
        Dim PosisiAkhirTengah As D3DVECTOR

        ' Writes the heading back into the shared SudutY array, wrapped into [-180, 180] with a
        ' single correction: 270 becomes -90 and -200 becomes 160, while a value beyond ±540 would
        ' still be out of range after this step.
        If SudutY(I) > 180 Then
            SudutY(I) = SudutY(I) - 360
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = SudutY(I) + 360
        Else
            SudutY(I) = SudutY(I)
        End If

        ' Adding 90 can push the heading past 180 again, so it is wrapped once more: a heading of
        ' 120 gives 210, which becomes -150.
        SudutKanan = SudutY(I) + 90
        If SudutKanan > 180 Then
            SudutKanan = SudutKanan - 360
        ElseIf SudutKanan < -180 Then
            SudutKanan = SudutKanan + 360
        End If

        ' Computed with the same +90 turn as SudutKanan, so the Tengah offset runs along the same
        ' line as the Kanan offset, just in the opposite direction.
        SudutTengah = SudutY(I) + 90
        If SudutTengah > 180 Then
            SudutTengah = SudutTengah - 360
        ElseIf SudutTengah < -180 Then
            SudutTengah = SudutTengah + 360
        End If

        ' Shifts both ends of the segment 15 units along the heading itself, keeping the same
        ' height. For SudutY = 0, sin is 0 and cos is 1, so only z moves, by +15.
        PosisiAwalKiri.x = PosisiAwal.x + 15 * Math.SinT(SudutY(I))
        PosisiAwalKiri.y = PosisiAwal.y
        PosisiAwalKiri.z = PosisiAwal.z + 15 * Math.CosT(SudutY(I))
        PosisiAkhirKiri.x = PosisiAkhir.x + 15 * Math.SinT(SudutY(I))
        PosisiAkhirKiri.y = PosisiAkhir.y
        PosisiAkhirKiri.z = PosisiAkhir.z + 15 * Math.CosT(SudutY(I))

        ' Shifts both ends 10 units along the turned heading, so this copy lies to one side of the
        ' original path at the same height.
        PosisiAwalKanan.x = PosisiAwal.x + 10 * Math.SinT(SudutKanan)
        PosisiAwalKanan.y = PosisiAwal.y
        PosisiAwalKanan.z = PosisiAwal.z + 10 * Math.CosT(SudutKanan)
        PosisiAkhirKanan.x = PosisiAkhir.x + 10 * Math.SinT(SudutKanan)
        PosisiAkhirKanan.y = PosisiAkhir.y
        PosisiAkhirKanan.z = PosisiAkhir.z + 10 * Math.CosT(SudutKanan)

        ' Subtracts instead of adding, so this copy lies 2 units on the side opposite the Kanan
        ' copy, close to the original line.
        PosisiAwalTengah.x = PosisiAwal.x - 2 * Math.SinT(SudutTengah)
        PosisiAwalTengah.y = PosisiAwal.y
        PosisiAwalTengah.z = PosisiAwal.z - 2 * Math.CosT(SudutTengah)
        PosisiAkhirTengah.x = PosisiAkhir.x - 2 * Math.SinT(SudutTengah)
        PosisiAkhirTengah.y = PosisiAkhir.y
        PosisiAkhirTengah.z = PosisiAkhir.z - 2 * Math.CosT(SudutTengah)

        ' VB's Or does not short-circuit, so all four Collision calls run even after one hits. A
        ' hit from any of the four segments against HumanWalking05 selects passenger slot 8.
        If HumanWalking05.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking05.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking05.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then

            ' Only this object caps the speed at 8; every other hit sets 10. Because the blocks
            ' run in order, a later hit in the same call overwrites this cap and the passenger
            ' choice.
            HeroMaxSpeed(I) = 8
            ' Setting the counter to 1 starts or restarts the slowdown. The counter block below
            ' then bumps it to 2 in this same call, so contact that lasts several calls keeps
            ' restarting it.
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(True)

            ' These flags are the only thing the texture loop below reads to decide which model to
            ' animate.
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = True

        End If

        ' HumanWalking04 maps to passenger slot 7; apart from that, the block matches the one
        ' above.
        If HumanWalking04.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    HumanWalking04.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                   HumanWalking04.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    HumanWalking04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then


            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(True)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = True
            AdaPenumpang(I, 8) = False
        End If

        ' HumanWalking03 maps to passenger slot 6.
        If HumanWalking03.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    HumanWalking03.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                   HumanWalking03.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    HumanWalking03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then


            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(True)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = True
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False
        End If

        ' SHuman03 maps to passenger slot 5.
        If SHuman03.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    SHuman03.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                   SHuman03.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    SHuman03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then


            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(True)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = True
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False
        End If

        ' SHuman02 maps to passenger slot 4.
        If SHuman02.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    SHuman02.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                   SHuman02.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    SHuman02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then

            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(True)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = True
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False
        End If

        ' SHuman04 maps to passenger slot 3.
        If SHuman04.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    SHuman04.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                   SHuman04.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
                    SHuman04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then


            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(True)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = True
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False
        End If


        ' Either SHuman05 or HumanWalking02 selects passenger slot 2, so eight segment tests feed
        ' this one result.
        If SHuman05.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
            SHuman05.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           SHuman05.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
            SHuman05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
            HumanWalking02.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
            HumanWalking02.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking02.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
            HumanWalking02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then
            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(True)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = True
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False
        End If


        ' Either SHuman01 or HumanWalking01 selects passenger slot 1. This is the last block, so
        ' if several objects were hit in the same call, slot 1 and speed 10 win.
        If SHuman01.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           SHuman01.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           SHuman01.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           SHuman01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking01.Collision(PosisiAwalKiri, PosisiAkhirKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking01.Collision(PosisiAwalKanan, PosisiAkhirKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking01.Collision(PosisiAwalTengah, PosisiAkhirTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Or _
           HumanWalking01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FASTEXACT, 0) Then

            HeroMaxSpeed(I) = 10
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(True)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)

            AdaPenumpang(I, 1) = True
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False
        End If

        ' Counter 0 means no slowdown is active, and nothing here runs. Values 1–149 advance the
        ' counter by one per call, and 150 triggers the reset branch on the following call.
        If SpeedBumpTime(I) > 0 And SpeedBumpTime(I) < 150 Then
            ' The increment comes before the gauge update, so the gauge shows the new count. From
            ' a fresh hit the first value drawn is for count 2, not 1.
            SpeedBumpTime(I) = SpeedBumpTime(I) + 1
            If I = 1 Then
                ' Scales the 150-step counter to a falling 100–0 gauge: count 75 gives 100 - 50 =
                ' 50, and count 150 gives 0.
                Form1.WPP1.Value = 100 - (SpeedBumpTime(I) * 100 / 150)
            Else
                Form1.WPP2.Value = 100 - (SpeedBumpTime(I) * 100 / 150)
            End If
            ' Each active slot steps its texture through three frames per call. The tens digit of
            ' TexturePenumpang is the slot and the ones digit is the frame (11 → 12 → 13 → 11 for
            ' slot 1); a stored value outside these three leaves the texture unchanged.
            If AdaPenumpang(I, 1) = True Then
                If TexturePenumpang(I, 1) = 11 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang12"), -1)
                    TexturePenumpang(I, 1) = 12
                ElseIf TexturePenumpang(I, 1) = 12 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang13"), -1)
                    TexturePenumpang(I, 1) = 13
                ElseIf TexturePenumpang(I, 1) = 13 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"), -1)
                    TexturePenumpang(I, 1) = 11
                End If
            End If
            ' Same three-frame cycle for slot 2, using codes 21–23.
            If AdaPenumpang(I, 2) = True Then
                If TexturePenumpang(I, 2) = 21 Then
                    Penumpang02(I).SetTexture(Glob.GetTex("Penumpang22"), -1)
                    TexturePenumpang(I, 2) = 22
                ElseIf TexturePenumpang(I, 2) = 22 Then
                    Penumpang02(I).SetTexture(Glob.GetTex("Penumpang23"), -1)
                    TexturePenumpang(I, 2) = 23
                ElseIf TexturePenumpang(I, 2) = 23 Then
                    Penumpang02(I).SetTexture(Glob.GetTex("Penumpang21"), -1)
                    TexturePenumpang(I, 2) = 21
                End If
            End If
            ' Same three-frame cycle for slot 3, using codes 31–33.
            If AdaPenumpang(I, 3) = True Then
                If TexturePenumpang(I, 3) = 31 Then
                    Penumpang03(I).SetTexture(Glob.GetTex("Penumpang32"), -1)
                    TexturePenumpang(I, 3) = 32
                ElseIf TexturePenumpang(I, 3) = 32 Then
                    Penumpang03(I).SetTexture(Glob.GetTex("Penumpang33"), -1)
                    TexturePenumpang(I, 3) = 33
                ElseIf TexturePenumpang(I, 3) = 33 Then
                    Penumpang03(I).SetTexture(Glob.GetTex("Penumpang31"), -1)
                    TexturePenumpang(I, 3) = 31
                End If
            End If
            ' Same three-frame cycle for slot 4, using codes 41–43.
            If AdaPenumpang(I, 4) = True Then
                If TexturePenumpang(I, 4) = 41 Then
                    Penumpang04(I).SetTexture(Glob.GetTex("Penumpang42"), -1)
                    TexturePenumpang(I, 4) = 42
                ElseIf TexturePenumpang(I, 4) = 42 Then
                    Penumpang04(I).SetTexture(Glob.GetTex("Penumpang43"), -1)
                    TexturePenumpang(I, 4) = 43
                ElseIf TexturePenumpang(I, 4) = 43 Then
                    Penumpang04(I).SetTexture(Glob.GetTex("Penumpang41"), -1)
                    TexturePenumpang(I, 4) = 41
                End If
            End If
            ' Same three-frame cycle for slot 5, using codes 51–53.
            If AdaPenumpang(I, 5) = True Then
                If TexturePenumpang(I, 5) = 51 Then
                    Penumpang05(I).SetTexture(Glob.GetTex("Penumpang52"), -1)
                    TexturePenumpang(I, 5) = 52
                ElseIf TexturePenumpang(I, 5) = 52 Then
                    Penumpang05(I).SetTexture(Glob.GetTex("Penumpang53"), -1)
                    TexturePenumpang(I, 5) = 53
                ElseIf TexturePenumpang(I, 5) = 53 Then
                    Penumpang05(I).SetTexture(Glob.GetTex("Penumpang51"), -1)
                    TexturePenumpang(I, 5) = 51
                End If
            End If
            ' Same three-frame cycle for slot 6, using codes 61–63.
            If AdaPenumpang(I, 6) = True Then
                If TexturePenumpang(I, 6) = 61 Then
                    Penumpang06(I).SetTexture(Glob.GetTex("Penumpang62"), -1)
                    TexturePenumpang(I, 6) = 62
                ElseIf TexturePenumpang(I, 6) = 62 Then
                    Penumpang06(I).SetTexture(Glob.GetTex("Penumpang63"), -1)
                    TexturePenumpang(I, 6) = 63
                ElseIf TexturePenumpang(I, 6) = 63 Then
                    Penumpang06(I).SetTexture(Glob.GetTex("Penumpang61"), -1)
                    TexturePenumpang(I, 6) = 61
                End If
            End If
            ' Same three-frame cycle for slot 7, using codes 71–73.
            If AdaPenumpang(I, 7) = True Then
                If TexturePenumpang(I, 7) = 71 Then
                    Penumpang07(I).SetTexture(Glob.GetTex("Penumpang72"), -1)
                    TexturePenumpang(I, 7) = 72
                ElseIf TexturePenumpang(I, 7) = 72 Then
                    Penumpang07(I).SetTexture(Glob.GetTex("Penumpang73"), -1)
                    TexturePenumpang(I, 7) = 73
                ElseIf TexturePenumpang(I, 7) = 73 Then
                    Penumpang07(I).SetTexture(Glob.GetTex("Penumpang71"), -1)
                    TexturePenumpang(I, 7) = 71
                End If
            End If
            ' Same three-frame cycle for slot 8, using codes 81–83.
            If AdaPenumpang(I, 8) = True Then
                If TexturePenumpang(I, 8) = 81 Then
                    Penumpang08(I).SetTexture(Glob.GetTex("Penumpang82"), -1)
                    TexturePenumpang(I, 8) = 82
                ElseIf TexturePenumpang(I, 8) = 82 Then
                    Penumpang08(I).SetTexture(Glob.GetTex("Penumpang83"), -1)
                    TexturePenumpang(I, 8) = 83
                ElseIf TexturePenumpang(I, 8) = 83 Then
                    Penumpang08(I).SetTexture(Glob.GetTex("Penumpang81"), -1)
                    TexturePenumpang(I, 8) = 81
                End If
            End If
        ElseIf SpeedBumpTime(I) = 150 Then
            ' Reached on the call after the counter hit 150, since the increment branch and this
            ' one are exclusive. Clearing the counter to 0 makes later calls skip both branches
            ' until a new hit.
            SpeedBumpTime(I) = 0
            If I = 1 Then
                Form1.WPP1.Value = 0
            Else
                Form1.WPP2.Value = 0
            End If
            ' Restores the hero's speed cap after the slowdown; 15 is higher than both the 8 and
            ' 10 caps set on a hit.
            HeroMaxSpeed(I) = 15
            ' Clears every passenger flag, so the texture loop stays idle even if the counter is
            ' restarted without a new slot being chosen.
            For N = 1 To 8
                AdaPenumpang(I, N) = False
            Next N
            ' Hides all eight models so none stays visible once the slowdown has ended.
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(False)
        End If
    End Sub
End Module
