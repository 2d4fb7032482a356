Imports DxVBLibA

Partial Module modHeroes
    Public Sub Hero_SpeedBump_Level4(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)

        Dim J As Integer
        Dim UjungAkhir As D3DVECTOR
        Dim UjungAwal As D3DVECTOR
        Dim UjungAkhirKiri As D3DVECTOR
        Dim UjungAwalKiri As D3DVECTOR
        Dim UjungAkhirKanan As D3DVECTOR
        Dim UjungAwalKanan As D3DVECTOR
        Dim SudutYKiri As Single
        Dim SudutYKanan As Single


        ' Folds the heading back by one turn only, e.g. 190 becomes -170 and -200 becomes 160,
        ' while 550 would still be 190. The stored SudutY(I) is changed, not a local copy, so the
        ' folded value persists for later calls.
        If SudutY(I) > 180 Then
            SudutY(I) = SudutY(I) - 360
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = SudutY(I) + 360
        Else
            SudutY(I) = SudutY(I)
        End If

        ' Heading turned a quarter turn and wrapped the same way, e.g. 120 gives 210 then -150; it
        ' is the sideways direction for the two side probes.
        SudutYKiri = SudutY(I) + 90
        If SudutYKiri > 180 Then
            SudutYKiri = SudutYKiri - 360
        ElseIf SudutYKiri < -180 Then
            SudutYKiri = SudutYKiri + 360
        End If

        ' Computed with the same +90 as SudutYKiri, so both hold an identical angle; the Kiri
        ' points below reach the opposite side only through their minus signs.
        SudutYKanan = SudutY(I) + 90
        If SudutYKanan > 180 Then
            SudutYKanan = SudutYKanan - 360
        ElseIf SudutYKanan < -180 Then
            SudutYKanan = SudutYKanan + 360
        End If

        ' Center probe: the start is pushed 35 units along the heading, with x taken from
        ' Math.SinT and z from Math.CosT of the same angle, and lifted 10, so the test reaches
        ' ahead of the hero.
        UjungAwal.x = PosisiAwal.x + 35 * Math.SinT(SudutY(I))
        UjungAwal.y = PosisiAwal.y + 10
        UjungAwal.z = PosisiAwal.z + 35 * Math.CosT(SudutY(I))

        ' The same 35-unit forward offset and 10-unit lift on the far end keep this probe parallel
        ' to the step and of the same length.
        UjungAkhir.x = PosisiAkhir.x + 35 * Math.SinT(SudutY(I))
        UjungAkhir.y = PosisiAkhir.y + 10
        UjungAkhir.z = PosisiAkhir.z + 35 * Math.CosT(SudutY(I))

        ' Side probe offset +4 along the quarter-turned angle and not pushed forward, so it spans
        ' the raw step beside the hero at the same 10-unit height.
        UjungAwalKanan.x = PosisiAwal.x + 4 * Math.SinT(SudutYKiri)
        UjungAwalKanan.y = PosisiAwal.y + 10
        UjungAwalKanan.z = PosisiAwal.z + 4 * Math.CosT(SudutYKiri)

        UjungAkhirKanan.x = PosisiAkhir.x + 4 * Math.SinT(SudutYKiri)
        UjungAkhirKanan.y = PosisiAkhir.y + 10
        UjungAkhirKanan.z = PosisiAkhir.z + 4 * Math.CosT(SudutYKiri)

        ' Minus signs mirror the previous probe, so the two side probes sit symmetrically on
        ' either side of the step.
        UjungAwalKiri.x = PosisiAwal.x - 4 * Math.SinT(SudutYKanan)
        UjungAwalKiri.y = PosisiAwal.y + 10
        UjungAwalKiri.z = PosisiAwal.z - 4 * Math.CosT(SudutYKanan)

        UjungAkhirKiri.x = PosisiAkhir.x - 4 * Math.SinT(SudutYKanan)
        UjungAkhirKiri.y = PosisiAkhir.y + 10
        UjungAkhirKiri.z = PosisiAkhir.z - 4 * Math.CosT(SudutYKanan)

        ' Four tests per figure: forward probe, both side probes, and the unraised step itself.
        ' VB's Or does not short-circuit, so all four Collision calls run even after one returns
        ' True. HumanWalking05 maps to slot 8.
        If HumanWalking05.Collision(UjungAwal, UjungAkhir) = True Or _
            HumanWalking05.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            HumanWalking05.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            HumanWalking05.Collision(PosisiAwal, PosisiAkhir) = True Then

            ' Every hit sets the same three things: cap 11 (restored to 15 when the timer ends),
            ' SpeedBumpTime restarted at 1 so the countdown below starts in this same call, and a
            ' full gauge. A figure still touching on later calls keeps resetting the timer to 1,
            ' holding the effect at its start.
            HeroMaxSpeed(I) = 11
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            ' Exactly one model is enabled and the matching AdaPenumpang flag set, so a hit
            ' replaces whatever passenger an earlier hit showed.
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(True)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = True

        End If


        ' HumanWalking04 maps to slot 7. Because every block writes all eight slots, when several
        ' figures are hit in one call the last matching block wins, which is the lowest slot
        ' number.
        If HumanWalking04.Collision(UjungAwal, UjungAkhir) = True Or _
            HumanWalking04.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            HumanWalking04.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            HumanWalking04.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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

        ' HumanWalking03 maps to slot 6.
        If HumanWalking03.Collision(UjungAwal, UjungAkhir) = True Or _
           HumanWalking03.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
           HumanWalking03.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
           HumanWalking03.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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


        ' SHuman03 maps to slot 5; the SHuman order is not numeric, with SHuman02 going to slot 4
        ' and SHuman04 to slot 3.
        If SHuman03.Collision(UjungAwal, UjungAkhir) = True Or _
            SHuman03.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            SHuman03.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            SHuman03.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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


        ' SHuman02 maps to slot 4.
        If SHuman02.Collision(UjungAwal, UjungAkhir) = True Or _
            SHuman02.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            SHuman02.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            SHuman02.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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

        ' SHuman04 maps to slot 3.
        If SHuman04.Collision(UjungAwal, UjungAkhir) = True Or _
            SHuman04.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            SHuman04.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            SHuman04.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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

        ' Slot 2 has two triggers: either SHuman05 or HumanWalking02, eight Collision calls in
        ' all.
        If SHuman05.Collision(UjungAwal, UjungAkhir) = True Or _
            SHuman05.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            SHuman05.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            SHuman05.Collision(PosisiAwal, PosisiAkhir) = True Or _
            HumanWalking02.Collision(UjungAwal, UjungAkhir) = True Or _
            HumanWalking02.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            HumanWalking02.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            HumanWalking02.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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

        ' Checked last, so a hit on SHuman01 or HumanWalking01 overrides any other hit in the same
        ' call and leaves slot 1 shown.
        If SHuman01.Collision(UjungAwal, UjungAkhir) = True Or _
            SHuman01.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            SHuman01.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            SHuman01.Collision(PosisiAwal, PosisiAkhir) = True Or _
            HumanWalking01.Collision(UjungAwal, UjungAkhir) = True Or _
            HumanWalking01.Collision(UjungAwalKanan, UjungAkhirKanan) = True Or _
            HumanWalking01.Collision(UjungAwalKiri, UjungAkhirKiri) = True Or _
            HumanWalking01.Collision(PosisiAwal, PosisiAkhir) = True Then

            HeroMaxSpeed(I) = 11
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

        ' Runs while the timer is between 1 and 149, including the call that just set it to 1; at
        ' 0 neither branch runs. Worked count: a hit makes it 2 in the same call, 148 later calls
        ' take it to 150, and the call after that takes the reset branch below.
        If SpeedBumpTime(I) > 0 And SpeedBumpTime(I) < 150 Then
            SpeedBumpTime(I) = SpeedBumpTime(I) + 1
            If I = 1 Then
                ' Gauge drains linearly from the incremented count: at 2 it is 100 - 200/150,
                ' about 98.7; at 75 it is 50; at 150 it reaches 0.
                Form1.WPP1.Value = 100 - (SpeedBumpTime(I) * 100) / 150
            Else
                Form1.WPP2.Value = 100 - (SpeedBumpTime(I) * 100) / 150
            End If

            ' An active slot steps its texture code through a three-step cycle, slot*10+1 to +2 to
            ' +3 and back, one step per call, storing the code in TexturePenumpang so the next
            ' call continues. A code outside those three leaves the texture unchanged, so cycling
            ' needs TexturePenumpang to already hold one of them.
            If AdaPenumpang(I, 1) = True Then
                If TexturePenumpang(I, 1) = 11 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang12"))
                    TexturePenumpang(I, 1) = 12
                ElseIf TexturePenumpang(I, 1) = 12 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang13"))
                    TexturePenumpang(I, 1) = 13
                ElseIf TexturePenumpang(I, 1) = 13 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
                    TexturePenumpang(I, 1) = 11
                End If
            End If
            ' Slot 2 cycles 21, 22, 23 with the matching textures fetched by name from
            ' Glob.GetTex; the remaining slots follow the same pattern.
            If AdaPenumpang(I, 2) = True Then
                If TexturePenumpang(I, 2) = 21 Then
                    Penumpang02(I).SetTexture(Glob.GetTex("Penumpang22"))
                    TexturePenumpang(I, 2) = 22
                ElseIf TexturePenumpang(I, 2) = 22 Then
                    Penumpang02(I).SetTexture(Glob.GetTex("Penumpang23"))
                    TexturePenumpang(I, 2) = 23
                ElseIf TexturePenumpang(I, 2) = 23 Then
                    Penumpang02(I).SetTexture(Glob.GetTex("Penumpang21"))
                    TexturePenumpang(I, 2) = 21
                End If
            End If
            If AdaPenumpang(I, 3) = True Then
                If TexturePenumpang(I, 3) = 31 Then
                    Penumpang03(I).SetTexture(Glob.GetTex("Penumpang32"))
                    TexturePenumpang(I, 3) = 32
                ElseIf TexturePenumpang(I, 3) = 32 Then
                    Penumpang03(I).SetTexture(Glob.GetTex("Penumpang33"))
                    TexturePenumpang(I, 3) = 33
                ElseIf TexturePenumpang(I, 3) = 33 Then
                    Penumpang03(I).SetTexture(Glob.GetTex("Penumpang31"))
                    TexturePenumpang(I, 3) = 31
                End If
            End If
            If AdaPenumpang(I, 4) = True Then
                If TexturePenumpang(I, 4) = 41 Then
                    Penumpang04(I).SetTexture(Glob.GetTex("Penumpang42"))
                    TexturePenumpang(I, 4) = 42
                ElseIf TexturePenumpang(I, 4) = 42 Then
                    Penumpang04(I).SetTexture(Glob.GetTex("Penumpang43"))
                    TexturePenumpang(I, 4) = 43
                ElseIf TexturePenumpang(I, 4) = 43 Then
                    Penumpang04(I).SetTexture(Glob.GetTex("Penumpang41"))
                    TexturePenumpang(I, 4) = 41
                End If
            End If
            If AdaPenumpang(I, 5) = True Then
                If TexturePenumpang(I, 5) = 51 Then
                    Penumpang05(I).SetTexture(Glob.GetTex("Penumpang52"))
                    TexturePenumpang(I, 5) = 52
                ElseIf TexturePenumpang(I, 5) = 52 Then
                    Penumpang05(I).SetTexture(Glob.GetTex("Penumpang53"))
                    TexturePenumpang(I, 5) = 53
                ElseIf TexturePenumpang(I, 5) = 53 Then
                    Penumpang05(I).SetTexture(Glob.GetTex("Penumpang51"))
                    TexturePenumpang(I, 5) = 51
                End If
            End If
            If AdaPenumpang(I, 6) = True Then
                If TexturePenumpang(I, 6) = 61 Then
                    Penumpang06(I).SetTexture(Glob.GetTex("Penumpang62"))
                    TexturePenumpang(I, 6) = 62
                ElseIf TexturePenumpang(I, 6) = 62 Then
                    Penumpang06(I).SetTexture(Glob.GetTex("Penumpang63"))
                    TexturePenumpang(I, 6) = 63
                ElseIf TexturePenumpang(I, 6) = 63 Then
                    Penumpang06(I).SetTexture(Glob.GetTex("Penumpang61"))
                    TexturePenumpang(I, 6) = 61
                End If
            End If
            If AdaPenumpang(I, 7) = True Then
                If TexturePenumpang(I, 7) = 71 Then
                    Penumpang07(I).SetTexture(Glob.GetTex("Penumpang72"))
                    TexturePenumpang(I, 7) = 72
                ElseIf TexturePenumpang(I, 7) = 72 Then
                    Penumpang07(I).SetTexture(Glob.GetTex("Penumpang73"))
                    TexturePenumpang(I, 7) = 73
                ElseIf TexturePenumpang(I, 7) = 73 Then
                    Penumpang07(I).SetTexture(Glob.GetTex("Penumpang71"))
                    TexturePenumpang(I, 7) = 71
                End If
            End If
            ' After a hit only one AdaPenumpang flag is True, so only one of these eight blocks
            ' changes a texture per call.
            If AdaPenumpang(I, 8) = True Then
                If TexturePenumpang(I, 8) = 81 Then
                    Penumpang08(I).SetTexture(Glob.GetTex("Penumpang82"))
                    TexturePenumpang(I, 8) = 82
                ElseIf TexturePenumpang(I, 8) = 82 Then
                    Penumpang08(I).SetTexture(Glob.GetTex("Penumpang83"))
                    TexturePenumpang(I, 8) = 83
                ElseIf TexturePenumpang(I, 8) = 83 Then
                    Penumpang08(I).SetTexture(Glob.GetTex("Penumpang81"))
                    TexturePenumpang(I, 8) = 81
                End If
            End If
        ElseIf SpeedBumpTime(I) = 150 Then
            ' Reached on the call after the count hits 150: zeroing the timer stops both branches
            ' until the next hit, the gauge is emptied, and the hero's speed cap returns to 15.
            SpeedBumpTime(I) = 0
            If I = 1 Then
                Form1.WPP1.Value = 0
            Else
                Form1.WPP2.Value = 0
            End If
            HeroMaxSpeed(I) = 15
            ' Clears all eight slot flags so texture cycling stops; TexturePenumpang keeps its
            ' last code, so the next hit resumes that slot's cycle from there.
            For J = 1 To 8
                AdaPenumpang(I, J) = False
            Next
            ' Hides every model for this hero, undoing the single Enable(True) left by the last
            ' hit.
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
