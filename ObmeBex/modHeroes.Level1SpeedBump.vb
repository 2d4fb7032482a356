' Detects when hero I's movement segment touches any of several human meshes. On contact it caps
' HeroMaxSpeed(I) at 8, starts a 150-step SpeedBumpTime(I) countdown shown on a WPP progress bar,
' and shows one passenger mesh, recording its slot in AdaPenumpang. The contact test uses four
' parallel segments built from PosisiAwal→PosisiAkhir and the heading SudutY(I), so contact is
' caught across a widened band instead of a single line. While the countdown runs, each call
' advances it by one, drains the bar and cycles the shown passenger's textures through
' TexturePenumpang. The routine expects to be called once per update for the same I: reaching 150
' restores speed 12, clears every flag and hides all eight passenger meshes.
Option Strict Off
Option Explicit On
Imports QualaLin
Imports System.Math
Partial Module modHeroes

    Sub Hero_SpeedBump_Level1(ByVal PosisiAwal As DxVBLibA.D3DVECTOR, ByVal PosisiAkhir As DxVBLibA.D3DVECTOR, ByVal I As Integer)
        Dim i1 As Integer
        ' Three extra endpoint pairs. tmppos5/6 are shifted along the heading, tmppos1/2 to one
        ' side of it and tmppos3/4 to the other.
        Dim tmppos2 As DxVBLibA.D3DVECTOR
        Dim tmppos1 As DxVBLibA.D3DVECTOR
        Dim tmppos4 As DxVBLibA.D3DVECTOR
        Dim tmppos3 As DxVBLibA.D3DVECTOR
        Dim tmppos6 As DxVBLibA.D3DVECTOR
        Dim tmppos5 As DxVBLibA.D3DVECTOR
        ' Both angles receive the same value, the heading turned by 90 degrees. They set the
        ' sideways direction of the side segments.
        Dim tmpsudut21 As Single
        Dim tmpsudut4 As Single

        ' Wraps SudutY(I) into -180..180 with a single step of 360 and writes the result back to
        ' the shared array, so later readers see the wrapped heading. For example, 200 becomes
        ' -160 and -190 becomes 170. A value beyond ±540 is still outside the range after this one
        ' step.
        If SudutY(I) > 180 Then
            SudutY(I) = SudutY(I) - 360
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = SudutY(I) + 360
        Else
            SudutY(I) = SudutY(I)
        End If

        ' Perpendicular heading, wrapped the same way. For example, SudutY 100 gives 190, which
        ' wraps to -170.
        tmpsudut4 = SudutY(I) + 90
        If tmpsudut4 > 180 Then
            tmpsudut4 = tmpsudut4 - 360
        ElseIf tmpsudut4 < -180 Then
            tmpsudut4 = tmpsudut4 + 360
        End If


        ' Same computation as tmpsudut4. The two side segments below differ only in the sign and
        ' size of their offset.
        tmpsudut21 = SudutY(I) + 90
        If tmpsudut21 > 180 Then
            tmpsudut21 = tmpsudut21 - 360
        ElseIf tmpsudut21 < -180 Then
            tmpsudut21 = tmpsudut21 + 360
        End If

        ' Front segment: both endpoints move 15 units along the heading in the x-z plane. x takes
        ' the SinT term and z the CosT term, and y is left unchanged so every test stays at the
        ' height of the input segment.
        tmppos5.x = PosisiAwal.x + 15 * Math.SinT(SudutY(I))
        tmppos5.y = PosisiAwal.y
        tmppos5.z = PosisiAwal.z + 15 * Math.CosT(SudutY(I))

        tmppos6.x = PosisiAkhir.x + 15 * Math.SinT(SudutY(I))
        tmppos6.y = PosisiAkhir.y
        tmppos6.z = PosisiAkhir.z + 15 * Math.CosT(SudutY(I))

        ' Side segment moved 7 units toward the +90 direction.
        tmppos1.x = PosisiAwal.x + 7 * Math.SinT(tmpsudut4)
        tmppos1.y = PosisiAwal.y
        tmppos1.z = PosisiAwal.z + 7 * Math.CosT(tmpsudut4)

        tmppos2.x = PosisiAkhir.x + 7 * Math.SinT(tmpsudut4)
        tmppos2.y = PosisiAkhir.y
        tmppos2.z = PosisiAkhir.z + 7 * Math.CosT(tmpsudut4)

        ' Subtracting moves this segment 9 units the other way, so the band of tested lines spans
        ' from -9 to +7 units across the original line.
        tmppos3.x = PosisiAwal.x - 9 * Math.SinT(tmpsudut21)
        tmppos3.y = PosisiAwal.y
        tmppos3.z = PosisiAwal.z - 9 * Math.CosT(tmpsudut21)

        tmppos4.x = PosisiAkhir.x - 9 * Math.SinT(tmpsudut21)
        tmppos4.y = PosisiAkhir.y
        tmppos4.z = PosisiAkhir.z - 9 * Math.CosT(tmpsudut21)



        ' Each Collision call tests one segment against HumanWalking05 with first-contact testing,
        ' and a hit on any of the four segments enters the block. VB's Or does not short-circuit,
        ' so all four calls run even after one reports contact. The blocks that follow each write
        ' the full set of flags, so when several meshes are hit in one call, the last matching
        ' block decides which passenger is shown.
        If HumanWalking05.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking05.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking05.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           HumanWalking05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then

            ' Caps top speed at 8 and starts the countdown at 1. A contact while a countdown is
            ' running restarts it, so repeated contact keeps the slowdown going. The timer block
            ' below increments the counter in this same call, so the bar set to 100 here is
            ' immediately redrawn at about 98.7 (100 - 2*100/150).
            HeroMaxSpeed(I) = 8
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            ' Exactly one of this hero's eight Penumpang meshes is enabled, slot 8 for
            ' HumanWalking05.
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            Penumpang08(I).Enable(True)

            ' AdaPenumpang mirrors the enabled mesh: only slot 8 is true. These flags select which
            ' texture cycle runs during the countdown.
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = True
        End If

        ' HumanWalking04 maps to passenger slot 7, with the same speed, timer and bar effects as
        ' above.
        If HumanWalking04.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking04.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking04.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           HumanWalking04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then

            HeroMaxSpeed(I) = 8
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

        ' HumanWalking03 maps to passenger slot 6 and overrides a slot chosen by an earlier block
        ' in this call.
        If HumanWalking03.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking03.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking03.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           HumanWalking03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then

            HeroMaxSpeed(I) = 8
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
        If SHuman03.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman03.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman03.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           SHuman03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then
            HeroMaxSpeed(I) = 8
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
        If SHuman02.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman02.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman02.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           SHuman02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then
            HeroMaxSpeed(I) = 8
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
        If SHuman04.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman04.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman04.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           SHuman04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then
            HeroMaxSpeed(I) = 8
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

        ' Either SHuman05 or HumanWalking02 maps to slot 2. All eight Collision calls in this
        ' condition are evaluated every time.
        If SHuman05.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman05.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman05.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           SHuman05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking02.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking02.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking02.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
           HumanWalking02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then
            HeroMaxSpeed(I) = 8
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

        ' Either SHuman01 or HumanWalking01 maps to slot 1. As the final check, it wins over any
        ' earlier hit in the same call.
        If SHuman01.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
             SHuman01.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
             SHuman01.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            SHuman01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking01.Collision(tmppos5, tmppos6, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
             HumanWalking01.Collision(tmppos1, tmppos2, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
             HumanWalking01.Collision(tmppos3, tmppos4, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Or _
            HumanWalking01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_FIRSTCONTACT) Then
            HeroMaxSpeed(I) = 8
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

        ' The countdown runs only for values 1 through 149, and 0 means idle. A value above 150 or
        ' below 0 matches neither branch and stays as it is.
        If ((SpeedBumpTime(I) > 0 And SpeedBumpTime(I) < 150)) Then
            ' After this step the counter is 2..150. On the call where it becomes 150 the bar
            ' reaches 0, and the reset branch runs on the following call.
            SpeedBumpTime(I) = SpeedBumpTime(I) + 1
            If I = 1 Then
                ' The bar shows 100 - t*100/150. For example, t = 75 gives 50 and t = 150 gives 0.
                ' The division is floating-point and the result is converted implicitly to the
                ' bar's Value under Option Strict Off.
                Form1.WPP1.Value = 100 - (SpeedBumpTime(I) * 100 / 150)
            Else
                Form1.WPP2.Value = 100 - (SpeedBumpTime(I) * 100 / 150)
            End If


            ' Each tick advances the shown passenger's texture through a three-step cycle kept in
            ' TexturePenumpang, 11→12→13→11 for slot 1, so its look changes on every call. A
            ' stored value outside the slot's three codes matches no branch and leaves the texture
            ' as it is.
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

            ' Slot 2 cycles the same way: 21→22→23→21.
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
            ' Slot 3 cycles 31→32→33→31.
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
            ' Slot 4 cycles 41→42→43→41.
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

            ' Slot 5 cycles 51→52→53→51.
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
            ' Slot 6 cycles 61→62→63→61.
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

            ' Slot 7 cycles 71→72→73→71.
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
            ' Slot 8 cycles 81→82→83→81.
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
            ' Reached on the call after the counter hit 150. Setting it to 0 keeps both branches
            ' idle until a new contact sets it back to 1.
            SpeedBumpTime(I) = 0

            If I = 1 Then
                Form1.WPP1.Value = 0
            Else
                Form1.WPP2.Value = 0
            End If
            ' Restores top speed to 12, clears all eight AdaPenumpang flags and hides every
            ' passenger mesh, undoing all that a hit block set. TexturePenumpang is not reset, so
            ' on the next contact the cycle continues from its last stored value.
            HeroMaxSpeed(I) = 12
            For i1 = 1 To 8
                AdaPenumpang(I, i1) = False
            Next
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
