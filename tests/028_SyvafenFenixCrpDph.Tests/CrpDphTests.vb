Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports CrpDphStub
Imports Syvafen.Fenix.CrpDph
Imports Syvafen.Fenix.CrpDph.wsCrpDph
Imports Xunit

Public Class CrpDphTests

    ' Points the part's setting CRPDPH_wsCrpDph_rozhraniCRPDPH at url, as a host's config file would.
    Private Shared Sub SetEndpoint(url As String)
        Dim settings As ApplicationSettingsBase = Type.GetType("Syvafen.Fenix.CrpDph.My.MySettings, Syvafen.Fenix.CrpDph").GetProperty("Default").GetValue(Nothing)
        settings("CRPDPH_wsCrpDph_rozhraniCRPDPH") = url
    End Sub

    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    <Fact>
    Public Sub OverPlatceDph_ReadsTheRegisterRecordOfTheDic()
        Using server As New CrpDphServer(FreePort(), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "platci.xml"))
            SetEndpoint(server.Url)
            Dim connector As New CRPDPHConnector()

            Dim spolehlivy As New PlatceDphInfo()
            Dim stav As StavOvereni = connector.OverPlatceDph("26185610", spolehlivy)
            Assert.Equal(0, stav.StavOvereniKod)
            Assert.Equal("OK", stav.StavOvereniText)
            Assert.Equal(Today, stav.DatumOdpovedi)
            Assert.Equal("26185610", spolehlivy.Dic)
            Assert.Equal(PlatceDphInfo.ENespolehlivyPlatce.NE, spolehlivy.NespolehlivyPlatceStav)
            Assert.Equal("451", spolehlivy.CisloFinanacnihoUradu)
            Assert.False(spolehlivy.DatumZverejneniNespolehlivostiSpecifikovano)
            Assert.Equal(2, spolehlivy.PocetZverejnenychUctu)

            Dim nespolehlivy As New PlatceDphInfo()
            connector.OverPlatceDph("64949681", nespolehlivy)
            Assert.Equal(PlatceDphInfo.ENespolehlivyPlatce.ANO, nespolehlivy.NespolehlivyPlatceStav)
            Assert.Equal("ANO", nespolehlivy.NespolehlivyPlatceText)
            Assert.True(nespolehlivy.DatumZverejneniNespolehlivostiSpecifikovano)
            Assert.Equal(New Date(2014, 1, 15), nespolehlivy.DatumZverejneniNespolehlivosti)

            Dim neznamy As New PlatceDphInfo()
            connector.OverPlatceDph("11111111", neznamy)
            Assert.Equal(PlatceDphInfo.ENespolehlivyPlatce.NENALEZEN, neznamy.NespolehlivyPlatceStav)
        End Using
    End Sub

    <Fact>
    Public Sub NaplnZverejneneUctyPlatce_CopiesTheAccountsPublishedToday()
        Dim platce As New InformaceOPlatciType With {.zverejneneUcty = {
            New ZverejnenyUcetType With {.datumZverejneni = #4/1/2013#,
                .Item = New StandardniUcetType With {.predcisli = "19", .cislo = "123457", .kodBanky = "0100"}},
            New ZverejnenyUcetType With {.datumZverejneni = #4/1/2013#, .datumZverejneniUkonceni = Today, .datumZverejneniUkonceniSpecified = True,
                .Item = New StandardniUcetType With {.cislo = "2000145399", .kodBanky = "0800"}},
            New ZverejnenyUcetType With {.datumZverejneni = #2/10/2016#, .datumZverejneniUkonceni = Today.AddDays(1), .datumZverejneniUkonceniSpecified = True,
                .Item = New StandardniUcetType With {.cislo = "2000145399", .kodBanky = "0800"}},
            New ZverejnenyUcetType With {.datumZverejneni = #2/10/2016#,
                .Item = New NestandardniUcetType With {.cislo = "SK3112000000198742637541"}}}}
        Dim info As New PlatceDphInfo()

        info.NaplnZverejneneUctyPlatce(platce)

        Assert.Equal(3, info.PocetZverejnenychUctu)
        Assert.Equal({"19-123457/0100/Standardni", "2000145399/0800/Standardni", "SK3112000000198742637541//Nestandardni"},
                     info.ZverejneneUcty.Take(3).Select(Function(u) u.CisloUctu & "/" & u.KodBanky & "/" & u.TypUctu.ToString()))
        Assert.Equal(#2/10/2016#, info.ZverejneneUcty(2).DatumZverejneni)
    End Sub

    <Fact>
    Public Sub OverPlatceDph_UnreachableService_ReportsFailure()
        SetEndpoint("http://127.0.0.1:" & FreePort() & "/")
        ' The connector reports the error in a message box; close it as a user would.
        Dim closer As New Threading.Thread(
            Sub()
                Do
                    Threading.Thread.Sleep(200)
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Invoke(New MethodInvoker(AddressOf f.Close))
                    Next
                Loop
            End Sub) With {.IsBackground = True}
        closer.Start()

        Dim stav As StavOvereni = New CRPDPHConnector().OverPlatceDph("26185610", New PlatceDphInfo())

        Assert.Equal(-1, stav.StavOvereniKod)
        Assert.StartsWith("Chyba při volání webové služby", stav.StavOvereniText)
    End Sub

    <Fact>
    Public Sub NaplnZverejneneUctyPlatce_SecondPayerWithOnlyEndedAccounts_CountsNone()
        Dim info As New PlatceDphInfo()
        info.NaplnZverejneneUctyPlatce(New InformaceOPlatciType With {.zverejneneUcty = {
            New ZverejnenyUcetType With {.datumZverejneni = #4/1/2013#,
                .Item = New StandardniUcetType With {.cislo = "123457", .kodBanky = "0100"}}}})

        info.NaplnZverejneneUctyPlatce(New InformaceOPlatciType With {.zverejneneUcty = {
            New ZverejnenyUcetType With {.datumZverejneni = #4/1/2013#, .datumZverejneniUkonceni = Today, .datumZverejneniUkonceniSpecified = True,
                .Item = New StandardniUcetType With {.cislo = "2000145399", .kodBanky = "0800"}}}})

        Assert.Equal(0, info.PocetZverejnenychUctu)
    End Sub
End Class
