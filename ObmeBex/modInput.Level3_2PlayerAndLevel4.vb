' Reads the keyboard for the two-player variant of level 3, and also routes level 4 input by
' player count. Each call first records both heroes' positions. It then handles pause and resume
' through the shared Status string, or on Escape tears the level down and returns to the main
' page. Otherwise it updates each hero's speed and heading from its own keys and moves the hero.
' It tests the move against city collision and then level collision, reverting x and z on a hit.
' Finally it places any carried passengers and sets the animation rate. Hero(1) and Hero(2) must
' already exist, because every path calls GetPosition on them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports DxVBLibA
Partial Module modInput
	'=========================================================
	
	'===============
	Public Sub CheckInputLevel3_2Player()
		Dim L As D3DVECTOR
		Dim LL As D3DVECTOR
		
		' Positions are captured before any movement so that a collision later in this call can
		' restore them. The city copies get their y overwritten before they are tested.
		HeroOldPos(1) = Hero(1).GetPosition
		HeroCityOldPos(1) = Hero(1).GetPosition
		
		HeroOldPos(2) = Hero(2).GetPosition
		HeroCityOldPos(2) = Hero(2).GetPosition
		
		' P pauses only from "Running Level 3" and M resumes only from "Paused". Both checks run
		' in the same call, so holding P and M together leaves Status at "Running Level 3".
		If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_P) And Status = "Running Level 3" Then
			Status = "Paused"
		End If
		If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_M) And Status = "Paused" Then
			Status = "Running Level 3"
		End If
		' Only the music for Level values 1 to 6 is stopped here; any other Level value stops
		' nothing before the unload.
		If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_ESCAPE) Then
			If Level = 1 Then
				MusikLevel1.Stop_()
			ElseIf Level = 2 Then 
				MusikLevel2.Stop_()
			ElseIf Level = 3 Then 
				MusikLevel3.Stop_()
			ElseIf Level = 4 Then 
				MusikLevel4.Stop_()
			ElseIf Level = 5 Then 
				MusikLevel5.Stop_()
			ElseIf Level = 6 Then 
				MusikLevel6.Stop_()
			End If
			Global_Unload_Level()
			
			'Show the main menu
			Form1.Panel1.Visible = False
			Form1.PictureBox4.Visible = True
			Form1.PictureBox1.Enabled = True
			Form1.PictureBox1.Visible = True
			Form1.PictureBox1.BringToFront()
			
			TV.SetViewport(Viewport3, True)
			
			Form1.PictureBox2.Enabled = False
			Form1.PictureBox2.Visible = False
			Form1.PictureBox3.Enabled = False
			Form1.PictureBox3.Visible = False
			
			' Animation state strings are reset to "Static" so the checks that compare against
			' "Static" and "Dayung" start clean on the next load. BecaAnimasi is reset only for
			' indices 2 to 10.
			LevelLoading = False
			For I = 1 To 2
				HeroAnimasi(I) = "Static"
			Next I
			
			For I = 2 To 10
				BecaAnimasi(I) = "Static"
			Next I
			
			MainStatus = "Main Page"
			Effect.FadeIn(1000)
		Else
			' Hero(2) uses W, S, A and D; Hero(1) uses the arrow keys further down. Each call with
			' W held adds 0.1, clamped to the range 0 to HeroMaxSpeed(2). The gauge shows
			' Speed*100/15, so a speed of 7.5 displays 50.
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_W) Then
				Speed(2) = Speed(2) + 0.1
				If Speed(2) > HeroMaxSpeed(2) Then Speed(2) = HeroMaxSpeed(2)
				If Speed(2) < 0 Then Speed(2) = 0
				Hero(2).MoveRelative(Speed(2), 0, 0)
				Form1.KecP2.Value = Speed(2) * 100 / 15
				If HeroAnimasi(2) = "Static" Then
					Hero(2).SetAnimationByName("Dayung")
					HeroAnimasi(2) = "Dayung"
				End If
			End If
			
			' Braking removes 0.5 per call, floored at zero. If W and S are both held, both blocks
			' run and the hero moves twice; for example, speed 2 moves at 2.1 and then at 1.6.
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_S) Then
				Speed(2) = Speed(2) - 0.5
				If Speed(2) < 0 Then Speed(2) = 0
				Hero(2).MoveRelative(Speed(2), 0, 0)
				Form1.KecP2.Value = Speed(2) * 100 / 15
				If HeroAnimasi(2) = "Dayung" Then
					Hero(2).SetAnimationByName("Static")
					HeroAnimasi(2) = "Static"
				End If
			End If
			
			' With neither key held, speed decays by Berat per call down to zero, and the paddling
			' animation falls back to "Static".
			If Not Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_W) And Not Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_S) Then
				Dayung = 0
				Speed(2) = Speed(2) - Berat
				If Speed(2) < 0 Then Speed(2) = 0
				Hero(2).MoveRelative(Speed(2), 0, 0)
				Form1.KecP2.Value = Speed(2) * 100 / 15
				If HeroAnimasi(2) = "Dayung" Then
					Hero(2).SetAnimationByName("Static")
					HeroAnimasi(2) = "Static"
				End If
			End If
			
			' Turning works only while Speed is above zero. SudutY mirrors each RotateY step of
			' 1.5 so that passenger placement uses the same heading.
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_D) Then
				If Speed(2) > 0 Then
					Hero(2).RotateY(1.5, False)
					SudutY(2) = SudutY(2) + 1.5
				End If
			End If
			
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_A) Then
				If Speed(2) > 0 Then
					Hero(2).RotateY(-1.5, False)
					SudutY(2) = SudutY(2) - 1.5
				End If
			End If
			
			' This block is the same acceleration logic as for Hero(2), driven by the Up arrow.
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_UP) Then
				Speed(1) = Speed(1) + 0.1
				If Speed(1) > HeroMaxSpeed(1) Then Speed(1) = HeroMaxSpeed(1)
				If Speed(1) < 0 Then Speed(1) = 0
				
				Hero(1).MoveRelative(Speed(1), 0, 0)
				Form1.KecP1.Value = Speed(1) * 100 / 15
				
				If HeroAnimasi(1) = "Static" Then
					Hero(1).SetAnimationByName("Dayung")
					HeroAnimasi(1) = "Dayung"
				End If
			End If
			
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_DOWN) Then
				Speed(1) = Speed(1) - 0.5
				If Speed(1) < 0 Then Speed(1) = 0
				Hero(1).MoveRelative(Speed(1), 0, 0)
				Form1.KecP1.Value = Speed(1) * 100 / 15
				If HeroAnimasi(1) = "Dayung" Then
					Hero(1).SetAnimationByName("Static")
					HeroAnimasi(1) = "Static"
				End If
			End If
			
			If Not Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_DOWN) And Not Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_UP) Then
				Dayung = 0
				Speed(1) = Speed(1) - Berat
				If Speed(1) < 0 Then Speed(1) = 0
				Hero(1).MoveRelative(Speed(1), 0, 0)
				Form1.KecP1.Value = Speed(1) * 100 / 15
				If HeroAnimasi(1) = "Dayung" Then
					Hero(1).SetAnimationByName("Static")
					HeroAnimasi(1) = "Static"
				End If
			End If
			
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_RIGHT) Then
				If Speed(1) > 0 Then
					Hero(1).RotateY(1.5, False)
					SudutY(1) = SudutY(1) + 1.5
				End If
			End If
			
			If Input.IsKeyPressed(QualaLin.CONST_TV_KEY.TV_KEY_LEFT) Then
				If Speed(1) > 0 Then
					Hero(1).RotateY(-1.5, False)
					SudutY(1) = SudutY(1) - 1.5
				End If
			End If
			
			L.x = 0
			L.y = 5454.5454
			L.z = -9090.909
			LL.x = 0
			LL.y = 181.81818
			LL.z = 0
			
			' Both city positions are pinned to y = -82, so the city collision test runs at a
			' fixed height whatever the hero's real y is.
			HeroNewPos(1) = Hero(1).GetPosition
			HeroCityNewPos(1) = Hero(1).GetPosition
			
			HeroCityOldPos(1).y = -82
			HeroCityNewPos(1).y = -82
			
			HeroLanggar(1) = False
			
			' The city test runs first, and the level test runs only when it reports no hit.
			' HeroLanggar therefore ends True if either test hits.
			HeroLanggar(1) = Hero_Collision_City_Level3(HeroCityOldPos(1), HeroCityNewPos(1), 1)
			If HeroLanggar(1) = False Then HeroLanggar(1) = Hero_Collision_Level3(HeroOldPos(1), HeroNewPos(1), 1)
			
			HeroNewPos(2) = Hero(2).GetPosition
			HeroCityNewPos(2) = Hero(2).GetPosition
			
			HeroCityOldPos(2).y = -82
			HeroCityNewPos(2).y = -82
			
			HeroLanggar(2) = False
			HeroLanggar(2) = Hero_Collision_City_Level3(HeroCityOldPos(2), HeroCityNewPos(2), 2)
			If HeroLanggar(2) = False Then HeroLanggar(2) = Hero_Collision_Level3(HeroOldPos(2), HeroNewPos(2), 2)
			
			' A hit restores the old x and z, and y is forced to -76 in both branches.
			If HeroLanggar(1) Then
				Hero(1).SetPosition(HeroOldPos(1).x, -76, HeroOldPos(1).z)
			Else
				Hero(1).SetPosition(HeroNewPos(1).x, -76, HeroNewPos(1).z)
			End If
			
			If HeroLanggar(2) Then
				Hero(2).SetPosition(HeroOldPos(2).x, -76, HeroOldPos(2).z)
			Else
				Hero(2).SetPosition(HeroNewPos(2).x, -76, HeroNewPos(2).z)
			End If
			
			PosisiHero(1) = Hero(1).GetPosition
			PosisiHero(2) = Hero(2).GetPosition
			
			' The speed bump checks receive the HeroNewPos values taken before the correction
			' above, even when the hero was moved back.
			Hero_SpeedBump_Level3(HeroOldPos(1), HeroNewPos(1), 1)
			Hero_SpeedBump_Level3(HeroOldPos(2), HeroNewPos(2), 2)
			' Each of the eight passenger slots flagged in AdaPenumpang is placed at an offset
			' from the hero that is rotated by SudutY: x + 4cos − 5sin, y + 4, z − 5cos − 4sin. At
			' SudutY = 0 that offset is (4, 4, −5).
			For I = 1 To 2
				If AdaPenumpang(I, 1) Then
					Penumpang01(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang01(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 2) Then
					Penumpang02(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang02(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 3) Then
					Penumpang03(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang03(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 4) Then
					Penumpang04(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang04(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 5) Then
					Penumpang05(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang05(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 6) Then
					Penumpang06(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang06(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 7) Then
					Penumpang07(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang07(I).SetRotation(0, SudutY(I), 0)
				End If
				If AdaPenumpang(I, 8) Then
					Penumpang08(I).SetPosition((Hero(I).GetPosition.x + 4 * Math.CosT(SudutY(I))) - 5 * Math.SinT(SudutY(I)), (Hero(I).GetPosition.y + 4), Hero(I).GetPosition.z - 5 * Math.CosT(SudutY(I)) - 4 * Math.SinT(SudutY(I)))
					Penumpang08(I).SetRotation(0, SudutY(I), 0)
				End If
			Next I
			
			' Animation playback scales with speed: 100 at rest, 150 at speed 5.
			Hero(1).PlayAnimation((100 + 10 * Speed(1)))
			Hero(2).PlayAnimation((100 + 10 * Speed(2)))
			
			
		End If
	End Sub
	
	
	''' <summary>
	''' A Player value of 1 selects the one-player handler, and any other value selects the
	''' two-player one.
	''' </summary>
	Public Sub CheckInputLevel4()
		If Player = 1 Then
			CheckInputLevel4_1Player()
		Else
			CheckInputLevel4_2Player()
		End If
	End Sub
	
End Module
