Imports DxVBLibA
Imports QualaLin

''' <summary>
''' Hero collisions, through CheckInputLevelN and modHeroes in every level: the city,
''' warning and start line block the hero, vehicles stop it, and pedestrians it hits ride along as
''' passengers, slowing it, on WPP1 or WPP2.
''' </summary>
Public Class HeroCollisionTests
    ''' <summary>The city mesh of level L: City1 in levels 1 and 4, City2 in 2 and 5, City3 in 3 and 6.</summary>
    Private Shared Function City(ByVal L As Integer) As TVMesh
        ' Mod 3 gives 1, 2 and 0 for levels 1, 2 and 3, and again for 4, 5 and 6, so a remainder
        ' of 0 falls through to City3.
        Return If(L Mod 3 = 1, City1, If(L Mod 3 = 2, City2, City3))
    End Function

    <Fact>
    Public Sub CityWarningStartLineAndVehiclesStopTheHeroAndAPedestrianRidesAlong()
        For L As Integer = 1 To 6
            Game.Begin(L)
            Dim Max As Integer = HeroMaxSpeed(1)
            ' Failure messages report only the index N, so thing 6 means Beca(2) and thing 0 means
            ' the city.
            Dim Things() As Object = {City(L), Warning, StartLine, Car(1), Bajaj(1), Kereta(1), Beca(2)}
            For N As Integer = 0 To Things.Length - 1
                ' Was is kept so the thing can be put back after its check.
                Dim Start As D3DVECTOR = Hero(1).GetPosition, Was As D3DVECTOR = Things(N).GetPosition
                ' An opponent is small: it stands just in front of the hero.
                Game.PutAhead(Things(N), Hero(1).GetPosition, SudutY(1), If(N = 6, 0.5!, 25))
                Game.Hold(Keys.Up, 1)
                ' And evaluates all three parts. Only z is compared with the start, so a change in
                ' x alone would still pass.
                Assert.True(HeroLanggar(1) And Speed(1) = 0 And Hero(1).GetPosition.z = Start.z, "Level " & L & ": the hero went through thing " & N)
                ' The thing goes back before the next one is placed. Otherwise it could still
                ' stand ahead of the hero and block every later check, including the pedestrian
                ' step after the loop.
                Things(N).SetPosition(Was.x, Was.y, Was.z)
            Next
            Game.PutAhead(SHuman01, Hero(1).GetPosition, SudutY(1), 25)
            ' Twenty ticks of Up give the hero time to reach the pedestrian placed 25 units ahead.
            Game.Hold(Keys.Up, 20)
            Dim Seat As D3DVECTOR = Penumpang01(1).GetPosition, Here As D3DVECTOR = Hero(1).GetPosition
            Assert.True(AdaPenumpang(1, 1) And CType(Penumpang01(1), Volume).Enabled, "Level " & L & ": no passenger")
            Assert.True(HeroMaxSpeed(1) < Max And Window.WPP1.Value > 80, "Level " & L & ": no slow-down")
            ' The seat must stay within 15 units of the hero in the x-z plane, so a passenger that
            ' stops moving fails here.
            Assert.True(Math.GetDistance2D(Seat.x, Seat.z, Here.x, Here.z) < 15, "Level " & L & ": the passenger is left behind")
        Next
    End Sub

    <Fact>
    Public Sub AHeroStoppedByAVehicleDrivesOnOnceTheWayIsClear()
        For L As Integer = 1 To 6
            Game.Begin(L)
            Dim Start As D3DVECTOR = Hero(1).GetPosition, Was As D3DVECTOR = Car(1).GetPosition
            Game.PutAhead(Car(1), Hero(1).GetPosition, SudutY(1), 25)
            ' Three ticks against the car must leave z exactly unchanged, not just smaller.
            Game.Hold(Keys.Up, 3)
            Assert.Equal(Start.z, Hero(1).GetPosition.z)
            Car(1).SetPosition(Was.x, Was.y, Was.z)
            ' With the car back in its old place, five more ticks must both clear HeroLanggar and
            ' move the hero forward in z.
            Game.Hold(Keys.Up, 5)
            Assert.False(HeroLanggar(1), "Level " & L & ": the hero stays stopped")
            Assert.True(Hero(1).GetPosition.z > Start.z, "Level " & L & ": the hero stays stopped")
        Next
    End Sub

    <Fact>
    Public Sub APassengerCapsTheSpeedUntilTheRideEnds()
        For L As Integer = 1 To 6
            Game.Begin(L)
            Dim Max As Integer = HeroMaxSpeed(1)
            ' Starting at full speed means the slowdown checked next must actually lower Speed,
            ' not just fail to raise it.
            Speed(1) = Max
            Game.PutAhead(SHuman01, Hero(1).GetPosition, SudutY(1), 25)
            Game.Hold(Keys.Up, 10)
            Assert.True(Speed(1) <= HeroMaxSpeed(1) And HeroMaxSpeed(1) < Max, "Level " & L & ": speed " & Speed(1))
            ' The next asserts expect the cap, the WPP1 bar and the passenger to be fully reset
            ' within 150 ticks.
            Game.Run(150)
            Assert.Equal(Max, HeroMaxSpeed(1))
            Assert.Equal(0, Window.WPP1.Value)
            Assert.False(AdaPenumpang(1, 1) Or CType(Penumpang01(1), Volume).Enabled, "Level " & L & ": the passenger stays")
        Next
    End Sub

    <Fact>
    Public Sub WPP2ShowsPlayer2sRideRunningDown()
        For L As Integer = 1 To 6
            Game.Begin(L, 2)
            Dim Was As D3DVECTOR = SHuman01.GetPosition
            Game.PutAhead(SHuman01, Hero(2).GetPosition, SudutY(2), 25)
            Game.Hold(Keys.W, 1)
            ' Just after boarding, the bar is between 98 and 100.
            Assert.InRange(Window.WPP2.Value, 98, 100)
            ' The pedestrian is on board now: the one in the street goes back to its place.
            SHuman01.SetPosition(Was.x, Was.y, Was.z)
            ' 74 more ticks take the bar to about half. For example, 100 minus 50 over 75 ticks is
            ' about two thirds of a point per tick, so it should be empty after 75 more.
            Game.Run(74)
            Assert.InRange(Window.WPP2.Value, 48, 51)
            Game.Run(75)
            Assert.Equal(0, Window.WPP2.Value)
        Next
    End Sub
