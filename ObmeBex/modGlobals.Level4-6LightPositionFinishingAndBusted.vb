' Drives per-call updates for levels 4 to 6 and for the end of a race. The light routines read the
' current hero and enemy positions and headings, work out two light positions around each one, and
' pass them to the light objects. Global_Finishing_Level and Global_Busted each advance one step
' per call through the shared FinishingTime counter. At the end of their short sequence they reset
' the counter to 0 and hand over to Global_Winning, to Global_Lossing, or to a running Status.
' Player selects the single-player path; in two-player mode, Status selects which hero the
' sequence applies to.
Imports QualaLin
Imports DxVBLibA

Partial Module modGlobals

#Region "Global_Adjust_LightPosition"
    ''' <summary>
    ''' Places two lights per hero 10 units up and 50 units out on either side along heading SudutY,
    ''' with Light1 on the same side as the chase camera in Global_Finishing_Level. For example,
    ''' when SinT gives 0 and CosT gives 1, a hero at (0,0,0) gets lights at (0,10,-50) and
    ''' (0,10,50).
    ''' </summary>
    Public Sub Global_Adjust_LightPosition_Level_4()

        ' Indexes 1 and 2 are the two heroes, and both are updated whatever the value of Player.
        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x - (50 * Math.SinT(SudutY(I)))
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - (50 * Math.CosT(SudutY(I)))
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))

            LightPosition2(I).x = PosisiHero(I).x + (50 * Math.SinT(SudutY(I)))
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + (50 * Math.CosT(SudutY(I)))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        ' Enemy slots 2 to 10 are updated; slot 1 is not touched by this loop.
        For I = 2 To 10
            Dim EnemyX, EnemyY, EnemyZ As Single
            Beca(I).GetRotation(EnemyX, EnemyY, EnemyZ)
            ' Folds the yaw read from Beca(I) into -180..180 with a single step of 360, so 270
            ' becomes -90 and -200 becomes 160.
            If EnemyY > 180 Then
                EnemyY = EnemyY - 360
            ElseIf EnemyY < -180 Then
                EnemyY = EnemyY + 360
            End If
            ' In level 4, the enemy lights sit at fixed offsets of 50 along world z, so they do
            ' not turn with the enemy.
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50
            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50

            ' J picks both the light object and its matching entry in EnemyLampu and
            ' EnemyLightPosition for enemy I.
            For J As Integer = 1 To 2
                EnemyLight(I, J).SetLightPosition(EnemyLampu(I, J), EnemyLightPosition(I, J))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Handles heroes exactly as level 4 does; only the enemy light placement differs.
    ''' </summary>
    Public Sub Global_Adjust_LightPosition_Level_5()

        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x - (50 * Math.SinT(SudutY(I)))
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - (50 * Math.CosT(SudutY(I)))
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))

            LightPosition2(I).x = PosisiHero(I).x + (50 * Math.SinT(SudutY(I)))
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + (50 * Math.CosT(SudutY(I)))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        For I = 2 To 10
            Dim EnemyX, EnemyY, EnemyZ As Single
            Beca(I).GetRotation(EnemyX, EnemyY, EnemyZ)
            If EnemyY > 180 Then
                EnemyY = EnemyY - 360
            ElseIf EnemyY < -180 Then
                EnemyY = EnemyY + 360
            End If
            ' Unlike level 4, the enemy lights follow the folded yaw EnemyY. Index 1 goes on the
            ' negative side and index 2 on the positive side, mirroring the hero lights.
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x - (50 * Math.SinT(EnemyY))
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - (50 * Math.CosT(EnemyY))
            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x + (50 * Math.SinT(EnemyY))
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + (50 * Math.CosT(EnemyY))

            For J As Integer = 1 To 2
                EnemyLight(I, J).SetLightPosition(EnemyLampu(I, J), EnemyLightPosition(I, J))
            Next
        Next

    End Sub

    ''' <summary>
    ''' The body matches Global_Adjust_LightPosition_Level_5 line for line.
    ''' </summary>
    Public Sub Global_Adjust_LightPosition_Level_6()

        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x - (50 * Math.SinT(SudutY(I)))
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - (50 * Math.CosT(SudutY(I)))
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))

            LightPosition2(I).x = PosisiHero(I).x + (50 * Math.SinT(SudutY(I)))
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + (50 * Math.CosT(SudutY(I)))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next

        For I = 2 To 10
            Dim EnemyX, EnemyY, EnemyZ As Single
            Beca(I).GetRotation(EnemyX, EnemyY, EnemyZ)
            If EnemyY > 180 Then
                EnemyY = EnemyY - 360
            ElseIf EnemyY < -180 Then
                EnemyY = EnemyY + 360
            End If
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x - (50 * Math.SinT(EnemyY))
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - (50 * Math.CosT(EnemyY))
            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x + (50 * Math.SinT(EnemyY))
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + (50 * Math.CosT(EnemyY))

            For J As Integer = 1 To 2
                EnemyLight(I, J).SetLightPosition(EnemyLampu(I, J), EnemyLightPosition(I, J))
            Next
        Next

    End Sub
