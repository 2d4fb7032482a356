' Loads the menu's textures and sounds from a packed archive, and routes per-level setup to the
' routine for the current value of the shared Level variable. Global_Menu opens the menu archive
' and registers each texture under a name. It then extracts and loads two sounds, closes the
' archive and fades the screen in, showing a wait cursor meanwhile. The four dispatchers each call
' the numbered routine for Loading, Light, Position or Texture, and do nothing for a Level outside
' 1 to 6. Globals_Position then copies the hero and enemy positions into shared arrays.
Imports QualaLin
Imports DxVBLibA
Imports TV3DMedia

Partial Module modGlobals
    ''' <summary>
    ''' All texture and sound loads sit between opening the archive and ClosePAKFile, so a new menu
    ''' asset should be added before the close call.
    ''' </summary>
    Sub Global_Menu()
        Form1.Cursor = Cursors.WaitCursor
        TV.OpenPAKFile("Menu\Menu.PAK")
        ' The fifth argument differs by group: -1 here and for the button images, 0 for the page
        ' images, and &HFF000000 for the level and menu .tga files. Keep the value of the group
        ' when adding a texture.
        Factory.LoadTexture("SNE-MA.tga", "SNEMA", -1, -1, -1, True, True)
        Factory.LoadTexture("AGAM.tga", "AGAM", -1, -1, -1, True, True)
        Factory.LoadTexture("dkassoci.jpg", "Divine", -1, -1, 0, True, True)
        Factory.LoadTexture("c-tm-ir.png", "CTM", -1, -1, 0, True, True)
        ' The 51 page frames are registered under names whose number is 20 times the file index.
        ' For example, mainp3.jpg becomes MainPage60 and mainp51.jpg becomes MainPage1020, so code
        ' looking these up must build names in steps of 20 from 20 to 1020.
        Factory.LoadTexture("mainp1.jpg", "MainPage20", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp2.jpg", "MainPage40", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp3.jpg", "MainPage60", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp4.jpg", "MainPage80", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp5.jpg", "MainPage100", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp6.jpg", "MainPage120", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp7.jpg", "MainPage140", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp8.jpg", "MainPage160", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp9.jpg", "MainPage180", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp10.jpg", "MainPage200", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp11.jpg", "MainPage220", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp12.jpg", "MainPage240", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp13.jpg", "MainPage260", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp14.jpg", "MainPage280", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp15.jpg", "MainPage300", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp16.jpg", "MainPage320", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp17.jpg", "MainPage340", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp18.jpg", "MainPage360", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp19.jpg", "MainPage380", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp20.jpg", "MainPage400", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp21.jpg", "MainPage420", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp22.jpg", "MainPage440", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp23.jpg", "MainPage460", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp24.jpg", "MainPage480", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp25.jpg", "MainPage500", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp26.jpg", "MainPage520", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp27.jpg", "MainPage540", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp28.jpg", "MainPage560", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp29.jpg", "MainPage580", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp30.jpg", "MainPage600", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp31.jpg", "MainPage620", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp32.jpg", "MainPage640", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp33.jpg", "MainPage660", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp34.jpg", "MainPage680", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp35.jpg", "MainPage700", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp36.jpg", "MainPage720", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp37.jpg", "MainPage740", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp38.jpg", "MainPage760", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp39.jpg", "MainPage780", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp40.jpg", "MainPage800", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp41.jpg", "MainPage820", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp42.jpg", "MainPage840", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp43.jpg", "MainPage860", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp44.jpg", "MainPage880", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp45.jpg", "MainPage900", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp46.jpg", "MainPage920", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp47.jpg", "MainPage940", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp48.jpg", "MainPage960", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp49.jpg", "MainPage980", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp50.jpg", "MainPage1000", -1, -1, 0, True, True)
        Factory.LoadTexture("mainp51.jpg", "MainPage1020", -1, -1, 0, True, True)
        ' Only levels 3 to 6 get a FullVersion texture; no name exists for levels 1 and 2.
        Factory.LoadTexture("FVerLv3.jpg", "FullVersionLv3", -1, -1, 0, True, True)
        Factory.LoadTexture("FVerLv4.jpg", "FullVersionLv4", -1, -1, 0, True, True)
        Factory.LoadTexture("FVerLv5.jpg", "FullVersionLv5", -1, -1, 0, True, True)
        Factory.LoadTexture("FVerLv6.jpg", "FullVersionLv6", -1, -1, 0, True, True)
        Factory.LoadTexture("levelpg.jpg", "LevelPage", -1, -1, 0, True, True)
        Factory.LoadTexture("infopg.png", "InfoPage", -1, -1, 0, True, True)
        Factory.LoadTexture("exitpg.png", "ExitPage", -1, -1, 0, True, True)
        ' Each button comes as an "a" and a "b" texture loaded side by side, and both names must
        ' exist for code that switches between them.
        Factory.LoadTexture("1Pa.png", "1Pa", -1, -1, -1, True, True)
        Factory.LoadTexture("1Pb.png", "1Pb", -1, -1, -1, True, True)
        Factory.LoadTexture("2Pa.png", "2Pa", -1, -1, -1, True, True)
        Factory.LoadTexture("2Pb.png", "2Pb", -1, -1, -1, True, True)
        Factory.LoadTexture("infoa.png", "Infoa", -1, -1, -1, True, True)
        Factory.LoadTexture("infob.png", "Infob", -1, -1, -1, True, True)
        Factory.LoadTexture("exita.png", "exita", -1, -1, -1, True, True)
        Factory.LoadTexture("exitb.png", "exitb", -1, -1, -1, True, True)
        ' There are six level button pairs, one for each Level value that the dispatchers below
        ' handle.
        Factory.LoadTexture("level1a.tga", "level1a", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level1b.tga", "level1b", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level2a.tga", "level2a", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level2b.tga", "level2b", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level3a.tga", "level3a", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level3b.tga", "level3b", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level4a.tga", "level4a", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level4b.tga", "level4b", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level5a.tga", "level5a", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level5b.tga", "level5b", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level6a.tga", "level6a", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("level6b.tga", "level6b", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("MMenua.tga", "MMenua", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("MMenub.tga", "MMenub", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("hentia.tga", "Berhentia", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("hentib.tga", "Berhentib", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("kemba.tga", "Kembalia", -1, -1, &HFF000000, True, True)
        Factory.LoadTexture("kembb.tga", "Kembalib", -1, -1, &HFF000000, True, True)
        ' Each sound is first extracted to a file of the same name and then loaded from that file
        ' name, so the extraction must come first and must happen while the archive is still open.
        TV.ExtractFromPAK("Intro.wav", "Intro.wav", True)
        IntroSound.Load("Intro.wav", False, True)
        TV.ExtractFromPAK("Click.wav", "Click.wav", True)
        ClickSound.Load("Click.wav", False, True)
        TV.ClosePAKFile()
        ' The fade-in runs only after every asset has loaded, and the cursor is restored after it.
        Effect.FadeIn(1500)
        Form1.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each If reads Level again rather than using ElseIf. If a level routine changed Level to a
    ''' higher number, that level's routine would also run in the same call. A Level of 0 or above 6
    ''' loads nothing, with no error.
    ''' </summary>
    Sub Globals_Loading()
        If Level = 1 Then
            Globals_Level1_Loading()
        End If
        If Level = 2 Then
            Globals_Level2_Loading()
        End If
        If Level = 3 Then
            Globals_Level3_Loading()
        End If
        If Level = 4 Then
            Globals_Level4_Loading()
        End If
        If Level = 5 Then
            Globals_Level5_Loading()
        End If
        If Level = 6 Then
            Globals_Level6_Loading()
        End If
    End Sub

    ''' <summary>
    ''' Lighting follows the same pattern: exactly one routine runs for Level 1 to 6, and none
    ''' otherwise.
    ''' </summary>
    Sub Globals_Light()
        If Level = 1 Then
            Globals_Level1_Light()
        End If
        If Level = 2 Then
            Globals_Level2_Light()
        End If
        If Level = 3 Then
            Globals_Level3_Light()
        End If
        If Level = 4 Then
            Globals_Level4_Light()
        End If
        If Level = 5 Then
            Globals_Level5_Light()
        End If
        If Level = 6 Then
            Globals_Level6_Light()
        End If
    End Sub

    ''' <summary>
    ''' Placement dispatches first, and the position arrays are filled afterwards, so they hold the
    ''' positions the level routine just set.
    ''' </summary>
    Sub Globals_Position()
        If Level = 1 Then
            Globals_Level1_Position()
        End If
        If Level = 2 Then
            Globals_Level2_Position()
        End If
        If Level = 3 Then
            Globals_Level3_Position()
        End If
        If Level = 4 Then
            Globals_Level4_Position()
        End If
        If Level = 5 Then
            Globals_Level5_Position()
        End If
        If Level = 6 Then
            Globals_Level6_Position()
        End If

        ' Reading positions back after dispatch keeps PosisiHero in step with the placed models.
        ' Indices 1 and 2 are the only heroes read here.
        For I = 1 To 2
            PosisiHero(I) = Hero(I).GetPosition
        Next
        ' Enemies are read from index 2 through 10. PosisiEnemy(1) is not written here and keeps
        ' whatever value it had before.
        For I = 2 To 10
            PosisiEnemy(I) = Beca(I).GetPosition
        Next
    End Sub

    ''' <summary>
    ''' Texture setup uses the same Level dispatch as loading and lighting, so adding a seventh
    ''' level means adding a matching If block to all four dispatchers.
    ''' </summary>
    Sub Globals_Texture()
        If Level = 1 Then
            Globals_Level1_Texture()
        End If
        If Level = 2 Then
            Globals_Level2_Texture()
        End If
        If Level = 3 Then
            Globals_Level3_Texture()
        End If
        If Level = 4 Then
            Globals_Level4_Texture()
        End If
        If Level = 5 Then
            Globals_Level5_Texture()
        End If
        If Level = 6 Then
            Globals_Level6_Texture()
        End If
    End Sub

End Module
