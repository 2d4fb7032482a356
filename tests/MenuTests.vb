''' <summary>
''' Drives the menus the way a mouse would: Click turns a button's position on the 1024x768 layout
''' into window coordinates, sets Clicked and runs one frame. Drawn lists the texture names the
''' frame drew, so a page or a highlighted button is recognised by its art. The tests go from the
''' intro logos to the main page, through the level, info and exit pages, and past the full-version
''' pages of levels 3 to 6. A last test starts the real program and quits it with real mouse clicks.
''' </summary>
Public Class MenuTests
    ''' <summary>The mouse goes over the button drawn at (X, Y) on the 1024x768 base and clicks it; one frame runs.</summary>
    Private Shared Sub Click(ByVal X As Integer, ByVal Y As Integer)
        ' The offsets of 100 and 30 put the pointer inside the button, not on its corner; where
        ' RatioW is 1024, X 412 gives mousex 512.
        mousex = (X + 100) * RatioW / 1024
        mousey = (Y + 30) * RatioH / 768
        Window.Clicked = True
        Game.Run(1)
    End Sub

    Private Shared Function Drawn() As String
        Return String.Join(" ", Frame.Draws.Select(Function(D) Textures.Name(D.Texture)))
    End Function

    <Fact>
    Public Sub StartShowsTheIntroLogosThenTheMainPage()
        Game.Start()
        Assert.Equal("Intro.wav", CType(IntroSound, TV3DMedia.TVSoundWave3DClass).File)
        ' Zeroing the four intro timers that Start set to 50 replays the intro, whose first frame
        ' draws only the SNEMA logo.
        SNEMATime = 0 : AGAMTime = 0 : DIVINETime = 0 : CTSTime = 0
        Game.Run(1)
        Assert.Equal("SNEMA", Drawn())
        Game.Run(200)
        Assert.StartsWith("MainPage", Drawn())
        Assert.Contains("1Pa", Drawn())
        Assert.NotNull(Window.PictureBox1.BackgroundImage)
    End Sub

    <Fact>
    Public Sub MenuButtonsLeadToThePagesAndLevelsThreeToSixShowTheFullVersion()
        Game.Start()
        ' The pointer only hovers here: the 2 Players button switches to its "2Pb" art and
        ' IsOnButton is set, with no click.
        mousex = (412 + 100) * RatioW / 1024 : mousey = (380 + 30) * RatioH / 768
        Game.Run(1)
        Assert.Contains("2Pb", Drawn())
        Assert.True(IsOnButton)

        Click(412, 380)
        Assert.Equal(2, Player)
        Assert.Equal("Level Page", MainStatus)
        For N As Integer = 3 To 6
            ' Level buttons form rows of three, 250 apart across and 160 apart down: N = 3 gives
            ' (662, 280), and N = 4 gives (162, 440).
            Click(162 + ((N - 1) Mod 3) * 250, 280 + ((N - 1) \ 3) * 160)
            Assert.Equal(N, FVerMenu)
            Game.Run(1)
            Assert.StartsWith("FullVersionLv" & N, Drawn())
            Assert.False(LevelLoading)
            ' (412, 660) is the back button: first it closes the full-version page, and at 206 it
            ' leaves the level page.
            Click(412, 660)
            Assert.Equal(0, FVerMenu)
        Next
        Click(412, 660)
        Assert.Equal("Main Page", MainStatus)
        Click(412, 460)
        Assert.Equal("Info Page", MainStatus)
        Click(412, 660)
        Click(412, 540)
        Assert.Equal("Exit Page", MainStatus)
        Click(562, 460)
        Assert.Equal("Main Page", MainStatus)

        Click(412, 300)
        Assert.Equal(1, Player)
        ' On the level grid, N = 2 lies at column 1 and row 0, which is (412, 280), so this click
        ' starts level 2.
        Click(412, 280)
        Assert.True(LevelLoading)
        Assert.Equal("Starting Level 2", Status)

        ' Back from the race the mouse rests over "1 Player": only a new click on the menu counts.
        Assert.True(Game.RunUntil("Running Level 2"), "Status stayed " & Status)
        Game.Hold(Keys.Escape, 1)
        ' The pointer still rests over the 1 Players button from the click at 216, but with no new
        ' Clicked the menu stays on the main page.
        Game.Run(3)
        Assert.Equal("Main Page", MainStatus)
        Click(412, 300)
        Assert.Equal("Level Page", MainStatus)
    End Sub

    ''' <summary>The game runs in its own process: the Exit page's Berhenti ends it through Global_Unload.</summary>
    <Fact>
    Public Sub BerhentiQuitsTheProgram()
        Dim Exe = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ObmeBex.exe")
        Dim Game = Process.Start(New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False})
        Try
            ' xdotool waits, because of --sync, until the window exists, then prints its id.
            Dim Search = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ObmeBex") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Id = Search.StandardOutput.ReadLine()
            For N As Integer = 1 To 30
                ' Window pixels match Click's offsets: 512,570 is the Exit button at (412, 540),
                ' and 362,490 is Berhenti at (262, 460). The pair is repeated up to 30 times,
                ' waiting a second each time for the process to end.
                Process.Start("xdotool", "mousemove --window " & Id & " 512 570 click 1").WaitForExit()
                Process.Start("xdotool", "mousemove --window " & Id & " 362 490 click 1").WaitForExit()
                If Game.WaitForExit(1000) Then Exit For
            Next
            Assert.True(Game.HasExited)
            Assert.Equal(0, Game.ExitCode)
        Finally
            ' Kills the program if it is still running after a failed assertion.
            If Not Game.HasExited Then Game.Kill()
        End Try
    End Sub
End Class
