Imports Syvafen.Fenix.Internals
Imports Xunit

Public Class CommandLineTests
    <Fact>
    Public Sub SwitchesAreFoundIgnoringCaseAndTheRestIsKept()
        Dim commandLine As New ApplicationCommandLine()
        commandLine.ParseArguments("-noSplash -px C:\session.txt")
        Assert.False(commandLine.ShowSplash)
        Assert.True(commandLine.ShowNextInstanceConfirmation)
        Assert.Equal("-px C:\session.txt", commandLine.ArgumentRemainsAfterParse)

        commandLine.ParseArguments("-NONEXTINSTANCECONFIRMATION")
        Assert.True(commandLine.ShowSplash)
        Assert.False(commandLine.ShowNextInstanceConfirmation)
    End Sub

    <Fact>
    Public Sub NothingAsArgumentsThrowsWithTheArgumentsAttached()
        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() Call New ApplicationCommandLine().ParseArguments(Nothing))
        Assert.True(ex.Data.Contains("commandLineArguments"))
    End Sub
End Class
