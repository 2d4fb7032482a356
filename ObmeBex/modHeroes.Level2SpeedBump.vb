Imports DxVBLibA
Imports QualaLin

Partial Module modHeroes

    ''' <summary>
    ''' For the vehicle at index I, each call tests the movement segment PosisiAwal to PosisiAkhir
    ''' and three shifted copies of it against eleven pedestrian meshes. A hit caps HeroMaxSpeed(I)
    ''' at 12, restarts SpeedBumpTime(I), fills the player's bar and shows one passenger model. The
    ''' same call then advances the countdown, drains the bar and steps the passenger's texture
    ''' frame. The slow-down only ends when the counter reaches 150, so the method must keep being
    ''' called after a hit, even when no new hit occurs. It shares SudutY, HeroMaxSpeed,
    ''' SpeedBumpTime, AdaPenumpang, TexturePenumpang, the Penumpang01..08 arrays and Form1's WPP1
    ''' and WPP2 bars.
    ''' </summary>
    Public Sub Hero_SpeedBump_Level2(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)


        ' Keeps the heading in -180..180 degrees. A single add or subtract of 360 only brings
        ' values within one turn outside that range back into it.
        If SudutY(I) > 180 Then
            ' This writes back into the shared SudutY array, so the caller and later calls see the
            ' wrapped heading. For example, 200 is stored as -160.
            SudutY(I) = SudutY(I) - 360
        ElseIf SudutY(I) < -180 Then
            SudutY(I) = SudutY(I) + 360
        Else
            SudutY(I) = SudutY(I)
        End If

        Dim SudutY1 As Single
        ' Heading turned 90 degrees, used to push the side probes sideways from the vehicle.
        SudutY1 = SudutY(I) + 90
        ' Wrap example: a heading of 120 gives 210, which is stored as -150. A heading of -170
        ' gives -80 and is left unchanged.
        If SudutY1 > 180 Then
            SudutY1 = SudutY1 - 360
        ElseIf SudutY1 < -180 Then
            SudutY1 = SudutY1 + 360
        End If

        ' SudutY2 is computed exactly like SudutY1 and always equals it. Probe 3 reaches the
        ' opposite side only because of the minus signs in its offsets.
        Dim SudutY2 As Single
        SudutY2 = SudutY(I) + 90
        If SudutY2 > 180 Then
            SudutY2 = SudutY2 - 360
        ElseIf SudutY2 < -180 Then
            SudutY2 = SudutY2 + 360
        End If

        ' VB applies the trailing As to every name in the list, so all six are D3DVECTOR structure
        ' locals. Each field is filled in below before any Collision call uses it.
        Dim PosisiAwal1, PosisiAkhir1, PosisiAwal2, PosisiAkhir2, PosisiAwal3, PosisiAkhir3 As D3DVECTOR
        ' Three extra segments run parallel to the given one: 20 units ahead along the heading, 10
        ' units to one side, and 2 units to the other side. All keep the original y. With
        ' SudutY(I) = 0, probe 1 keeps x and moves z by +20.
        PosisiAwal1.x = PosisiAwal.x + 20 * Math.SinT(SudutY(I))
        PosisiAwal1.y = PosisiAwal.y
        PosisiAwal1.z = PosisiAwal.z + 20 * Math.CosT(SudutY(I))

        ' The end point gets the same offset as the start point, so probe 1 keeps the length and
        ' direction of the original segment and is only translated.
        PosisiAkhir1.x = PosisiAkhir.x + 20 * Math.SinT(SudutY(I))
        PosisiAkhir1.y = PosisiAkhir.y
        PosisiAkhir1.z = PosisiAkhir.z + 20 * Math.CosT(SudutY(I))

        ' Probe 2 shifts both ends by 10 along the sideways heading SudutY1. This widens the test
        ' to one flank of the vehicle.
        PosisiAwal2.x = PosisiAwal.x + 10 * Math.SinT(SudutY1)
        PosisiAwal2.y = PosisiAwal.y
        PosisiAwal2.z = PosisiAwal.z + 10 * Math.CosT(SudutY1)

        PosisiAkhir2.x = PosisiAkhir.x + 10 * Math.SinT(SudutY1)
        PosisiAkhir2.y = PosisiAkhir.y
        PosisiAkhir2.z = PosisiAkhir.z + 10 * Math.CosT(SudutY1)

        ' Subtracting the sideways vector instead of adding it reverses its direction. Probe 3
        ' therefore sits 2 units on the flank opposite probe 2.
        PosisiAwal3.x = PosisiAwal.x - 2 * Math.SinT(SudutY2)
        PosisiAwal3.y = PosisiAwal.y
        PosisiAwal3.z = PosisiAwal.z - 2 * Math.CosT(SudutY2)

        PosisiAkhir3.x = PosisiAkhir.x - 2 * Math.SinT(SudutY2)
        PosisiAkhir3.y = PosisiAkhir.y
        PosisiAkhir3.z = PosisiAkhir.z - 2 * Math.CosT(SudutY2)

        ' As applies to the whole list, so every name on these three lines is a Boolean. Only the
        ' three shifted-probe results are kept in variables. The test on the unshifted segment is
        ' made inline inside each If.
        Dim HumanWalking05_1, HumanWalking05_2, HumanWalking05_3, HumanWalking04_1, HumanWalking04_2, HumanWalking04_3, HumanWalking03_1, HumanWalking03_2, HumanWalking03_3 As Boolean
        Dim SHuman03_1, SHuman03_2, SHuman03_3, SHuman02_1, SHuman02_2, SHuman02_3, SHuman04_1, SHuman04_2, SHuman04_3, SHuman05_1, SHuman05_2, SHuman05_3 As Boolean
        Dim HumanWalking02_1, HumanWalking02_2, HumanWalking02_3, HumanWalking01_1, HumanWalking01_2, HumanWalking01_3, SHuman01_1, SHuman01_2, SHuman01_3 As Boolean

        ' All probe results are computed before the If, and VB's Or does not short-circuit either.
        ' Every Collision call therefore runs, including the one on the original segment.
        HumanWalking05_1 = HumanWalking05.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking05_2 = HumanWalking05.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking05_3 = HumanWalking05.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        ' The hit blocks run in sequence, and each one replaces the passenger set by the earlier
        ' ones. If several pedestrians are hit in one call, the last matching block wins, so
        ' passenger 1 takes precedence and passenger 8 yields.
        If HumanWalking05_1 Or HumanWalking05_2 Or HumanWalking05_3 Or HumanWalking05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            ' While the slow-down lasts, the cap is 12. The reset branch at the end restores it to
            ' 15.
            HeroMaxSpeed(I) = 12
            ' Setting 1 instead of adding to it restarts the countdown on every new hit, even one
            ' in the middle of a slow-down.
            SpeedBumpTime(I) = 1
            ' Only index 1 drives WPP1. Any other value of I, not just 2, updates WPP2.
            If I = 1 Then
                ' This 100 never survives the call. The countdown below runs straight away with
                ' SpeedBumpTime = 2 and sets the bar to 99.
                Form1.WPP1.Value = 100
            Else
                Form1.WPP2.Value = 100
            End If
            ' Exactly one passenger model is enabled. AdaPenumpang must match the Enable state,
            ' because the texture animation below reads only AdaPenumpang.
            Penumpang01(I).Enable(False)
            Penumpang02(I).Enable(False)
            Penumpang03(I).Enable(False)
            Penumpang04(I).Enable(False)
            Penumpang05(I).Enable(False)
            Penumpang06(I).Enable(False)
            Penumpang07(I).Enable(False)
            ' HumanWalking05 maps to passenger 8. The mapping for the later blocks is:
            ' HumanWalking04 to 7, HumanWalking03 to 6, SHuman03 to 5, SHuman02 to 4, SHuman04 to
            ' 3, SHuman05 or HumanWalking02 to 2, and SHuman01 or HumanWalking01 to 1.
            Penumpang08(I).Enable(True)
            ' Index M of AdaPenumpang(I, M) matches the model PenumpangM(I). The countdown's
            ' texture steps and the final reset rely on that pairing.
            AdaPenumpang(I, 1) = False
            AdaPenumpang(I, 2) = False
            AdaPenumpang(I, 3) = False
            AdaPenumpang(I, 4) = False
            AdaPenumpang(I, 5) = False
            AdaPenumpang(I, 6) = False
            AdaPenumpang(I, 7) = False
            AdaPenumpang(I, 8) = True
        End If

        ' This block runs after the HumanWalking04 block's model has been hidden by the block
        ' above, or the other way round. Its Enable and AdaPenumpang writes overwrite those of the
        ' HumanWalking05 block whenever both meshes are hit.
        HumanWalking04_1 = HumanWalking04.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking04_2 = HumanWalking04.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking04_3 = HumanWalking04.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        If HumanWalking04_1 Or HumanWalking04_2 Or HumanWalking04_3 Or HumanWalking04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 12
            ' While the vehicle stays in contact with a pedestrian over many calls, every call
            ' sets 1 and the countdown moves it to 2. The bar sits at 99 and the speed stays at 12
            ' until contact ends.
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

        ' Same pattern as above for HumanWalking03. It writes passenger 6 and overrides passengers
        ' 7 and 8 set earlier in the same call.
        HumanWalking03_1 = HumanWalking03.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking03_2 = HumanWalking03.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking03_3 = HumanWalking03.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        ' The four results are combined with non-short-circuit Or. The inline Collision on the
        ' unshifted segment always runs, even when a probe has already hit.
        If HumanWalking03_1 Or HumanWalking03_2 Or HumanWalking03_3 Or HumanWalking03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 12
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

        ' SHuman03 follows the HumanWalking meshes and selects passenger 5.
        SHuman03_1 = SHuman03.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman03_2 = SHuman03.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman03_3 = SHuman03.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        If SHuman03_1 Or SHuman03_2 Or SHuman03_3 Or SHuman03.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 12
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

        ' SHuman02 selects passenger 4. Because it runs after SHuman03, passenger 4 wins over 5
        ' when both are hit.
        SHuman02_1 = SHuman02.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman02_2 = SHuman02.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman02_3 = SHuman02.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        If SHuman02_1 Or SHuman02_2 Or SHuman02_3 Or SHuman02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 12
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

        ' SHuman04 selects passenger 3. Precedence follows the order of these blocks, not the
        ' numbers in the mesh names.
        SHuman04_1 = SHuman04.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman04_2 = SHuman04.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman04_3 = SHuman04.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        If SHuman04_1 Or SHuman04_2 Or SHuman04_3 Or SHuman04.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 12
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

        ' This block tests two meshes, so all six shifted-probe results for SHuman05 and
        ' HumanWalking02 are computed before the combined If.
        SHuman05_1 = SHuman05.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman05_2 = SHuman05.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman05_3 = SHuman05.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking02_1 = HumanWalking02.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking02_2 = HumanWalking02.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking02_3 = HumanWalking02.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        ' A hit on either mesh, by any of the eight tests, leads to the same result: passenger 2.
        If SHuman05_1 Or SHuman05_2 Or SHuman05_3 Or SHuman05.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
        HumanWalking02_1 Or HumanWalking02_2 Or HumanWalking02_3 Or HumanWalking02.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            HeroMaxSpeed(I) = 12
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

        ' The last block is SHuman01 together with HumanWalking01. Nothing runs after it, so
        ' passenger 1 survives any other hit in the same call.
        SHuman01_1 = SHuman01.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman01_2 = SHuman01.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        SHuman01_3 = SHuman01.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking01_1 = HumanWalking01.Collision(PosisiAwal1, PosisiAkhir1, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking01_2 = HumanWalking01.Collision(PosisiAwal2, PosisiAkhir2, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)
        HumanWalking01_3 = HumanWalking01.Collision(PosisiAwal3, PosisiAkhir3, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING)

        ' The eight Collision results are ORed as in the passenger-2 block. All eight calls are
        ' made whatever the earlier results.
        If SHuman01_1 Or SHuman01_2 Or SHuman01_3 Or SHuman01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Or _
        HumanWalking01_1 Or HumanWalking01_2 Or HumanWalking01_3 Or HumanWalking01.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_ACCURATETESTING) Then
            ' The speed, timer and bar writes here are identical to those in every other block.
            ' Only the passenger choice differs between blocks.
            HeroMaxSpeed(I) = 12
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

        ' Running even on the call that registered a hit, this moves SpeedBumpTime from 1 to 2
        ' straight away. After a hit, 149 calls count from 1 up to 150, and one more call ends the
        ' slow-down.
        If SpeedBumpTime(I) > 0 And SpeedBumpTime(I) < 150 Then
            ' A SpeedBumpTime of 0 means idle, and neither branch runs. The same is true for any
            ' value below 0 or above 150, which would stay frozen until a hit sets 1.
            SpeedBumpTime(I) += 1
            If I = 1 Then
                ' The bar drains linearly from 100 to 0 over 150 steps. At t = 2, 100 - 200/150 =
                ' 98.67, which CInt rounds to 99. At t = 150 it is 0.
                Form1.WPP1.Value = CInt(100 - (SpeedBumpTime(I) * 100 / 150))
            Else
                ' Same linear drain for the second bar. At t = 75 the result is 100 - 7500/150 =
                ' 50.
                Form1.WPP2.Value = CInt(100 - (SpeedBumpTime(I) * 100 / 150))
            End If
            ' Each active passenger steps through three textures per call: 11 to 12 to 13 and back
            ' to 11, where the tens digit is the passenger number. If TexturePenumpang holds any
            ' other value, the texture stays as it is. The frame is not reset on a hit, so a new
            ' passenger continues from the frame it last stored.
            If AdaPenumpang(I, 1) = True Then
                ' The texture cycle only starts if TexturePenumpang(I, 1) already holds 11, 12 or
                ' 13. This code never seeds that value; it only moves it around the three-step
                ' loop.
                If TexturePenumpang(I, 1) = 11 Then
                    ' The animation advances once per call, so its speed follows how often this
                    ' method is called.
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang12"))
                    ' The stored frame number must match the texture just set. The next call reads
                    ' it to choose the following frame.
                    TexturePenumpang(I, 1) = 12
                ElseIf TexturePenumpang(I, 1) = 12 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang13"))
                    TexturePenumpang(I, 1) = 13
                ElseIf TexturePenumpang(I, 1) = 13 Then
                    Penumpang01(I).SetTexture(Glob.GetTex("Penumpang11"))
                    TexturePenumpang(I, 1) = 11
                End If
            End If
            ' Passenger 2 runs the same three-step loop, using frame numbers 21 to 23 and the
            ' matching Penumpang2x textures.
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
            ' The loop for passenger 3 uses 31, 32 and 33. Each texture is looked up by name
            ' through Glob.GetTex on every step.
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
            ' Passenger 4 cycles through 41, 42 and 43.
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
            ' Passenger 5 cycles through 51, 52 and 53.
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
            ' Passenger 6 cycles through 61, 62 and 63.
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

            ' Passenger 7 cycles through 71, 72 and 73. Only one AdaPenumpang flag is true after a
            ' hit, so in practice at most one of these eight blocks changes a texture per call.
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
            ' Passenger 8 cycles through 81, 82 and 83. It is reached only if the HumanWalking05
            ' block was the last to match.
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
            ' Returning to 0 makes the countdown idle until the next hit sets it to 1.
            SpeedBumpTime(I) = 0
            ' The bar is set to exactly 0 here, matching the last drained value at t = 150. It
            ' then stays at 0 until the next hit.
            If I = 1 Then
                Form1.WPP1.Value = 0
            Else
                Form1.WPP2.Value = 0
            End If
            ' Full speed again. This must stay in step with the 12 set by the hit blocks.
            HeroMaxSpeed(I) = 15
            ' Clears both the flags and the models, so a stale AdaPenumpang cannot keep animating
            ' a hidden passenger.
            For M As Integer = 1 To 8
                ' Looping over 1 To 8 clears every passenger flag for this vehicle, so the texture
                ' blocks stay idle until a hit sets a flag again.
                AdaPenumpang(I, M) = False
            Next
            ' All eight models are hidden together with their flags. This keeps the rule that a
            ' model is shown only while its AdaPenumpang entry is true.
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
