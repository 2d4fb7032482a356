Imports DxVBLibA

''' <summary>The opponents Beca(2) to Beca(10) in all six levels, one player.</summary>
Public Class OpponentTests
    Friend Shared ReadOnly Levels As Integer() = {1, 2, 3, 4, 5, 6}

    ''' <summary>The heading Beca N rides next, to its lane's next waypoint not yet reached, as Enemy_Moving takes it.</summary>
    Private Shared Function Heading(ByVal N As Integer) As Single
        Dim P As D3DVECTOR = Beca(N).GetPosition(), T As D3DVECTOR = Waypoint(N, 1)
        If Math.GetDistance2D(P.x, P.z, T.x, T.z) < Choose(Level, 10, 15, 15, 15, 20, 25) Then T = Waypoint(N, 2)
        Return Math.Direction2Ang(T.x - P.x, T.z - P.z)
    End Function

    Private Shared Function Waypoint(ByVal N As Integer, ByVal Ahead As Integer) As D3DVECTOR
        Select Case Level
            Case 1, 4 : Return Level1Koordinat(JalurBeca(N), KoordinatBecaKe(N) + Ahead)
            Case 2, 5 : Return Level2Koordinat(JalurBeca(N), KoordinatBecaKe(N) + Ahead)
            Case Else : Return Level3Koordinat(JalurBeca(N), KoordinatBecaKe(N) + Ahead)
        End Select
    End Function

    <Fact>
    Public Sub OpponentsRideFromWaypointToWaypointOfTheirLanesInEveryLevel()
        For Each L As Integer In Levels
            Game.Begin(L)
            Dim Before(10) As Integer
            For N As Integer = 2 To 10 : Before(N) = KoordinatBecaKe(N) : Next
            Game.Run(250)
            For N As Integer = 2 To 10
                Assert.True(KoordinatBecaKe(N) <> Before(N), "Level " & L & ": Beca " & N & " never reached its next waypoint")
            Next
        Next
    End Sub

    ''' <summary>Each running frame moves an opponent once, by at most its speed, which stays under the hero's top speed.</summary>
    <Fact>
    Public Sub OpponentsRideOneStepPerFrameBelowTheHerosTopSpeed()
        For Each L As Integer In Levels
            Game.Begin(L)
            Game.Run(40)
            Dim P(10) As D3DVECTOR
            For N As Integer = 2 To 10 : P(N) = Beca(N).GetPosition() : Next
            Game.Run(1)
            For N As Integer = 2 To 10
                Dim Moved As Single = Math.GetDistance2D(P(N).x, P(N).z, Beca(N).GetPosition.x, Beca(N).GetPosition.z)
                Assert.True(Moved > 0 And Moved <= HeroMaxSpeed(1), "Level " & L & ": Beca " & N & " moved " & Moved)
            Next
        Next
    End Sub

    ''' <summary>
    ''' A car seen ahead on its lane (3) makes an opponent change lane and ride on; a rider it runs
    ''' into stops it (speed 0) and sends it to another lane.
    ''' </summary>
    <Fact>
    Public Sub AnOpponentChangesLaneForTrafficAheadAndStopsWhenItHitsARider()
        For Each L As Integer In Levels
            Game.Begin(L)
            Game.Run(20)
            JalurBeca(2) = 3
            Dim Was As D3DVECTOR = Car(1).GetPosition()
            Game.PutAhead(Car(1), Beca(2).GetPosition(), Heading(2), 155)
            Game.Run(1)
            Assert.True(JalurBeca(2) <> 3 And SpeedBeca(2) > 1, "Level " & L & ": lane " & JalurBeca(2) & ", speed " & SpeedBeca(2))
            Car(1).SetPosition(Was.x, Was.y, Was.z)

            Dim Lane As Integer = JalurBeca(2), Start As D3DVECTOR = Beca(2).GetPosition()
            JalurBeca(3) = Lane
            Game.PutAhead(Beca(3), Beca(2).GetPosition(), Heading(2), 5)
            Game.Run(1)
            Assert.True(Lane <> JalurBeca(2) And SpeedBeca(2) = 0, "Level " & L & ": lane " & JalurBeca(2) & ", speed " & SpeedBeca(2))
            ' It is pushed 7 back against its heading.
            Dim Back As D3DVECTOR = Beca(2).GetPosition()
            Assert.True(Math.GetDistance2D(Back.x, Back.z, Start.x - 7 * Math.SinT(SudutYBeca(2)), Start.z - 7 * Math.CosT(SudutYBeca(2))) < 0.1, "Level " & L & ": pushed sideways")
        Next
    End Sub
End Class

''' <summary>Bajaj, Kereta and cars on their routes, and the police, in all six levels, one player.</summary>
Public Class TrafficTests
    <Fact>
    Public Sub TrafficDrivesItsRoutesInEveryLevel()
        For Each L As Integer In OpponentTests.Levels
            Game.Begin(L)
            Dim Cars As Integer = If(L = 1 Or L = 4, 50, 100), Others As Integer = If(L = 1 Or L = 4, 20, If(L = 2 Or L = 5, 30, 50))
            Dim C(Cars), B(Others), K(Others) As Integer
            Array.Copy(KoordinatKe, C, Cars + 1) : Array.Copy(KoordinatBajajKe, B, Others + 1) : Array.Copy(KoordinatKeretaKe, K, Others + 1)
            Game.Run(200)
            For N As Integer = 1 To Cars
                Assert.True(KoordinatKe(N) <> C(N), "Level " & L & ": car " & N & " stayed at waypoint " & C(N))
            Next
            For N As Integer = 1 To Others
                Assert.True(KoordinatBajajKe(N) <> B(N), "Level " & L & ": bajaj " & N & " stayed at waypoint " & B(N))
                Assert.True(KoordinatKeretaKe(N) <> K(N), "Level " & L & ": kereta " & N & " stayed at waypoint " & K(N))
            Next
        Next
    End Sub

    <Fact>
    Public Sub HittingAPoliceCarIsBustedAndTheRaceEndsOnTheMainPage()
        Game.Begin(1)
        Game.PutAhead(Car(15), Hero(1).GetPosition(), SudutY(1), 5)
        Assert.True(Game.RunUntil("Busted Player 1", 2), "Status " & Status)
        Assert.True(BackOnTheMenu(), "Status " & Status)
        Assert.Equal("Main Page", MainStatus)
    End Sub

    ''' <summary>With two players the race goes on while one is busted, and ends on the menu once both are.</summary>
    <Fact>
    Public Sub TwoBustedPlayersEndTheRaceInEveryLevel()
        For Each L As Integer In OpponentTests.Levels
            Game.Begin(L, 2)
            Game.PutAhead(Kereta(5), Hero(1).GetPosition(), SudutY(1), 5)
            Game.PutAhead(Kereta(10), Hero(2).GetPosition(), SudutY(2), 5)
            Assert.True(Game.RunUntil("Busted Player 2", 2) AndAlso Game.RunUntil("Running Level " & L, 70), "Level " & L & ": " & Status)
            ' The second capture shows its message for its own 60 frames too.
            Assert.True(Game.RunUntil("Busted Player 1", 2), "Level " & L & ": " & Status)
            Game.Run(58)
            Assert.True(LevelLoading And Status = "Busted Player 1", "Level " & L & ": " & Status)
            Assert.True(BackOnTheMenu(), "Level " & L & ": " & Status)
        Next
    End Sub

    ''' <summary>Runs frames, at most 300, until the level is unloaded; returns whether it was.</summary>
    Private Shared Function BackOnTheMenu() As Boolean
        For N As Integer = 1 To 300
            If Not LevelLoading Then Return True
            Game.Run(1)
        Next
        Return Not LevelLoading
    End Function

    ''' <summary>An ordinary car ahead stops the hero; a police train ahead busts it.</summary>
    <Fact>
    Public Sub OnlyAPoliceVehicleBustsTheHeroInEveryLevel()
        For Each L As Integer In OpponentTests.Levels
            Game.Begin(L)
            Dim Was As D3DVECTOR = Car(1).GetPosition()
            Game.PutAhead(Car(1), Hero(1).GetPosition(), SudutY(1), 5)
            Game.Run(1)
            Assert.True(HeroLanggar(1) And Status = "Running Level " & L, "Level " & L & ": " & Status)
            Car(1).SetPosition(Was.x, Was.y, Was.z)
            Game.PutAhead(Kereta(5), Hero(1).GetPosition(), SudutY(1), 5)
            Game.Run(1)
            Assert.Equal("Busted Player 1", Status)
        Next
    End Sub
End Class
