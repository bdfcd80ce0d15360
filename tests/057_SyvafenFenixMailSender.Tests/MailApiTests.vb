Imports System.IO
Imports System.Text.Json
Imports Syvafen.Fenix.MailSender
Imports Xunit

' The mail-sender REST API clients against the local stand-in of the API, which checks the request signature.
Public Class MailApiTests

    Private Shared Function StartApi(outbox As String, ByRef baseUrl As String) As MailApiServer
        Dim port As Integer = FreePort()
        baseUrl = "http://127.0.0.1:" & port & "/"
        Return New MailApiServer(port, New Dictionary(Of String, String) From {{"OBEC\novak", "Heslo1"}}, outbox)
    End Function

    <Fact>
    Public Sub MailIsSentSignedAsTheUserAndRefusedWithAWrongPassword()
        Dim outbox As String = Path.Combine(Path.GetTempPath(), "mailapi057-" & Guid.NewGuid().ToString("N"))
        Dim baseUrl As String = Nothing
        Using api = StartApi(outbox, baseUrl)
            Dim service As Object = CreateObject("Fenix.MailService")
            service.BaseUrl = baseUrl
            service.UserLogin = "OBEC\novak"
            service.UserPassword = "Heslo1"
            Dim errMsg As String = ""

            Assert.True(service.IsServiceAvailable())
            Assert.True(service.SendMail("SK-1", "urad@obec.cz; starosta@obec.cz", "Výkaz", "Dobrý den", errMsg, False, "", "kopie@obec.cz"), errMsg)
            service.TimeoutSeconds = 60 ' a script may change the timeout between two mails
            Assert.True(service.SendMailAdvanced("{""sKey"":""SK-1"",""to"":[""urad@obec.cz""],""subject"":""JSON""}", errMsg), errMsg)

            Dim sent = Directory.GetFiles(outbox).Select(Function(f) JsonDocument.Parse(File.ReadAllText(f)).RootElement).ToList()
            Dim first = sent.Single(Function(m) m.GetProperty("subject").GetString() = "Výkaz")
            Assert.Equal({"urad@obec.cz", "starosta@obec.cz"}, first.GetProperty("to").EnumerateArray().Select(Function(a) a.GetString()).ToArray())
            Assert.Equal("kopie@obec.cz", first.GetProperty("cc")(0).GetString())
            Assert.Equal("SK-1", first.GetProperty("sKey").GetString())
            Assert.False(first.TryGetProperty("bcc", Nothing))

            ' the API answers a wrong password with 401 and its message
            service.UserPassword = "jine"
            Assert.False(service.SendMail("SK-1", "urad@obec.cz", "Výkaz", "", errMsg))
            Assert.Equal("HTTP Unauthorized: {""success"":false,""message"":""Wrong password""}", errMsg)
        End Using
    End Sub

    <Fact>
    Public Sub SauKeysAreCreatedUpdatedAndDeleted()
        Dim baseUrl As String = Nothing
        Using api = StartApi(Path.Combine(Path.GetTempPath(), "mailapi057-" & Guid.NewGuid().ToString("N")), baseUrl)
            Dim service As Object = CreateObject("Fenix.SauKeyService")
            service.BaseUrl = baseUrl
            service.AdminLogin = "OBEC\novak"
            service.AdminPassword = "Heslo1"
            Dim errMsg As String = ""

            Assert.True(service.CreateSauKey("SK-1", "smtp-heslo", errMsg, "p1"), errMsg)
            Assert.Equal("smtp-heslo", api.SauKeys("SK-1").Single()("keyText").ToString())
            Assert.True(service.UpdateSauKeys("SK-1", "[{""keyText"":""nove"",""param1"":""a""},{""keyText"":""druhe""}]", errMsg), errMsg)
            Assert.Equal({"nove", "druhe"}, api.SauKeys("SK-1").Select(Function(k) k("keyText").ToString()).ToArray())
            Assert.True(service.DeleteSauKeys("SK-1", errMsg), errMsg)
            Assert.Empty(api.SauKeys)

            ' a key that is not there is the API's fault, reported back
            Assert.False(service.DeleteSauKeys("SK-1", errMsg))
            Assert.Equal("HTTP NotFound: {""success"":false,""message"":""Unknown SKey SK-1""}", errMsg)
        End Using
    End Sub

End Class
