Imports System.IO
Imports Syvafen.Fenix.Internals
Imports Xunit

Public Class LoggingTests
    <Fact>
    Public Sub ErrorLogAppendsToTodaysFileInTheFenixTempFolder()
        Dim writer As New ErrorLogWriter()
        Dim marker As String = Guid.NewGuid().ToString()
        writer.WriteError("Uloz", New InvalidOperationException(marker))

        Assert.Equal(Path.Combine(Path.GetTempPath(), "Fenix", "FenixLog_" & Date.Now.ToString("yyyy-MM-dd") & ".txt"), writer.FileName)
        Dim text As String = File.ReadAllText(writer.FileName)
        Assert.Contains("Chyba", text)
        Assert.Contains("[Uloz] ", text)
        Assert.Contains(marker, text)
        Assert.Throws(Of ArgumentNullException)(Sub() writer.WriteError("", New Exception()))
    End Sub

    <Fact>
    Public Sub RollKeepsOnlyTheNewestDailyFiles()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Try
            Dim roll As New DailyRolloverFile() With {.Folder = folder, .Name = "trace", .Extension = ".log", .RollingFilesCount = 2}
            For days As Integer = 1 To 4
                Dim name As String = roll.BuildRollName(Date.Today.AddDays(-days))
                File.WriteAllText(name, "")
                File.SetLastWriteTime(name, Date.Now.AddDays(-days))
            Next
            File.WriteAllText(Path.Combine(folder, "other.log"), "")

            Assert.True(roll.NeedsRoll())
            Assert.Equal(Path.Combine(folder, "trace_" & Date.Today.ToString("yyyy-MM-dd") & ".log"), roll.GetCurrentAndRollIfNeeded())

            Dim left = Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
            Assert.Equal({"other.log", Path.GetFileName(roll.BuildRollName(Date.Today.AddDays(-2))), Path.GetFileName(roll.BuildRollName(Date.Today.AddDays(-1)))}, left)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
