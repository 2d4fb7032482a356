''' <summary>
''' The game's window: it sets up the engine in itself, shows the menu, starts the levels and runs
''' the frame loop until the program ends through Global_Unload.
''' </summary>
Public Class Form1
    ''' <summary>A click on the menu waits here for the next frame to find its button.</summary>
    Friend Clicked As Boolean

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Start_Game()
    End Sub

    ''' <summary>The frame loop runs once the window is shown, until Global_Unload ends the program.</summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Do
            Application.DoEvents()
            Render_Frame()
            System.Threading.Thread.Sleep(15)
        Loop
    End Sub

    ''' <summary>
    ''' The engine draws in this window: Viewport3 on PictureBox1 for the menu and one player,
    ''' Viewport1 and Viewport2 on PictureBox2 and PictureBox3 for two. Sizes are on a 1024x768
    ''' base, scaled by RatioW and RatioH. Then the main menu is loaded and the intro plays.
    ''' </summary>
    Public Sub Start_Game()
        RatioW = ClientSize.Width
        RatioH = ClientSize.Height
        TV.Init3DWindowed(Handle.ToInt32())
        Viewport1.SetHWND(PictureBox2.Handle.ToInt32())
        Viewport2.SetHWND(PictureBox3.Handle.ToInt32())
        Viewport3.SetHWND(PictureBox1.Handle.ToInt32())
        TV.SetViewport(Viewport3)
        Cam = Viewport3.GetCamera()
        SoundEngine.Init(Handle.ToInt32())
        Listener = SoundEngine.GetListener()
        Listener2 = SoundEngine.GetListener()
        MainStatus = "Main Page"
        Global_Menu()
        IntroSound.Play()
    End Sub

    ''' <summary>One frame: the menu, or the step of the level by its Status, then the views in use.</summary>
    Public Sub Render_Frame()
        TV.Clear()
        If Not LevelLoading Then
            Draw_Menu()
            TV.SetViewport(Viewport3)
            TV.RenderToScreen()
            Exit Sub
        End If
        Select Case Status
            Case "Starting Level " & Level
                Global_Starting_Level()
            Case "CountDown"
                Global_CountDown()
            Case "Running Level " & Level, "Paused"
                Check_Input()
                If LevelLoading And Status = "Running Level " & Level Then
                    Enemy_Moving()
                    Vehicle_Moving()
                    Human_Walk()
                    Adjust_LightPosition()
                End If
            Case "Finishing Level Player 1", "Finishing Level Player 2"
                Global_Finishing_Level()
            Case "Busted Player 1", "Busted Player 2"
                Global_Busted()
            Case "Player 1 Win"
                Global_Winning(1)
            Case "Player 2 Win"
                Global_Winning(2)
            Case "Lossing Level " & Level
                Global_Lossing()
        End Select
        ' A click made while a level runs is not for the menu that comes back after it.
        Clicked = False
        If Not LevelLoading Then Exit Sub
        ' The split-screen winning and busted pages are drawn and shown by Global_Winning and Global_Lossing.
        If Player = 2 And (Status Like "Player ? Win" Or Status = "Lossing Level " & Level) Then Exit Sub
        If Player = 1 Then
            TV.SetViewport(Viewport3)
            TV.RenderToScreen()
        Else
            TV.SetViewport(Viewport1)
            TV.RenderToScreen()
            TV.SetViewport(Viewport2)
            TV.RenderToScreen()
        End If
    End Sub

    Private Sub Check_Input()
        Select Case Level
            Case 1 : CheckInputLevel1()
            Case 2 : CheckInputLevel2()
            Case 3 : CheckInputLevel3()
            Case 4 : CheckInputLevel4()
            Case 5 : CheckInputLevel5()
            Case 6 : CheckInputLevel6()
        End Select
    End Sub

    Private Sub Adjust_LightPosition()
        Select Case Level
            Case 1 : Global_Adjust_LightPosition_Level_1()
            Case 2 : Global_Adjust_LightPosition_Level_2()
            Case 3 : Global_Adjust_LightPosition_Level_3()
            Case 4 : Global_Adjust_LightPosition_Level_4()
            Case 5 : Global_Adjust_LightPosition_Level_5()
            Case 6 : Global_Adjust_LightPosition_Level_6()
        End Select
    End Sub

    ''' <summary>
    ''' The menu of this frame: the intro logos first, then the page MainStatus names, its buttons
    ''' answering the mouse.
    ''' </summary>
    Private Sub Draw_Menu()
        Dim W As Integer = PictureBox1.Width
        Dim H As Integer = PictureBox1.Height
        IsOnButton = False
        If SNEMATime < 50 Then
            SNEMATime += 1
            Screen.DRAW_Texture(Glob.GetTex("SNEMA"), 0, 0, W, H)
        ElseIf AGAMTime < 50 Then
            AGAMTime += 1
            Screen.DRAW_Texture(Glob.GetTex("AGAM"), 0, 0, W, H)
        ElseIf DIVINETime < 50 Then
            DIVINETime += 1
            Screen.DRAW_Texture(Glob.GetTex("Divine"), 0, 0, W, H)
        ElseIf CTSTime < 50 Then
            CTSTime += 1
            Screen.DRAW_Texture(Glob.GetTex("CTM"), 0, 0, W, H)
        ElseIf FVerMenu > 0 Then
            ' The trial holds levels 1 and 2: levels 3 to 6 show their full version page.
            Screen.DRAW_Texture(Glob.GetTex("FullVersionLv" & FVerMenu), 0, 0, W, H)
            If Menu_Button(11, "MMenu", 412, 660) Then FVerMenu = 0
        ElseIf MainStatus = "Main Page" Then
            AnimMenu = AnimMenu Mod 1020 + 20
            Screen.DRAW_Texture(Glob.GetTex("MainPage" & AnimMenu), 0, 0, W, H)
            If Menu_Button(1, "1P", 412, 300) Then
                Player = 1
                MainStatus = "Level Page"
            ElseIf Menu_Button(2, "2P", 412, 380) Then
                Player = 2
                MainStatus = "Level Page"
            ElseIf Menu_Button(3, "Info", 412, 460) Then
                MainStatus = "Info Page"
            ElseIf Menu_Button(4, "exit", 412, 540) Then
                MainStatus = "Exit Page"
            End If
        ElseIf MainStatus = "Level Page" Then
            Screen.DRAW_Texture(Glob.GetTex("LevelPage"), 0, 0, W, H)
            For N As Integer = 1 To 6
                If Menu_Button(4 + N, "level" & N, 162 + ((N - 1) Mod 3) * 250, 280 + ((N - 1) \ 3) * 160) Then
                    Start_Level(N)
                    Exit Sub
                End If
            Next
            If Menu_Button(11, "MMenu", 412, 660) Then MainStatus = "Main Page"
        ElseIf MainStatus = "Info Page" Then
            Screen.DRAW_Texture(Glob.GetTex("InfoPage"), 0, 0, W, H)
            If Menu_Button(11, "MMenu", 412, 660) Then MainStatus = "Main Page"
        ElseIf MainStatus = "Exit Page" Then
            Screen.DRAW_Texture(Glob.GetTex("ExitPage"), 0, 0, W, H)
            If Menu_Button(12, "Berhenti", 262, 460) Then
                Global_Unload()
            ElseIf Menu_Button(13, "Kembali", 562, 460) Then
                MainStatus = "Main Page"
            End If
        End If
        Clicked = False
        PictureBox1.Cursor = If(IsOnButton, Cursors.Hand, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Draws button Index at (X, Y) on the 1024x768 base: its "a" texture, or its "b" texture with
    ''' the click sound while the mouse is over it. True when it was clicked.
    ''' </summary>
    Private Function Menu_Button(ByVal Index As Integer, ByVal Name As String, ByVal X As Integer, ByVal Y As Integer) As Boolean
        Dim X1 As Single = X * RatioW / 1024, Y1 As Single = Y * RatioH / 768
        Dim X2 As Single = (X + 200) * RatioW / 1024, Y2 As Single = (Y + 60) * RatioH / 768
        b(Index) = mousex >= X1 And mousex <= X2 And mousey >= Y1 And mousey <= Y2
        If b(Index) And Not PlayingClickSound(Index) Then ClickSound.Play()
        PlayingClickSound(Index) = b(Index)
        IsOnButton = IsOnButton Or b(Index)
        Screen.DRAW_Texture(Glob.GetTex(Name & If(b(Index), "b", "a")), X1, Y1, X2, Y2)
        Return b(Index) And Clicked
    End Function

    ''' <summary>The level page's button for level N: levels 1 and 2 start, 3 to 6 show their full version page.</summary>
    Public Sub Start_Level(ByVal N As Integer)
        If N > 2 Then
            FVerMenu = N
            Exit Sub
        End If
        Level = N
        I2 = 0
        MainStatus = "Level " & N
        Status = "Starting Level " & N
        Label1.Visible = True
        Label1.BringToFront()
        Label1.Refresh()
        Loading_Level()
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseMove
        mousex = e.X
        mousey = e.Y
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseDown
        mousex = e.X
        mousey = e.Y
        Clicked = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        If TBerjalan.Text.Length > 1 Then TBerjalan.Text = TBerjalan.Text.Substring(1) & TBerjalan.Text.Substring(0, 1)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Global_Unload()
    End Sub
End Class