End Class

''' <summary>Pedestrians walk (Human_Walk) and the lights follow heroes and opponents, in every level.</summary>
Public Class StreetLifeTests
    <Fact>
    Public Sub PedestriansWalkAndLightsFollowHeroesAndOpponents()
        For L As Integer = 1 To 6
            Game.Begin(L)
            Dim Walkers() As TVMesh = {HumanWalking01, HumanWalking02, HumanWalking03, HumanWalking04, HumanWalking05}
            Dim From(4) As D3DVECTOR
            For N As Integer = 0 To 4 : From(N) = Walkers(N).GetPosition : Next
            ' Right is held together with Up, so the hero turns and its heading becomes nonzero.
            TVInputEngineClass.Press(Keys.Right, True)
            Game.Hold(Keys.Up, 100)
            TVInputEngineClass.Press(Keys.Right, False)
            For N As Integer = 0 To 4
                Dim Now As D3DVECTOR = Walkers(N).GetPosition
                ' In 100 ticks each walker must move more than 50 units from where it started.
                Assert.True(Math.GetDistance2D(From(N).x, From(N).z, Now.x, Now.z) > 50, "Level " & L & ": pedestrian " & (N + 1) & " stands still")
            Next
            ' Lampu2 is stored one above the array index, so 1 is subtracted.
            Dim H As D3DVECTOR = Hero(1).GetPosition, Lamp As D3DVECTOR = CType(Light2(1), TVLightEngineClass).Lights(Lampu2(1) - 1)
            ' A nonzero heading makes the sine and cosine offsets below matter, so a light that
            ' ignored the heading would fail.
            Assert.NotEqual(0, SudutY(1))
            Assert.True(Math.GetDistance2D(Lamp.x, Lamp.z, H.x + 50 * Math.SinT(SudutY(1)), H.z + 50 * Math.CosT(SudutY(1))) < 0.1, "Level " & L & ": the hero's light stays behind")
            For I As Integer = 2 To 10
                Dim B As D3DVECTOR = Beca(I).GetPosition
                Lamp = CType(EnemyLight(I, 1), TVLightEngineClass).Lights(EnemyLampu(I, 1) - 1)
                ' Opponent headings are not read here, so only the distance is bounded. The 50.1
                ' allows the 50-unit offset plus rounding.
                Assert.True(Math.GetDistance2D(B.x, B.z, Lamp.x, Lamp.z) <= 50.1, "Level " & L & ": opponent " & I & "'s light stays behind")
            Next
        Next
    End Sub
End Class
