<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class RaceTests
    <Fact>
    Public Sub Level1StartsFromTheLevelPageAndRuns()
        Game.Start()
        Player = 1
        Window.Start_Level(1)
        Assert.True(Game.RunUntil("Running Level 1"), "Status stayed " & Status)
    End Sub
End Class

Public Class DriveProbe
    <Fact>
    Public Sub Probe()
        Game.Start()
        Player = 1
        Window.Start_Level(1)
        Game.RunUntil("Running Level 1")
        Dim p0 = Hero(1).GetPosition
        Game.Hold(Keys.Up, 30)
        Dim p1 = Hero(1).GetPosition
        Console.WriteLine("speed {0} kec {1} pos {2},{3} -> {4},{5} status {6} sudut {7}", Speed(1), Window.KecP1.Value, p0.x, p0.z, p1.x, p1.z, Status, SudutY(1))
        Game.Hold(Keys.Left, 10)
        p1 = Hero(1).GetPosition
        Console.WriteLine("speed {0} kec {1} pos {2},{3} status {4} sudut {5}", Speed(1), Window.KecP1.Value, p1.x, p1.z, Status, SudutY(1))
        For n = 1 To 200 : Window.Render_Frame() : Next
        p1 = Hero(1).GetPosition
        Console.WriteLine("speed {0} kec {1} pos {2},{3} status {4} sudut {5}", Speed(1), Window.KecP1.Value, p1.x, p1.z, Status, SudutY(1))
        For I = 2 To 10 : Console.Write(" beca{0} {1},{2}", I, Beca(I).GetPosition.x, Beca(I).GetPosition.z) : Next
    End Sub
End Class
