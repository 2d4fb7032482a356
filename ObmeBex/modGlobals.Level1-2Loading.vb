' Loads the 3D assets for one of two levels into module-wide variables that the rest of the
' program shares. Each sub opens a PAK archive with TV.OpenPAKFile, creates meshes through
' Scene.CreateMeshBuilder, loads each mesh from a .3ds file by name, then closes the archive
' before opening the next one. Every mesh load in these subs happens between an open and its
' matching close. Both subs assign the same globals (Warning, StartLine, Finish, Pohon to Pohon3,
' SHuman01 to 05, HumanWalking01 to 05, the Penumpang arrays, Light, Light1 and Light2), so
' whichever runs last decides which level's meshes those names refer to.
Option Strict Off
Option Explicit On
Imports DxVBLibA
Partial Module modGlobals

    ''' <summary>
    ''' Builds the level 1 scene: the road from the shared road archive, then markers, trees, people
    ''' and passengers from the level 1 archive, and finally the light objects.
    ''' </summary>
    Public Sub Globals_Level1_Loading()
        ' Load3DSMesh calls below take file names without a folder, and the files are loaded while
        ' this archive is open.
        TV.OpenPAKFile("Roads\Roads.PAK")
        City1 = Scene.CreateMeshBuilder("")
        City1.Load3DSMesh("RoadLv1.3ds", True, True, False, True, True)
        City1.SetPosition(0, 161, 0)
        ' Closes the road archive before the level archive is opened, so the level's model files
        ' are loaded only while its own archive is open.
        TV.ClosePAKFile()

        ' From here to the close after the passenger loop, every Load3DSMesh file name refers to
        ' this archive.
        TV.OpenPAKFile("Level\Level1\3ds.PAK")

        ' Warning, StartLine and Finish all pass True as the last Load3DSMesh flag, like the road,
        ' and are all placed at (-10, 50, 0).
        Warning = Scene.CreateMeshBuilder("")
        Warning.Load3DSMesh("Warnlv1.3ds", True, True, False, True, True)
        Warning.Optimize()
        Warning.SetPosition(-10, 50, 0)

        StartLine = Scene.CreateMeshBuilder("")
        StartLine.Load3DSMesh("StaLv1.3ds", True, True, False, True, True)
        StartLine.Optimize()
        StartLine.SetPosition(-10, 50, 0)

        Finish = Scene.CreateMeshBuilder("")
        Finish.Load3DSMesh("FinLv1.3ds", True, True, False, True, True)
        Finish.Optimize()
        Finish.SetPosition(-10, 50, 0)

        ' The tree and human meshes pass False as the last Load3DSMesh flag, unlike the road and
        ' marker meshes above.
        Pohon = Scene.CreateMeshBuilder("")
        Pohon.Load3DSMesh("Pohon01.3DS", True, True, False, True, False)
        Pohon.Optimize()
        Pohon.SetPosition(-10, 20, 0)

        Pohon2 = Scene.CreateMeshBuilder("")
        Pohon2.Load3DSMesh("Pohon02.3DS", True, True, False, True, False)
        Pohon2.Optimize()
        Pohon2.SetPosition(-10, 20, 0)

        Pohon3 = Scene.CreateMeshBuilder("")
        Pohon3.Load3DSMesh("Pohon03.3DS", True, True, False, True, False)
        Pohon3.Optimize()
        Pohon3.SetPosition(-10, 50, 0)

        ' The standing humans each get their own height: 11, 15, 12, 10 and 10 for SHuman01 to
        ' SHuman05, all at x -10 and z 0.
        SHuman01 = Scene.CreateMeshBuilder("")
        SHuman01.Load3DSMesh("SHuman01.3ds", True, True, False, True, False)
        SHuman01.Optimize()
        SHuman01.SetPosition(-10, 11, 0)

        SHuman02 = Scene.CreateMeshBuilder("")
        SHuman02.Load3DSMesh("SHuman02.3ds", True, True, False, True, False)
        SHuman02.Optimize()
        SHuman02.SetPosition(-10, 15, 0)

        SHuman03 = Scene.CreateMeshBuilder("")
        SHuman03.Load3DSMesh("SHuman03.3ds", True, True, False, True, False)
        SHuman03.Optimize()
        SHuman03.SetPosition(-10, 12, 0)

        SHuman04 = Scene.CreateMeshBuilder("")
        SHuman04.Load3DSMesh("SHuman04.3ds", True, True, False, True, False)
        ' From SHuman04 onward, SetPosition comes before Optimize. HumanWalking02 to 05 further
        ' down are positioned but never optimized.
        SHuman04.SetPosition(-10, 10, 0)
        SHuman04.Optimize()

        SHuman05 = Scene.CreateMeshBuilder("")
        SHuman05.Load3DSMesh("SHuman05.3ds", True, True, False, True, False)
        SHuman05.SetPosition(-10, 10, 0)
        SHuman05.Optimize()

        ' Each walking-human mesh is placed at (-10, 10, 0) before its position is read back
        ' below.
        HumanWalking01 = Scene.CreateMeshBuilder("")
        HumanWalking01.Load3DSMesh("WHuman01.3ds", True, True, False, True, False)
        HumanWalking01.SetPosition(-10, 10, 0)
        HumanWalking01.Optimize()

        HumanWalking02 = Scene.CreateMeshBuilder("")
        HumanWalking02.Load3DSMesh("WHuman02.3ds", True, True, False, True, False)
        HumanWalking02.SetPosition(-10, 10, 0)

        HumanWalking03 = Scene.CreateMeshBuilder("")
        HumanWalking03.Load3DSMesh("WHuman03.3ds", True, True, False, True, False)
        HumanWalking03.SetPosition(-10, 10, 0)

        HumanWalking04 = Scene.CreateMeshBuilder("")
        HumanWalking04.Load3DSMesh("WHuman04.3ds", True, True, False, True, False)
        HumanWalking04.SetPosition(-10, 10, 0)

        HumanWalking05 = Scene.CreateMeshBuilder("")
        HumanWalking05.Load3DSMesh("WHuman05.3ds", True, True, False, True, False)
        HumanWalking05.SetPosition(-10, 10, 0)

        ' Records each walking mesh's position right after SetPosition, so each Posisi variable
        ' holds (-10, 10, 0) here. Level 2's loader does not assign these variables.
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition

        ' Fills slots 1 and 2 of each of the eight passenger arrays, so those arrays must allow
        ' index 2. Slot 0, if present, is not touched here.
        For I = 1 To 2

            ' The object made by New is replaced on the next line by the mesh that
            ' Scene.CreateMeshBuilder returns, so the builder's mesh is the one kept.
            Penumpang01(I) = New QualaLin.TVMeshClass
            Penumpang01(I) = Scene.CreateMeshBuilder("")
            Penumpang01(I).Load3DSMesh("Penump01.3ds", True, True, False, True, False)
            Penumpang01(I).ScaleMesh(1.3, 1.3, 1.3)
            ' Every passenger mesh is scaled by 1.3 on all three axes and starts disabled, so
            ' other code has to enable one before it appears.
            Penumpang01(I).Enable(False)

            Penumpang02(I) = New QualaLin.TVMeshClass
            Penumpang02(I) = Scene.CreateMeshBuilder("")
            Penumpang02(I).Load3DSMesh("Penump02.3ds", True, True, False, True, False)
            Penumpang02(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang02(I).Enable(False)

            Penumpang03(I) = New QualaLin.TVMeshClass
            Penumpang03(I) = Scene.CreateMeshBuilder("")
            Penumpang03(I).Load3DSMesh("Penump03.3ds", True, True, False, True, False)
            Penumpang03(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang03(I).Enable(False)

            Penumpang04(I) = New QualaLin.TVMeshClass
            Penumpang04(I) = Scene.CreateMeshBuilder("")
            Penumpang04(I).Load3DSMesh("Penump04.3ds", True, True, False, True, False)
            Penumpang04(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang04(I).Enable(False)

            Penumpang05(I) = New QualaLin.TVMeshClass
            Penumpang05(I) = Scene.CreateMeshBuilder("")
            Penumpang05(I).Load3DSMesh("Penump05.3ds", True, True, False, True, False)
            Penumpang05(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang05(I).Enable(False)

            Penumpang06(I) = New QualaLin.TVMeshClass
            Penumpang06(I) = Scene.CreateMeshBuilder("")
            Penumpang06(I).Load3DSMesh("Penump06.3ds", True, True, False, True, False)
            Penumpang06(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang06(I).Enable(False)

            Penumpang07(I) = New QualaLin.TVMeshClass
            Penumpang07(I) = Scene.CreateMeshBuilder("")
            Penumpang07(I).Load3DSMesh("Penump07.3ds", True, True, False, True, False)
            Penumpang07(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang07(I).Enable(False)

            Penumpang08(I) = New QualaLin.TVMeshClass
            Penumpang08(I) = Scene.CreateMeshBuilder("")
            Penumpang08(I).Load3DSMesh("Penump08.3ds", True, True, False, True, False)
            Penumpang08(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang08(I).Enable(False)

        Next
        ' Closes the level archive only after both passes of the passenger loop, since all sixteen
        ' passenger loads read from it.
        TV.ClosePAKFile()
        ' The light objects are created after the archive is closed because they load nothing from
        ' it.
        Light = New QualaLin.TVLightEngineClass


        ' Light1 and Light2 get fresh objects in slots 1 and 2, the same slots the passenger
        ' arrays use.
        For I = 1 To 2
            Light1(I) = New QualaLin.TVLightEngineClass
            Light2(I) = New QualaLin.TVLightEngineClass
        Next

    End Sub

    ''' <summary>
    ''' Builds the level 2 scene in the same order as level 1. It uses the same global names, loads
    ''' different model files, and also sets Pohon4 and Pohon5.
    ''' </summary>
    Public Sub Globals_Level2_Loading()
        TV.OpenPAKFile("Roads\Roads.PAK")

        City2 = Scene.CreateMeshBuilder("")
        ' Both sidewalk images are extracted while the road archive is open and before RoadLv2.3ds
        ' is loaded.
        TV.ExtractFromPAK("Trotoar1.jpg", "Trotoar1.jpg", 1)
        TV.ExtractFromPAK("Trotoar.jpg", "Trotoar.jpg", 1)
        ' City2 sits at the origin, while level 1's City1 is raised to y 161.
        City2.Load3DSMesh("RoadLv2.3ds", True, True, False, True, True)
        City2.SetPosition(0, 0, 0)

        ' Closes the road archive before the level 2 archive is opened, as in level 1.
        TV.ClosePAKFile()

        ' Every Load3DSMesh call up to the close after the passenger loop reads from this archive.
        TV.OpenPAKFile("Level\Level2\3ds.PAK")

        ' None of the level 2 meshes are optimized. The markers go to (0, -100, 0) instead of
        ' level 1's (-10, 50, 0).
        Warning = Scene.CreateMeshBuilder("")
        Warning.Load3DSMesh("Warning.3ds", True, True, False, True, True)
        Warning.SetPosition(0, -100, 0)

        StartLine = Scene.CreateMeshBuilder("")
        StartLine.Load3DSMesh("StaLv2.3ds", True, True, False, True, True)
        StartLine.SetPosition(0, -100, 0)

        Finish = Scene.CreateMeshBuilder("")
        Finish.Load3DSMesh("FinLv2.3ds", True, True, False, True, True)
        Finish.SetPosition(0, -100, 0)


        ' Pohon and Pohon5 sit at y -139, and the other trees sit at y -100.
        Pohon = Scene.CreateMeshBuilder("")
        Pohon.Load3DSMesh("01Tree.3ds", True, True, False, True, False)
        Pohon.SetPosition(0, -139, 0)

        Pohon2 = Scene.CreateMeshBuilder("")
        Pohon2.Load3DSMesh("03Tree.3ds", True, True, False, True, False)
        Pohon2.SetPosition(0, -100, 0)


        Pohon3 = Scene.CreateMeshBuilder("")
        Pohon3.Load3DSMesh("08Tree.3ds", True, True, False, True, False)
        Pohon3.SetPosition(0, -100, 0)

        Pohon4 = Scene.CreateMeshBuilder("")
        Pohon4.Load3DSMesh("10Tree.3ds", True, True, False, True, False)
        Pohon4.SetPosition(0, -100, 0)


        ' Pohon5 is assigned only by this loader, so it stays unset if only level 1 has been
        ' loaded.
        Pohon5 = Scene.CreateMeshBuilder("")
        Pohon5.Load3DSMesh("Bush.3ds", True, True, False, True, False)
        Pohon5.SetPosition(0, -139, 0)



        ' Standing humans go between y -141 and -144, each height chosen per model.
        SHuman01 = Scene.CreateMeshBuilder("")
        SHuman01.Load3DSMesh("Human09.3ds", True, True, False, True, False)
        SHuman01.SetPosition(0, -143, 0)

        SHuman02 = Scene.CreateMeshBuilder("")
        SHuman02.Load3DSMesh("Human10.3ds", True, True, False, True, False)
        SHuman02.SetPosition(0, -141, 0)

        SHuman03 = Scene.CreateMeshBuilder("")
        SHuman03.Load3DSMesh("Human11.3ds", True, True, False, True, False)
        SHuman03.SetPosition(0, -144, 0)

        SHuman04 = Scene.CreateMeshBuilder("")
        SHuman04.Load3DSMesh("Human12.3ds", True, True, False, True, False)
        SHuman04.SetPosition(0, -141, 0)

        SHuman05 = Scene.CreateMeshBuilder("")
        SHuman05.Load3DSMesh("Human13.3ds", True, True, False, True, False)
        SHuman05.SetPosition(0, -141, 0)


        ' All five walking meshes go to (0, -141, 0). Unlike level 1, their positions are not
        ' copied into the PosisiHumanWalking variables here.
        HumanWalking01 = Scene.CreateMeshBuilder("")
        HumanWalking01.Load3DSMesh("Walk01.3ds", True, True, False, True, False)
        HumanWalking01.SetPosition(0, -141, 0)

        HumanWalking02 = Scene.CreateMeshBuilder("")
        HumanWalking02.Load3DSMesh("Walk02.3ds", True, True, False, True, False)
        HumanWalking02.SetPosition(0, -141, 0)

        HumanWalking03 = Scene.CreateMeshBuilder("")
        HumanWalking03.Load3DSMesh("Walk03.3ds", True, True, False, True, False)
        HumanWalking03.SetPosition(0, -141, 0)

        HumanWalking04 = Scene.CreateMeshBuilder("")
        HumanWalking04.Load3DSMesh("Walk04.3ds", True, True, False, True, False)
        HumanWalking04.SetPosition(0, -141, 0)

        HumanWalking05 = Scene.CreateMeshBuilder("")
        HumanWalking05.Load3DSMesh("Walk05.3ds", True, True, False, True, False)
        HumanWalking05.SetPosition(0, -141, 0)


        ' Reloads the same eight passenger models into slots 1 and 2, scaled by 1.3 and disabled
        ' exactly as in level 1. Any passenger meshes from an earlier load are replaced.
        For I = 1 To 2

            Penumpang01(I) = New QualaLin.TVMeshClass
            Penumpang01(I) = Scene.CreateMeshBuilder("")
            Penumpang01(I).Load3DSMesh("Penump01.3ds", True, True, False, True, False)
            Penumpang01(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang01(I).Enable(False)

            Penumpang02(I) = New QualaLin.TVMeshClass
            Penumpang02(I) = Scene.CreateMeshBuilder("")
            Penumpang02(I).Load3DSMesh("Penump02.3ds", True, True, False, True, False)
            Penumpang02(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang02(I).Enable(False)

            Penumpang03(I) = New QualaLin.TVMeshClass
            Penumpang03(I) = Scene.CreateMeshBuilder("")
            Penumpang03(I).Load3DSMesh("Penump03.3ds", True, True, False, True, False)
            Penumpang03(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang03(I).Enable(False)

            Penumpang04(I) = New QualaLin.TVMeshClass
            Penumpang04(I) = Scene.CreateMeshBuilder("")
            Penumpang04(I).Load3DSMesh("Penump04.3ds", True, True, False, True, False)
            Penumpang04(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang04(I).Enable(False)

            Penumpang05(I) = New QualaLin.TVMeshClass
            Penumpang05(I) = Scene.CreateMeshBuilder("")
            Penumpang05(I).Load3DSMesh("Penump05.3ds", True, True, False, True, False)
            Penumpang05(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang05(I).Enable(False)

            Penumpang06(I) = New QualaLin.TVMeshClass
            Penumpang06(I) = Scene.CreateMeshBuilder("")
            Penumpang06(I).Load3DSMesh("Penump06.3ds", True, True, False, True, False)
            Penumpang06(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang06(I).Enable(False)

            Penumpang07(I) = New QualaLin.TVMeshClass
            Penumpang07(I) = Scene.CreateMeshBuilder("")
            Penumpang07(I).Load3DSMesh("Penump07.3ds", True, True, False, True, False)
            Penumpang07(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang07(I).Enable(False)

            Penumpang08(I) = New QualaLin.TVMeshClass
            Penumpang08(I) = Scene.CreateMeshBuilder("")
            Penumpang08(I).Load3DSMesh("Penump08.3ds", True, True, False, True, False)
            Penumpang08(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang08(I).Enable(False)
        Next
        ' Closes the level 2 archive after the last passenger load.
        TV.ClosePAKFile()

        ' Creates new light objects, replacing those from any earlier level load, in the same
        ' slots 1 and 2.
        Light = New QualaLin.TVLightEngineClass
        For I = 1 To 2
            Light1(I) = New QualaLin.TVLightEngineClass
            Light2(I) = New QualaLin.TVLightEngineClass
        Next
    End Sub
End Module
