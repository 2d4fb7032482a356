' Prepares a level for play. It resets the busted flags and shows the running text, then pulls
' sound effects and the level's music out of PAK archives and builds the traffic meshes, whose
' counts depend on Level. It then runs the shared setup routines, places the chase cameras and
' sets up the skybox. Last, it switches the form between a one-viewport and a two-viewport layout.
' Everything it creates goes into module-level globals (the SFX arrays, MusikLevelN, Car, Bajaj,
' Kereta, the viewport cameras). Music is chosen by the MainStatus string and meshes and camera by
' the Level integer, so both must describe the same level before the call.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.String
Imports QualaLin
Imports TV3DMedia

Partial Module modGlobals
    ''' <summary>
    ''' Each PAK is opened, read and closed in turn, so only one archive is open at a time. The
    ''' Kereta archive stays open across its whole mesh block, up to the ClosePAKFile at the end of
    ''' that block.
    ''' </summary>
    Public Sub Loading_Level()
        ' Both heroes start each level un-busted, whatever happened in the previous run.
        BustedHero1 = False
        BustedHero2 = False

        ' The running-text label is shown and Timer1 enabled before the slow loading below starts,
        ' so the timer is already running while assets load.
        Form1.TBerjalan.Visible = True
        Form1.Timer1.Enabled = True
        Form1.Label1.Visible = False
        IntroSound.Stop_()
        Form1.PictureBox4.Visible = False
        ' Each ExtractFromPAK passes the same name as source and target, so the later Load calls
        ' open the extracted files by their bare names.
        TV.OpenPAKFile("Global\Sound\Sound.PAK")
        TV.ExtractFromPAK("Bajaj.wav", "Bajaj.wav", True)
        TV.ExtractFromPAK("Kereta.wav", "Kereta.wav", True)
        TV.ExtractFromPAK("Mobil.wav", "Mobil.wav", True)
        TV.ExtractFromPAK("Horn1.wav", "Horn1.wav", True)
        TV.ExtractFromPAK("Sirine.wav", "Sirine.wav", True)
        ' Slots 1 and 2 each get their own fresh instance of every effect, so the two entries of
        ' an array can be played and positioned independently.
        For I = 1 To 2
            SFXBajaj(I) = New TV3DMedia.TVSoundWave3DClass
            SFXKereta(I) = New TV3DMedia.TVSoundWave3DClass
            SFXBajaj(I).Load("Bajaj.wav")
            SFXKereta(I).Load("Kereta.wav")
            SFXMobil(I) = New TV3DMedia.TVSoundWave3DClass
            SFXMobil(I).Load("Mobil.wav")
            SFXBajaj2(I) = New TV3DMedia.TVSoundWave3DClass
            SFXKereta2(I) = New TV3DMedia.TVSoundWave3DClass
            SFXBajaj2(I).Load("Bajaj.wav")
            SFXKereta2(I).Load("Kereta.wav")
            SFXMobil2(I) = New TV3DMedia.TVSoundWave3DClass
            SFXMobil2(I).Load("Mobil.wav")
            SFXKlakson(I) = New TV3DMedia.TVSoundWave3DClass
            SFXKlakson(I).Load("HORN1.WAV")
            SFXSirine(I) = New TV3DMedia.TVSoundWave3DClass
            SFXSirine(I).Load("Sirine.wav")
            ' The volume maps the SuaraBar slider linearly: value 100 gives -10000 + 10000 = 0,
            ' value 80 gives -2000, and value 0 gives -10000. The same formula is applied to all
            ' eight effect arrays, so the slider is read once per sound at load time only.
            SFXBajaj(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXKereta(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXMobil(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXBajaj2(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXKereta2(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXMobil2(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXKlakson(I).Volume = -10000 + Form1.SuaraBar.Value * 100
            SFXSirine(I).Volume = -10000 + Form1.SuaraBar.Value * 100
        Next
        ' Closes the sound archive before any level-specific archive is opened below.
        TV.ClosePAKFile()
        ' MainStatus must match "Level 1" to "Level 6" exactly; any other value leaves every
        ' MusikLevelN untouched and loads no music. Only the one matching MusikLevelN object is
        ' created.
        If MainStatus = "Level 1" Then
            MusikLevel1 = New TVSoundWaveStereoClass
            TV.OpenPAKFile("Level\Level1\MusikLv1.PAK")
            TV.ExtractFromPAK("Level3.wav", "Level3.wav", True)
            MusikLevel1.Load("Level3.wav")
            TV.ClosePAKFile()
        ElseIf MainStatus = "Level 2" Then
            MusikLevel2 = New TVSoundWaveStereoClass
            TV.OpenPAKFile("Level\Level2\MusikLv2.PAK")
            TV.ExtractFromPAK("Level2.wav", "Level2.wav", True)
            MusikLevel2.Load("Level2.wav")
            TV.ClosePAKFile()
        ElseIf MainStatus = "Level 3" Then
            MusikLevel3 = New TVSoundWaveStereoClass
            TV.OpenPAKFile("Level\Level3\MusikLv3.PAK")
            TV.ExtractFromPAK("Level3.wav", "Level3.wav", True)
            MusikLevel3.Load("Level3.wav")
            TV.ClosePAKFile()
        ElseIf MainStatus = "Level 4" Then
            MusikLevel4 = New TVSoundWaveStereoClass
            TV.OpenPAKFile("Level\Level4\MusikLv4.PAK")
            TV.ExtractFromPAK("Level3.wav", "Level3.wav", True)
            MusikLevel4.Load("Level3.wav")
            TV.ClosePAKFile()
        ElseIf MainStatus = "Level 5" Then
            MusikLevel5 = New TVSoundWaveStereoClass
            TV.OpenPAKFile("Level\Level5\MusikLv5.PAK")
            TV.ExtractFromPAK("Level3.wav", "Level3.wav", True)
            MusikLevel5.Load("Level3.wav")
            TV.ClosePAKFile()
        ElseIf MainStatus = "Level 6" Then
            MusikLevel6 = New TVSoundWaveStereoClass
            TV.OpenPAKFile("Level\Level6\MusikLv6.PAK")
            TV.ExtractFromPAK("Level3.wav", "Level3.wav", True)
            MusikLevel6.Load("Level3.wav")
            TV.ClosePAKFile()
        End If

        ' The running-text label receives one long concatenated string; the underscores continue a
        ' single assignment.
        Form1.TBerjalan.Text = "SELAMAT BERMAIN !!!!   GAME INI ADALAH PRODUKSI DARI CONTOH PRODUCTION BUATAN BUDI / budi01 0800000000.     " _
        & "PETUNJUK GAME : TOMBOL PANAH ATAS UNTUK MENAMBAH KECEPATAN - TOMBOL PANAH BAWAH UNTUK MENGURANGI KECEPATAN " _
        & "TOMBOL KIRI DAN KANAN UNTUK BERBELOK KE KIRI DAN KANAN. UNTUK PEMAIN KEDUA TOMBOL W - S - A - D ADALAH TOMBOL GERAKAN. " _
        & "    PERHATIAN : JANGAN MELANGGAR ORANG-ORANG YANG BERDIRI ATAU BERJALAN DI JALAN KARENA AKAN MENJADIKAN MEREKA " _
        & "PENUMPANG DAN MEMBUAT KECEPATAN MENURUN. JANGAN MELANGGAR KENDARAAN LAIN, KARENA ANDA AKAN LANGSUNG BERHENTI. " _
        & "JANGAN MELANGGAR MOBIL ATAU KERETA YANG BERTULISKAN POLISI KARENA ANDA AKAN KENA TANGKAP DAN GAME OVER.  " _
        & "=== SELAMAT BERMAIN ===       "

        ' Font sizes scale with RatioW relative to a 1024-wide reference. With RatioW = 800, the
        ' one-player title font is 100 * 800 / 1024 = 78.125. The two-player sizes are smaller, 70
        ' and 20 instead of 100 and 32.
        If Player = 1 Then
            Teks.NormalFont_Create("Teks", "Arial", 100 * RatioW / 1024, True, False, False)
            Teks.ACTION_BeginText()
            Teks1.NormalFont_Create("Teks1", "Arial", 32 * RatioW / 1024, True, False, False)
            Teks1.ACTION_BeginText()
        Else
            Teks.NormalFont_Create("Teks", "Arial", 70 * RatioW / 1024, True, False, False)
            Teks.ACTION_BeginText()
            Teks1.NormalFont_Create("Teks1", "Arial", 20 * RatioW / 1024, True, False, False)
            Teks1.ACTION_BeginText()
        End If
        ' Levels 2 and 5 share one traffic set: 100 cars, 30 of the mesh kept in Bajaj and 30 of
        ' the mesh kept in Kereta. Levels 1 and 4 use 50/20/20 and levels 3 and 6 use 100/50/50. A
        ' Level outside 1 to 6 creates no traffic meshes at all.
        If Level = 2 Or Level = 5 Then
            For I = 1 To 100
                Car(I) = New QualaLin.TVMeshClass
                Car(I) = Scene.CreateMeshBuilder()
                ' The listed indices load PRunner.3ds from the Ford archive and get sphere mapping
                ' on two groups. Every other index is handed to PilihJenisMobil with its index,
                ' which is expected to fill Car(I).
                If I = 15 Or I = 35 Or I = 55 Or I = 75 Or I = 95 Then
                    TV.OpenPAKFile("Global\Car\Ford.PAK")
                    Car(I).Load3DSMesh("PRunner.3ds")
                    TV.ClosePAKFile()
                    Car(I).EnableSphereMapping(True, 0, 1)
                    Car(I).EnableSphereMapping(True, 0, 4)
                Else : PilihJenisMobil(I)
                End If
                ' Every car, whichever branch loaded it, gets the same optimize, bounds, normals
                ' and sphere pass.
                Car(I).Optimize()
                Car(I).ComputeBoundingVolumes()
                Car(I).ComputeNormals()
                Car(I).ComputeSphere()
            Next

            ' Only Bajaj(1) is loaded from disk. All other Bajaj entries are duplicates of it,
            ' each with a unique name such as "Bajaj7" made from its index.
            Bajaj(1) = New QualaLin.TVMeshClass
            Bajaj(1) = Scene.CreateMeshBuilder()
            TV.OpenPAKFile("Global\Bajaj\Bajaj.PAK")
            Bajaj(1).Load3DSMesh("Bajaj.3ds")
            TV.ClosePAKFile()
            Bajaj(1).Optimize()
            For I = 2 To 15
                Bajaj(I) = Bajaj(1).DuplicateMesh("Bajaj" & I)
                Bajaj(I).Optimize()
            Next
            For I = 16 To 30
                Bajaj(I) = Bajaj(1).DuplicateMesh("Bajaj" & I)
                Bajaj(I).Optimize()
            Next

            ' Kereta(1) is loaded, sphere-mapped and scaled first, because every even slot that is
            ' not special is duplicated from it.
            Kereta(1) = New QualaLin.TVMeshClass
            Kereta(1) = Scene.CreateMeshBuilder()
            ' JalurKereta(1) is fixed at 2 in each level branch. Only index 1 is set here.
            JalurKereta(1) = 2
            TV.OpenPAKFile("Global\Kereta\Kereta.PAK")
            Kereta(1).Load3DSMesh("biker.3ds")
            Kereta(1).EnableSphereMapping(True, 1, 5)
            Kereta(1).EnableSphereMapping(True, 1, 7)
            Kereta(1).EnableSphereMapping(True, 1, 9)
            Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
            Kereta(1).Optimize()
            Kereta(1).ComputeBoundingVolumes()
            Kereta(1).ComputeNormals()
            Kereta(1).ComputeSphere()
            For I = 2 To 15
                ' The first branch is tested before the Mod 2 test, so slot 10 gets Pbiker.3ds
                ' even though it is even. Other slots split by parity: slot 6 duplicates
                ' Kereta(1), slot 7 loads UVes.3ds.
                If I = 5 Or I = 10 Or I = 15 Then
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("Pbiker.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                ElseIf I Mod 2 = 0 Then
                    ' DuplicateMesh and a fresh load both receive ScaleMesh(1.2, 1.2, 1.2) here,
                    ' whatever scale the source mesh already had.
                    Kereta(I) = Kereta(1).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                Else
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("UVes.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                End If
                Kereta(I).Optimize()
                Kereta(I).ComputeBoundingVolumes()
                Kereta(I).ComputeNormals()
                Kereta(I).ComputeSphere()
            Next
            For I = 16 To 30
                ' This loop copies its special slots from Kereta(5), so it depends on the previous
                ' loop having already filled slot 5 with Pbiker.3ds. Reordering the loops would
                ' duplicate an unloaded entry.
                If I = 20 Or I = 25 Or I = 30 Then
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I) = Kereta(5).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                ElseIf I Mod 2 = 0 Then
                    Kereta(I) = Kereta(1).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                Else
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("UVes.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                End If
                Kereta(I).Optimize()
                Kereta(I).ComputeBoundingVolumes()
                Kereta(I).ComputeNormals()
                Kereta(I).ComputeSphere()
            Next
            ' Closes the Kereta archive, which was opened before Kereta(1) and stayed open through
            ' both loops.
            TV.ClosePAKFile()
        End If
        ' Same build as the block above with smaller counts: four special car indices (15, 20, 25,
        ' 30) and 20 entries each for Bajaj and Kereta.
        If Level = 1 Or Level = 4 Then
            For I = 1 To 50
                Car(I) = New QualaLin.TVMeshClass
                Car(I) = Scene.CreateMeshBuilder()
                If I = 15 Or I = 20 Or I = 25 Or I = 30 Then
                    TV.OpenPAKFile("Global\Car\Ford.PAK")
                    Car(I).Load3DSMesh("PRunner.3ds")
                    TV.ClosePAKFile()
                    Car(I).EnableSphereMapping(True, 0, 1)
                    Car(I).EnableSphereMapping(True, 0, 4)
                Else : PilihJenisMobil(I)
                End If
                Car(I).Optimize()
                Car(I).ComputeBoundingVolumes()
                Car(I).ComputeNormals()
                Car(I).ComputeSphere()
            Next

            Bajaj(1) = New QualaLin.TVMeshClass
            Bajaj(1) = Scene.CreateMeshBuilder()
            TV.OpenPAKFile("Global\Bajaj\Bajaj.PAK")
            Bajaj(1).Load3DSMesh("Bajaj.3ds")
            TV.ClosePAKFile()
            Bajaj(1).Optimize()
            For I = 2 To 10
                Bajaj(I) = Bajaj(1).DuplicateMesh("Bajaj" & I)
                Bajaj(I).Optimize()
            Next
            For I = 11 To 20
                Bajaj(I) = Bajaj(1).DuplicateMesh("Bajaj" & I)
                Bajaj(I).Optimize()
            Next

            Kereta(1) = New QualaLin.TVMeshClass
            Kereta(1) = Scene.CreateMeshBuilder()
            JalurKereta(1) = 2
            TV.OpenPAKFile("Global\Kereta\Kereta.PAK")
            Kereta(1).Load3DSMesh("biker.3ds")
            Kereta(1).EnableSphereMapping(True, 1, 5)
            Kereta(1).EnableSphereMapping(True, 1, 7)
            Kereta(1).EnableSphereMapping(True, 1, 9)
            Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
            Kereta(1).Optimize()
            Kereta(1).ComputeBoundingVolumes()
            Kereta(1).ComputeNormals()
            Kereta(1).ComputeSphere()
            For I = 2 To 10
                ' For the 20-entry set, slots 5 and 10 load Pbiker.3ds, and slots 15 and 20 in the
                ' next loop copy Kereta(5).
                If I = 5 Or I = 10 Then
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("Pbiker.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                ElseIf I Mod 2 = 0 Then
                    Kereta(I) = Kereta(1).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                Else
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("UVes.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                End If
                Kereta(I).Optimize()
                Kereta(I).ComputeBoundingVolumes()
                Kereta(I).ComputeNormals()
                Kereta(I).ComputeSphere()
            Next
            For I = 11 To 20
                If I = 15 Or I = 20 Then
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I) = Kereta(5).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                ElseIf I Mod 2 = 0 Then
                    Kereta(I) = Kereta(1).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                Else
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("UVes.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                End If
                Kereta(I).Optimize()
                Kereta(I).ComputeBoundingVolumes()
                Kereta(I).ComputeNormals()
                Kereta(I).ComputeSphere()
            Next
            TV.ClosePAKFile()
        End If
        ' Largest traffic set. Car index 75 is not in the special list here, so it goes through
        ' PilihJenisMobil, unlike in levels 2 and 5.
        If Level = 3 Or Level = 6 Then

            For I = 1 To 100
                Car(I) = New QualaLin.TVMeshClass
                Car(I) = Scene.CreateMeshBuilder()
                If I = 15 Or I = 35 Or I = 55 Or I = 95 Then
                    TV.OpenPAKFile("Global\Car\Ford.PAK")
                    Car(I).Load3DSMesh("PRunner.3ds")
                    TV.ClosePAKFile()
                    Car(I).EnableSphereMapping(True, 0, 1)
                    Car(I).EnableSphereMapping(True, 0, 4)
                Else : PilihJenisMobil(I)
                End If
                Car(I).Optimize()
                Car(I).ComputeBoundingVolumes()
                Car(I).ComputeNormals()
                Car(I).ComputeSphere()
            Next

            Bajaj(1) = New QualaLin.TVMeshClass
            Bajaj(1) = Scene.CreateMeshBuilder()
            TV.OpenPAKFile("Global\Bajaj\Bajaj.PAK")
            Bajaj(1).Load3DSMesh("Bajaj.3ds")
            TV.ClosePAKFile()
            Bajaj(1).Optimize()
            ' The Bajaj duplicates are split into 2 to 25 and 26 to 50, with identical bodies.
            ' Together they fill 50 entries.
            For I = 2 To 25
                Bajaj(I) = Bajaj(1).DuplicateMesh("Bajaj" & I)
                Bajaj(I).Optimize()
            Next
            For I = 26 To 50
                Bajaj(I) = Bajaj(1).DuplicateMesh("Bajaj" & I)
                Bajaj(I).Optimize()
            Next

            Kereta(1) = New QualaLin.TVMeshClass
            Kereta(1) = Scene.CreateMeshBuilder()
            JalurKereta(1) = 2
            TV.OpenPAKFile("Global\Kereta\Kereta.PAK")
            Kereta(1).Load3DSMesh("biker.3ds")
            Kereta(1).EnableSphereMapping(True, 1, 5)
            Kereta(1).EnableSphereMapping(True, 1, 7)
            Kereta(1).EnableSphereMapping(True, 1, 9)
            Kereta(1).ScaleMesh(1.2, 1.2, 1.2)
            Kereta(1).Optimize()
            Kereta(1).ComputeBoundingVolumes()
            Kereta(1).ComputeNormals()
            Kereta(1).ComputeSphere()
            For I = 2 To 25
                ' Only in this block is Pbiker.3ds extracted from the still-open Kereta archive
                ' before it is loaded. The extraction repeats for each of slots 5, 10, 15 and 20.
                If I = 5 Or I = 10 Or I = 15 Or I = 20 Then
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    TV.ExtractFromPAK("Pbiker.3ds", "Pbiker.3ds", True)
                    Kereta(I).Load3DSMesh("Pbiker.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                ElseIf I Mod 2 = 0 Then
                    Kereta(I) = Kereta(1).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                Else
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("UVes.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                End If
                Kereta(I).Optimize()
                Kereta(I).ComputeBoundingVolumes()
                Kereta(I).ComputeNormals()
                Kereta(I).ComputeSphere()
            Next
            For I = 26 To 50
                ' Slots 30, 35, 40 and 45 copy Kereta(5), while slot 50 falls through to the even
                ' branch and duplicates Kereta(1).
                If I = 30 Or I = 35 Or I = 40 Or I = 45 Then
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I) = Kereta(5).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                ElseIf I Mod 2 = 0 Then
                    Kereta(I) = Kereta(1).DuplicateMesh("Kereta" & I)
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                Else
                    Kereta(I) = New QualaLin.TVMeshClass
                    Kereta(I) = Scene.CreateMeshBuilder()
                    Kereta(I).Load3DSMesh("UVes.3ds")
                    Kereta(I).ScaleMesh(1.2, 1.2, 1.2)
                End If
                Kereta(I).Optimize()
                Kereta(I).ComputeBoundingVolumes()
                Kereta(I).ComputeNormals()
                Kereta(I).ComputeSphere()
            Next
            TV.ClosePAKFile()
        End If

        ' These shared setup routines run after all meshes exist and before the camera is placed,
        ' which reads PosisiHero and SudutY.
        Globals_Loading()
        Read_Koordinat()
        Globals_Texture()
        Globals_Position()
        Globals_Light()

        ' The camera sits behind the hero along its heading: x - d*Sin(angle), y + h, z -
        ' d*Cos(angle). With SudutY = 0 and levels 1 to 3 (d = 50, h = 15), it is at (x, y + 15, z
        ' - 50). Level 4 uses d = 40, h = 25, level 5 d = 50, h = 25, and level 6 d = 50, h = 30.
        If Level = 1 Or Level = 2 Or Level = 3 Then

            If Player = 1 Then
                Viewport3.GetCamera.SetPosition((PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 15, (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))))
            Else
                ' In two-player mode, Viewport1 follows hero 2 and Viewport2 follows hero 1.
                ' One-player mode uses Viewport3 with hero 1 only.
                Viewport1.GetCamera.SetPosition((PosisiHero(2).x - 50 * Math.SinT(SudutY(2))), (PosisiHero(2).y) + 15, (PosisiHero(2).z - 50 * Math.CosT(SudutY(2))))
                Viewport2.GetCamera.SetPosition((PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 15, (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))))
            End If

        ElseIf Level = 4 Then
            ' Level 4 is the only level with a shorter back distance of 40.
            If Player = 1 Then
                Viewport3.GetCamera.SetPosition((PosisiHero(1).x - 40 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 25, (PosisiHero(1).z - 40 * Math.CosT(SudutY(1))))
            Else
                Viewport1.GetCamera.SetPosition((PosisiHero(2).x - 40 * Math.SinT(SudutY(2))), (PosisiHero(2).y) + 25, (PosisiHero(2).z - 40 * Math.CosT(SudutY(2))))
                Viewport2.GetCamera.SetPosition((PosisiHero(1).x - 40 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 25, (PosisiHero(1).z - 40 * Math.CosT(SudutY(1))))
            End If
        ElseIf Level = 5 Then
            If Player = 1 Then
                Viewport3.GetCamera.SetPosition((PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 25, (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))))
            Else
                Viewport1.GetCamera.SetPosition((PosisiHero(2).x - 50 * Math.SinT(SudutY(2))), (PosisiHero(2).y) + 25, (PosisiHero(2).z - 50 * Math.CosT(SudutY(2))))
                Viewport2.GetCamera.SetPosition((PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 25, (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))))
            End If
        ElseIf Level = 6 Then
            ' A Level outside 1 to 6 matches no branch here, so no camera is positioned.
            If Player = 1 Then
                Viewport3.GetCamera.SetPosition((PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 30, (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))))
            Else
                Viewport1.GetCamera.SetPosition((PosisiHero(2).x - 50 * Math.SinT(SudutY(2))), (PosisiHero(2).y) + 30, (PosisiHero(2).z - 50 * Math.CosT(SudutY(2))))
                Viewport2.GetCamera.SetPosition((PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), (PosisiHero(1).y) + 30, (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))))
            End If
        End If
        ' The six skybox faces are looked up by name in Glob, so textures called Front, Back,
        ' Left, Right, Up and Down must already be registered when this runs.
        Atmos.SkyBox_SetTexture(Glob.GetTex("Front"), Glob.GetTex("Back"), Glob.GetTex("Left"), Glob.GetTex("Right"), Glob.GetTex("Up"), Glob.GetTex("Down"))
        Atmos.SkyBox_Enable(True, True)
        ' Skybox distance 1000 lies inside the 2000 far plane set on the cameras below.
        Atmos.SkyBox_SetDistance(1000)

        ' One-player mode hides and disables PictureBox2 and PictureBox3 but leaves PictureBox1 as
        ' it was.
        If Player = 1 Then
            Viewport3.GetCamera.SetViewFrustum(45, 2000, 1.0)
            Form1.PictureBox2.Enabled = False : Form1.PictureBox3.Enabled = False
            Form1.PictureBox2.Visible = False : Form1.PictureBox3.Visible = False
        Else
            ' Two-player mode hides PictureBox1 and shows PictureBox2 and PictureBox3, and both
            ' split-screen cameras get the same 45 / 2000 / 1.0 frustum. PictureBox4 is hidden
            ' again here even though it was hidden at the start.
            Form1.PictureBox1.Enabled = False : Form1.PictureBox1.Visible = False
            Viewport1.GetCamera.SetViewFrustum(45, 2000, 1.0)
            Viewport2.GetCamera.SetViewFrustum(45, 2000, 1.0)
            Form1.PictureBox2.Visible = True : Form1.PictureBox2.Enabled = True
            Form1.PictureBox3.Visible = True : Form1.PictureBox3.Enabled = True
            Form1.PictureBox4.Visible = False : Form1.PictureBox4.Enabled = False
        End If
        ' LevelLoading is set only as the last step, so it becomes True only when every load above
        ' has run without throwing.
        LevelLoading = True
    End Sub

End Module
