Option Strict Off

''' <summary>
''' Does the part of the Fenix host program that uses the receivables module: creates its ODBC helper and
''' CUniServer by ProgId, attaches them to the database, then creates the module's classes by ProgId and runs
''' one job on the arguments. The ODBC connection string comes from FENIX_POHL_ODBC.
''' </summary>
Module Program

    Private Const conVychoziOdbc As String = "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=fenix_poh;Uid=fenix_poh;Pwd=fenix_poh;ConnSettings={SET search_path TO pohl052}"

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("PohlHost nacist <pohl-id> [k-datu] | vs <var-sym> | neuhrazene <rok> <typy> <k-datu> |" & vbLf &
                              "  parovani <pohl-id> | po-splatnosti <ico> <rok> <k-datu> <typy> <dnu> | a101 <ico> <rok> <typy> [k-datu] | a102|a104 <ico> <rok> <typy> |" & vbLf &
                              "  nastaveni <ico> <parametr> [hodnota] | prenest <pohl-id> <rok> | archivovat <pohl-id> <rok> |" & vbLf &
                              "  podrozvaha <pohl-id> <predpis-id> | docasna <nazev> | eobec <vec> <soubor> | test | verze")
            Return 2
        End If
        ' The host runs with Czech regional settings.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("cs-CZ")
        Try
            Dim lFenOdbc As Object = CreateObject("FenOdbcForNet.CFenOdbcForNet")
            lFenOdbc.ConnectionString = If(Environment.GetEnvironmentVariable("FENIX_POHL_ODBC"), conVychoziOdbc)
            CreateObject("Syvafen.Fenix.Com.UniServer.CUniServer").NacistKonfiguraciAplikaciZDatabazeFenix(lFenOdbc)
            Spustit(args)
            Return 0
        Catch ex As Exception
            Console.WriteLine("CHYBA: " & ex.Message)
            Return 1
        End Try
    End Function

    Private Function Datum(ByVal args As String(), ByVal i As Integer) As Date
        Return If(args.Length > i, Date.Parse(args(i), Globalization.CultureInfo.InvariantCulture), Date.Today)
    End Function

    Private Function Nacist(ByVal aId As String, ByVal aKDatu As Date) As Object
        Dim lPoh As Object = CreateObject("Syvafen.Fenix.Pohl.Business.Pohledavka")
        lPoh.NaplnitDleId(CInt(aId), aKDatu)
        Return lPoh
    End Function

    Private Sub Vypsat(ByVal lPoh As Object)
        lPoh.ComputeBalances()
        Console.WriteLine("pohledavka " & lPoh.PohledavkaId & " vs " & lPoh.VarSym & " rok " & lPoh.Rok & ": predpisy " &
                          lPoh.OcplatPredpisCount & " = " & lPoh.OcplatPredpisSuma & ", splatky " & lPoh.SplatkaSezAll.Count &
                          ", zustatek " & lPoh.ZustatekVypocitany)
        For Each lOcplat As Object In lPoh.OcplatSezAll
            Console.WriteLine("  predpis " & lOcplat.OcplatId & " " & Format(lOcplat.DatumSplatnosti, "yyyy-MM-dd") & " " & lOcplat.PlatbaOc & " zustatek " & lOcplat.ZustatekVypocitany)
        Next
    End Sub

    Private Sub Spustit(ByVal args As String())
        Select Case args(0)
            Case "nacist"
                Vypsat(Nacist(args(1), Datum(args, 2)))
            Case "vs"
                Dim lPoh As Object = CreateObject("Syvafen.Fenix.Pohl.Business.Pohledavka")
                lPoh.NaplnitDleVs(CDec(args(1)), Date.Today)
                Vypsat(lPoh)
            Case "neuhrazene"
                Dim lSez As Object = CreateObject("Syvafen.Fenix.Pohl.Business.PohledavkaSez")
                lSez.NaplnitNeuhrazeneKDatu(CShort(args(1)), args(2), Datum(args, 3), 0)
                Console.WriteLine("neuhrazeno: " & lSez.Count)
                For Each lPoh As Object In lSez
                    Console.WriteLine("  " & lPoh.PohledavkaId & " vs " & lPoh.VarSym)
                Next
            Case "parovani"
                Dim lTelo As String = Nothing, lHlavicka As String = Nothing
                CreateObject("Syvafen.Fenix.Pohl.Reports.Reports").ParovaniPredpisu(Nacist(args(1), Date.Today), lTelo, lHlavicka)
                Console.WriteLine(lHlavicka & vbLf & lTelo)
            Case "po-splatnosti"
                Dim lTelo As String = Nothing, lHlavicka As String = Nothing, lFiltr As String = Nothing
                CreateObject("Syvafen.Fenix.Pohl.Reports.Reports").NeuhrazenePredpisyPoSplatnosti(CDec(args(1)), CShort(args(2)), Datum(args, 3), args(4), 0, CInt(args(5)), False, lTelo, lHlavicka, lFiltr)
                Console.WriteLine(lFiltr & vbLf & lHlavicka & vbLf & lTelo)
            Case "a101", "a102", "a104"
                Dim lSestavy As Object = CreateObject("Syvafen.Fenix.Pohl.Reports.AuditorskeSestavy")
                Dim lHlavicka As String = Nothing, lTelo As String
                If args(0) = "a101" Then
                    lTelo = lSestavy.GenerateA101(CDec(args(1)), CShort(args(2)), args(3), Datum(args, 4), False, lHlavicka)
                ElseIf args(0) = "a102" Then
                    lTelo = lSestavy.GenerateA102(CDec(args(1)), CShort(args(2)), args(3), False, lHlavicka)
                Else
                    Dim lFiltr As Object = CreateObject("Syvafen.Fenix.Pohl.Reports.Filters.AuditorskeSestavyFiltrA104")
                    lFiltr.TypPohledavkyIdSeznam = args(3)
                    lTelo = lSestavy.GenerateA104(CDec(args(1)), CShort(args(2)), lFiltr, lHlavicka)
                End If
                Console.WriteLine(lHlavicka & vbLf & lTelo)
            Case "nastaveni"
                Dim lKonf As Object = CreateObject("Syvafen.Fenix.Pohl.Business.Configuration")
                lKonf.Nacist(CDec(args(1)))
                If args.Length > 3 Then
                    lKonf.SetGeneralParameterString(args(2), args(3))
                    lKonf.Ulozit()
                End If
                Console.WriteLine(args(2) & " = " & lKonf.GetGeneralParameterString(args(2), ""))
            Case "prenest"
                Dim lPoh As Object = Nacist(args(1), Date.Today)
                Dim lNova As Object = lPoh.CreateClaimToNextYearFromSourceClaim(lPoh, CShort(args(2)), CShort(args(2)), lPoh.SpecifickySymbol)
                Console.WriteLine("nova pohledavka " & lNova.PohledavkaId)
            Case "archivovat"
                Dim lPoh As Object = Nacist(args(1), Date.Today)
                lPoh.MoveClaimToArchiveYear(CShort(args(2)))
                Console.WriteLine("pohledavka " & lPoh.PohledavkaId & " v roce " & lPoh.Rok)
            Case "podrozvaha"
                Dim lPodr As Object = CreateObject("Syvafen.Fenix.Pohl.Podrozvaha.CPohlPodrozvaha")
                Dim lPoh As Object = Nacist(args(1), Date.Today)
                lPodr.Id = lPoh.PohledavkaId : lPodr.rok = lPoh.Rok : lPodr.ico = lPoh.Ico : lPodr.var_sym = lPoh.VarSym
                lPodr.typ_pohl_id = lPoh.TypPohledavkyId : lPodr.dluznik_id = lPoh.DluznikId : lPodr.celkem_pohl = lPoh.CelkemPohl
                lPodr.dat_pohl = lPoh.DatumPohledavky
                ' The charge to move, as the host passes the one the user picked.
                Dim lOcplat As Object = Nothing
                For Each lPredpis As Object In lPoh.OcplatSezAll
                    If lPredpis.OcplatId = CInt(args(2)) Then lOcplat = lPredpis
                Next
                If lOcplat Is Nothing Then Throw New ArgumentException("predpis " & args(2) & " nepatri k pohledavce " & args(1))
                lPodr.Predpis.Id = lOcplat.OcplatId : lPodr.Predpis.dat_spl = lOcplat.DatumSplatnosti : lPodr.Predpis.PredepsanaCastka = lOcplat.PlatbaOc
                lPodr.Predpis.text = lOcplat.Text : lPodr.Predpis.typ_ocplat = lOcplat.TypOcplat
                lPodr.Predpis.dat_vytvor = Date.Now : lPodr.Predpis.login_uziv = Environment.UserName
                Dim lZprava As String = ""
                Console.WriteLine(If(lPodr.PresunNaPodrozvahu(lZprava), "presunuto", "nepresunuto") & " " & lZprava)
            Case "docasna"
                Console.WriteLine("tabulka: " & CreateObject("Syvafen.Fenix.Pohl.Core.CSpolServer").CreateTemporaryTable("CREATE TABLE " & args(1) & " (id integer)", args(1), False))
            Case "eobec"
                Dim lEObec As Object = CreateObject("Syvafen.Fenix.Pohl.SpisovaSluzba.CPohlEObec")
                lEObec.RezervujCisloJednaci(args(1), "", Environment.UserName, Date.Now, 1, 12345678.0)
                Dim lIdSouboru As String = ""
                lEObec.UlozSoubor(lEObec.IdDokumentuZeSpisovky, IO.File.ReadAllBytes(args(2)), IO.Path.GetFileName(args(2)), args(1), lIdSouboru)
                Console.WriteLine("cj " & lEObec.CisloJednaci & ", dokument " & lEObec.IdDokumentuZeSpisovky & ", soubor " & lIdSouboru)
            Case "test"
                Dim lVysledek As String = Nothing
                Dim lTest As Object = CreateObject("Syvafen.Fenix.Pohl.Business.ConnectionTest")
                Console.WriteLine(lTest.Test(lVysledek) & " " & lVysledek)
            Case "verze"
                Console.WriteLine(CreateObject("Syvafen.Fenix.Pohl.Business.ConnectionTest").GetVersion())
        End Select
    End Sub

End Module
