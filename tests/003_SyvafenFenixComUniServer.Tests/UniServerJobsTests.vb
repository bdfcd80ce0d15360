Imports System.IO
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Com.UniServer
Imports Syvafen.Fenix.Spol
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs of CUniServer as the COM host runs them: attached through the host's ODBC helper (the
' FenOdbcForNet stand-in) to the PostgreSQL database fenix_poh (FENIX_POH_ODBC overrides the
' connection string), which each test resets to the tables and the data of zkusebni_data.sql.
Public Class UniServerJobsTests
    Private ReadOnly mFenOdbc As FenOdbcForNet.CFenOdbcForNetClass
    Private ReadOnly mServer As CUniServer

    Public Sub New()
        mFenOdbc = New FenOdbcForNet.CFenOdbcForNetClass With {
            .ConnectionString = If(Environment.GetEnvironmentVariable("FENIX_POH_ODBC"),
                                   "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=fenix_poh;Uid=fenix_poh;Pwd=fenix_poh")}
        Dim lAdresar As String = AppDomain.CurrentDomain.BaseDirectory
        mFenOdbc.SpustitSqlPrikaz(File.ReadAllText(Path.Combine(lAdresar, "fenix_poh.postgresql.sql")) &
                                  File.ReadAllText(Path.Combine(lAdresar, "zkusebni_data.sql")))
        mServer = New CUniServer
        mServer.NacistKonfiguraciAplikaciZDatabazeFenix(mFenOdbc)
    End Sub

    Private Function Dotaz(ByVal aSql As String) As Object
        Dim lPole As Array = Nothing
        If mFenOdbc.SpustitSqlDotaz(aSql, lPole, 10S) = 0 Then Return Nothing
        Return lPole.GetValue(0, 0)
    End Function

    Private Shared Function Sez(ByVal ParamArray aId As Integer()) As CInt32Sez
        Dim lSez As New CInt32Sez
        lSez.AddRange(aId)
        Return lSez
    End Function

    Private Function Uhradit(ByVal aPredpis As IPredpis, ByVal aCastka As Double, ByVal aIdObratu As Integer, ByVal aIco As String) As Integer
        Dim lUhrada As New CUhradaPredpisu With {.Predpis = aPredpis, .Castka = aCastka, .Uhrada = New CBankovniUhrada(aIdObratu, aIco, aCastka)}
        Return lUhrada.UlozitPredpisAUhradu()
    End Function

    <Fact>
    Public Sub SearchFindsOwnersFenixReceivablesSortedOrGeovapChargesNarrowedBySymbol()
        Dim lPar As New CParametryProVyberPredpisu With {.IcoMajitele = New CIco With {.Hodnota = "12345678"}}
        Dim lFenix As CPredpisSezPN = mServer.DatSezPredpisuKUhrade(lPar)
        Assert.Equal(2, lFenix.Count)
        Dim lRazeni As New CPredpisRazeni
        lRazeni.Add(IPredpis.enUdaj.enUdaj_VS)
        lFenix.Seradit(lRazeni)
        Assert.Equal("1100000045", lFenix.Item(0).VarSym.Hodnota)
        Assert.Equal(1, lFenix.DatIndexVSerazenemPoli("1100000123"))
        Assert.Equal(enTypAplikace.Fenix, lFenix.Item(1).Ident.TypAplikace)
        Assert.Equal("Novak Jan", lFenix.Item(1).Platce.PlatceJmenoNeboNazev)
        Assert.Equal("Praha, Dlouha 12", lFenix.Item(1).Platce.AdresaJednoradkova)
        Assert.Equal(100.0, lFenix.Item(1).CastkaUhrazena)

        lPar.VarSym = New CPlatebniSymbol With {.Hodnota = "1100000999"}
        lPar.ZpusobHledaniDleVariabilnihoSymbolu = CParametryProVyberPredpisu.enVyberDleVarSym.enVyberDleVarSym_hledat_jen_ve_VS
        Assert.Equal(0, mServer.DatSezPredpisuKUhrade(lPar).Count)

        Dim lGeovap As CPredpisSezPN = mServer.DatSezPredpisuKUhrade(New CParametryProVyberPredpisu With {.IcoMajitele = New CIco With {.Hodnota = "87654321"}})
        Assert.Equal(1, lGeovap.Count)
        Assert.Equal(enTypAplikace.enTypAplikace_geovap_POH, lGeovap.Item(0).Ident.TypAplikace)
        Assert.Equal("2200000456", lGeovap.Item(0).VarSym.Hodnota)
    End Sub

    <Fact>
    Public Sub SearchNarrowsByPayerGroupAndOffBalanceCriteria()
        Dim lFo As New CParametryProVyberPredpisu With {.IcoMajitele = New CIco With {.Hodnota = "12345678"},
            .VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.enVyberPodlePlatce_VybiratFyzickeOsoby,
            .Platce_FyzOs_Prijmeni = New CFenString With {.Hodnota = "Novak"},
            .Platce_FyzOs_RodneCislo = New CRodneCislo With {.Hodnota = "7005010001"}}
        Assert.Equal(2, mServer.DatSezPredpisuKUhrade(lFo).Count)
        lFo.Platce_FyzOs_Prijmeni.Hodnota = "Dvorak"
        Assert.Equal(0, mServer.DatSezPredpisuKUhrade(lFo).Count)
        Dim lPo As New CParametryProVyberPredpisu With {.IcoMajitele = New CIco With {.Hodnota = "12345678"},
            .VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.enVyberPodlePlatce_VybiratPravnickeOsoby,
            .Platce_PravOs_Nazev = New CFenString With {.Hodnota = "Novak Jan"}}
        Assert.Equal(0, mServer.DatSezPredpisuKUhrade(lPo).Count)

        ' Receivable 11 is in no payer group, so the group search by 10's symbol finds 10 only.
        Dim lSkupina As New CParametryProVyberPredpisu With {.IcoMajitele = New CIco With {.Hodnota = "12345678"},
            .VarSym = New CPlatebniSymbol With {.Hodnota = "1100000123"},
            .ZpusobHledaniDleVariabilnihoSymbolu = CParametryProVyberPredpisu.enVyberDleVarSym.enVyberDleVarSym_hledat_jen_ve_VS,
            .VyhledavatPredpisyZeSkupinPlatcu = True, .ParovatTakeNaPodrozvahu = True,
            .OmezeniDleStavuPohledavky = CParametryProVyberPredpisu.enOmezeniDleStavuPohledavky.enOmezeniDleStavuPohledavky_JenNeuhrazene}
        Dim lNalezene As CPredpisSezPN = mServer.DatSezPredpisuKUhrade(lSkupina)
        Assert.Equal(1, lNalezene.Count)
        Assert.Equal(10, lNalezene.Item(0).Ident.IdZaznamu)
    End Sub

    <Fact>
    Public Sub SearchWithoutOwnerIsRefused()
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() mServer.DatSezPredpisuKUhrade(New CParametryProVyberPredpisu))
        Assert.Contains("IČO majitele", ex.Message)
    End Sub

    <Fact>
    Public Sub ChargesLoadByIdListsAndUnknownIdsAreLeftOut()
        Dim lFenix As UniServer.CPredpisSez = mServer.DatSeznamPohledavekFenix(Sez(10, 99))
        Assert.Equal(1, lFenix.Count)
        Assert.Equal(500.0, lFenix.Item(0).CastkaPredepsana)
        ' The receivable's leaves are its charges.
        Dim lStrom As New Syvafen.Fenix.Com.CPredpisSez
        lStrom.Add(lFenix.Item(0))
        Dim lListy As Syvafen.Fenix.Com.CPredpisSez = lStrom.DatSeznamPredpisuPosledniUrovneHierarchickehoStromu()
        Assert.Equal(1, lListy.Count)
        Assert.Equal(enTypObj.tobPredpis, lListy(0).Ident.TypObjektuVAplikaci)
        Assert.Equal(100, lListy(0).Ident.IdZaznamu)
        Assert.Equal(#3/31/2024#, lListy(0).DatumSplatnosti)
        ' A charge wrapped without a database server reads its ERP symbol through the receivables server.
        Dim lDb As Syvafen.Fenix.Data.CDbServer = Syvafen.Fenix.Poh.CPohServer.DbServer()
        Dim lHlavicka As New Syvafen.Fenix.Poh.CPohledavka
        lHlavicka.NaplnitSeDleId(10, lDb)
        Dim lPohPredpis As New Syvafen.Fenix.Poh.CPredpis
        lPohPredpis.NaplnitSeDleId(100, lDb)
        mFenOdbc.SpustitSqlPrikaz("INSERT INTO poh_ocplat_symboly (ocplat, var_sym, spec_sym) VALUES (100, 1100000999, 0)")
        Assert.Equal("1100000999", New UniServer.CPredpis(lPohPredpis, lHlavicka).VarSymHEG.Hodnota)
        Dim lGeovap As UniServer.CPredpisSez = mServer.DatSeznamPredpisuGeovap(Sez(7))
        Assert.Equal("Svoboda Petr", lGeovap.Item(0).Platce.PlatceJmenoNeboNazev)
        Assert.Equal(300.0, lGeovap.Item(0).CastkaPredepsana)
    End Sub

    <Fact>
    Public Sub PaymentOfReceivableIsSavedWithBankLinkAndRecalculatesItsState()
        Dim lPredpis As IPredpis = mServer.DatSeznamPohledavekFenix(Sez(10)).Item(0)
        Dim lIdSplatky As Integer = Uhradit(lPredpis, 150, 9001, "12345678")

        Assert.Equal(51, lIdSplatky)
        Assert.Equal("B", Dotaz("SELECT zp_platby FROM poh_splat WHERE splatka=51"))
        Assert.Equal(51, CInt(Dotaz("SELECT id_splatka FROM c_ban_vazba_poh WHERE id_obrat=9001")))
        Assert.Equal(250D, CDec(Dotaz("SELECT stav_pohl FROM poh_pohl WHERE pohl=10")))
    End Sub

    <Fact>
    Public Sub FailedPaymentLeavesNothingBehind()
        Dim lPredpis As IPredpis = mServer.DatSeznamPohledavekFenix(Sez(10)).Item(0)
        ' An owner IC that is no number fails inside the transaction, after the instalment row
        ' has been written.
        Assert.ThrowsAny(Of Exception)(Function() Uhradit(lPredpis, 150, 9001, "neni cislo"))
        Assert.Equal(1L, CLng(Dotaz("SELECT count(*) FROM poh_splat")))
        Assert.Equal(0, mFenOdbc.DatPocetTransBegin_Minus_PocetTransCommit())
        ' A charge of an application that keeps no charges (the bank module) is refused.
        Dim lCizi As New CPredpisBezVazby With {.TypAplikaceZeKtereJePredpis = enTypAplikace.enTypAplikace_fenix_BAN}
        Dim ex As Exception = Assert.Throws(Of InvalidOperationException)(Function() Uhradit(lCizi, 150, 9001, "12345678"))
        Assert.Contains("Nedovoleny typ aplikace", ex.Message)
        Assert.Equal(0, mFenOdbc.DatPocetTransBegin_Minus_PocetTransCommit())
    End Sub

    <Fact>
    Public Sub InstalmentIsDeletedByTurnoverOrById()
        Uhradit(mServer.DatSeznamPohledavekFenix(Sez(10)).Item(0), 150, 9001, "12345678")

        mServer.SmazatSplatkuVPohledavkachFenix_DleIdObrat(9001, enZpusobUhrady.Tt_Banka)
        Assert.Equal(0L, CLng(Dotaz("SELECT count(*) FROM c_ban_vazba_poh")))
        Assert.Equal(400D, CDec(Dotaz("SELECT stav_pohl FROM poh_pohl WHERE pohl=10")))

        mServer.SmazatSplatkuVPohledavkachFenix_DleIdSplatky(50)
        Assert.Equal(0L, CLng(Dotaz("SELECT count(*) FROM poh_splat")))
        Assert.Equal(500D, CDec(Dotaz("SELECT stav_pohl FROM poh_pohl WHERE pohl=10")))
        Assert.ThrowsAny(Of Exception)(Sub() mServer.SmazatSplatkuVPohledavkachFenix_DleIdObrat(9001, enZpusobUhrady.Tt_Banka))
    End Sub

    <Fact>
    Public Sub GeovapPaymentIsSavedAndDeletedByTurnoverUnlessGeovapProcessedIt()
        Dim lIdPlatby As Integer = Uhradit(mServer.DatSeznamPredpisuGeovap(Sez(7)).Item(0), 300, 9002, "87654321")
        Assert.Equal(lIdPlatby, CInt(Dotaz("SELECT platba_id FROM c_ban_vazba_geo_platba WHERE id_obrat=9002")))
        Assert.Equal(1L, CLng(Dotaz("SELECT count(*) FROM geo_predpis_archiv WHERE platba_id=" & lIdPlatby)))

        mFenOdbc.SpustitSqlPrikaz("UPDATE geo_platba SET zpracovano='A'")
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() mServer.SmazatSplatkuVPohledavkachGeovap_DleIdObrat(9002, enZpusobUhrady.Skupinovy))
        Assert.Contains("zpracována v systému GEOVAP", ex.Message)
        Assert.Equal(1L, CLng(Dotaz("SELECT count(*) FROM geo_platba")))

        mFenOdbc.SpustitSqlPrikaz("UPDATE geo_platba SET zpracovano='N'")
        mServer.SmazatSplatkuVPohledavkachGeovap_DleIdObrat(9002, enZpusobUhrady.Skupinovy)
        Assert.Equal(0L, CLng(Dotaz("SELECT count(*) FROM geo_platba")))
        Assert.Equal(0L, CLng(Dotaz("SELECT count(*) FROM c_ban_vazba_geo_platba")))
    End Sub

    <Fact>
    Public Sub TemplatesGroupSymbolVersionsAndConnectionTestAnswer()
        Assert.Equal("Predpis poplatku ze psa", mServer.DatSezUcetnichSablon().DatSablonu(1).Popis)
        Assert.Equal(777.0, mServer.DatVarSymSkupiny(1100000123, 12345678))
        Assert.Contains("Syvafen.Fenix.Poh", mServer.DatVerzeSpolupracujicichKnihoven())
        Assert.Contains("Syvafen.Fenix.Com.UniServer.dll", New CConnectionTest().GetVersion())
        Assert.Equal({enTypAplikace.Fenix}, mServer.SeznamTypuSpolupracujicichAplikaci())
    End Sub

    <Fact>
    Public Sub AttachingThroughAnIDbConnectionServesTheSameJobs()
        mServer.NaplnitPodleDbConnection(New CFenOdbcPripojeni(mFenOdbc))
        Assert.Equal(1, mServer.DatSeznamPohledavekFenix(Sez(10)).Count)
        Assert.Throws(Of ArgumentNullException)(Sub() mServer.NaplnitPodleDbConnection(Nothing))
    End Sub

    <Fact>
    Public Sub ReceivableHeaderReportsTheHeaderChargeLetter()
        Assert.Equal(" ", mServer.DatSeznamPohledavekFenix(Sez(10)).Item(0).TypOcplat)
    End Sub

    <Fact>
    Public Sub SearchByTwoReceivableTypesFindsReceivablesOfEither()
        Dim lTypy As New CTypAplTypDokl With {.TypAplikace = enTypAplikace.enTypAplikace_fenix_POH}
        lTypy.Seznam_TypDokladuId.AddRange({5, 6})
        Dim lPar As New CParametryProVyberPredpisu With {.IcoMajitele = New CIco With {.Hodnota = "12345678"}}
        lPar.Seznam_TypAplikaceTypDokladu.Add(lTypy)
        Assert.Equal(2, mServer.DatSezPredpisuKUhrade(lPar).Count)
    End Sub

    <Fact>
    Public Sub FreeSymbolAfterTheLastOneIsNotTakenByTheSameType()
        ' Type 5 has used up its last symbol, so the lowest gap is taken; 1100000046 is in use.
        mFenOdbc.SpustitSqlPrikaz("INSERT INTO poh_pohl (pohl, rok, ico, var_sym, typ_pohl, celkem_pohl, stav_pohl) VALUES " &
                                  "(12, 0, 12345678, 1109999999, 5, 0, 0), (13, 0, 12345678, 1100000046, 5, 0, 0)")
        Dim lDb As Syvafen.Fenix.Data.CDbServer = Syvafen.Fenix.Poh.CPohServer.DbServer()
        Assert.Equal(1100000047D, New Syvafen.Fenix.Poh.CPohledavka().DatVolnyVariabilniSymbolPohledavky(12345678D, 5S, lDb))
    End Sub

    <Fact>
    Public Sub AddressLoadedByIdIsUpdatedWhenSaved()
        Dim lAdresa As New Syvafen.Fenix.Poh.CKdfAdresa
        lAdresa.NaplnitSeDleId(1, Syvafen.Fenix.Poh.CPohServer.DbServer())
        lAdresa.obec = "Brno"
        lAdresa.UlozitSe()
        Assert.Equal(1L, CLng(Dotaz("SELECT count(*) FROM kdf_adresa")))
        Assert.Equal("Brno", Dotaz("SELECT obec FROM kdf_adresa WHERE adresa=1"))
    End Sub

    <Fact>
    Public Sub ReloadedReceivableShowsItsOwnCharges()
        Dim lDb As Syvafen.Fenix.Data.CDbServer = Syvafen.Fenix.Poh.CPohServer.DbServer()
        Dim lPohledavka As New Syvafen.Fenix.Poh.CPohledavka
        lPohledavka.NaplnitSeDleId(10, lDb)
        Assert.Equal(1, lPohledavka.SeznamPredpisuAktulanihoRokuVcetneZustatku(lDb).Count)
        lPohledavka.NaplnitSeDleId(11, lDb)
        Assert.Equal(0, lPohledavka.SeznamPredpisuAktulanihoRokuVcetneZustatku(lDb).Count)
    End Sub
