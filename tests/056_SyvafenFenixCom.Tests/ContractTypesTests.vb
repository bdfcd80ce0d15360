Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Spol
Imports Xunit

Public Class ContractTypesTests
    <Theory>
    <InlineData("1", True)>
    <InlineData("0123456789", True)>
    <InlineData("", False)>
    <InlineData("12345678901", False)>
    <InlineData("12a4", False)>
    <InlineData("-12", False)>
    Public Sub PaymentSymbolIsOneToTenDigits(ByVal aText As String, ByVal aPlatny As Boolean)
        Dim lSymbol As New CPlatebniSymbol
        Assert.Equal(aPlatny, lSymbol.ValidovatRetezecZdaJePlatebnimSymbolem(aText).Result = enValRes.enValRes_Valid)
    End Sub

    <Fact>
    Public Sub InvalidPaymentSymbolIsRefusedAndTheOldValueKept()
        Dim lSymbol As New CPlatebniSymbol With {.Hodnota = "123"}
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() lSymbol.Hodnota = "12 3")
        Assert.Contains("neobsahuje pouze jen číslice", ex.Message)
        Assert.Equal("123", lSymbol.Hodnota)
        Assert.False(New CPlatebniSymbol().HodnotaBylaNastavena())
    End Sub

    <Theory>
    <InlineData("700501001", True)>
    <InlineData("7005010001", True)>
    <InlineData("70050100", False)>
    <InlineData("70050100011", False)>
    <InlineData("700501/001", False)>
    Public Sub BirthNumberIsNineOrTenDigits(ByVal aText As String, ByVal aPlatne As Boolean)
        Assert.Equal(aPlatne, New CRodneCislo().ValidovatRetezecZdaJeRodnymCislem(aText).Result = enValRes.enValRes_Valid)
    End Sub

    <Fact>
    Public Sub CriteriaCopyKeepsTheSearchAndClearingResetsIt()
        Dim lPar As New CParametryProVyberPredpisu With {
            .IcoMajitele = New CIco With {.Hodnota = "12345678"},
            .VarSym = New CPlatebniSymbol With {.Hodnota = "1100000123"},
            .ZpusobHledaniDleVariabilnihoSymbolu = CParametryProVyberPredpisu.enVyberDleVarSym.enVyberDleVarSym_hledat_ve_VS_i_v_PuvVS,
            .Platce_FyzOs_Prijmeni = New CFenString With {.Hodnota = "Novak"},
            .VyhledavatPredpisyZeSkupinPlatcu = True,
            .OmezeniDleRokuPredpisu = CParametryProVyberPredpisu.enOmezeniDleRokuPredpisu.enOmezeniDleRokuPredpisu_BezOmezeni,
            .PlatceId = New CFenInt With {.Hodnota = 42}}
        lPar.Seznam_TypAplikaceTypDokladu.Add(New CTypAplTypDokl With {.TypAplikace = enTypAplikace.enTypAplikace_geovap_POH})

        Dim lKlon As CParametryProVyberPredpisu = lPar.DatKlon()
        lKlon.VarSym.Hodnota = "777"
        lKlon.Platce_FyzOs_Prijmeni.Hodnota = "Svoboda"
        Assert.Equal("1100000123", lPar.VarSym.Hodnota)
        Assert.Equal("Novak", lPar.Platce_FyzOs_Prijmeni.Hodnota)
        Assert.Equal("12345678", lKlon.IcoMajitele.Hodnota)
        Assert.Equal(CParametryProVyberPredpisu.enVyberDleVarSym.enVyberDleVarSym_hledat_ve_VS_i_v_PuvVS, lKlon.ZpusobHledaniDleVariabilnihoSymbolu)
        Assert.Equal(enTypAplikace.enTypAplikace_geovap_POH, lKlon.Seznam_TypAplikaceTypDokladu(0).TypAplikace)
        Assert.True(lKlon.VyhledavatPredpisyZeSkupinPlatcu)
        Assert.Equal(CParametryProVyberPredpisu.enOmezeniDleRokuPredpisu.enOmezeniDleRokuPredpisu_BezOmezeni, lKlon.OmezeniDleRokuPredpisu)
        Assert.Equal(42, lKlon.PlatceId.Hodnota)

        lPar.Vycistit()
        Assert.Null(lPar.IcoMajitele)
        Assert.Null(lPar.VarSym)
        Assert.Equal(CParametryProVyberPredpisu.enVyberDleVarSym.enVyberDleVarSym_neurceno, lPar.ZpusobHledaniDleVariabilnihoSymbolu)
        Assert.Equal(0, lPar.Seznam_TypAplikaceTypDokladu.Count)
    End Sub
End Class
