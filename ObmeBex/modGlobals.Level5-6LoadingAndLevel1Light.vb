' Loads the road, marker, scenery, pedestrian and passenger meshes for levels 5 and 6 from PAK
' archives into shared module globals, and builds the point lights for level 1. Each loading
' method reads the road archive first, then the level's own archive, and keeps every mesh load
' between the matching OpenPAKFile and ClosePAKFile. Both loading methods write into the same
' globals (Warning, StartLine, Finish, Pohon, SHuman01 and so on), so whichever runs last owns
' those references. Both end by creating new engines in Light, Light1(1..2) and Light2(1..2), and
' Globals_Level1_Light creates its lights on those engines, so a loading method must run before
' it.
Imports DxVBLibA
Imports QualaLin

Partial Module modGlobals




    ''' <summary>
    ''' Builds level 5's world. Marker and scenery meshes get only a starting height here. Passenger
    ''' meshes are created hidden, two copies of each of the eight models, in slots 1 and 2.
    ''' </summary>
    Public Sub Globals_Level5_Loading()

        ' The road archive is opened on its own and closed before the level archive is opened, so
        ' each mesh name below is looked up in whichever archive is open at that moment.
        TV.OpenPAKFile("Roads\Roads.PAK")
        City2 = Scene.CreateMeshBuilder("")
        ' Both sidewalk textures are extracted before RoadLv2.3ds is loaded, so the files are
        ' already on disk when the road mesh loads.
        TV.ExtractFromPAK("Trotoar1.jpg", "Trotoar1.jpg", True)
        TV.ExtractFromPAK("Trotoar.jpg", "Trotoar.jpg", True)
        ' Road and marker meshes pass True as the last Load3DSMesh argument, while the trees,
        ' bushes and people below pass False.
        City2.Load3DSMesh("RoadLv2.3ds", True, True, False, True, True)
        City2.SetPosition(0, 0, 0)
        TV.ClosePAKFile()

        ' Every mesh from here down to the ClosePAKFile after the passenger loop is read from the
        ' level 5 archive.
        TV.OpenPAKFile("Level\Level5\3ds.PAK")

        Warning = Scene.CreateMeshBuilder("")
        Warning.Load3DSMesh("Warning.3ds", True, True, False, True, True)
        ' Warning, StartLine and Finish all start at y = -100, and the x and z values are 0.
        Warning.SetPosition(0, -100, 0)

        StartLine = Scene.CreateMeshBuilder("")
        StartLine.Load3DSMesh("StaLv2.3ds", True, True, False, True, True)
        StartLine.SetPosition(0, -100, 0)

        Finish = Scene.CreateMeshBuilder("")
        Finish.Load3DSMesh("FinLv5.3ds", True, True, False, True, True)
        Finish.SetPosition(0, -100, 0)

        Pohon = Scene.CreateMeshBuilder("")
        ' The tree and bush heights differ by model, either -139 or -100, and the standing and
        ' walking people sit between -141 and -144, so each model rests at the height its file
        ' needs.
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

        Pohon5 = Scene.CreateMeshBuilder("")
        Pohon5.Load3DSMesh("Bush.3ds", True, True, False, True, False)
        Pohon5.SetPosition(0, -139, 0)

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

        ' Slots 1 and 2 of each Penumpang array get their own mesh copy, so any code that uses
        ' both indices has separate objects to move. Slot 0, if the arrays have one, is not filled
        ' here.
        For I = 1 To 2
            Penumpang01(I) = New TVMesh
            Penumpang01(I) = Scene.CreateMeshBuilder("")
            Penumpang01(I).Load3DSMesh("Penump01.3ds", True, True, False, True, False)
            ' Each passenger is scaled by 1.3 on all three axes and then disabled, so it is loaded
            ' but hidden until enabled elsewhere.
            Penumpang01(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang01(I).Enable(False)

            Penumpang02(I) = New TVMesh
            Penumpang02(I) = Scene.CreateMeshBuilder("")
            Penumpang02(I).Load3DSMesh("Penump02.3ds", True, True, False, True, False)
            Penumpang02(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang02(I).Enable(False)

            Penumpang03(I) = New TVMesh
            Penumpang03(I) = Scene.CreateMeshBuilder("")
            Penumpang03(I).Load3DSMesh("Penump03.3ds", True, True, False, True, False)
            Penumpang03(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang03(I).Enable(False)

            Penumpang04(I) = New TVMesh
            Penumpang04(I) = Scene.CreateMeshBuilder("")
            Penumpang04(I).Load3DSMesh("Penump04.3ds", True, True, False, True, False)
            Penumpang04(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang04(I).Enable(False)

            Penumpang05(I) = New TVMesh
            Penumpang05(I) = Scene.CreateMeshBuilder("")
            Penumpang05(I).Load3DSMesh("Penump05.3ds", True, True, False, True, False)
            Penumpang05(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang05(I).Enable(False)

            Penumpang06(I) = New TVMesh
            Penumpang06(I) = Scene.CreateMeshBuilder("")
            Penumpang06(I).Load3DSMesh("Penump06.3ds", True, True, False, True, False)
            Penumpang06(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang06(I).Enable(False)

            Penumpang07(I) = New TVMesh
            Penumpang07(I) = Scene.CreateMeshBuilder("")
            Penumpang07(I).Load3DSMesh("Penump07.3ds", True, True, False, True, False)
            Penumpang07(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang07(I).Enable(False)

            Penumpang08(I) = New TVMesh
            Penumpang08(I) = Scene.CreateMeshBuilder("")
            Penumpang08(I).Load3DSMesh("Penump08.3ds", True, True, False, True, False)
            Penumpang08(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang08(I).Enable(False)
        Next

        ' Closing here, after the passenger loop, keeps all eight passenger models inside the
        ' level archive's open window.
        TV.ClosePAKFile()

        ' New light engines replace any existing ones in Light, Light1(1..2) and Light2(1..2).
        ' Globals_Level1_Light calls CreateQuickPointLight on these, so they must exist before it
        ' runs.
        Light = New TVLightEngine

        For I = 1 To 2
            Light1(I) = New TVLightEngine
            Light2(I) = New TVLightEngine
        Next


    End Sub


    ''' <summary>
    ''' Builds level 6's world in the same globals used by level 5. It uses a third road mesh with
    ''' an extra asphalt texture, computes bounding volumes for the markers instead of positioning
    ''' them, and adds five ship meshes.
    ''' </summary>
    Public Sub Globals_Level6_Loading()

        TV.OpenPAKFile("Roads\Roads.PAK")
        City3 = Scene.CreateMeshBuilder("")
        TV.ExtractFromPAK("Trotoar1.jpg", "Trotoar1.jpg", True)
        TV.ExtractFromPAK("Trotoar.jpg", "Trotoar.jpg", True)
        ' Level 6 also extracts aspal.jpg before loading RoadLv3.3ds, so three textures are on
        ' disk when that road mesh loads.
        TV.ExtractFromPAK("aspal.jpg", "aspal.jpg", True)
        City3.Load3DSMesh("RoadLv3.3ds", True, True, False, True, True)
        ' The road is lowered to y = -142, unlike level 5's road, which sits at the origin.
        City3.SetPosition(0, -142, 0)
        TV.ClosePAKFile()

        TV.OpenPAKFile("Level\Level6\3ds.PAK")

        Warning = Scene.CreateMeshBuilder("")
        Warning.Load3DSMesh("WarnLv3.3ds", True, True, False, True, True)
        ' Bounding volumes are computed straight after each marker mesh loads, and no position is
        ' set for these markers in this method.
        Warning.ComputeBoundingVolumes()

        StartLine = Scene.CreateMeshBuilder("")
        StartLine.Load3DSMesh("StaLv3.3ds", True, True, False, True, True)
        StartLine.ComputeBoundingVolumes()

        Finish = Scene.CreateMeshBuilder("")
        Finish.Load3DSMesh("FinLv6.3ds", True, True, False, True, True)
        Finish.ComputeBoundingVolumes()

        ' Pohon, Pohon2 and Pohon3 are given no position here, unlike their level 5 counterparts.
        Pohon = Scene.CreateMeshBuilder("")
        Pohon.Load3DSMesh("03Tree.3ds", True, True, False, True, False)

        Pohon2 = Scene.CreateMeshBuilder("")
        Pohon2.Load3DSMesh("08Tree.3ds", True, True, False, True, False)

        Pohon3 = Scene.CreateMeshBuilder("")
        Pohon3.Load3DSMesh("Palm.3ds", True, True, False, True, False)

        ' Only Kapal02 and Kapal03 are moved, to y = -30. The other three ships keep whatever
        ' position they had after loading.
        Kapal01 = Scene.CreateMeshBuilder("")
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

        ' Every level 6 person, standing or walking, is raised to y = 4, whereas the level 5
        ' people are lowered to about -141.
        SHuman01 = Scene.CreateMeshBuilder("")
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

        ' Same passenger setup as level 5: two hidden copies of each of eight models, scaled by
        ' 1.3, still read from the open level 6 archive.
        For I = 1 To 2
            Penumpang01(I) = New TVMesh
            Penumpang01(I) = Scene.CreateMeshBuilder("")
            Penumpang01(I).Load3DSMesh("Penump01.3ds", True, True, False, True, False)
            Penumpang01(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang01(I).Enable(False)

            Penumpang02(I) = New TVMesh
            Penumpang02(I) = Scene.CreateMeshBuilder("")
            Penumpang02(I).Load3DSMesh("Penump02.3ds", True, True, False, True, False)
            Penumpang02(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang02(I).Enable(False)

            Penumpang03(I) = New TVMesh
            Penumpang03(I) = Scene.CreateMeshBuilder("")
            Penumpang03(I).Load3DSMesh("Penump03.3ds", True, True, False, True, False)
            Penumpang03(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang03(I).Enable(False)

            Penumpang04(I) = New TVMesh
            Penumpang04(I) = Scene.CreateMeshBuilder("")
            Penumpang04(I).Load3DSMesh("Penump04.3ds", True, True, False, True, False)
            Penumpang04(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang04(I).Enable(False)

            Penumpang05(I) = New TVMesh
            Penumpang05(I) = Scene.CreateMeshBuilder("")
            Penumpang05(I).Load3DSMesh("Penump05.3ds", True, True, False, True, False)
            Penumpang05(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang05(I).Enable(False)

            Penumpang06(I) = New TVMesh
            Penumpang06(I) = Scene.CreateMeshBuilder("")
            Penumpang06(I).Load3DSMesh("Penump06.3ds", True, True, False, True, False)
            Penumpang06(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang06(I).Enable(False)

            Penumpang07(I) = New TVMesh
            Penumpang07(I) = Scene.CreateMeshBuilder("")
            Penumpang07(I).Load3DSMesh("Penump07.3ds", True, True, False, True, False)
            Penumpang07(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang07(I).Enable(False)

            Penumpang08(I) = New TVMesh
            Penumpang08(I) = Scene.CreateMeshBuilder("")
            Penumpang08(I).Load3DSMesh("Penump08.3ds", True, True, False, True, False)
            Penumpang08(I).ScaleMesh(1.3F, 1.3F, 1.3F)
            Penumpang08(I).Enable(False)
        Next

        TV.ClosePAKFile()

        ' These engines are recreated just as at the end of level 5, so calling one loading method
        ' after the other leaves only the newest engines in the globals.
        Light = New TVLightEngine
        For I = 1 To 2
            Light1(I) = New TVLightEngine
            Light2(I) = New TVLightEngine
        Next

    End Sub


    ''' <summary>
    ''' Creates one bright overhead light plus two dim lights around each hero and each enemy. It
    ''' requires Light, Light1(1..2) and Light2(1..2) to exist already, and reads PosisiHero(1..2)
    ''' and PosisiEnemy(2..10), so those positions must be set before it is called.
    ''' </summary>
    Public Sub Globals_Level1_Light()

        LightPosition.x = 0
        LightPosition.y = 10000
        LightPosition.z = 0
        ' The overhead light is white at 10000 units up with a range of 100000. Its returned index
        ' is not kept, so it cannot be moved later through a stored handle.
        Light.CreateQuickPointLight(LightPosition, 1, 1, 1, 100000, Nothing, 0)

        For I = 1 To 2

            ' The first hero light sits 10 above and 50 back on z. For a hero at (5, 0, 200) it
            ' lands at (5, 10, 150).
            LightPosition1(I).x = PosisiHero(I).x
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50

            ' The second hero light mirrors the first at 50 forward on z. The same hero gives (5,
            ' 10, 250).
            LightPosition2(I).x = PosisiHero(I).x
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50

            ' Both hero lights are dim grey (0.1 per channel) with range 100. The indices returned
            ' are stored in Lampu1 and Lampu2 so that each light can be addressed again.
            Lampu1(I) = Light1(I).CreateQuickPointLight(LightPosition1(I), 0.1F, 0.1F, 0.1F, 100, Nothing, 0)
            Lampu2(I) = Light2(I).CreateQuickPointLight(LightPosition2(I), 0.1F, 0.1F, 0.1F, 100, Nothing, 0)

            ' The stored index is narrowed with CShort for SetLightPosition and re-applies the
            ' position just used at creation. That would fail if an index ever exceeded the Short
            ' range.
            Light1(I).SetLightPosition(CShort(Lampu1(I)), LightPosition1(I))
            Light2(I).SetLightPosition(CShort(Lampu2(I)), LightPosition2(I))


        Next

        ' Enemies run from index 2 to 10, nine in all, and index 1 gets no lights here.
        For I = 2 To 10

            ' Enemy lights use the same offsets as the hero lights: side 1 is 50 back on z and
            ' side 2 is 50 forward, both 10 above the enemy.
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            ' Unlike the hero engines, each enemy side's engine is created right here, so calling
            ' this method again replaces EnemyLight(I, e) with a new engine before its light is
            ' added.
            For e As Object = 1 To 2
                EnemyLight(I, e) = New TVLightEngine
                EnemyLampu(I, e) = EnemyLight(I, e).CreateQuickPointLight(EnemyLightPosition(I, e), 0.1F, 0.1F, 0.1F, 100, Nothing, 0)
                EnemyLight(I, e).SetLightPosition(CShort(EnemyLampu(I, e)), EnemyLightPosition(I, e))
            Next

        Next

    End Sub

End Module
