''' <summary>
''' Starts the game's window and engine once, as the program does, and drives it frame by frame
''' through Form1's own calls.
''' </summary>
Module Game
    Private Started As Boolean

    Public ReadOnly Property Window As Form1
        Get
            Return ObmeBex.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>The window and engine as Form1_Load leaves them, on the main page.</summary>
    Public Sub Start()
        If Not Started Then
            Window.Init_Engine()
            Global_Menu()
            Started = True
        End If
        If LevelLoading Then Global_Unload_Level()
        MainStatus = "Main Page"
        Status = ""
    End Sub

    ''' <summary>Runs frames until Status is Wanted, at most Limit frames; returns whether it got there.</summary>
    Public Function RunUntil(ByVal Wanted As String, Optional ByVal Limit As Integer = 400) As Boolean
        For N As Integer = 1 To Limit
            If Status = Wanted Then Return True
            Window.Render_Frame()
        Next
        Return Status = Wanted
    End Function

    ''' <summary>Holds the key down in the game's window for Frames frames.</summary>
    Public Sub Hold(ByVal Key As Keys, ByVal Frames As Integer)
        TVInputEngineClass.Press(Key, True)
        For N As Integer = 1 To Frames
            Window.Render_Frame()
        Next
        TVInputEngineClass.Press(Key, False)
    End Sub
End Module
