Imports System.IO
Imports Syvafen.Fenix.Internals
Imports Xunit

Public Class StarterSessionTests
    <Fact>
    Public Sub LauncherWritesSessionAsHexAndProgramReadsItBack()
        Dim launcher As New CFenixStarterSession()
        launcher.CreateSession()
        Try
            launcher.SaveData("DSN1;fenix;heslo;novak;tajne")
            Assert.Equal(Path.Combine(Path.GetTempPath(), "Fenix"), Path.GetDirectoryName(launcher.SessionFile))
            Assert.Equal("44534E313B", File.ReadAllText(launcher.SessionFile).Substring(0, 10))

            Dim program As New CFenixStarterSession()
            program.OpenSession(launcher.SessionFile)
            Assert.Equal("DSN1;fenix;heslo;novak;tajne", program.ReadData())
        Finally
            launcher.CloseSession()
        End Try
        Assert.False(File.Exists(launcher.SessionFile))
    End Sub

    <Fact>
    Public Sub MissingOrMalformedSessionFileIsRefused()
        Dim session As New CFenixStarterSession()
        Assert.Throws(Of ArgumentNullException)(Sub() session.OpenSession(""))
        Assert.Throws(Of FileNotFoundException)(Sub() session.OpenSession(Path.Combine(Path.GetTempPath(), "no-such-session.txt")))

        Dim malformed As String = Path.GetTempFileName()
        Try
            File.WriteAllText(malformed, "44534" & vbCrLf)
            session.OpenSession(malformed)
            Assert.Throws(Of ArgumentException)(Function() session.ReadData())
        Finally
            File.Delete(malformed)
        End Try
    End Sub
End Class
