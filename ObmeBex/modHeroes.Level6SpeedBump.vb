' Each call handles the level-six speed-bump effect for one hero index. It builds four short line
' segments around the hero's movement from PosisiAwal to PosisiAkhir and tests them against eight
' scene objects. A hit caps HeroMaxSpeed at 20, starts the SpeedBumpTime counter and shows exactly
' one of the eight Penumpang meshes for that hero, which is recorded in AdaPenumpang. Later calls
' advance the counter, drain the WPP1 or WPP2 progress bar and cycle the shown mesh through three
' textures. When the counter reaches 150, everything is switched off and the cap is raised to 25.
' All state lives in module-level arrays indexed by I, so the effect only advances when this
' method is called again for the same I.
Imports DxVBLibA
Imports QualaLin

Partial Module modHeroes

#Region "SpeedBump"
    Public Sub Hero_SpeedBump_Level6(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
        ' Wraps the heading into -180..180 with a single adjustment, so a value of 200 becomes
        ' -160, while an input beyond 540 in either direction stays out of range after this step.
        ' The result is written back into SudutY, so the wrapped heading persists for later calls.
        If SudutY(I) > 180 Then
            SudutY(I) = SudutY(I) - 360
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = SudutY(I) + 360
        Else
            SudutY(I) = SudutY(I)
        End If

        ' Sideways offset of the two flanking segments, in the same units as the positions. The
        ' forward segment uses 20 instead, and all three sit 10 above the path.
        Const MaxSudutSamping As Single = 3
        Dim SudutDepan As Single
        Dim SudutBelakang As Single
        ' Heading turned by 90 and wrapped the same way, so with SudutY = 120 this gives 210, then
        ' -150.
        SudutDepan = SudutY(I) + 90
        If SudutDepan > 180 Then
            SudutDepan = SudutDepan - 360
        ElseIf SudutDepan < -180 Then
            SudutDepan = SudutDepan + 360
        End If
        ' Computed identically to SudutDepan, so the two angles are always equal. The right-hand
        ' points differ from the left-hand ones only because they subtract the offset instead of
        ' adding it, which mirrors them onto the other side of the path.
        SudutBelakang = SudutY(I) + 90
        If SudutBelakang > 180 Then
            SudutBelakang = SudutBelakang - 360
        ElseIf SudutBelakang < -180 Then
            SudutBelakang = SudutBelakang + 360
        End If

        Dim Senter01 As D3DVECTOR
        Dim Senter02 As D3DVECTOR
        Dim Kiri01 As D3DVECTOR
        Dim Kiri02 As D3DVECTOR
        Dim Kanan01 As D3DVECTOR
        Dim Kanan02 As D3DVECTOR

        ' Forward segment: the whole movement is shifted 20 along the heading and lifted 10, so an
        ' object lying just ahead of the hero is hit before the hero reaches it.
        Senter01.x = PosisiAwal.x + (20 * Math.SinT(SudutY(I)))
        Senter01.y = PosisiAwal.y + 10
        Senter01.z = PosisiAwal.z + (20 * Math.CosT(SudutY(I)))

        Senter02.x = PosisiAkhir.x + (20 * Math.SinT(SudutY(I)))
        Senter02.y = PosisiAkhir.y + 10
        Senter02.z = PosisiAkhir.z + (20 * Math.CosT(SudutY(I)))

        ' Left segment: the movement is shifted 3 along SudutDepan and lifted 10, widening the
        ' test beyond the single centre line.
        Kiri01.x = PosisiAwal.x + (MaxSudutSamping * Math.SinT(SudutDepan))
        Kiri01.y = PosisiAwal.y + 10
        Kiri01.z = PosisiAwal.z + (MaxSudutSamping * Math.CosT(SudutDepan))

        Kiri02.x = PosisiAkhir.x + (MaxSudutSamping * Math.SinT(SudutDepan))
        Kiri02.y = PosisiAkhir.y + 10
        Kiri02.z = PosisiAkhir.z + (MaxSudutSamping * Math.CosT(SudutDepan))

        ' Right segment: shifted 3 against the same direction, so together with the left segment
        ' the raised segments span a band 6 wide.
        Kanan01.x = PosisiAwal.x - (MaxSudutSamping * Math.SinT(SudutBelakang))
        Kanan01.y = PosisiAwal.y + 10
        Kanan01.z = PosisiAwal.z - (MaxSudutSamping * Math.CosT(SudutBelakang))

        Kanan02.x = PosisiAkhir.x - (MaxSudutSamping * Math.SinT(SudutBelakang))
        Kanan02.y = PosisiAkhir.y + 10
        Kanan02.z = PosisiAkhir.z - (MaxSudutSamping * Math.CosT(SudutBelakang))

        ' Each object is tested with four segments: the three raised ones and the raw path. VB Or
        ' does not short-circuit, so all four Collision calls run even after a hit. A hit caps
        ' speed at 20, restarts the counter at 1, fills the bar and shows only the eighth mesh.
        If HumanWalking05.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking05.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking05.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            ' I = 1 updates WPP1, and any other index updates WPP2; the later blocks do the same
            ' on one line.
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If

            ' Only one passenger mesh is visible at a time. AdaPenumpang mirrors these Enable
            ' flags, so the texture cycling further down touches only the shown mesh.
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

        ' Same pattern for the next object, mapped to slot 7. The blocks run in order and each
        ' overwrites all eight flags. When several objects are hit in one call, the last matching
        ' block decides the slot, so slot 1 takes precedence.
        If HumanWalking04.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking04.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking04.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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
        If HumanWalking03.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking03.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking03.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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

        ' SHuman03 maps to slot 5, SHuman02 below to slot 4 and SHuman04 to slot 3, so the object
        ' numbers do not follow the slot numbers.
        If SHuman03.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman03.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman03.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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

        If SHuman02.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman02.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman02.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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

        If SHuman04.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman04.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman04.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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

        ' Two objects share this block, giving eight segment tests in all, and a hit on either one
        ' selects slot 2.
        If SHuman05.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman05.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman05.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking02.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking02.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking02.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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

        ' Last collision block, so a match on SHuman01 or HumanWalking01 overrides every earlier
        ' match in the same call and selects slot 1.
        If SHuman01.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman01.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman01.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or SHuman01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking01.Collision(Senter01, Senter02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking01.Collision(Kiri01, Kiri02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking01.Collision(Kanan01, Kanan02, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or HumanWalking01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 20
            SpeedBumpTime(I) = 1
            If I = 1 Then Form1.WPP1.Value = 100 Else Form1.WPP2.Value = 100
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

        ' The countdown runs while the counter is 1..149. A hit in this same call has just set it
        ' to 1, so it is raised to 2 at once and the bar shows CInt(100 - 2*100/150) = 99 rather
        ' than the 100 set above. A new hit during a running countdown restarts it from this
        ' point.
        If SpeedBumpTime(I) > 0 And SpeedBumpTime(I) < 150 Then
            SpeedBumpTime(I) = SpeedBumpTime(I) + 1
            ' The bar falls linearly with the counter: at 75 it reads 50, and when the counter is
            ' raised from 149 to 150 it reads 0.
            If I = 1 Then Form1.WPP1.Value = CInt(100 - (SpeedBumpTime(I) * 100 / 150)) Else Form1.WPP2.Value = CInt(100 - (SpeedBumpTime(I) * 100 / 150))

            ' Each call steps the shown mesh to its next texture, 11 to 12 to 13 and back to 11,
            ' so the texture changes on every call while the countdown runs. A TexturePenumpang
            ' value outside the three codes for the slot leaves the texture untouched, so the
            ' array must already hold one of them before the first hit.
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

            ' Slot 2 uses codes 21..23 and texture names built the same way. The remaining slots
            ' follow this pattern with their own tens digit.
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

            ' Slot 3 cycles codes 31, 32 and 33.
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

            ' Slot 4 cycles codes 41, 42 and 43.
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

            ' Slot 5 cycles codes 51, 52 and 53.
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

            ' Slot 6 cycles codes 61, 62 and 63.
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

            ' Slot 7 cycles codes 71, 72 and 73.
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

            ' Slot 8 cycles codes 81, 82 and 83, with the same fall-through on any other value.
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
            ' Reached on the call after the counter hits 150. The effect ends, and the counter
            ' returns to 0, so neither branch runs again until the next hit. The bar is cleared.
            SpeedBumpTime(I) = 0
            If I = 1 Then Form1.WPP1.Value = 0 Else Form1.WPP2.Value = 0

            ' The cap is set to 25, not restored to any earlier value. Every passenger flag and
            ' mesh is switched off, but TexturePenumpang is left as it is, so the next effect
            ' resumes from the last texture code shown.
            HeroMaxSpeed(I) = 25
            Dim a As Integer
            For a = 1 To 8
                AdaPenumpang(I, a) = False
            Next a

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
#End Region

End Module
