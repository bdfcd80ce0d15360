Option Strict Off

Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Spol

''' <summary>
''' Does the part of the COM host program that calls CUniServer: creates its ODBC helper and the
''' server by ProgId, attaches the server to the database and runs one job on the arguments.
''' The ODBC connection string comes from the FENIX_POH_ODBC environment variable.
''' </summary>
Module Program

    Private Const conVychoziOdbc As String = "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=fenix_poh;Uid=fenix_poh;Pwd=fenix_poh"

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("UniServerHost hledat <ico-majitele> [vs] | pohledavky <id,..> | geovap <id,..> |" & vbLf &
                              "  uhradit <pohledavka-id> <castka> <id-obratu> <ico-majitele> | uhradit-geo <predpis-id> <castka> <id-obratu> <ico-majitele> |" & vbLf &
                              "  smazat-obrat <id-obratu> | smazat-splatku <id-splatky> | smazat-geo-obrat <id-obratu> |" & vbLf &
                              "  sablona <id> | skupina <vs-clena> <ico-majitele> | verze | test")
            Return 2
        End If
        Try
            Dim lFenOdbc As Object = CreateObject("FenOdbcForNet.CFenOdbcForNet")
            lFenOdbc.ConnectionString = If(Environment.GetEnvironmentVariable("FENIX_POH_ODBC"), conVychoziOdbc)
            Dim lServer As Object = CreateObject("Syvafen.Fenix.Com.UniServer.CUniServer")
            lServer.NacistKonfiguraciAplikaciZDatabazeFenix(lFenOdbc)
            Spustit(lServer, args)
            Return 0
        Catch ex As Exception
            Console.WriteLine("CHYBA: " & ex.Message)
            Return 1
        End Try
    End Function

    Private Sub Spustit(ByVal lServer As Object, ByVal args As String())
        Select Case args(0)
            Case "hledat"
                Dim lPar As New CParametryProVyberPredpisu
                lPar.IcoMajitele = New CIco With {.Hodnota = args(1)}
                If args.Length > 2 Then
                    lPar.VarSym = New CPlatebniSymbol With {.Hodnota = args(2)}
                    lPar.ZpusobHledaniDleVariabilnihoSymbolu = CParametryProVyberPredpisu.enVyberDleVarSym.enVyberDleVarSym_hledat_jen_ve_VS
                End If
                Dim lSez As Object = lServer.DatSezPredpisuKUhrade(lPar)
                Console.WriteLine("nalezeno: " & lSez.Count)
                For i As Integer = 0 To lSez.Count - 1
                    Vypsat(lSez.Item(i))
                Next
            Case "pohledavky", "geovap"
                Dim lSez As Object = If(args(0) = "pohledavky", lServer.DatSeznamPohledavekFenix(Seznam(args(1))), lServer.DatSeznamPredpisuGeovap(Seznam(args(1))))
                Console.WriteLine("nacteno: " & lSez.Count)
                For i As Integer = 0 To lSez.Count - 1
                    Vypsat(lSez.Item(i))
                Next
            Case "uhradit", "uhradit-geo"
                Dim lSez As Object = If(args(0) = "uhradit", lServer.DatSeznamPohledavekFenix(Seznam(args(1))), lServer.DatSeznamPredpisuGeovap(Seznam(args(1))))
                Dim lUhrada As Object = CreateObject("Syvafen.Fenix.Com.UniServer.CUhradaPredpisu")
                lUhrada.Predpis = lSez.Item(0)
                lUhrada.Castka = CDbl(args(2))
                lUhrada.Uhrada = New CUhrada(CInt(args(3)), args(4), CDbl(args(2)))
                Console.WriteLine("ulozena uhrada id: " & lUhrada.UlozitPredpisAUhradu())
            Case "smazat-obrat"
                lServer.SmazatSplatkuVPohledavkachFenix_DleIdObrat(CInt(args(1)), enZpusobUhrady.Tt_Banka)
                Console.WriteLine("smazano")
            Case "smazat-splatku"
                lServer.SmazatSplatkuVPohledavkachFenix_DleIdSplatky(CInt(args(1)))
                Console.WriteLine("smazano")
            Case "smazat-geo-obrat"
                lServer.SmazatSplatkuVPohledavkachGeovap_DleIdObrat(CInt(args(1)), enZpusobUhrady.Skupinovy)
                Console.WriteLine("smazano")
            Case "sablona"
                Dim lSablona As Object = lServer.DatSezUcetnichSablon().DatSablonu(CInt(args(1)))
                Console.WriteLine(If(lSablona Is Nothing, "sablona nenalezena", lSablona.Id & " " & lSablona.Popis))
            Case "skupina"
                Console.WriteLine("vs skupiny: " & lServer.DatVarSymSkupiny(CDbl(args(1)), CDbl(args(2))))
            Case "verze"
                Console.WriteLine(lServer.DatVerzeSpolupracujicichKnihoven().Replace(vbCr, vbLf))
            Case "test"
                Console.WriteLine(CreateObject("Syvafen.Fenix.Com.UniServer.CConnectionTest").GetVersion())
            Case Else
                Throw New ArgumentException("Neznamy prikaz '" & args(0) & "'.")
        End Select
    End Sub

    Private Function Seznam(ByVal aText As String) As CInt32Sez
        Dim lSez As New CInt32Sez
        For Each lId As String In aText.Split(","c)
            lSez.Add(CInt(lId))
        Next
        Return lSez
    End Function

    Private Sub Vypsat(ByVal aPredpis As IPredpis)
        Console.WriteLine(aPredpis.Ident.TypAplikace.ToString & "/" & aPredpis.Ident.TypObjektuVAplikaci.ToString & " id=" & aPredpis.Ident.IdZaznamu &
                          " vs=" & aPredpis.VarSym.Hodnota & " castka=" & aPredpis.CastkaPredepsana & " uhrazeno=" & aPredpis.CastkaUhrazena &
                          " platce=" & aPredpis.Platce.PlatceJmenoNeboNazev)
    End Sub

End Module

''' <summary>The host's payment record: a bank turnover of the bank module (fenix_BAN), paid today.</summary>
Friend Class CUhrada
    Implements IUhrada

    Private ReadOnly mIdObratu As Integer
    Private ReadOnly mIco As String
    Private ReadOnly mCastka As Double

    Public Sub New(ByVal aIdObratu As Integer, ByVal aIco As String, ByVal aCastka As Double)
        mIdObratu = aIdObratu
        mIco = aIco
        mCastka = aCastka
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
            Return Today
        End Get
    End Property
    Public ReadOnly Property CastkaUhrady As Double Implements IUhrada.CastkaUhrady
        Get
            Return mCastka
        End Get
    End Property
    Public ReadOnly Property CisloUcetnihoDokladu As Integer Implements IUhrada.CisloUcetnihoDokladu
        Get
            Return mIdObratu
        End Get
    End Property
    Public ReadOnly Property DatumZauctovani As Date Implements IUhrada.DatumZauctovani
        Get
            Return Today
        End Get
    End Property
    Public ReadOnly Property UcetniRok As Integer Implements IUhrada.UcetniRok
        Get
            Return Today.Year
        End Get
    End Property
    Public ReadOnly Property UcetniObdobi As Integer Implements IUhrada.UcetniObdobi
        Get
            Return Today.Month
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