#End Region

#Region "Global_Finishing_Level"
    Public Sub Global_Finishing_Level()
        ' The shown finishing position is the sum of the ten PosisiFinish entries. In the
        ' single-player branch, a sum below 4 picks the winning message and Global_Winning.
        TotalPosisiFinish = PosisiFinish(1) + PosisiFinish(2) + PosisiFinish(3) + PosisiFinish(4) + PosisiFinish(5) + PosisiFinish(6) + PosisiFinish(7) + PosisiFinish(8) + PosisiFinish(9) + PosisiFinish(10)

        If Player = 1 Then
            If TotalPosisiFinish < 4 Then
                ' Text coordinates are laid out for 1024x768 and scaled by RatioW and RatioH. For
                ' example, x = 150 at a RatioW of 1280 gives 187.5.
                Teks1.NormalFont_DrawText("SELAMAT !!! Anda Finish di Posisi Ke " & TotalPosisiFinish, 150 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            Else
                Teks1.NormalFont_DrawText("Anda Finish di Posisi Ke " & TotalPosisiFinish, 150 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            End If
            ' FinishingTime counts calls. Values 1 to 79 play the drive-off, and the call that
            ' reaches 80 ends the sequence.
            FinishingTime += 1
            If FinishingTime < 80 Then
                Hero(1).MoveRelative(Speed(1), 0, 0)
                ' Keeps the camera 47 units behind the hero along SudutY and 15 units up, so it
                ' follows the hero as it moves on each call.
                Cam.SetPosition(PosisiHero(1).x - (47 * Math.SinT(SudutY(1))), PosisiHero(1).y + 15, PosisiHero(1).z - (47 * Math.CosT(SudutY(1))))

                ' The hero's passengers are disabled again on every call of the sequence, not only
                ' once.
                Penumpang01(1).Enable(False)
                Penumpang02(1).Enable(False)
                Penumpang03(1).Enable(False)
                Penumpang04(1).Enable(False)
                Penumpang05(1).Enable(False)
                Penumpang06(1).Enable(False)
                Penumpang07(1).Enable(False)
                Penumpang08(1).Enable(False)
            ElseIf TotalPosisiFinish < 4 Then
                ' The counter is reset before handing over, so the next finishing or busted
                ' sequence starts counting from 0.
                FinishingTime = 0
                Global_Winning(1)
                ' Status is assigned after Global_Winning returns, so any value that call leaves
                ' in Status is replaced; the two-player branches assign Status before the call.
                Status = "Player 1 Win"
            Else
                FinishingTime = 0
                Global_Lossing()
            End If
        ElseIf Player = 2 And Status = "Finishing Level Player 1" Then
            Teks1.NormalFont_DrawText("SELAMAT !!! Andalah Pemenangnya", 10 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            FinishingTime += 1
            If FinishingTime < 80 Then
                Hero(1).MoveRelative(Speed(1), 0, 0)
                ' Here the camera of Viewport2 is the one placed behind Hero(1).
                Viewport2.GetCamera.SetPosition(PosisiHero(1).x - (47 * Math.SinT(SudutY(1))), PosisiHero(1).y + 15, PosisiHero(1).z - (47 * Math.CosT(SudutY(1))))

                Penumpang01(1).Enable(False)
                Penumpang02(1).Enable(False)
                Penumpang03(1).Enable(False)
                Penumpang04(1).Enable(False)
                Penumpang05(1).Enable(False)
                Penumpang06(1).Enable(False)
                Penumpang07(1).Enable(False)
                Penumpang08(1).Enable(False)
            Else
                FinishingTime = 0
                Status = "Player 1 Win"
                Global_Winning(1)
            End If
        ElseIf Player = 2 And Status = "Finishing Level Player 2" Then
            Teks1.NormalFont_DrawText("SELAMAT !!! Andalah Pemenangnya", 10 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            FinishingTime += 1
            If FinishingTime < 80 Then
                Hero(2).MoveRelative(Speed(2), 0, 0)
                ' Here the camera of Viewport1 is the one placed behind Hero(2).
                Viewport1.GetCamera.SetPosition(PosisiHero(2).x - (47 * Math.SinT(SudutY(2))), PosisiHero(2).y + 15, PosisiHero(2).z - (47 * Math.CosT(SudutY(2))))

                Penumpang01(2).Enable(False)
                Penumpang02(2).Enable(False)
                Penumpang03(2).Enable(False)
                Penumpang04(2).Enable(False)
                Penumpang05(2).Enable(False)
                Penumpang06(2).Enable(False)
                Penumpang07(2).Enable(False)
                Penumpang08(2).Enable(False)
            Else
                FinishingTime = 0
                Status = "Player 2 Win"
                Global_Winning(2)
            End If
        End If
    End Sub
#End Region

#Region "Global_Busted"
    ''' <summary>
    ''' Freezes the hero in the "Static" animation and shows the message for 60 calls. It then
    ''' either ends the game or, in two-player mode, takes only that hero out of play. The
    ''' single-player branch checks Player only, not Status.
    ''' </summary>
    Public Sub Global_Busted()
        If Player = 1 Then
            Teks1.NormalFont_DrawText("MAAF!!! Anda Ditangkap", 250 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            Hero(1).SetAnimationByName("Static")
            BecaAnimasi(1) = "Static"
            FinishingTime += 1
            ' Values 1 to 59 hold the frozen state, and the call that reaches 60 finishes the
            ' sequence.
            If FinishingTime < 60 Then
                Penumpang01(1).Enable(False)
                Penumpang02(1).Enable(False)
                Penumpang03(1).Enable(False)
                Penumpang04(1).Enable(False)
                Penumpang05(1).Enable(False)
                Penumpang06(1).Enable(False)
                Penumpang07(1).Enable(False)
                Penumpang08(1).Enable(False)
            Else
                ' BustedHero1 is set before Global_Lossing even in single-player mode.
                BustedHero1 = True
                FinishingTime = 0
                Global_Lossing()
            End If
        ElseIf Player = 2 And Status = "Busted Player 1" Then
            Teks1.NormalFont_DrawText("MAAF!!! Anda Ditangkap", 50 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            Hero(1).SetAnimationByName("Static")
            HeroAnimasi(1) = "Static"
            FinishingTime += 1
            If FinishingTime < 60 Then
                Penumpang01(1).Enable(False)
                Penumpang02(1).Enable(False)
                Penumpang03(1).Enable(False)
                Penumpang04(1).Enable(False)
                Penumpang05(1).Enable(False)
                Penumpang06(1).Enable(False)
                Penumpang07(1).Enable(False)
                Penumpang08(1).Enable(False)
            Else
                BustedHero1 = True
                FinishingTime = 0
                ' If hero 2 was already busted, both heroes are out, so the game ends and the rest
                ' of the branch is skipped.
                If BustedHero2 Then
                    Global_Lossing()
                    Exit Sub
                End If
                ' Moves the busted hero to the origin and disables it, then returns Status to the
                ' running value for Level so play continues with the other hero. For a Level
                ' outside 1 to 6, Status stays "Busted Player 1", so the 60-call sequence restarts
                ' on the next call.
                Hero(1).SetPosition(0, 0, 0)
                Hero(1).Enable(False)
                If Level = 1 Then
                    Status = "Running Level 1"
                ElseIf Level = 2 Then
                    Status = "Running Level 2"
                ElseIf Level = 3 Then
                    Status = "Running Level 3"
                ElseIf Level = 4 Then
                    Status = "Running Level 4"
                ElseIf Level = 5 Then
                    Status = "Running Level 5"
                ElseIf Level = 6 Then
                    Status = "Running Level 6"
                End If
            End If
        ElseIf Player = 2 And Status = "Busted Player 2" Then
            Teks1.NormalFont_DrawText("MAAF!!! Anda Ditangkap", 50 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks1")
            Hero(2).SetAnimationByName("Static")
            HeroAnimasi(2) = "Static"
            FinishingTime += 1
            If FinishingTime < 60 Then
                Penumpang01(2).Enable(False)
                Penumpang02(2).Enable(False)
                Penumpang03(2).Enable(False)
                Penumpang04(2).Enable(False)
                Penumpang05(2).Enable(False)
                Penumpang06(2).Enable(False)
                Penumpang07(2).Enable(False)
                Penumpang08(2).Enable(False)
            Else
                ' Mirrors the hero 1 branch for hero 2, ending the game only when BustedHero1 is
                ' already set.
                BustedHero2 = True
                FinishingTime = 0
                If BustedHero1 Then
                    Global_Lossing()
                    Exit Sub
                End If
                Hero(2).SetPosition(0, 0, 0)
                Hero(2).Enable(False)
                If Level = 1 Then
                    Status = "Running Level 1"
                ElseIf Level = 2 Then
                    Status = "Running Level 2"
                ElseIf Level = 3 Then
                    Status = "Running Level 3"
                ElseIf Level = 4 Then
                    Status = "Running Level 4"
                ElseIf Level = 5 Then
                    Status = "Running Level 5"
                ElseIf Level = 6 Then
                    Status = "Running Level 6"
                End If
            End If
        End If
    End Sub
#End Region

End Module
