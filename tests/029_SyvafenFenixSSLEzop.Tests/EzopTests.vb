Imports System.IO
Imports System.Threading
Imports Syvafen.Fenix.SSL.Ezop
Imports Xunit

' The jobs of the records-service library as a host runs them: store the connection, log on
' with it, read an evidence card and the files, against the local stand-in of the service.
<Collection("Ezop registry")>
Public Class EzopTests

    Private Const Url As String = "http://127.0.0.1:58129/ezopconnector.asmx"
    Private Shared ReadOnly Stub As New Lazy(Of Boolean)(
        Function()
            Dim data = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ezop-data.xml")
            Dim t As New Thread(Sub() EzopStub.Program.Main({"58129", data})) With {.IsBackground = True}
            t.Start()
            Thread.Sleep(500)
            Return True
        End Function)

    Private Shared Function Prihlas(heslo As String, ByRef sess As Session) As Result
        Assert.True(Stub.Value)
        Call New Konfigurace().Ulozit(Url, "financni1", heslo, "FIN", "Fenix1")
        Return New Ezop().LogonAuto(sess)
    End Function

    <Fact>
    Public Sub Stored_connection_is_read_back_with_the_password_encrypted()
        Call New Konfigurace().Ulozit(Url, "financni1", "Fin2026heslo", "FIN", "Fenix1")

        Dim konf As New Konfigurace
        Assert.Equal(Url, konf.UrlWs)
        Assert.Equal("financni1", konf.LoginWs)
        Assert.Equal("<tajné>", konf.PwdWs)
        Dim ulozene = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VELTETRA\Fenix\Ezop\", "WsPwd", ""))
        Assert.NotEqual("", ulozene)
        Assert.DoesNotContain("Fin2026heslo", ulozene)
    End Sub

    <Fact>
    Public Sub Logon_reads_an_evidence_card_and_the_files()
        Dim sess As Session = Nothing
        Dim app As New Ezop
        Assert.Equal(Result.ENavratKod.OK, Prihlas("Fin2026heslo", sess).ID)
        Assert.Equal("financni1", sess.Uzivatel)
        Assert.NotEqual(Guid.Empty, sess.Uid)

        Dim karta As EvidKarta = Nothing
        Assert.Equal(Result.ENavratKod.OK, app.CtiEvidKartu(sess, 10, karta).ID)
        Assert.Equal("MU/10/2026", karta.CisloJednaci)
        Assert.Equal(New Date(2026, 1, 6), karta.DatumZalozeni)
        Assert.Equal(1, karta.IdSpis)
        Assert.Equal("Nováková", karta.OdesilatelPrijmeni)

        Dim spisy As Spis() = Nothing
        Assert.Equal(Result.ENavratKod.OK, app.CtiSpisy(sess, "FIN", "", spisy).ID)
        Assert.Equal({"MU/1/2026"}, spisy.Select(Function(s) s.CisloJednaci).ToArray())

        Assert.Equal(Result.ENavratKod.OK, app.Logout(sess).ID)
        Assert.Equal(Result.ENavratKod.NeniOpravneni, app.CtiEvidKartu(sess, 10, karta).ID)
    End Sub

    <Fact>
    Public Sub Wrong_password_and_unknown_document_give_the_service_codes()
        Dim sess As Session = Nothing
        Dim res = Prihlas("spatne", sess)
        Assert.Equal(Result.ENavratKod.ChybnyLogin, res.ID)
        Assert.Equal(Guid.Empty, sess.Uid)

        Assert.Equal(Result.ENavratKod.OK, Prihlas("Fin2026heslo", sess).ID)
        Dim karta As EvidKarta = Nothing
        Dim nenalezeno = New Ezop().CtiEvidKartu(sess, 99, karta)
        Assert.Equal(Result.ENavratKod.NeplatneParametry, nenalezeno.ID)
        Assert.Equal(0, karta.ID)
    End Sub

End Class
