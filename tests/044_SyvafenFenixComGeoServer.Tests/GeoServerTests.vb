Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Com.GeoServer
Imports Syvafen.Fenix.Spol
Imports Xunit

' The rules of the Geovap objects that need no database (the jobs run in the 003 tests).
Public Class GeoServerTests
    <Fact>
    Public Sub ArchivedChargeStoresPayerTypeAsGeovapsDebtorTypeAndRefusesAnUnknownOne()
        Dim lArchiv As New CGeoPredpisArchiv
        Assert.Equal(IPlatce.enTypPlatce.enTypPlatce_FyzickaOsoba, lArchiv.TypPlatce)
        lArchiv.TypPlatce = IPlatce.enTypPlatce.enTypPlatce_PravnickaOsoba
        Assert.Equal(IPlatce.enTypPlatce.enTypPlatce_PravnickaOsoba, lArchiv.TypPlatce)
        Assert.ThrowsAny(Of Exception)(Sub() lArchiv.TypPlatce = IPlatce.enTypPlatce.enTypPlatce_neurcen)
    End Sub

    <Fact>
    Public Sub NewPaymentDroppedBeforeSavingIsNotWritten()
        Dim lPlatba As New CGeoPlatba With {.kc = 300D, .zpracovano = "N"}
        Assert.Equal(enStavDbObjektu.Novy, lPlatba.DbStav)
        lPlatba.NastavitStavKeSmazani()
        Assert.Equal(enStavDbObjektu.enStavDbObjektu_NeniVDb, lPlatba.DbStav)
        Assert.Throws(Of InvalidOperationException)(Sub() lPlatba.UlozitSe())
    End Sub
End Class
