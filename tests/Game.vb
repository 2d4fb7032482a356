''' <summary>
''' Starts the game's window and engine once, as Form1_Load does, and drives it frame by frame
''' through Form1's own calls.
''' </summary>
Module Game
    Private Started As Boolean

    Public ReadOnly Property Window As Form1
        Get
            Return ObmeBex.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>The game as it starts, on the main page with the intro over; a level still loaded is left.</summary>
    Public Sub Start()
        If Not Started Then
            Window.Start_Game()
            SNEMATime = 50 : AGAMTime = 50 : DIVINETime = 50 : CTSTime = 50
            Started = True
        End If
        If LevelLoading Then Global_Unload_Level()
        For Each key As Keys In {Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.W, Keys.A, Keys.S, Keys.D, Keys.P, Keys.M, Keys.Escape}
            TVInputEngineClass.Press(key, False)
        Next
        MainStatus = "Main Page"
        Status = ""
        FVerMenu = 0
    End Sub

    ''' <summary>
    ''' Starts level L for P players and runs it to "Running Level L": levels 1 and 2 through the
    ''' level page's Start_Level, levels 3 to 6 behind the trial gate, with the calls Start_Level makes.
    ''' </summary>
    Public Sub Begin(ByVal L As Integer, Optional ByVal P As Integer = 1)
        Start()
        Player = P
        If L <= 2 Then
            Window.Start_Level(L)
        Else
            Level = L
            I2 = 0
            MainStatus = "Level " & L
            Status = "Starting Level " & L
            Loading_Level()
        End If
        Assert.True(RunUntil("Running Level " & L), "Status stayed " & Status)
    End Sub

    ''' <summary>Runs frames until Status is Wanted, at most Limit frames; returns whether it got there.</summary>
    Public Function RunUntil(ByVal Wanted As String, Optional ByVal Limit As Integer = 400) As Boolean
        For N As Integer = 1 To Limit
            If Status = Wanted Then Return True
            Window.Render_Frame()
        Next
        Return Status = Wanted
    End Function

    ''' <summary>Runs Frames frames.</summary>
    Public Sub Run(ByVal Frames As Integer)
        For N As Integer = 1 To Frames
            Window.Render_Frame()
        Next
    End Sub

    ''' <summary>Stands Thing D units from At along heading A, the way the game's headings point.</summary>
    Public Sub PutAhead(ByVal Thing As Object, ByVal At As DxVBLibA.D3DVECTOR, ByVal A As Single, ByVal D As Single)
        Thing.SetPosition(At.x + D * Math.SinT(A), At.y, At.z + D * Math.CosT(A))
    End Sub

    ''' <summary>Holds the key down in the game's window for Frames frames.</summary>
    Public Sub Hold(ByVal Key As Keys, ByVal Frames As Integer)
        TVInputEngineClass.Press(Key, True)
        Run(Frames)
        TVInputEngineClass.Press(Key, False)
    End Sub
End Module
