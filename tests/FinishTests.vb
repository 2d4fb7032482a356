''' <summary>The finish of a race and the two-player race.</summary>
Public Class FinishTests
    ''' <summary>
    ''' Reads the camera's position from a viewport, so a test can check which hero a view follows
    ''' and how far behind it the camera sits.
    ''' </summary>
    Private Shared Function CameraOf(ByVal View As TVViewport) As DxVBLibA.D3DVECTOR
        Return CType(View.GetCamera, TVCameraClass).Position
    End Function

    <Fact>
    Public Sub EachLevelRunsARaceToItsEndAndTheNextCanStart()
        For L As Integer = 1 To 6
            Game.Begin(L)
            ' The finish line's art is missing: it stands 60 ahead of the hero (heading 0, along z).
            Finish.SetPosition(Hero(1).GetPosition().x, 5, Hero(1).GetPosition().z + 60)
            ' L - 1 rivals crossed before, as Enemy_LevelN_Coliding records it: place L.
            For K As Integer = 2 To L
                PosisiFinish(K) = 1
            Next
            TVInputEngineClass.Press(Keys.Up, True)
            ' Holding Up must bring the hero across the finish within 100 frames; the key is let
            ' go once the finishing status appears.
            Assert.True(Game.RunUntil("Finishing Level Player 1", 100), "Level " & L & ": " & Status)
            TVInputEngineClass.Press(Keys.Up, False)
            ' Seventy-nine frames into the finish, the camera sits 47 behind the hero along its
            ' heading. With heading 0, CosT gives 1, so the camera's z is the hero's z minus 47.
            Game.Run(79)
            Assert.Equal(L, TotalPosisiFinish)
            Assert.Equal(PosisiHero(1).z - 47 * Math.CosT(SudutY(1)), CameraOf(Viewport3).z, 1)
            ' The eightieth frame after finishing is the one that sets the win or loss status by
            ' place.
            Game.Run(1)
            ' Places 1 to 3 win and show the winner page for 80 frames; the others lose.
            Assert.Equal(L <= 3, Status = "Player 1 Win")
            ' After the result shows for 80 more frames, the level is unloaded, the menu is back
            ' and Hero(1) is gone.
            Game.Run(80)
            Assert.False(LevelLoading)
            Assert.Equal("Main Page", MainStatus)
            Assert.Null(Hero(1))
        Next
    End Sub

    <Fact>
    Public Sub TwoPlayersDriveEachWithTheirOwnKeysBarAndView()
        For L As Integer = 1 To 6
            Game.Begin(L, 2)
            Dim Start1 As DxVBLibA.D3DVECTOR = Hero(1).GetPosition()
            Game.Hold(Keys.W, 8)
            Assert.True(Speed(2) > 0 And Window.KecP2.Value > 0, "Level " & L)
            Assert.Equal(0, Window.KecP1.Value)
            Assert.Equal(Start1.z, Hero(1).GetPosition().z)
            ' Viewport2 (PictureBox3) follows hero 1, Viewport1 (PictureBox2) hero 2.
            Assert.Equal(Hero(1).GetPosition().x, CameraOf(Viewport2).x, 1)
            Assert.Equal(Hero(2).GetPosition().x, CameraOf(Viewport1).x, 1)
            ' Up and D at once: hero 1 speeds up while D turns only hero 2, so SudutY(1) stays 0.
            TVInputEngineClass.Press(Keys.Up, True)
            Game.Hold(Keys.D, 4)
            TVInputEngineClass.Press(Keys.Up, False)
            Assert.True(Speed(1) > 0 And Window.KecP1.Value > 0 And SudutY(2) > 0, "Level " & L)
            Assert.Equal(0, SudutY(1))
            ' P pauses and M resumes both players' race; Escape then unloads the level back to the
            ' main page.
            Game.Hold(Keys.P, 1)
            Assert.Equal("Paused", Status)
            Game.Hold(Keys.M, 1)
            Assert.Equal("Running Level " & L, Status)
            Game.Hold(Keys.Escape, 1)
            Assert.False(LevelLoading)
            Assert.Equal("Main Page", MainStatus)
        Next
    End Sub

    <Fact>
    Public Sub TheFirstOfTwoPlayersToFinishWinsAndTheMenuAnswers()
        For W As Integer = 1 To 2
            Game.Begin(1, 2)
            ' A finish line across both lanes, 60 ahead; player W sets off 10 frames earlier.
            Finish.SetPosition((Hero(1).GetPosition().x + Hero(2).GetPosition().x) / 2, 5, Hero(1).GetPosition().z + 60)
            Finish.ScaleMesh(4, 4, 4)
            ' Only player W's accelerate key is held for the first 10 frames, so that player leads
            ' when both keys go down and reaches "Finishing" first.
            Game.Hold(If(W = 1, Keys.Up, Keys.W), 10)
            TVInputEngineClass.Press(Keys.Up, True)
            TVInputEngineClass.Press(Keys.W, True)
            Assert.True(Game.RunUntil("Finishing Level Player " & W, 100), "Status " & Status)
            TVInputEngineClass.Press(Keys.Up, False)
            TVInputEngineClass.Press(Keys.W, False)
            ' The win status for the same player must follow the finish within 100 frames.
            Assert.True(Game.RunUntil("Player " & W & " Win", 100), "Status " & Status)
            Game.Run(80)
            Assert.False(LevelLoading)
            Assert.Equal("Main Page", MainStatus)
            Assert.True(Window.PictureBox1.Enabled, "the menu's picture box takes no clicks")
        Next
    End Sub
End Class
