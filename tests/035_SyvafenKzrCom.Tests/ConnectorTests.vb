Imports System.Globalization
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
End Class
