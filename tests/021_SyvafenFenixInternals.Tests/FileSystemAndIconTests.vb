Imports System.IO
Imports System.Windows.Forms
Imports Syvafen.Fenix.Internals
Imports Xunit

Public Class FileSystemAndIconTests
    <Fact>
    Public Sub TemporaryFileNameIsCleanAndSubfoldersNeedAnExistingFolder()
        Dim tools As New CFileSystemTools()
        Dim name As String = tools.GetTemporaryFileName("a:b", "c|d", "txt")
        Assert.Equal(Path.Combine(Path.GetTempPath(), "Fenix"), Path.GetDirectoryName(name))
        Assert.Matches("^ab\(.+\)cd\.txt$", Path.GetFileName(name))

        Dim missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim ex = Assert.Throws(Of Exception)(Function() tools.CreateSubfolderPath(missing, "x"))
        Assert.Contains("neexistuje", ex.Message)
        Assert.False(Directory.Exists(missing))
    End Sub

    <Fact>
    Public Sub ApplicationIconsAndBitmapsComeFromResources()
        Dim pictures As New CObrazky()
        Assert.NotNull(pictures.CtiIkonuUlohy("BAN"))
        Assert.NotNull(pictures.CtiIkonuUlohy("neznama"))
        Assert.NotNull(pictures.CtiBitmapu(CObrazky.BitmapaTyp.BitmapaWord))
    End Sub
End Class

Public Class AboutBoxTests
    <Fact>
    Public Sub AboutBoxShowsTheCopyrightUpToThisYear()
        ' The about box is Friend; it is reached as the part's own default instance.
        Dim formType As Type = GetType(CObrazky).Assembly.GetType("Syvafen.Fenix.Internals.formOAplikaci")
        Dim about As Form = CType(formType.GetProperty("DefInstance").GetValue(Nothing), Form)
        about.Show()
        Try
            Dim copyright As Label = CType(formType.GetProperty("lblCopyright").GetValue(about), Label)
            Assert.EndsWith("1994-" & Date.Now.Year & " Syvafen Solutions, a.s.", copyright.Text)
        Finally
            about.Close()
        End Try
    End Sub
End Class