End Class

''' <summary>The host's payment: a bank turnover of the bank module, paid and posted today.</summary>
Friend Class CBankovniUhrada
    Implements IUhrada
    Private ReadOnly mIdObratu As Integer, mIco As String, mCastka As Double

    Public Sub New(ByVal aIdObratu As Integer, ByVal aIco As String, ByVal aCastka As Double)
        mIdObratu = aIdObratu : mIco = aIco : mCastka = aCastka
    End Sub
    Public ReadOnly Property IdZaznamu As Integer Implements IUhrada.IdZaznamu
        Get
            Return mIdObratu
        End Get
    End Property
    Public ReadOnly Property IdAplikace As enTypAplikace Implements IUhrada.IdAplikace
        Get
            Return enTypAplikace.enTypAplikace_fenix_BAN
        End Get
    End Property
    Public ReadOnly Property DatumUhrady As Date Implements IUhrada.DatumUhrady
        Get
            Return #2/15/2024#
        End Get
    End Property
    Public ReadOnly Property CastkaUhrady As Double Implements IUhrada.CastkaUhrady
        Get
            Return mCastka
        End Get
    End Property
    Public ReadOnly Property CisloUcetnihoDokladu As Integer Implements IUhrada.CisloUcetnihoDokladu
        Get
            Return 7
        End Get
    End Property
    Public ReadOnly Property DatumZauctovani As Date Implements IUhrada.DatumZauctovani
        Get
            Return #2/15/2024#
        End Get
    End Property
    Public ReadOnly Property UcetniRok As Integer Implements IUhrada.UcetniRok
        Get
            Return 2024
        End Get
    End Property
    Public ReadOnly Property UcetniObdobi As Integer Implements IUhrada.UcetniObdobi
        Get
            Return 2
        End Get
    End Property
    Public ReadOnly Property ZpusobUhrady As enZpusobUhrady Implements IUhrada.ZpusobUhrady
        Get
            Return enZpusobUhrady.Tt_Banka
        End Get
    End Property
    Public ReadOnly Property IcoMajitele As CIco Implements IUhrada.IcoMajitele
        Get
            Return New CIco With {.Hodnota = mIco}
        End Get
    End Property
End Class
