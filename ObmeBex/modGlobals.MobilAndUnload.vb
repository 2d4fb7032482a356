Option Strict Off
Option Explicit On

Imports QualaLin
Imports TV3DMedia


Partial Module modGlobals
	
	
	Public Sub PilihJenisMobil(ByVal I As Integer)
		
		' Mobil-Mobil musuh
		If I < 10 Then
			
			
			' Mobil Audi
			If I = 1 Then
				' The PAK is opened only around the load, so the mesh file name is looked up
				' inside it. It is closed before the next model opens its own PAK.
				TV.OpenPAKFile("Global\Car\Audi.PAK")
				Car(I).Load3DSMesh("Audi.3ds", , , False, , True)
				TV.ClosePAKFile()
				' Sphere mapping goes on group 1 and on a second group whose number differs per
				' model (3, 4 or 5), so a new model needs its own group numbers.
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 4)
				
			End If
			
			
			' Mobil Ford
			If I = 2 Then
				TV.OpenPAKFile("Global\Car\Ford.PAK")
				Car(I).Load3DSMesh("Runner.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 4)
				
			End If
			
			' Mobil Astra
			If I = 3 Then
				TV.OpenPAKFile("Global\Car\Astra.PAK")
				Car(I).Load3DSMesh("Astra.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
			End If
			
			' Mobil Volkswagen Beetle
			If I = 4 Then
				TV.OpenPAKFile("Global\Car\Beetle.PAK")
				Car(I).Load3DSMesh("Beetle.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
			End If
			
			
			' Mobil Honda Civic
			If I = 5 Then
				TV.OpenPAKFile("Global\Car\Civic.PAK")
				Car(I).Load3DSMesh("Civic.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
			End If
			
			
			' Mobil Mercury
			If I = 6 Then
				TV.OpenPAKFile("Global\Car\Mercy.PAK")
				Car(I).Load3DSMesh("Mercy.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 4)
				
			End If
			
			' Mobil Montero
			If I = 7 Then
				TV.OpenPAKFile("Global\Car\Monter.PAK")
				Car(I).Load3DSMesh("Monter.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
			End If
			
			
			' Mobil Volvo
			If I = 8 Then
				TV.OpenPAKFile("Global\Car\Volvo.PAK")
				Car(I).Load3DSMesh("Volvo.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
			End If
			
			
			' Mobil Voyager
			If I = 9 Then
				TV.OpenPAKFile("Global\Car\Voyag.PAK")
				Car(I).Load3DSMesh("Voyag.3ds", , , False, , True)
				TV.ClosePAKFile()
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
			End If
			
			
		End If
		
		
		' Mobil-Mobil Hiasan/Kosmetik ala Thriple Mobile :)
		If I > 9 Then
			
			Randomize()
			' Rnd returns a value from 0 up to but not including 1, so JenisMobil is 1 to 9; Rnd =
			' 0.5 gives 1 + Int(4.5) = 5.
			JenisMobil = 1 + Int((9 * Rnd))
			Randomize()
			' JenisWarna is 1 to 5; Rnd = 0.99 gives 1 + Int(4.95) = 5. The texture name is the
			' model name followed by this number, so each model needs five textures under those
			' names in Glob before the first clone. The texture goes to group 2, except for model
			' 6, which uses group 3.
			JenisWarna = 1 + Int((5 * Rnd))
			' Jika Car1 adalah mobil audi
			If JenisMobil = 1 Then
				' Duplikat mobil
				Car(I) = Car(1).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Audi" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 4)
				
				
				' Jika car1 adalah mobil ford
			ElseIf JenisMobil = 2 Then
				
				' Duplikat mobil
				Car(I) = Car(2).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Ford" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 4)
				
				
				' Jika car1 adalah mobil astra
				
			ElseIf JenisMobil = 3 Then
				
				' Duplikat mobil
				Car(I) = Car(3).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Astra" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
				' Jika car1 adalah mobil Volkswagen Beetle
				
			ElseIf JenisMobil = 4 Then
				
				' Duplikat mobil
				Car(I) = Car(4).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Beetle" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
				' Jika car1 adalah mobil Honda Civic
				
			ElseIf JenisMobil = 5 Then
				
				' Duplikat mobil
				Car(I) = Car(5).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Civic" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
				
				' Jika car1 adalah mobil Mercury
				
			ElseIf JenisMobil = 6 Then
				
				' Duplikat mobil
				Car(I) = Car(6).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Mercy" & JenisWarna), 3)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 4)
				
				
				' Jika car1 adalah mobil Montero
				
			ElseIf JenisMobil = 7 Then
				
				' Duplikat mobil
				Car(I) = Car(7).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Montero" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
				
				' Jika car1 adalah mobil Volvo
				
			ElseIf JenisMobil = 8 Then
				
				' Duplikat mobil
				Car(I) = Car(8).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Volvo" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
				
				' Jika car1 adalah mobil Voyager
				
			ElseIf JenisMobil = 9 Then
				
				' Duplikat mobil
				Car(I) = Car(9).DuplicateMesh("Car" & I)
				' Berikan tekstur
				Car(I).SetTexture(Glob.GetTex("Voyager" & JenisWarna), 2)
				Car(I).EnableSphereMapping(True, 0, 1)
				Car(I).EnableSphereMapping(True, 0, 3)
				
				
				
			End If
			
		End If
		
		Car(I).Optimize()
		
	End Sub
	
	
	''' <summary>
	''' Level 1 places cars 1 to 50 at height 8. These loops use the module-level I, which is left
	''' at 51 afterwards.
	''' </summary>
	Public Sub PosisiAwalMobil_Level1()
		
		
		' Mobil-Mobil musuh Jalur 3, No 1 sd 25
		For I = 1 To 25
			JalurKe(I) = 3
			Car(I).SetPosition(Level1Koordinat(JalurKe(I), I * 10).x, 8, Level1Koordinat(JalurKe(I), I * 10).z)
			KoordinatKe(I) = I * 10
		Next 
		
		' Mobil-Mobil musuh Jalur 4, No 26 sd 50
		For I = 26 To 50
			JalurKe(I) = 4
			' Putar balik
			Car(I).SetRotation(0, 180, 0)
			' Lane 4 reuses points 10 to 250, with car 26 at (26 - 25) * 10 = 10. The 180 degree
			' turn makes these cars face the other way.
			Car(I).SetPosition(Level1Koordinat(JalurKe(I), (I - 25) * 10).x, 8, Level1Koordinat(JalurKe(I), (I - 25) * 10).z)
			KoordinatKe(I) = (I - 25) * 10
		Next 
		
	End Sub
	
	
	
	' Posisi awal mobil-mobil lawan jalur 3 dan 4 level 2
	Public Sub PosisiAwalMobil_Level2()
		' Mobil-Mobil musuh Jalur 3
		For I = 1 To 25
			JalurKe(I) = 3
			' Cars 1 to 25 take points 6 to 78 (car 1 gets 1 * 3 + 3 = 6).
			Car(I).SetPosition(Level2Koordinat(JalurKe(I), I * 3 + 3).x, 165, Level2Koordinat(JalurKe(I), I * 3 + 3).z)
			KoordinatKe(I) = I * 3 + 3
		Next 
		
		For I = 26 To 50
			JalurKe(I) = 3
			' Cars 26 to 50 stay on lane 3 but further along: car 26 gets 26 * 11 - 8 = 278 and
			' car 50 gets 542, so they never overlap the first group.
			Car(I).SetPosition(Level2Koordinat(JalurKe(I), I * 11 - 8).x, 165, Level2Koordinat(JalurKe(I), I * 11 - 8).z)
			KoordinatKe(I) = I * 11 - 8
		Next 
		
		' Lane 4 takes cars 51 to 100 at points 10 to 500, so Car must reach index 100 for levels
		' 2, 3, 5 and 6.
		For I = 51 To 100
			JalurKe(I) = 4
			Car(I).SetRotation(0, 180, 0)
			Car(I).SetPosition(Level2Koordinat(JalurKe(I), (I - 50) * 10).x, 165, Level2Koordinat(JalurKe(I), (I - 50) * 10).z)
			KoordinatKe(I) = (I - 50) * 10
		Next 
		
	End Sub


    ' Posisi awal mobil-mobil lawan jalur 3 dan 4 level 3
    Public Sub PosisiAwalMobil_Level3()
		
		' Mobil-Mobil musuh Jalur 3
		For I = 1 To 50
			JalurKe(I) = 3
			Car(I).SetPosition(Level3Koordinat(JalurKe(I), I * 7).x, - 73, Level3Koordinat(JalurKe(I), I * 7).z)
			KoordinatKe(I) = I * 7
		Next 
		
		' Mobil-Mobil musuh Jalur 4, No 51 sd 100
		For I = 51 To 100
			JalurKe(I) = 4
			Car(I).SetRotation(0, 180, 0)
			' Car 51 gets (51 - 50) * 15 = 15 and car 100 gets 750, so the lane 4 table of
			' Level3Koordinat must reach point 750.
			Car(I).SetPosition(Level3Koordinat(JalurKe(I), (I - 50) * 15).x, - 73, Level3Koordinat(JalurKe(I), (I - 50) * 15).z)
			KoordinatKe(I) = (I - 50) * 15
		Next 
		
	End Sub
	
	
    ' Posisi awal mobil-mobil lawan jalur 3 dan 4 level 4
    Public Sub PosisiAwalMobil_Level4()
		
		' Mobil-Mobil musuh Jalur 3, No 1 sd 25
		For I = 1 To 25
			JalurKe(I) = 3
            ' Level 4 repeats the level 1 layout and tables exactly.
            Car(I).SetPosition(Level1Koordinat(JalurKe(I), I * 10).x, 8, Level1Koordinat(JalurKe(I), I * 10).z)
            KoordinatKe(I) = I * 10
        Next

        ' Mobil-Mobil musuh Jalur 4, No 26 sd 50
        For I = 26 To 50
            JalurKe(I) = 4
            ' Putar balik
            Car(I).SetRotation(0, 180, 0)
            Car(I).SetPosition(Level1Koordinat(JalurKe(I), (I - 25) * 10).x, 8, Level1Koordinat(JalurKe(I), (I - 25) * 10).z)
            KoordinatKe(I) = (I - 25) * 10
        Next

    End Sub
	
	
	' Posisi awal mobil-mobil lawan jalur 3 dan 4 level 5
	Public Sub PosisiAwalMobil_Level5()
		' Mobil-Mobil musuh Jalur 3
		For I = 1 To 25
			JalurKe(I) = 3
			' Level 5 repeats the level 2 layout and tables exactly.
			Car(I).SetPosition(Level2Koordinat(JalurKe(I), I * 3 + 3).x, 165, Level2Koordinat(JalurKe(I), I * 3 + 3).z)
			KoordinatKe(I) = I * 3 + 3
		Next 
		
		For I = 26 To 50
			JalurKe(I) = 3
			Car(I).SetPosition(Level2Koordinat(JalurKe(I), I * 11 - 8).x, 165, Level2Koordinat(JalurKe(I), I * 11 - 8).z)
			KoordinatKe(I) = I * 11 - 8
		Next 
		
		For I = 51 To 100
			JalurKe(I) = 4
			Car(I).SetRotation(0, 180, 0)
			Car(I).SetPosition(Level2Koordinat(JalurKe(I), (I - 50) * 10).x, 165, Level2Koordinat(JalurKe(I), (I - 50) * 10).z)
			KoordinatKe(I) = (I - 50) * 10
		Next 
		
	End Sub


    ' Posisi awal mobil-mobil lawan jalur 3 dan 4 level 6
    Public Sub PosisiAwalMobil_Level6()

        ' Mobil-Mobil musuh Jalur 3
        For I = 1 To 50
            JalurKe(I) = 3
            ' Level 6 repeats the level 3 layout and tables exactly.
            Car(I).SetPosition(Level3Koordinat(JalurKe(I), I * 7).x, -73, Level3Koordinat(JalurKe(I), I * 7).z)
            KoordinatKe(I) = I * 7
        Next

        ' Mobil-Mobil musuh Jalur 4, No 51 sd 100
        For I = 51 To 100
            JalurKe(I) = 4
            Car(I).SetRotation(0, 180, 0)
            Car(I).SetPosition(Level3Koordinat(JalurKe(I), (I - 50) * 15).x, -73, Level3Koordinat(JalurKe(I), (I - 50) * 15).z)
            KoordinatKe(I) = (I - 50) * 15
        Next

    End Sub


    ''' <summary>
    ''' Frees the engine objects and then stops the program with End, so nothing after a call to
    ''' this runs. The loops need Car to reach index 150, Beca 10, Bajaj and Kereta 30, and the
    ''' passenger and sound arrays 2.
    ''' </summary>
    Public Sub Global_Unload()
		
		' These engine-side cleanup calls must run while Scene, Factory and Glob still hold their
		' objects, because all three are set to Nothing further down.
		Scene.DestroyAllMeshes()
		Factory.DeleteAll()
		Glob.DestroyAllMeshes()
		
		' Setting a slot to Nothing only drops this module's reference; the engine-side cleanup is
		' done by the calls above.
		For I = 2 To 10
			' Set semua mesh = Nothing supaya memory free
			Beca(I) = Nothing
			
		Next 
		
		For I = 1 To 2
			Hero(I) = Nothing
			
		Next 
		
		City1 = Nothing
		City2 = Nothing
		City3 = Nothing
		Warning = Nothing
		Finish = Nothing
		StartLine = Nothing		
		
		SHuman01 = Nothing
		SHuman02 = Nothing
		SHuman03 = Nothing
		SHuman04 = Nothing
		SHuman05 = Nothing
		HumanWalking01 = Nothing
		HumanWalking02 = Nothing
		HumanWalking03 = Nothing
		HumanWalking04 = Nothing
		HumanWalking05 = Nothing
		Pohon = Nothing
		Pohon2 = Nothing
		Pohon3 = Nothing
		Pohon4 = Nothing
		Pohon5 = Nothing
		
		Teks = Nothing
		Teks1 = Nothing
		Screen = Nothing
		Screen1 = Nothing
		Screen2 = Nothing
		Viewport1 = Nothing
		Viewport2 = Nothing
		
		' Destroy Mobil-Mobil
        For I = 1 To 150
            ' Set semua mesh = Nothing supaya memory free
            Car(I) = Nothing
            
        Next
		
		For I = 1 To 30
			' Set semua mesh = Nothing supaya memory free
			Bajaj(I) = Nothing
			
		Next 
		
		For I = 1 To 30
			' Set semua mesh = Nothing supaya memory free
			Kereta(I) = Nothing
			
		Next 
		
		Factory = Nothing
		Scene = Nothing
		Input = Nothing
		Cam = Nothing
		Atmos = Nothing
		Glob = Nothing
		Light = Nothing
		
		Light1 = Nothing
		Light2 = Nothing
		
		For I = 1 To 2
			Penumpang01(I) = Nothing
			Penumpang02(I) = Nothing
			Penumpang03(I) = Nothing
			Penumpang04(I) = Nothing
			Penumpang05(I) = Nothing
			Penumpang06(I) = Nothing
			Penumpang07(I) = Nothing
			Penumpang08(I) = Nothing
		Next 
		
		
		SoundEngine = Nothing
		
		Listener = Nothing
		Listener2 = Nothing
		
		For I = 1 To 2
			SFXBajaj(I) = Nothing
			SFXBajaj2(I) = Nothing
			SFXKereta(I) = Nothing
			SFXKereta2(I) = Nothing
            SFXMobil(I) = Nothing
            SFXMobil2(I) = Nothing
			MusikLevel1 = Nothing
            MusikLevel2 = Nothing
            MusikLevel3 = Nothing
            MusikLevel4 = Nothing
			MusikLevel5 = Nothing
			MusikLevel6 = Nothing

			SFXKlakson(I) = Nothing
			SFXSirine(I) = Nothing
			Effect = Nothing
			IntroSound = Nothing
			ClickSound = Nothing
			PlaySound = Nothing
			
		Next 
		
		
		' This runs after every object made from TV has been dropped and before TV itself is
		' cleared.
		TV.ReleaseAll()
		
		TV = Nothing
		Math = Nothing
		
		End
		
	End Sub
	
End Module
