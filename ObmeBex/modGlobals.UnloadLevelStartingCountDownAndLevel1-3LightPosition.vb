' Tears down a finished level, runs the pre-race hero animation and countdown, and moves the
' lights that follow each hero and opponent. Global_Unload_Level destroys the engine objects,
' picking the level-specific sets from Level (levels 1 and 4, 2 and 5, and 3 and 6 share scenery
' and vehicle counts). It then drops sounds and route data, restores the menu controls on Form1
' and calls Global_Menu. Global_Starting_Level and Global_CountDown hand off through the shared
' Status string: the first sets "CountDown" when a hero's intro ends, and the second counts I2 up
' until it sets "Running Level N" and Start. The three light routines place two lights per hero
' and per opponent from position and heading.
Option Strict Off
Option Explicit On

Imports System.io
Imports DxVBLibA.modDX8VB
Imports QualaLin

Partial Module modGlobals
    Sub Global_Unload_Level()

        ' The same three engine-wide clears run again near the end of this routine, so the engine
        ' lists are emptied both before and after the per-object Destroy calls.
        Scene.DestroyAllMeshes()
        Factory.DeleteAll()
        Glob.DestroyAllMeshes()


        ' Only opponents 2 to 10 are destroyed, the same range the light routines below move.
        ' Destroy on an index that is Nothing would throw a NullReferenceException, so each range
        ' here must match what was created.
        For I = 2 To 10
            Beca(I).Destroy()
            Beca(I) = Nothing
        Next I
        For I = 1 To 2
            Hero(I).Destroy()
            Hero(I) = Nothing
        Next I

        Warning.Destroy()
        Warning = Nothing
        Finish.Destroy()
        Finish = Nothing
        StartLine.Destroy()
        StartLine = Nothing

        SHuman01.Destroy()
        SHuman02.Destroy()
        SHuman03.Destroy()
        SHuman04.Destroy()
        SHuman05.Destroy()
        SHuman01 = Nothing
        SHuman02 = Nothing
        SHuman03 = Nothing
        SHuman04 = Nothing
        SHuman05 = Nothing

        HumanWalking01.Destroy()
        HumanWalking02.Destroy()
        HumanWalking03.Destroy()
        HumanWalking04.Destroy()
        HumanWalking05.Destroy()
        HumanWalking01 = Nothing
        HumanWalking02 = Nothing
        HumanWalking03 = Nothing
        HumanWalking04 = Nothing
        HumanWalking05 = Nothing

        ' Levels 1 and 4 use City1, three tree meshes, 50 cars, 20 Bajaj and 20 Kereta. These
        ' counts must match what the level loader created.
        If Level = 1 Or Level = 4 Then
            City1.Destroy()
            City1 = Nothing
            Pohon.Destroy()
            Pohon2.Destroy()
            Pohon3.Destroy()
            Pohon = Nothing
            Pohon2 = Nothing
            Pohon3 = Nothing
            For I = 1 To 50
                Car(I).Destroy()
                Car(I) = Nothing
            Next I
            For I = 1 To 20
                Bajaj(I).Destroy()
                Bajaj(I) = Nothing
            Next I
            For I = 1 To 20
                Kereta(I).Destroy()
                Kereta(I) = Nothing
            Next I
        End If
        ' Levels 2 and 5 use City2, five tree meshes, 100 cars, 30 Bajaj and 30 Kereta.
        If Level = 2 Or Level = 5 Then
            City2.Destroy()
            City2 = Nothing
            Pohon.Destroy()
            Pohon2.Destroy()
            Pohon3.Destroy()
            Pohon4.Destroy()
            Pohon5.Destroy()
            Pohon = Nothing
            Pohon2 = Nothing
            Pohon3 = Nothing
            Pohon4 = Nothing
            Pohon5 = Nothing
            For I = 1 To 100
                Car(I).Destroy()
                Car(I) = Nothing
            Next I
            For I = 1 To 30
                Bajaj(I).Destroy()
                Bajaj(I) = Nothing
            Next I
            For I = 1 To 30
                Kereta(I).Destroy()
                Kereta(I) = Nothing
            Next I
        End If

        ' Levels 3 and 6 use City3, three tree meshes, five Kapal objects, 100 cars, 50 Bajaj and
        ' 50 Kereta.
        If Level = 3 Or Level = 6 Then
            City3.Destroy()
            City3 = Nothing
            Pohon.Destroy()
            Pohon2.Destroy()
            Pohon3.Destroy()
            Pohon = Nothing
            Pohon2 = Nothing
            Pohon3 = Nothing
            Kapal01.Destroy()
            Kapal02.Destroy()
            Kapal03.Destroy()
            Kapal04.Destroy()
            Kapal05.Destroy()
            Kapal01 = Nothing
            Kapal02 = Nothing
            Kapal03 = Nothing
            Kapal04 = Nothing
            Kapal05 = Nothing
            For I = 1 To 100
                Car(I).Destroy()
                Car(I) = Nothing
            Next I
            For I = 1 To 50
                Bajaj(I).Destroy()
                Bajaj(I) = Nothing
            Next I
            For I = 1 To 50
                Kereta(I).Destroy()
                Kereta(I) = Nothing
            Next I
        End If

        ' Each hero owns two light groups, and all their lights are deleted before the references
        ' are dropped.
        For I = 1 To 2
            Light1(I).DeleteAllLights()
            Light2(I).DeleteAllLights()
            Light1(I) = Nothing
            Light2(I) = Nothing
        Next I

        For I = 1 To 2
            Penumpang01(I).Destroy()
            Penumpang02(I).Destroy()
            Penumpang03(I).Destroy()
            Penumpang04(I).Destroy()
            Penumpang05(I).Destroy()
            Penumpang06(I).Destroy()
            Penumpang07(I).Destroy()
            Penumpang08(I).Destroy()
            Penumpang01(I) = Nothing
            Penumpang02(I) = Nothing
            Penumpang03(I) = Nothing
            Penumpang04(I) = Nothing
            Penumpang05(I) = Nothing
            Penumpang06(I) = Nothing
            Penumpang07(I) = Nothing
            Penumpang08(I) = Nothing
        Next I

        ' The Else branch catches level 6 and also any other Level value.
        If Level = 1 Then
            MusikLevel1 = Nothing
        ElseIf Level = 2 Then
            MusikLevel2 = Nothing
        ElseIf Level = 3 Then
            MusikLevel3 = Nothing
        ElseIf Level = 4 Then
            MusikLevel4 = Nothing
        ElseIf Level = 5 Then
            MusikLevel5 = Nothing
        Else
            MusikLevel6 = Nothing
        End If
        ' Only the references to both players' sound objects are cleared; nothing is stopped here.
        For I = 1 To 2
            SFXBajaj(I) = Nothing
            SFXBajaj2(I) = Nothing
            SFXKereta(I) = Nothing
            SFXKereta2(I) = Nothing
            SFXMobil(I) = Nothing
            SFXMobil2(I) = Nothing
            SFXKlakson(I) = Nothing
            SFXSirine(I) = Nothing
        Next I
        Scene.DestroyAllMeshes()
        Factory.DeleteAll()
        Glob.DestroyAllMeshes()

        JenisWarna = Nothing

        PosisiAwal = Nothing
        Sasaran = Nothing
        Arah = Nothing
        PosisiAkhir = Nothing
        ' Route arrays are cleared up to index 50 whatever the level, which covers the largest
        ' Bajaj and Kereta count (50, in levels 3 and 6).
        For I = 1 To 50
            KoordinatBajajKe(I) = Nothing
            KoordinatKeretaKe(I) = Nothing
            JalurKereta(I) = Nothing
        Next I
        ' Indices 1 to 10 cover all opponent routes and finish slots, including index 1, which the
        ' opponent loops skip.
        For I = 1 To 10
            KoordinatBecaKe(I) = Nothing
            JalurBeca(I) = Nothing
            PosisiFinish(I) = Nothing
        Next I

        FinishingTime = Nothing
        BustedHero1 = Nothing
        BustedHero2 = Nothing
        LevelLoading = Nothing
        TotalPosisiFinish = Nothing
        ' Level is cleared only after every branch above that reads it, so it must stay below
        ' them.
        Level = Nothing
        Player = Nothing
        ' Viewport3 is set and cleared before the form goes back to the menu layout: the race
        ' panel is hidden and the menu picture boxes are shown and brought forward.
        TV.SetViewport(Viewport3, True)
        TV.Clear()
        Form1.TBerjalan.Visible = False
        Form1.Panel1.Visible = False
        Form1.PictureBox4.Visible = True
        Form1.PictureBox1.Visible = True
        Form1.PictureBox1.Enabled = True
        Form1.PictureBox1.BringToFront()
        Form1.TBerjalan.BringToFront()
        Form1.TBerjalan.Refresh()
        Form1.Label2.BringToFront()
        Form1.Label2.Refresh()
        ' Both heroes' heading and speed are zeroed so the next level starts facing angle 0 and
        ' stationary.
        SudutY(1) = 0
        SudutY(2) = 0
        Speed(1) = 0
        Speed(2) = 0
        Global_Menu()


    End Sub
    ''' <summary>
    ''' Sets up the cars, then steps each hero through a one-shot TAtas, then TBawah, then looping
    ''' Static sequence, with HeroAnimasi as the state. Each call moves a hero on at most when its
    ''' current clip has finished.
    ''' </summary>
    Sub Global_Starting_Level()
        ' The "Ban" texture is reapplied on every call, to index 2 of each car, for as many cars
        ' as the level created (50 for levels 1 and 4, otherwise 100).
        If Level = 1 Or Level = 4 Then
            For I = 1 To 50
                Car(I).SetTexture(Glob.GetTex("Ban"), 2)
            Next I
        ElseIf Level = 2 Or Level = 5 Then
            For I = 1 To 100
                Car(I).SetTexture(Glob.GetTex("Ban"), 2)
            Next I
        ElseIf Level = 3 Or Level = 6 Then
            For I = 1 To 100
                Car(I).SetTexture(Glob.GetTex("Ban"), 2)
            Next I
        End If
        Form1.Panel1.Visible = True
        For I = 1 To 2
            ' The intro starts only from Static while Status is one of the six "Starting Level"
            ' values. Once Status becomes "CountDown", a hero still in Static is not restarted.
            If HeroAnimasi(I) = "Static" Then
                If Status = "Starting Level 1" Or Status = "Starting Level 2" Or Status = "Starting Level 3" Or Status = "Starting Level 4" Or Status = "Starting Level 5" Or Status = "Starting Level 6" Then
                    Hero(I).SetAnimationByName("TAtas")
                    Hero(I).PlayAnimation(100)
                    Hero(I).SetAnimationLoop(False)
                    HeroAnimasi(I) = "TAtas"
                    TV.Pause(50)
                End If
            End If
            If HeroAnimasi(I) = "TAtas" And Hero(I).IsAnimationFinished Then
                Hero(I).SetAnimationByName("TBawah")
                Hero(I).PlayAnimation(100)
                Hero(I).SetAnimationLoop(False)
                HeroAnimasi(I) = "TBawah"
            End If
            ' Status switches as soon as either hero finishes TBawah. With two players, the first
            ' hero to finish triggers the countdown.
            If HeroAnimasi(I) = "TBawah" And Hero(I).IsAnimationFinished Then
                Hero(I).SetAnimationByName("Static")
                Hero(I).PlayAnimation(100)
                Hero(I).SetAnimationLoop(True)
                HeroAnimasi(I) = "Static"
                Status = "CountDown"
            End If
        Next I
    End Sub
    ''' <summary>
    ''' Each call adds one to I2 and draws one phase lasting 10 calls: 1 to 10 "SIAP", 11 to 20 "1",
    ''' 21 to 30 "2", 31 to 40 "3", and 41 to 50 "GOOO !!". Above 50 nothing is drawn. I2 is not
    ''' reset here, so it must be zero before the next countdown or phases are skipped.
    ''' </summary>
    Sub Global_CountDown()
        I2 = I2 + 1
        ' Player 1 draws centred on a 1024x768 design grid scaled by RatioW and RatioH. For
        ' example, with RatioW 1280 the digit x is 500*1280/1024 = 625. The other branch uses x 70
        ' and 220 instead.
        If Player = 1 Then
            If I2 <= 10 Then
                Teks.NormalFont_DrawText("SIAP !!!!", 300 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            If I2 > 10 And I2 <= 20 Then
                Teks.NormalFont_DrawText("1", 500 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            If I2 > 20 And I2 <= 30 Then
                Teks.NormalFont_DrawText("2", 500 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            If I2 > 30 And I2 <= 40 Then
                Teks.NormalFont_DrawText("3", 500 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            ' In the last phase, Status and Start are set on each of up to ten calls, and
            ' ACTION_EndText runs only here.
            If I2 > 40 And I2 <= 50 Then
                Teks.NormalFont_DrawText("GOOO !!", 300 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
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
                Start = True
                TV.Pause(20)
                Teks.ACTION_EndText()
            End If
        Else
            If I2 <= 10 Then
                Teks.NormalFont_DrawText("SIAP !!!!", 70 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            If I2 > 10 And I2 <= 20 Then
                Teks.NormalFont_DrawText("1", 220 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            If I2 > 20 And I2 <= 30 Then
                Teks.NormalFont_DrawText("2", 220 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            If I2 > 30 And I2 <= 40 Then
                Teks.NormalFont_DrawText("3", 220 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
            End If
            ' Unlike the single-player branch, the pause comes before Status and Start are set.
            If I2 > 40 And I2 <= 50 Then
                Teks.NormalFont_DrawText("GOOO !!", 70 * RatioW / 1024, 300 * RatioH / 768, Glob.RGBA(1, 0, 0, 1), "Teks")
                TV.Pause(20)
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
                Start = True
                Teks.ACTION_EndText()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts each hero's two lights 50 units either side of the hero along its heading SudutY, and
    ''' 10 units up. With SudutY 0, sin is 0 and cos is 1, so x is unchanged and the lights sit at
    ''' z-50 and z+50.
    ''' </summary>
    Sub Global_Adjust_LightPosition_Level_1()
        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x - 50 * Math.SinT(SudutY(I))
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50 * Math.CosT(SudutY(I))
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            LightPosition2(I).x = PosisiHero(I).x + 50 * Math.SinT(SudutY(I))
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50 * Math.CosT(SudutY(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next I
        ' Opponents 2 to 10 take their heading from the Beca mesh rotation, not from a stored
        ' angle.
        For I = 2 To 10

            ' Declared without a type, so under Option Strict Off these are Object and the
            ' comparisons below are late-bound.
            Dim Xr, Yr, Zr

            Beca(I).GetRotation(Xr, Yr, Zr)
            ' A single wrap brings the yaw into -180 to 180 for inputs up to 540 away from zero.
            ' For example, 270 becomes -90 and -200 becomes 160.
            If Yr > 180 Then
                Yr = Yr - 360
            ElseIf Yr < -180 Then
                Yr = Yr + 360
            End If
            ' In level 1, the opponent lights sit 50 units either side of the opponent along its
            ' heading and 10 units up, as in the other levels.
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x - 50 * Math.SinT(Yr)
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50 * Math.CosT(Yr)

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x + 50 * Math.SinT(Yr)
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50 * Math.CosT(Yr)
            For J As Integer = 1 To 2
                EnemyLight(I, J).SetLightPosition(EnemyLampu(I, J), EnemyLightPosition(I, J))
            Next J
        Next I
    End Sub
    ''' <summary>
    ''' Identical to the level 1 routine, so any change to light placement must be made in all three
    ''' routines.
    ''' </summary>
    Sub Global_Adjust_LightPosition_Level_2()
        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x - 50 * Math.SinT(SudutY(I))
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50 * Math.CosT(SudutY(I))
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            LightPosition2(I).x = PosisiHero(I).x + 50 * Math.SinT(SudutY(I))
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50 * Math.CosT(SudutY(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next I
        For I = 2 To 10

            Dim Xr, Yr, Zr

            ' Same yaw source and single wrap as level 1: for example, a rotation of 350 gives
            ' -10.
            Beca(I).GetRotation(Xr, Yr, Zr)
            If Yr > 180 Then
                Yr = Yr - 360
            ElseIf Yr < -180 Then
                Yr = Yr + 360
            End If
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x - 50 * Math.SinT(Yr)
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50 * Math.CosT(Yr)

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x + 50 * Math.SinT(Yr)
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50 * Math.CosT(Yr)
            For J As Integer = 1 To 2
                EnemyLight(I, J).SetLightPosition(EnemyLampu(I, J), EnemyLightPosition(I, J))
            Next J
        Next I
    End Sub
    ''' <summary>
    ''' Identical to the level 1 and 2 routines: two hero lights 50 units either side and 10 up, and
    ''' the same for each opponent.
    ''' </summary>
    Sub Global_Adjust_LightPosition_Level_3()
        For I = 1 To 2
            LightPosition1(I).x = PosisiHero(I).x - 50 * Math.SinT(SudutY(I))
            LightPosition1(I).y = PosisiHero(I).y + 10
            LightPosition1(I).z = PosisiHero(I).z - 50 * Math.CosT(SudutY(I))
            Light1(I).SetLightPosition(Lampu1(I), LightPosition1(I))
            LightPosition2(I).x = PosisiHero(I).x + 50 * Math.SinT(SudutY(I))
            LightPosition2(I).y = PosisiHero(I).y + 10
            LightPosition2(I).z = PosisiHero(I).z + 50 * Math.CosT(SudutY(I))
            Light2(I).SetLightPosition(Lampu2(I), LightPosition2(I))
        Next I
        For I = 2 To 10

            Dim Xr, Yr, Zr

            Beca(I).GetRotation(Xr, Yr, Zr)

            ' One wrap only, as in the other levels. A yaw of 190 becomes -170 before the sine and
            ' cosine.
            If Yr > 180 Then
                Yr = Yr - 360
            ElseIf Yr < -180 Then
                Yr = Yr + 360
            End If
            EnemyLightPosition(I, 1).x = PosisiEnemy(I).x - 50 * Math.SinT(Yr)
            EnemyLightPosition(I, 1).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 1).z = PosisiEnemy(I).z - 50 * Math.CosT(Yr)

            EnemyLightPosition(I, 2).x = PosisiEnemy(I).x + 50 * Math.SinT(Yr)
            EnemyLightPosition(I, 2).y = PosisiEnemy(I).y + 10
            EnemyLightPosition(I, 2).z = PosisiEnemy(I).z + 50 * Math.CosT(Yr)
            For J As Integer = 1 To 2
                EnemyLight(I, J).SetLightPosition(EnemyLampu(I, J), EnemyLightPosition(I, J))
            Next J
        Next I
    End Sub

End Module
