<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The single-player race: start, driving, camera, leaning, pausing and going back to the menu.
''' Each test begins from Game.Start or Game.Begin.
''' </summary>
Public Class RaceTests
    <Fact>
    Public Sub Level1StartsFromTheLevelPageAndRuns()
        Game.Start()
        Player = 1
        ' Starting through the level page moves Status through "CountDown" to "Running Level 1"
        ' and sets modGlobals.Start.
        Window.Start_Level(1)
        Assert.Equal("Level 1", MainStatus)
        Assert.True(LevelLoading)
        Assert.True(Game.RunUntil("CountDown"), "Status stayed " & Status)
        Assert.True(Game.RunUntil("Running Level 1"), "Status stayed " & Status)
        Assert.True(modGlobals.Start)
    End Sub

    <Fact>
    Public Sub VolumeBarSetsTheVolumeOfTheLevelsSounds()
        Window.SuaraBar.Value = 40
        Game.Begin(1)
        ' The bar reads 40 when the level loads. Moving it to 100 afterwards leaves the loaded
        ' sounds at -6000, so the volume is taken only at load.
        Window.SuaraBar.Value = 100
        Assert.Equal(-6000, SFXBajaj(1).Volume)
        Assert.Equal(-6000, SFXSirine(2).Volume)
    End Sub

    <Fact>
    Public Sub ArrowKeysDriveTheHeroAndTheCameraFollows()
        Game.Begin(1)
        Dim Before = Hero(1).GetPosition
        Game.Hold(Keys.Up, 20)
        Assert.True(Speed(1) > 1.5, "speed " & Speed(1))
        Assert.True(Window.KecP1.Value > 0)
        Dim After = Hero(1).GetPosition
        ' Twenty frames of Up at heading 0 must move the hero more than 10 along z, with x within
        ' 2 of where it was.
        Assert.True(After.z - Before.z > 10, "moved " & (After.z - Before.z))
        Assert.Equal(Before.x, After.x, 2)

        Game.Hold(Keys.Left, 10)
        Assert.True(SudutY(1) < 0, "heading " & SudutY(1))
        Dim Camera = CType(Viewport3.GetCamera, TVCameraClass)
        ' Steering left makes the heading negative. The camera stays 50 behind the hero along that
        ' heading, within 1 on x and on z.
        Assert.InRange(Camera.Position.x - (PosisiHero(1).x - 50 * Math.SinT(SudutY(1))), -1, 1)
        Assert.InRange(Camera.Position.z - (PosisiHero(1).z - 50 * Math.CosT(SudutY(1))), -1, 1)

        Dim Fast = Speed(1)
        Game.Hold(Keys.Down, 10)
        Assert.True(Speed(1) < Fast)
        ' The speed bar shows speed times 100/12, so a speed of 6 reads 50. Braking must bring it
        ' below the bar value of the earlier, faster speed.
        Assert.True(Window.KecP1.Value < Fast * 100 / 12)
    End Sub

    ''' <summary>In levels 4 to 6 the rider holds a lean while steering, and leans over when steered the other way.</summary>
    <Fact>
    Public Sub TheRiderHoldsALeanAndLeansOverToTheOtherSide()
        ' Levels 4 to 6 with one and then two players. Ten frames of Up get the rider moving
        ' before 12 frames of Right lean it into "LKi" past its first AnimationFrames frames.
        ' Twelve frames of Left then switch it to "LKa".
        For L As Integer = 4 To 6
            For P As Integer = 1 To 2
                Game.Begin(L, P)
                TVInputEngineClass.Press(Keys.Up, True)
                Game.Run(10)
                Game.Hold(Keys.Right, 12)
                Dim Rider = CType(Hero(1), TVActor2Class)
                Assert.True(HeroAnimasi(1) = "LKi" And Rider.Frame > TVActor2Class.AnimationFrames, "Level " & L & ", " & P & " players: " & HeroAnimasi(1) & " at frame " & Rider.Frame)
                Game.Hold(Keys.Left, 12)
                TVInputEngineClass.Press(Keys.Up, False)
                Assert.Equal("LKa", HeroAnimasi(1))
            Next
        Next
    End Sub

    <Fact>
    Public Sub PauseStopsTheRaceAndResumes()
        Game.Begin(1)
        Game.Hold(Keys.P, 1)
        Assert.Equal("Paused", Status)
        ' While paused, rival Beca(2) keeps its z for 20 frames. It moves again in the 20 frames
        ' after M resumes the race.
        Dim Rival = Beca(2).GetPosition
        Game.Run(20)
        Assert.Equal(Rival.z, Beca(2).GetPosition.z)
        Game.Hold(Keys.M, 1)
        Assert.Equal("Running Level 1", Status)
        Game.Run(20)
        Assert.NotEqual(Rival.z, Beca(2).GetPosition.z)
    End Sub

    <Fact>
    Public Sub PauseOnlyWhileRunning()
        Game.Start()
        Player = 1
        Window.Start_Level(1)
        Game.RunUntil("CountDown")
        ' P is held from the countdown into the race. It takes no effect until Status is "Running
        ' Level 1", then pauses on the next frame.
        TVInputEngineClass.Press(Keys.P, True)
        Game.RunUntil("Running Level 1")
        Game.Run(1)
        TVInputEngineClass.Press(Keys.P, False)
        Assert.Equal("Paused", Status)
    End Sub

    <Fact>
    Public Sub EscapeGoesBackToTheMenuAndANewLevelStarts()
        Game.Begin(1)
        Game.Hold(Keys.Escape, 1)
        Assert.False(LevelLoading)
        Assert.Equal("Main Page", MainStatus)
        Game.Run(2)
        ' Two frames after Escape, the first texture drawn is the main page art. A new level can
        ' then begin, and Level becomes 2.
        Assert.Equal("MainPage", Textures.Name(Frame.Draws(0).Texture).Substring(0, 8))
        Game.Begin(2)
        Assert.Equal(2, Level)
    End Sub
End Class
