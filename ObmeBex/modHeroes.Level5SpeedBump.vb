Imports QualaLin

Partial Module modHeroes

    Public Sub Hero_SpeedBump_Level5(ByVal PosisiAwal As DxVBLibA.D3DVECTOR, ByVal PosisiAkhir As DxVBLibA.D3DVECTOR, ByVal I As Integer)
        ' Loop counter used only when the penalty ends, to clear the eight passenger flags.
        Dim A As Integer

        ' Each pair holds the start and end of one probe segment, offset from the hero's own
        ' segment and lifted 10 units in Y.
        Dim PosAkhirKiriTengah, PosAwalKiriTengah As DxVBLibA.D3DVECTOR
        Dim PosAkhirTengahKiri, PosAwalTengahKiri As DxVBLibA.D3DVECTOR
        Dim PosAkhirTengahKanan, PosAwalTengahKanan As DxVBLibA.D3DVECTOR

        ' Both hold the heading turned by 90 and wrapped into -180..180; they steer the two
        ' sideways probes.
        Dim SudutKTCopyA As Single
        Dim SudutKTCopyB As Single

        ' Wraps the stored heading back into -180..180 with a single step, so it only works for
        ' headings within one turn of that range; for example 200 becomes -160 and -190 becomes
        ' 170. The result is written back into SudutY(I), so the wrapped value persists after this
        ' call.
        If SudutY(I) > 180 Then
            SudutY(I) = SudutY(I) - 360
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = SudutY(I) + 360
        Else
            SudutY(I) = SudutY(I)
        End If

        ' Turns the heading by 90 and wraps it once; a heading of 120 gives 210, which wraps to
        ' -150.
        SudutKTCopyB = SudutY(I) + 90
        If SudutKTCopyB > 180 Then
            SudutKTCopyB = SudutKTCopyB - 360
        ElseIf SudutKTCopyB < -180 Then
            SudutKTCopyB = SudutKTCopyB + 360
        End If

        ' Computed the same way as SudutKTCopyB, so both sideways probes use the same
        ' perpendicular direction and differ only in the sign applied below.
        SudutKTCopyA = SudutY(I) + 90
        If SudutKTCopyA > 180 Then
            SudutKTCopyA = SudutKTCopyA - 360
        ElseIf SudutKTCopyA < -180 Then
            SudutKTCopyA = SudutKTCopyA + 360
        End If

        ' Front probe start: shifted 20 units along the heading in the X/Z plane through SinT and
        ' CosT, and lifted 10 in Y.
        PosAwalKiriTengah.X = PosisiAwal.X + 20 * Math.SinT(SudutY(I))
        PosAwalKiriTengah.Y = PosisiAwal.Y + 10
        PosAwalKiriTengah.Z = PosisiAwal.Z + 20 * Math.CosT(SudutY(I))

        ' The end point gets the same offset, so the front probe runs parallel to the hero's own
        ' segment.
        PosAkhirKiriTengah.X = PosisiAkhir.X + 20 * Math.SinT(SudutY(I))
        PosAkhirKiriTengah.Y = PosisiAkhir.Y + 10
        PosAkhirKiriTengah.Z = PosisiAkhir.Z + 20 * Math.CosT(SudutY(I))

        ' Side probe placed +3 units along the perpendicular direction and lifted 10 in Y.
        PosAwalTengahKanan.X = PosisiAwal.X + 3 * Math.SinT(SudutKTCopyB)
        PosAwalTengahKanan.Y = PosisiAwal.Y + 10
        PosAwalTengahKanan.Z = PosisiAwal.Z + 3 * Math.CosT(SudutKTCopyB)

        ' Same +3 perpendicular offset applied to the end point.
        PosAkhirTengahKanan.X = PosisiAkhir.X + 3 * Math.SinT(SudutKTCopyB)
        PosAkhirTengahKanan.Y = PosisiAkhir.Y + 10
        PosAkhirTengahKanan.Z = PosisiAkhir.Z + 3 * Math.CosT(SudutKTCopyB)

        ' Mirror probe at -3 units along the same perpendicular, so the two side probes sit 6
        ' units apart with the hero's path midway between them.
        PosAwalTengahKiri.X = PosisiAwal.X - 3 * Math.SinT(SudutKTCopyA)
        PosAwalTengahKiri.Y = PosisiAwal.Y + 10
        PosAwalTengahKiri.Z = PosisiAwal.Z - 3 * Math.CosT(SudutKTCopyA)

        ' End point of the mirrored side probe, with the same -3 offset.
        PosAkhirTengahKiri.X = PosisiAkhir.X - 3 * Math.SinT(SudutKTCopyA)
        PosAkhirTengahKiri.Y = PosisiAkhir.Y + 10
        PosAkhirTengahKiri.Z = PosisiAkhir.Z - 3 * Math.CosT(SudutKTCopyA)

        ' The plain Or evaluates all four Collision calls, so every segment is tested even after
        ' an earlier one hits; the last test uses the unshifted segment at its original height.
        ' Every pedestrian block runs in turn, so when several meshes are hit in one call the
        ' later block overwrites the earlier one's passenger choice.
        If (HumanWalking05.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking05.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking05.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            ' A hit caps the hero at 15; the cap of 20 is restored when the countdown ends.
            HeroMaxSpeed(I) = 15
            ' Setting 1 puts the countdown inside the active range of the timer block below, which
            ' advances it in this same call. A hero still touching the mesh on later calls is
            ' reset to 1 each time, which stretches the penalty.
            SpeedBumpTime(I) = 1
            ' Index 1 maps to WPP1 and any other index to WPP2. The full bar is lowered again by
            ' the timer block before this call returns.
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            ' Only the passenger mesh tied to this pedestrian gets Enable(1) and the other seven
            ' get Enable(0), so one passenger is enabled at a time.
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(1)
            ' The flags mirror the Enable calls. Exactly one is True, which limits the texture
            ' animation below to a single slot.
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = True

        End If

        ' Same four-probe test against HumanWalking04, selecting passenger slot 7.
        If (HumanWalking04.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking04.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking04.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(1)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = True
            AdaPenumpang(I, 8) = False

        End If

        ' Same test against HumanWalking03, selecting slot 6.
        If (HumanWalking03.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking03.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking03.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(1)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = True
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False

        End If

        ' Same test against SHuman03, selecting slot 5.
        If (SHuman03.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman03.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman03.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(1)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = True
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False

        End If

        ' Same test against SHuman02, selecting slot 4.
        If (SHuman02.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman02.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman02.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(1)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = True
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False

        End If

        ' Same test against SHuman04, selecting slot 3.
        If (SHuman04.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman04.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman04.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(1)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = True
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False

        End If

        ' SHuman05 and HumanWalking02 share slot 2, so eight probe tests run here and any one of
        ' them is enough to trigger the penalty.
        If (SHuman05.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman05.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman05.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking02.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking02.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking02.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(1)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = True
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False

        End If

        ' SHuman01 and HumanWalking01 share slot 1. Because this block runs last, slot 1 wins when
        ' it is hit in the same call as any other pedestrian.
        If (SHuman01.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman01.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman01.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            SHuman01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking01.Collision(PosAwalKiriTengah, PosAkhirKiriTengah, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking01.Collision(PosAwalTengahKanan, PosAkhirTengahKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking01.Collision(PosAwalTengahKiri, PosAkhirTengahKiri, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
            HumanWalking01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)) Then

            HeroMaxSpeed(I) = 15
            SpeedBumpTime(I) = 1
            If I = 1 Then
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            Penumpang01(I).Enable(1)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
            AdaPenumpang(I, 1) = True
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = False

        End If

        ' Active countdown: values 1 to 149 advance by one per call. A value of 0 means idle, and
        ' values below 0 or above 150 match neither branch and leave everything unchanged.
        If SpeedBumpTime(I) > 0 And SpeedBumpTime(I) < 150 Then
            SpeedBumpTime(I) = SpeedBumpTime(I) + 1
            If I = 1 Then
                ' The bar drains linearly from 100 toward 0 over 150 steps. At SpeedBumpTime 2 the
                ' value is 100 - 200/150, about 98.67; at 75 it is 50; at 150 it is 0.
                Form1.WPP1.Value = 100 - (SpeedBumpTime(I) * 100) / 150
            Else
                Form1.WPP2.Value = 100 - (SpeedBumpTime(I) * 100) / 150
            End If
            ' Each present passenger cycles through three textures, one step per call. The codes
            ' are the slot number times 10 plus the frame number: 11 goes to 12, 12 to 13, and 13
            ' back to 11. A TexturePenumpang value outside the three codes for its slot matches no
            ' branch, so its texture is left unchanged.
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
            ' Slot 2 follows the same cycle with codes 21, 22 and 23. Slots 3 to 8 below repeat it
            ' with their own tens digit.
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
            ' Slot 8 cycles through codes 81, 82 and 83. Like the other slots, it only animates
            ' while its AdaPenumpang flag is set.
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
            ' This branch runs on the call after the counter reaches 150. Counting the hit call as
            ' the first, 149 calls run the active countdown and the 150th ends the penalty.
            ' Setting 0 returns the counter to idle, so neither branch runs until the next hit.
            SpeedBumpTime(I) = 0
            If I = 1 Then
                Form1.WPP1.Value = 0
            Else
                Form1.WPP2.Value = 0
            End If
            ' Restores the speed cap that a hit lowered to 15.
            HeroMaxSpeed(I) = 20
            ' Clearing all eight flags stops the texture cycling. TexturePenumpang keeps its last
            ' code, so a later hit that picks the same slot resumes the cycle from that frame.
            For A = 1 To 8
                AdaPenumpang(I, A) = False
            Next A
            ' Disables every passenger mesh, leaving none enabled until another collision picks
            ' one.
            Penumpang01(I).Enable(0)
            Penumpang02(I).Enable(0)
            Penumpang03(I).Enable(0)
            Penumpang04(I).Enable(0)
            Penumpang05(I).Enable(0)
            Penumpang06(I).Enable(0)
            Penumpang07(I).Enable(0)
            Penumpang08(I).Enable(0)
        End If

    End Sub

End Module
