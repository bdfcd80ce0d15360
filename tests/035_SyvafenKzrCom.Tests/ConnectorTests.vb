Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Syvafen.KzrCom
Imports Xunit

Public Class ConnectorTests
    <Fact>
    Public Sub AiseoTestPersonIsBuiltLocallyWithAddressesAndChildren()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("cs-CZ")
        Dim kzr As New Connector()
        Dim filtr As New AiseoOsobaFiltr() With {.Jmeno = "Test", .Prijmeni = "testa", .DatumNarozeni = New Date(1970, 1, 1)}
        Dim status As New Status()

        Dim osoba As AiseoOsoba = kzr.AiseoCtiPodleUdajuCtiAifo(New PrihlasovaciToken(), "A1", "CR1", "ucel", "app", filtr, status)

        Assert.Equal("testa", osoba.Prijmeni)
        Assert.Equal("Česká republika, Slovensko", osoba.StObcanTxt)
        Assert.Equal("Olomouc", osoba.AdresaPobytuObj.ObecTxt)
        Assert.Equal("Horní náměstí 583, 77900 Olomouc", osoba.MatkaObj.AdresaDorucovaciObj.DorucovaciAdresa)
        Assert.Equal(1, osoba.DetiColObjPocet())
        Assert.Equal("testa", osoba.DetiColObjGetItem(0).Prijmeni)
        Assert.Throws(Of Exception)(Function() osoba.DetiColObjGetItem(1))
    End Sub

    <Fact>
    Public Sub InitializeReportsWhichServiceFailed()
        Dim kzr As New Connector()

        Assert.Equal(Connector.EStavSluzby.Neinicializovano, kzr.Initialize("http://127.0.0.1:1/KZRService.svc", ""))
        Assert.Equal(Connector.EStavSluzby.ChybaPripojeniIDM, kzr.Initialize("http://127.0.0.1:1/KZRService.svc", "http://127.0.0.1:1/AuthService.svc"))
        Assert.False(kzr.Initialized)
    End Sub

    ''' <summary>Starts a local KZR service that answers one call with the given reply.</summary>
    Private Function OneReplyService(reply As String, ByRef url As String) As HttpListener
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/KZR/KZRService/"
        probe.Stop()
        Dim service As New HttpListener()
        service.Prefixes.Add(url)
        service.Start()
        service.BeginGetContext(Sub(ar)
                                    Dim context As HttpListenerContext = service.EndGetContext(ar)
                                    Dim body As Byte() = Encoding.UTF8.GetBytes(reply)
                                    context.Response.ContentType = "text/xml; charset=utf-8"
                                    context.Response.OutputStream.Write(body, 0, body.Length)
                                    context.Response.Close()
                                End Sub, Nothing)
        Return service
    End Function

    <Fact>
    Public Sub RobCtiAifoKeepsThePersonsCertificates()
        Dim reply As String = "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>" &
            "<RobCtiAIFOResponse xmlns=""http://registry-vendor.example/KZR""><RobCtiAIFOResult " &
            "xmlns:a=""http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"" xmlns:i=""http://www.w3.org/2001/XMLSchema-instance"">" &
            "<a:CertifikatColObj><a:RobNetCertifikat><a:SerioveCislo>4711</a:SerioveCislo><a:Vydavatel>CA Praha</a:Vydavatel></a:RobNetCertifikat></a:CertifikatColObj>" &
            "<a:CertifikatyStav>OK</a:CertifikatyStav><a:Prijmeni>Novák</a:Prijmeni>" &
            "<a:Status xmlns:b=""http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector""><b:KodStav>0</b:KodStav><b:PopisStavu>OK</b:PopisStavu><b:Stav>OK</b:Stav></a:Status>" &
            "</RobCtiAIFOResult></RobCtiAIFOResponse></s:Body></s:Envelope>"
        Dim url As String = Nothing
        Using service As HttpListener = OneReplyService(reply, url)
            Dim kzr As New Connector()
            kzr.Initialize(url, "")

            Dim osoba As RobOsoba = kzr.RobCtiAIFO(New PrihlasovaciToken(), "A1", "CR1", "ucel", "app", False, Guid.NewGuid().ToString())

            Assert.Equal("Novák", osoba.Prijmeni)
            Assert.Equal(1, osoba.CertifikatColObjPocet())
            Assert.Equal("CA Praha", osoba.CertifikatColObjGetItem(0).Vydavatel)
            Assert.Equal(4711L, osoba.CertifikatColObj(0).SerioveCislo)
        End Using
    End Sub

    <Fact>
    Public Sub RosCtiIcoKeepsTheLegalFormAndStateStatesAndAPremisesWithoutNumber()
        ' The KZR service's reply to RosCtiICO: both states filled in, one premises with no number.
        Dim reply As String = "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>" &
            "<RosCtiICOResponse xmlns=""http://registry-vendor.example/KZR""><RosCtiICOResult " &
            "xmlns:a=""http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"" xmlns:i=""http://www.w3.org/2001/XMLSchema-instance"">" &
            "<a:Ico>25596641</a:Ico><a:PravniFormaStav>Nejsou data</a:PravniFormaStav><a:PravniStavStav>OK</a:PravniStavStav>" &
            "<a:ProvozovnaColObj><a:RosNetProvozovna><a:AdresaText>Horní Lhota 1</a:AdresaText><a:Icp i:nil=""true""/></a:RosNetProvozovna></a:ProvozovnaColObj>" &
            "<a:Status xmlns:b=""http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector""><b:KodStav>0</b:KodStav><b:PopisStavu>OK</b:PopisStavu><b:Stav>OK</b:Stav></a:Status>" &
            "</RosCtiICOResult></RosCtiICOResponse></s:Body></s:Envelope>"
        Dim url As String = Nothing
        Using service As HttpListener = OneReplyService(reply, url)
            Dim kzr As New Connector()
            kzr.Initialize(url, "")

            Dim osoba As RosOsoba = kzr.RosCtiICO(New PrihlasovaciToken(), "A1", "CR1", "ucel", False, "app", 25596641, Enums.EPriznakVyuziti.Vyuziti)

            Assert.Equal("OK", osoba.Status.PopisStavu)
            Assert.Equal("Nejsou data", osoba.PravniFormaStav)
            Assert.Equal("OK", osoba.PravniStavStav)
            Assert.Equal("Horní Lhota 1", osoba.ProvozovnaColObj(0).AdresaText)
            Assert.Equal(0D, osoba.ProvozovnaColObj(0).Icp)
        End Using
    End Sub
End Class
