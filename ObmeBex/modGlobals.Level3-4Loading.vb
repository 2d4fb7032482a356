' Loads the scene content for levels 3 and 4 into shared module-level mesh and light variables,
' reading 3DS models out of PAK archives. Each routine first opens the common road archive, loads
' one road mesh and closes it, then opens the level's own archive for the start, finish and
' warning markers, trees, standing and walking humans and two copies of each of eight passenger
' meshes. Every mesh load sits between the matching OpenPAKFile and ClosePAKFile calls, and only
' one archive is open at any moment. Both routines write the same globals, so the level loaded
' last owns them. Each routine ends by creating a fresh main light engine and two pairs of indexed
' ones.
Imports DxVBLibA
Imports QualaLin

Partial Module modGlobals



    ''' <summary>
    ''' Level 3 setup: road, markers, three tree kinds, five ship meshes that only this level loads,
    ''' ten human meshes and the passenger pool, followed by the lights.
    ''' </summary>
    Public Sub Globals_Level3_Loading()


        ' The road archive is opened on its own and closed before the level archive is opened.
        TV.OpenPAKFile("Roads\Roads.PAK")

        City3 = Scene.CreateMeshBuilder("")
        ' The three images are pulled out of the archive before RoadLv3.3ds is loaded, so keep
        ' them ahead of the mesh load if the road refers to them.
        TV.ExtractFromPAK("Trotoar1.jpg", "Trotoar1.jpg", True)
        TV.ExtractFromPAK("Trotoar.jpg", "Trotoar.jpg", True)
        TV.ExtractFromPAK("aspal.jpg", "aspal.jpg", True)
        ' Road and marker meshes pass True as the last Load3DSMesh argument, while trees, ships
        ' and people pass False; keep that split when adding meshes of either kind.
        City3.Load3DSMesh("RoadLv3.3ds", True, True, False, True, True)
        ' Places the level 3 road 142 units below the origin; level 4 uses City1 at +161 instead.
        City3.SetPosition(0, -142, 0)

        ' Closing here means the level archive opened next is the one that supplies every
        ' remaining file name.
        TV.ClosePAKFile()

        '========================================================================================================================================================================
        TV.OpenPAKFile("Level\Level3\3ds.PAK")

        Warning = Scene.CreateMeshBuilder("")
        Warning.Load3DSMesh("WarnLv3.3ds", True, True, False, True, True)
        ' In this level the markers get ComputeBoundingVolumes right after loading, where level 4
        ' calls Optimize and moves them instead.
        Warning.ComputeBoundingVolumes()

        StartLine = Scene.CreateMeshBuilder("")
        StartLine.Load3DSMesh("StaLv3.3ds", True, True, False, True, True)
        StartLine.ComputeBoundingVolumes()

        Finish = Scene.CreateMeshBuilder("")
        Finish.Load3DSMesh("FinLv3.3ds", True, True, False, True, True)
        Finish.ComputeBoundingVolumes()

        ' The trees are never positioned here, so they stay wherever the loader leaves them.
        Pohon = Scene.CreateMeshBuilder("")
        Pohon.Load3DSMesh("03Tree.3ds", True, True, False, True, False)
        Pohon2 = Scene.CreateMeshBuilder("")
        Pohon2.Load3DSMesh("08Tree.3ds", True, True, False, True, False)
        Pohon3 = Scene.CreateMeshBuilder("")
        Pohon3.Load3DSMesh("Palm.3ds", True, True, False, True, False)

        '==========================================================================================================================================================================

        Kapal01 = Scene.CreateMeshBuilder("")
        ' Ships 01, 04 and 05 keep their loaded position, while 02 and 03 are lowered by 30 units.
        Kapal01.Load3DSMesh("01Kapal.3ds", True, True, False, True, False)

        Kapal02 = Scene.CreateMeshBuilder("")
        Kapal02.Load3DSMesh("02Kapal.3ds", True, True, False, True, False)
        Kapal02.SetPosition(0, -30, 0)

        Kapal03 = Scene.CreateMeshBuilder("")
        Kapal03.Load3DSMesh("03Kapal.3ds", True, True, False, True, False)
        Kapal03.SetPosition(0, -30, 0)

        Kapal04 = Scene.CreateMeshBuilder("")
        Kapal04.Load3DSMesh("04Kapal.3ds", True, True, False, True, False)

        Kapal05 = Scene.CreateMeshBuilder("")
        Kapal05.Load3DSMesh("05Kapal.3ds", True, True, False, True, False)


        '==========================================================================================================================================================================

        SHuman01 = Scene.CreateMeshBuilder("")
        ' Every standing and walking human in level 3 gets the same lift of 4 units on Y.
        SHuman01.Load3DSMesh("SHuman01.3ds", True, True, False, True, False)
        SHuman01.SetPosition(0, 4, 0)

        SHuman02 = Scene.CreateMeshBuilder("")
        SHuman02.Load3DSMesh("SHuman02.3ds", True, True, False, True, False)
        SHuman02.SetPosition(0, 4, 0)

        SHuman03 = Scene.CreateMeshBuilder("")
        SHuman03.Load3DSMesh("SHuman03.3ds", True, True, False, True, False)
        SHuman03.SetPosition(0, 4, 0)

        SHuman04 = Scene.CreateMeshBuilder("")
        SHuman04.Load3DSMesh("SHuman04.3ds", True, True, False, True, False)
        SHuman04.SetPosition(0, 4, 0)

        SHuman05 = Scene.CreateMeshBuilder("")
        SHuman05.Load3DSMesh("SHuman05.3ds", True, True, False, True, False)
        SHuman05.SetPosition(0, 4, 0)

        HumanWalking01 = Scene.CreateMeshBuilder("")
        HumanWalking01.Load3DSMesh("WHuman01.3ds", True, True, False, True, False)
        HumanWalking01.SetPosition(0, 4, 0)

        HumanWalking02 = Scene.CreateMeshBuilder("")
        HumanWalking02.Load3DSMesh("WHuman02.3ds", True, True, False, True, False)
        HumanWalking02.SetPosition(0, 4, 0)

        HumanWalking03 = Scene.CreateMeshBuilder("")
        HumanWalking03.Load3DSMesh("WHuman03.3ds", True, True, False, True, False)
        HumanWalking03.SetPosition(0, 4, 0)

        HumanWalking04 = Scene.CreateMeshBuilder("")
        HumanWalking04.Load3DSMesh("WHuman04.3ds", True, True, False, True, False)
        HumanWalking04.SetPosition(0, 4, 0)

        HumanWalking05 = Scene.CreateMeshBuilder("")
        HumanWalking05.Load3DSMesh("WHuman05.3ds", True, True, False, True, False)
        HumanWalking05.SetPosition(0, 4, 0)

        ' Builds two separate copies of each passenger mesh at indices 1 and 2, so each Penumpang
        ' array needs an upper bound of at least 2; index 0 is never written.
        For I = 1 To 2

            Penumpang01(I) = New TVMeshClass
            Penumpang01(I) = Scene.CreateMeshBuilder("")
            Penumpang01(I).Load3DSMesh("Penump01.3ds", True, True, False, True, False)
            ' Each copy is scaled by 1.3 on every axis and then disabled, so no passenger is
            ' active when loading ends.
            Penumpang01(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang01(I).Enable(False)

            Penumpang02(I) = New TVMeshClass
            Penumpang02(I) = Scene.CreateMeshBuilder("")
            Penumpang02(I).Load3DSMesh("Penump02.3ds", True, True, False, True, False)
            Penumpang02(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang02(I).Enable(False)

            Penumpang03(I) = New TVMeshClass
            Penumpang03(I) = Scene.CreateMeshBuilder("")
            Penumpang03(I).Load3DSMesh("Penump03.3ds", True, True, False, True, False)
            Penumpang03(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang03(I).Enable(False)

            Penumpang04(I) = New TVMeshClass
            Penumpang04(I) = Scene.CreateMeshBuilder("")
            Penumpang04(I).Load3DSMesh("Penump04.3ds", True, True, False, True, False)
            Penumpang04(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang04(I).Enable(False)

            Penumpang05(I) = New TVMeshClass
            Penumpang05(I) = Scene.CreateMeshBuilder("")
            Penumpang05(I).Load3DSMesh("Penump05.3ds", True, True, False, True, False)
            Penumpang05(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang05(I).Enable(False)

            Penumpang06(I) = New TVMeshClass
            Penumpang06(I) = Scene.CreateMeshBuilder("")
            Penumpang06(I).Load3DSMesh("Penump06.3ds", True, True, False, True, False)
            Penumpang06(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang06(I).Enable(False)

            Penumpang07(I) = New TVMeshClass
            Penumpang07(I) = Scene.CreateMeshBuilder("")
            Penumpang07(I).Load3DSMesh("Penump07.3ds", True, True, False, True, False)
            Penumpang07(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang07(I).Enable(False)

            Penumpang08(I) = New TVMeshClass
            Penumpang08(I) = Scene.CreateMeshBuilder("")
            Penumpang08(I).Load3DSMesh("Penump08.3ds", True, True, False, True, False)
            Penumpang08(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang08(I).Enable(False)

        Next I

        ' The level archive stays open until the last passenger mesh has loaded.
        TV.ClosePAKFile()
        '==============================================Light===============================================================================================

        Light = New TVLightEngineClass

        ' Fills indices 1 and 2 of both light arrays, the same index range as the passenger
        ' copies.
        For I = 1 To 2

            Light1(I) = New TVLightEngineClass
            Light2(I) = New TVLightEngineClass

        Next I

    End Sub

    ''' <summary>
    ''' Level 4 setup: the same global variables as level 3, but with the level 1 road and level 1
    ''' marker files, different tree files, no ships, and explicit positions for each mesh.
    ''' </summary>
    Public Sub Globals_Level4_Loading()

        ' Same pattern as level 3: the road archive is opened alone and closed before the level
        ' archive.
        TV.OpenPAKFile("Roads\Roads.PAK")

        City1 = Scene.CreateMeshBuilder("")
        City1.Load3DSMesh("RoadLv1.3ds", True, True, False, True, True)
        ' The road is raised 161 units, the opposite direction from the level 3 road at -142.
        City1.SetPosition(0, 161, 0)


        TV.ClosePAKFile()

        '========================================================================================================================================================================
        TV.OpenPAKFile("Level\Level4\3ds.PAK")

        ' The warning file name matches the one used for level 1, read this time from the level 4
        ' archive.
        Warning = Scene.CreateMeshBuilder("")
        Warning.Load3DSMesh("Warnlv1.3ds", True, True, False, True, True)
        Warning.Optimize()
        ' Markers are optimized and then moved to (-10, 50, 0), so all three share one offset.
        Warning.SetPosition(-10, 50, 0)


        StartLine = Scene.CreateMeshBuilder("")
        StartLine.Load3DSMesh("StaLv1.3ds", True, True, False, True, True)
        StartLine.Optimize()
        StartLine.SetPosition(-10, 50, 0)

        Finish = Scene.CreateMeshBuilder("")
        Finish.Load3DSMesh("FinLv4.3ds", True, True, False, True, True)
        Finish.Optimize()
        Finish.SetPosition(-10, 50, 0)

        Pohon = Scene.CreateMeshBuilder("")
        ' The tree files here use an upper-case extension; Pohon and Pohon2 sit at Y 20 and Pohon3
        ' at Y 50, each with X -10.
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


        SHuman01 = Scene.CreateMeshBuilder("")
        SHuman01.Load3DSMesh("SHuman01.3ds", True, True, False, True, False)
        SHuman01.Optimize()
        ' Standing humans get individual heights, 11, 15 and 12 for the first three and 10 for the
        ' last two, all at X -10.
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
        ' For the last two standing humans the position is set before Optimize, the reverse of the
        ' first three.
        SHuman04.SetPosition(-10, 10, 0)
        SHuman04.Optimize()


        SHuman05 = Scene.CreateMeshBuilder("")
        SHuman05.Load3DSMesh("SHuman05.3ds", True, True, False, True, False)
        SHuman05.SetPosition(-10, 10, 0)
        SHuman05.Optimize()


        HumanWalking01 = Scene.CreateMeshBuilder("")
        ' Every walking human is placed at (-10, 10, 0); only the first one is also optimized.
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

        ' The start positions are read back after SetPosition, so each of these five variables
        ' holds (-10, 10, 0); moving these lines above the SetPosition calls would capture the
        ' loader's positions instead.
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition

        ' Same passenger pool as level 3: two disabled copies of each of eight meshes at indices 1
        ' and 2, each scaled by 1.3.
        For I = 1 To 2

            Penumpang01(I) = New TVMeshClass
            Penumpang01(I) = Scene.CreateMeshBuilder("")
            Penumpang01(I).Load3DSMesh("Penump01.3ds", True, True, False, True, False)
            Penumpang01(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang01(I).Enable(False)

            Penumpang02(I) = New TVMeshClass
            Penumpang02(I) = Scene.CreateMeshBuilder("")
            Penumpang02(I).Load3DSMesh("Penump02.3ds", True, True, False, True, False)
            Penumpang02(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang02(I).Enable(False)

            Penumpang03(I) = New TVMeshClass
            Penumpang03(I) = Scene.CreateMeshBuilder("")
            Penumpang03(I).Load3DSMesh("Penump03.3ds", True, True, False, True, False)
            Penumpang03(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang03(I).Enable(False)

            Penumpang04(I) = New TVMeshClass
            Penumpang04(I) = Scene.CreateMeshBuilder("")
            Penumpang04(I).Load3DSMesh("Penump04.3ds", True, True, False, True, False)
            Penumpang04(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang04(I).Enable(False)

            Penumpang05(I) = New TVMeshClass
            Penumpang05(I) = Scene.CreateMeshBuilder("")
            Penumpang05(I).Load3DSMesh("Penump05.3ds", True, True, False, True, False)
            Penumpang05(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang05(I).Enable(False)

            Penumpang06(I) = New TVMeshClass
            Penumpang06(I) = Scene.CreateMeshBuilder("")
            Penumpang06(I).Load3DSMesh("Penump06.3ds", True, True, False, True, False)
            Penumpang06(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang06(I).Enable(False)

            Penumpang07(I) = New TVMeshClass
            Penumpang07(I) = Scene.CreateMeshBuilder("")
            Penumpang07(I).Load3DSMesh("Penump07.3ds", True, True, False, True, False)
            Penumpang07(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang07(I).Enable(False)

            Penumpang08(I) = New TVMeshClass
            Penumpang08(I) = Scene.CreateMeshBuilder("")
            Penumpang08(I).Load3DSMesh("Penump08.3ds", True, True, False, True, False)
            Penumpang08(I).ScaleMesh(1.3, 1.3, 1.3)
            Penumpang08(I).Enable(False)
        Next I

        ' Closed only after the passenger loop, because the loop still loads files from the level
        ' 4 archive.
        TV.ClosePAKFile()

        ' A new main light engine replaces whatever the previous level left in Light.
        Light = New TVLightEngineClass

        ' Indices 1 and 2 of each light array get fresh engines, matching the two passenger copies
        ' created above.
        For I = 1 To 2

            Light1(I) = New TVLightEngineClass
            Light2(I) = New TVLightEngineClass

        Next I

    End Sub


End Module
