' Level 3 collision checks for each hero, driven by the heading angle in SudutY and the hero's
' movement from PosisiAwal to PosisiAkhir. Both functions build the same set of four horizontal
' probe segments: the movement segment itself, plus copies shifted along the heading and sideways.
' They test those segments against scene objects and record a hit in the shared HeroLanggar and
' Speed arrays. Once HeroLanggar(I) is True, every obstacle test is skipped and the flag is
' returned unchanged. The flag is cleared only when the hero crosses the finish.
Option Strict Off
Option Explicit On
Imports DxVBLibA
Imports QualaLin
Imports VB = Microsoft.VisualBasic
Partial Module modHeroes
	Public Function Hero_Collision_City_Level3(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
		Dim PA2, PA3, PA4, PB2, PB3, PB4 As D3DVECTOR
		Dim ANGLE_PLUS, ANGLE_MINUS As Single
		Dim Hasil As Boolean

		' Wraps the heading into -180..180 with one 360 step, so 200 becomes -160; a value beyond
		' ±540 is left outside the range.
		If SudutY(I) > 180 Then
			SudutY(I) = SudutY(I) - 360
		ElseIf SudutY(I) < -180 Then 
			SudutY(I) = SudutY(I) + 360
		Else
			SudutY(I) = SudutY(I)
		End If
		
		' Sideways angle for the PB3/PA3 probe; with SudutY = -160 this gives -70, already in
		' range, so no wrap applies.
		ANGLE_PLUS = SudutY(I) + 90
		If ANGLE_PLUS > 180 Then
			ANGLE_PLUS = ANGLE_PLUS - 360
		ElseIf ANGLE_PLUS < -180 Then 
			ANGLE_PLUS = ANGLE_PLUS + 360
		End If
		
		' Computed with the same +90 as ANGLE_PLUS; the PB4/PA4 probe gets its sideways direction
		' from the minus sign in its offset below.
		ANGLE_MINUS = SudutY(I) + 90
		If ANGLE_MINUS > 180 Then
			ANGLE_MINUS = ANGLE_MINUS - 360
		ElseIf ANGLE_MINUS < -180 Then 
			ANGLE_MINUS = ANGLE_MINUS + 360
		End If
		
		' Start of a probe 15 units along the heading; Y is copied unchanged, so every probe stays
		' at the hero's height.
		PB2.x = PosisiAwal.x + (15 * Math.SinT(SudutY(I)))
		PB2.Y = PosisiAwal.Y
		PB2.z = PosisiAwal.z + (15 * Math.CosT(SudutY(I)))
		
		' The end point gets the same offset as the start, so the shifted segment stays parallel
		' to the real movement.
		PA2.x = PosisiAkhir.x + (15 * Math.SinT(SudutY(I)))
		PA2.Y = PosisiAkhir.Y
		PA2.z = PosisiAkhir.z + (15 * Math.CosT(SudutY(I)))
		'**************************************************
		'                GARIS TENGAH KANAN KIRI
		'**************************************************
		PB3.x = PosisiAwal.x + (10 * Math.SinT(ANGLE_PLUS))
		PB3.Y = PosisiAwal.Y
		PB3.z = PosisiAwal.z + (10 * Math.CosT(ANGLE_PLUS))
		
		' End of the 10-unit sideways probe, matching PB3 above.
		PA3.x = PosisiAkhir.x + (10 * Math.SinT(ANGLE_PLUS))
		PA3.Y = PosisiAkhir.Y
		PA3.z = PosisiAkhir.z + (10 * Math.CosT(ANGLE_PLUS))
		
		'**************************************************
		'                GARIS TENGAH KANAN KIRI
		'**************************************************
		PB4.x = PosisiAwal.x - (2 * Math.SinT(ANGLE_MINUS))
		PB4.Y = PosisiAwal.Y
		PB4.z = PosisiAwal.z - (2 * Math.CosT(ANGLE_MINUS))
		
		' End of the 2-unit probe, offset with a minus sign along ANGLE_MINUS.
		PA4.x = PosisiAkhir.x - (2 * Math.SinT(ANGLE_MINUS))
		PA4.Y = PosisiAkhir.Y
		PA4.z = PosisiAkhir.z - (2 * Math.CosT(ANGLE_MINUS))
		' Once a hit is recorded, no further tests run; the stored flag is returned until other
		' code clears it.
		If Not HeroLanggar(I) Then
			' VB's Or does not short-circuit, so all twelve Collision calls run even after an
			' early hit.
			Hasil = City3.Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or City3.Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or City3.Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or City3.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Warning.Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Warning.Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Warning.Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Warning.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or StartLine.Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or StartLine.Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or StartLine.Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or StartLine.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
			If Hasil Then
				' Speed is zeroed along with the flag, which halts the hero.
				HeroLanggar(I) = True
				Speed(I) = 0
				Hero_Collision_City_Level3 = HeroLanggar(I)
			End If
		End If
		Hero_Collision_City_Level3 = HeroLanggar(I)
	End Function
	Public Function Hero_Collision_Level3(ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal I As Integer)
		Dim PA2, PA3, PA4, PB2, PB3, PB4 As D3DVECTOR
		Dim ANGLE_PLUS, ANGLE_MINUS As Single
		Dim Hasil As Boolean
		Dim Indeks As Object

		If SudutY(I) > 180 Then
			SudutY(I) = SudutY(I) - 360
		ElseIf SudutY(I) < -180 Then 
			SudutY(I) = SudutY(I) + 360
		Else
			SudutY(I) = SudutY(I)
		End If
		
		ANGLE_PLUS = SudutY(I) + 90
		If ANGLE_PLUS > 180 Then
			ANGLE_PLUS = ANGLE_PLUS - 360
		ElseIf ANGLE_PLUS < -180 Then 
			ANGLE_PLUS = ANGLE_PLUS + 360
		End If
		
		ANGLE_MINUS = SudutY(I) + 90
		If ANGLE_MINUS > 180 Then
			ANGLE_MINUS = ANGLE_MINUS - 360
		ElseIf ANGLE_MINUS < -180 Then 
			ANGLE_MINUS = ANGLE_MINUS + 360
		End If
		
		' Same four probe segments as in Hero_Collision_City_Level3.
		PB2.x = PosisiAwal.x + (15 * Math.SinT(SudutY(I)))
		PB2.Y = PosisiAwal.Y
		PB2.z = PosisiAwal.z + (15 * Math.CosT(SudutY(I)))
		
		PA2.x = PosisiAkhir.x + (15 * Math.SinT(SudutY(I)))
		PA2.Y = PosisiAkhir.Y
		PA2.z = PosisiAkhir.z + (15 * Math.CosT(SudutY(I)))
		'**************************************************
		'                GARIS TENGAH KANAN KIRI
		'**************************************************
		PB3.x = PosisiAwal.x + (10 * Math.SinT(ANGLE_PLUS))
		PB3.Y = PosisiAwal.Y
		PB3.z = PosisiAwal.z + (10 * Math.CosT(ANGLE_PLUS))
		
		PA3.x = PosisiAkhir.x + (10 * Math.SinT(ANGLE_PLUS))
		PA3.Y = PosisiAkhir.Y
		PA3.z = PosisiAkhir.z + (10 * Math.CosT(ANGLE_PLUS))
		
		'**************************************************
		'                GARIS TENGAH KANAN KIRI
		'**************************************************
		PB4.x = PosisiAwal.x - (2 * Math.SinT(ANGLE_MINUS))
		PB4.Y = PosisiAwal.Y
		PB4.z = PosisiAwal.z - (2 * Math.CosT(ANGLE_MINUS))
		
		PA4.x = PosisiAkhir.x - (2 * Math.SinT(ANGLE_MINUS))
		PA4.Y = PosisiAkhir.Y
		PA4.z = PosisiAkhir.z - (2 * Math.CosT(ANGLE_MINUS))
		'**************************************************
		' CEK FINISH
		'**************************************************
		Hasil = Finish.Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Finish.Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Finish.Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Finish.Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
		' The finish test runs even if HeroLanggar(I) is already set. A hit marks PosisiFinish,
		' loops animation "Anim-5" and clears the collision flag.
		If Hasil Then
			PosisiFinish(I) = 1
			If I = 1 Then
				Status = "Finishing Level Player 1"
			Else
				Status = "Finishing Level Player 2"
			End If
			Hero(I).SetAnimationByName("Anim-5")
			Hero(I).PlayAnimation(100)
			Hero(I).SetAnimationLoop(True)
			HeroAnimasi(I) = "Winning"
			HeroLanggar(I) = False
			' Leaves without assigning the function result, so the caller receives Nothing here,
			' and the camera is not updated.
			Exit Function
		End If
		'**************************************************
		' CEK TABRAKAN DENGAN MOBIL
		'**************************************************
		If Player = 2 Then
			' Hero-to-hero tests run only in two-player mode. Each hero's probes are tested
			' against the other hero's model.
			If Not HeroLanggar(I) Then
				If I = 1 Then
					Hasil = Hero(2).Collide(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Hero(2).Collide(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Hero(2).Collide(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Hero(2).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
					If Hasil Then
						HeroLanggar(1) = True
						Speed(1) = 0
						Hero_Collision_Level3 = HeroLanggar(I)
						Exit Function
					End If
				ElseIf I = 2 Then 
					Hasil = Hero(1).Collide(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Hero(1).Collide(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Hero(1).Collide(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
					If Hasil Then
						HeroLanggar(2) = True
						Speed(2) = 0
						Hero_Collision_Level3 = HeroLanggar(I)
						Exit Function
					End If
				End If
			End If
		End If
		If Not HeroLanggar(I) Then
			' Scans cars 1 to 100 and stops at the first car hit, also flagging that car in
			' Langgar.
			For Indeks = 1 To 100 Step 1
				Hasil = Car(Indeks).Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Car(Indeks).Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Car(Indeks).Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Car(Indeks).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
				If Hasil Then
					' Only the listed car indices change Status to a busted message; a hit on any
					' other car still stops the hero.
					If Indeks = 15 Or Indeks = 35 Or Indeks = 55 Or Indeks = 95 Or Indeks = 115 Or Indeks = 135 Then
						If I = 1 Then
							Status = "Busted Player 1"
						Else
							Status = "Busted Player 2"
						End If
					End If
					HeroLanggar(I) = True
					Langgar(Indeks) = True
					Speed(I) = 0
					Hero_Collision_Level3 = HeroLanggar(I)
					Exit Function
				End If
			Next Indeks
		End If
		
		'**************************************************
		' CEK TABRAKAN DENGAN BAJAJ
		'**************************************************
		If Not HeroLanggar(I) Then
			' Bajaj 1 to 50 are tested with the movement segment first. A hit marks LanggarBajaj
			' for that index and sets no status.
			For Indeks = 1 To 50 Step 1
				Hasil = Bajaj(Indeks).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Bajaj(Indeks).Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Bajaj(Indeks).Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Bajaj(Indeks).Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
				If Hasil Then
					HeroLanggar(I) = True
					LanggarBajaj(Indeks) = True
					Speed(I) = 0
					Hero_Collision_Level3 = HeroLanggar(I)
					Exit Function
				End If
			Next Indeks
		End If
		'**************************************************
		' CEK TABRAKAN DENGAN KERETA
		'**************************************************
		If Not HeroLanggar(I) Then
			' Kereta 1 to 50 follow the same pattern and record the hit in LanggarKereta.
			For Indeks = 1 To 50 Step 1
				Hasil = Kereta(Indeks).Collision(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Kereta(Indeks).Collision(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Kereta(Indeks).Collision(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Kereta(Indeks).Collision(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
				If Hasil Then
					' Only these kereta indices produce the busted status message.
					If Indeks = 5 Or Indeks = 10 Or Indeks = 15 Or Indeks = 20 Or Indeks = 30 Or Indeks = 35 Or Indeks = 40 Or Indeks = 45 Then
						If I = 1 Then
							Status = "Busted Player 1"
						Else
							Status = "Busted Player 2"
						End If
					End If
					HeroLanggar(I) = True
					LanggarKereta(Indeks) = True
					Speed(I) = 0
					Hero_Collision_Level3 = HeroLanggar(I)
					Exit Function
				End If
			Next Indeks
		End If
		
		'**************************************************
		' CEK TABRAKAN DENGAN BECA
		'**************************************************
		If Not HeroLanggar(I) Then
			' Beca tests start at index 2 and use Collide rather than Collision; no per-beca flag
			' is kept.
			For Indeks = 2 To 10 Step 1
				Hasil = Beca(Indeks).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Beca(Indeks).Collide(PB2, PA2, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Beca(Indeks).Collide(PB3, PA3, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0) Or Beca(Indeks).Collide(PB4, PA4, CONST_TV_TESTTYPE.TV_TESTTYPE_UV, 0)
				If Hasil Then
					HeroLanggar(I) = True
					Speed(I) = 0
					Hero_Collision_Level3 = HeroLanggar(I)
					Exit Function
				End If
			Next Indeks
		End If
		
		' This step is reached only when this call found no new hit. It places a chase camera 50
		' units back along the heading and 15 units up, turned to the hero's heading.
		If Player = 1 Then
			Viewport3.GetCamera().SetRotation(0, SudutY(1), 0)
			Viewport3.GetCamera().SetPosition(PosisiHero(1).x - (50 * Math.SinT(SudutY(1))), PosisiHero(1).Y + 15, PosisiHero(1).z - (50 * Math.CosT(SudutY(1))))
		Else
			Viewport1.GetCamera().SetRotation(0, SudutY(2), 0)
			Viewport1.GetCamera().SetPosition(PosisiHero(2).x - (50 * Math.SinT(SudutY(2))), PosisiHero(2).Y + 15, PosisiHero(2).z - (50 * Math.CosT(SudutY(2))))
			
			Viewport2.GetCamera().SetRotation(0, SudutY(1), 0)
			Viewport2.GetCamera().SetPosition(PosisiHero(1).x - (50 * Math.SinT(SudutY(1))), PosisiHero(1).Y + 15, PosisiHero(1).z - (50 * Math.CosT(SudutY(1))))
		End If
		' Returns the stored flag, which is True here only if HeroLanggar(I) was already set
		' before this call.
		Hero_Collision_Level3 = HeroLanggar(I)
	End Function
	
End Module
