Imports System.Data
Imports System.IO
Imports Syvafen.Fenix.GreenConnector
Imports Xunit

''' <summary>
''' The connector's ERP jobs through its own code, against the ServiceGate stand-in whose application server keeps the
''' ERP's records in a file (file: address in the HeG_AppServer setting). The event log (LogToDb) inserts into Fenix's
''' heg_log through OLE DB, which Mono lacks: a job that logs an event ends there with NotImplementedException.
''' </summary>
Public Class GreenConnectorJobsTests
    Implements IDisposable

    Private ReadOnly _erp As String = Path.Combine(Path.GetTempPath(), "heg_" & Guid.NewGuid().ToString("N") & ".xml")

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(_erp)
    End Sub

    ''' <summary>A table of the ERP; the first column is an Integer key, the others text.</summary>
    Private Shared Function Tabulka(nazev As String, sloupce As String, ParamArray radky As Object()()) As DataTable
        Dim t As New DataTable(nazev)
        For Each s In sloupce.Split(","c)
            t.Columns.Add(s, If(t.Columns.Count = 0, GetType(Integer), GetType(String)))
        Next
        For Each r In radky
            t.Rows.Add(r)
        Next
        Return t
    End Function

    Private Sub Naplnit(ParamArray tabulky As DataTable())
        Dim ds As New DataSet("ServiceGate")
        ds.Tables.AddRange(tabulky)
        ds.WriteXml(_erp, XmlWriteMode.WriteSchema)
    End Sub

    Private Function Erp() As DataSet
        Dim ds As New DataSet()
        ds.ReadXml(_erp, XmlReadMode.ReadSchema)
        Return ds
    End Function

    Private Function Pripojit(Optional appServer As String = Nothing) As Connector
        Dim c As New Connector()
        With c.HegConnection
            .AppServer = If(appServer, New Uri(_erp).AbsoluteUri)
            .Login = "synchro"
            .Password = "heslo"
            .DbProfil = "HEG"
        End With
        Dim chyba As String = ""
        c.HegConnection.VerifyHeGConnect(chyba)
        Return c
    End Function

    <Fact>
    Public Sub Prihlaseni_k_aplikacnimu_serveru_a_chyba_nedostupneho_serveru()
        Dim heg As New HegConnection With {.AppServer = New Uri(_erp).AbsoluteUri, .Login = "u", .Password = "p", .DbProfil = "db"}
        Dim chyba As String = "x"
        Assert.True(heg.VerifyHeGConnect(chyba))
        Assert.Equal("", chyba)

        heg.AppServer = "http://127.0.0.1:1/ServiceGate"
        Assert.False(heg.VerifyHeGConnect(chyba))
        Assert.Contains("není k dispozici", chyba)
        heg.AppServer = ""
        Assert.False(heg.VerifyHeGConnect(chyba))
    End Sub

    <Fact>
    Public Sub Banka_dle_kodu_dotazem_pres_spojeni_subjektu_a_bankovnich_ustavu()
        Naplnit(Tabulka("lcs.subjekty", "cislo_subjektu,reference_subjektu,nazev_subjektu", {11, "0100", "Komerční banka"}, {12, "0800", "Česká spořitelna"}, {13, "0300", "Neni banka"}),
                Tabulka("lcs.bankovni_ustav", "cislo_subjektu,swift", {11, "KOMB"}, {12, "GIBA"}))
        Dim c = Pripojit()
        Assert.Equal(12, c.DejHegIdBankyDleKodu("0800"))
        Assert.Equal(11, c.DejHegIdBankyDleKodu("0100"))
        ' A subject that is no bank and an unknown code give 0.
        Assert.Equal(0, c.DejHegIdBankyDleKodu("0300"))
        Assert.Equal(0, c.DejHegIdBankyDleKodu("9999"))
    End Sub

    <Fact>
    Public Sub Smlouva_dle_klice_objednavky_vraci_cislo_subjektu_z_ERP()
        Naplnit(Tabulka("lcs.subjekty", "cislo_subjektu,reference_subjektu,nazev_subjektu", {501, "SML-2", "4711"}, {502, "SML-1", "4711"}, {503, "SML-3", "4712"}))
        Dim c = Pripojit()
        Dim cislo As Integer = 0
        Assert.True(c.NajitSmlouvuVHeG(4711, cislo))
        ' Of two subjects with the key, the first by reference wins.
        Assert.Equal(502, cislo)
        cislo = 7
        Assert.False(c.NajitSmlouvuVHeG(1, cislo))
        Assert.Equal(7, cislo)
    End Sub

    <Fact>
    Public Sub Merna_jednotka_prohlizenim_tridy()
        Naplnit(Tabulka("c90", "cislo_subjektu,zkratka,merna_jednotka_cislo_subjektu", {7, "ks", "7"}, {8, "kg", "8"}))
        Dim c = Pripojit()
        Assert.Equal("kg", c.DejHegMernouJednotkuDleId(8))
    End Sub

    <Fact>
    Public Sub Pokladni_doklad_Fenixu_se_zapise_do_ERP_s_polozkami_a_organizaci()
        Naplnit(Tabulka("lcs.organizace", "cislo_subjektu,rodne_cislo,ico", {77, "8001011234", ""}))
        Dim c = Pripojit()
        Dim doklad As New PokladniDokladFx With {.CisloPoradace = 5, .CisloPD = "PD-1", .VariabilniSymbol = "2024001",
            .DatumPorizeni = #3/5/2024#, .Poznamka = "poplatek", .UcelPlatby = "odpad", .TypPokladna = "P", .ZpusobUhrady = "H",
            .Organizace = New DluznikFx With {.Typ = DluznikFx.ETypDluznika.Fyzická, .CisloDluznika = "8001011234"}}
        doklad.AddPolozka(New PokladniDokladPolFx With {.Nazev = "Odpad 2024", .CenaZaklad = 650, .VariabilniSymbol = "2024001", .KodDPH = ""})
        doklad.AddPolozka(New PokladniDokladPolFx With {.Nazev = "Pes", .CenaZaklad = 200, .VariabilniSymbol = "", .KodDPH = "0"})
        Dim cisloSubjektu As Integer, cisloPD As String = "", chyba As String = ""

        Assert.True(c.PokladniDokladZalozNovyDoGreenu(doklad, cisloSubjektu, cisloPD, chyba), chyba)

        Dim zaznam = Erp().Tables("c63").Rows(0)
        Assert.Equal(cisloSubjektu, CInt(zaznam("cislo_subjektu")))
        Assert.Equal("PD-1", cisloPD)
        Assert.Equal("2024001", zaznam("variabilni_symbol"))
        Assert.Equal("77", zaznam("organizace"))
        Dim polozky = Erp().Tables("s63").Select("master = '" & cisloSubjektu & "'")
        Assert.Equal({"Odpad 2024", "Pes"}, polozky.Select(Function(r) r("nazev").ToString()))
        Assert.Equal("2024001", polozky(0)("parovaci_znak"))
        Assert.True(IsDBNull(polozky(0)("kod_dph")))
        Assert.Equal("0", polozky(1)("kod_dph"))
    End Sub

    <Fact>
    Public Sub Pokladni_doklad_pravnicke_osoby_se_nezapise()
        Naplnit(Tabulka("lcs.organizace", "cislo_subjektu,rodne_cislo,ico", {77, "8001011234", ""}))
        Dim c = Pripojit()
        Dim doklad As New PokladniDokladFx With {.Organizace = New DluznikFx With {.Typ = DluznikFx.ETypDluznika.Právnická}}
        Dim cisloSubjektu As Integer, cisloPD As String = "", chyba As String = ""
        ' Refused before anything goes to the ERP; the refusal is logged to the event log.
        Assert.Throws(Of NotImplementedException)(Function() c.PokladniDokladZalozNovyDoGreenu(doklad, cisloSubjektu, cisloPD, chyba))
        Assert.Null(Erp().Tables("c63"))
    End Sub

    <Fact>
    Public Sub Vyplacena_zaloha_spusti_funkci_ERP_s_parametry()
        Naplnit()
        Dim c = Pripojit()
        Dim chyba As String = "x"
        Assert.Throws(Of NotImplementedException)(Function() c.PcZapisSkutecneVyplaceneZalohy(900, 1250.5, #6/30/2024#, 311, "CZK", chyba))
        Dim volani = Erp().Tables("functions").Rows(0)
        Assert.Equal("6583", volani("function"))
        Assert.Equal("900", volani("VyuctovaniCisloSubjektu"))
        Assert.Equal("1250.5", volani("SkutecnaCastka"))
        Assert.Equal("CZK", volani("IsoKodMeny"))
    End Sub

    <Fact>
    Public Sub Vyplacena_zaloha_pri_nedostupnem_serveru_vrati_chybu()
        Dim c = Pripojit("http://127.0.0.1:1/ServiceGate")
        Dim chyba As String = ""
        Assert.Throws(Of NotImplementedException)(Function() c.PcZapisSkutecneVyplaceneZalohy(900, 1, Today, 311, "CZK", chyba))
        Assert.Contains("není k dispozici", chyba)
    End Sub

    <Fact>
    Public Sub Smazani_uhrady_z_ERP()
        Naplnit(Tabulka("lcs.uhrady", "cislo_nonsubjektu,castka,castka_mena,datum_uhrady,platebni_kalendar,typ_uhrady", {31, "100", "100", "2024-05-01", "4", "0"}, {32, "50", "50", "2024-05-02", "4", "0"}),
                Tabulka("c454", "cislo_subjektu,castka", {31, "100"}, {32, "50"}))
        Dim c = Pripojit()
        ' The ERP's payment goes; the event log and the Fenix side (calendar, link row) follow through OLE DB.
        Assert.Throws(Of NotImplementedException)(Function() c.SmazatUhraduZHeG(31))
        Assert.Equal({32}, Erp().Tables("c454").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("cislo_subjektu"))))
        ' An unknown payment deletes nothing.
        Assert.False(c.SmazatUhraduZHeG(99))
        Assert.Equal(1, Erp().Tables("c454").Rows.Count)
    End Sub

End Class
