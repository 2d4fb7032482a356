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
