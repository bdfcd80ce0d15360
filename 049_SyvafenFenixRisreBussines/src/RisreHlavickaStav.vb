' Holds the header of one RISRE state batch: year, ICO, name, state date, batch type and
' processing state, together with the RISRE batch id and two optional timestamps. The constructor
' sets the values and the public properties are read-only. UlozSe inserts the header into
' uc_risre_stav under a new id from SpojeniDb.GetNextID and returns that id. JeCerpaniStav checks
' whether that table exists. The nested enums give the stored codes for batch type and processing
' state, and their filter variants add an extra value meaning all.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class RisreHlavickaStav

    ''' <summary>
    ''' Leaves every field at its default: 0, Nothing, or Date.MinValue for DatumStavu.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores the arguments without checks; UlozSe later needs Ico to be text that converts to
    ''' Decimal.
    ''' </summary>
    Public Sub New(
         ByVal Id As Int32,
         ByVal Rok As Int16,
         ByVal Ico As String,
         ByVal NazevDavky As String,
         ByVal DatumStavu As Date,
         ByVal FinMistoRis As String,
         ByVal TypDavky As ETypDavky,
         ByVal StavZpracovani As EStavZpracovani,
         ByVal IdDavkyRisre As String,
         ByVal OcekZpracovani As Date?,
         ByVal Vytvoreno As Date?)

        _Id = Id
        _Rok = Rok
        _Ico = Ico
        _NazevDavky = NazevDavky
        _DatumStavu = DatumStavu
        _FinMistoRis = FinMistoRis
        _TypDavky = TypDavky
        _StavZpracovani = StavZpracovani
        _IdDavkyRisre = IdDavkyRisre
        _OcekZpracovani = OcekZpracovani
        _Vytvoreno = Vytvoreno

    End Sub

    Private _Id As Int32
    Public ReadOnly Property Id() As Int32
        Get
            Return _Id
        End Get
    End Property

    Private _Rok As Int16
    Public ReadOnly Property Rok() As Int16
        Get
            Return _Rok
        End Get
    End Property

    Private _Ico As String
    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property

    Private _NazevDavky As String
    Public ReadOnly Property NazevDavky() As String
        Get
            Return _NazevDavky
        End Get
    End Property

    Private _DatumStavu As Date
    Public ReadOnly Property DatumStavu() As Date
        Get
            Return _DatumStavu
        End Get
    End Property

    Private _FinMistoRis As String
    Public ReadOnly Property FinMistoRis() As String
        Get
            Return _FinMistoRis
        End Get
    End Property

    ''' <summary>
    ''' Saved as SmallInt in typ_davky through CShort.
    ''' </summary>
    Public Enum ETypDavky As Integer
        Stav_rozpočtu = 1
        Stav_čerpání = 2
    End Enum

    ''' <summary>
    ''' 0 is no ETypDavky value, so _Všechny_ cannot match any stored batch type.
    ''' </summary>
    Public Enum ETypDavkyFiltr As Integer
        _Všechny_ = 0
        Stav_rozpočtu = 1
        Stav_čerpání = 2
    End Enum

    Private _TypDavky As ETypDavky
    Public ReadOnly Property TypDavky() As ETypDavky
        Get
            Return _TypDavky
        End Get
    End Property

    ''' <summary>
    ''' Codes are not contiguous and are stored as SmallInt in stav_zpracovani. Because the aliases
    ''' below share values, a value such as 8 may display under either of its names when converted
    ''' to text.
    ''' </summary>
    Public Enum EStavZpracovani As Integer
        Pořízeno = -1
        Inicializováno = 0
        Ve_frontě = 1
        Zahájeno_zpracování = 2
        Ukončeno_zpracování = 8
        Ukončeno_s_chybou = 9
        ' The same values under the names the main program (058) uses.
        VytvorenoDatovaObalka = Pořízeno
        OdeslanoDoRisre = Ve_frontě
        SpravneZpracovano = Ukončeno_zpracování
        ChybaKomunikace = Ukončeno_s_chybou
        ''' <summary>
        ''' Values 3 and 4 have only these names, and EStavZpracovaniFiltr has no member for them.
        ''' </summary>
        DoplnenoPoVyhodnoceni = 3
        VracenoKDoplneni = 4
    End Enum

    Public Enum EStavZpracovaniFiltr As Integer
        ''' <summary>
        ''' -99 is used by no processing state, so it cannot collide with a real code.
        ''' </summary>
        _Všechny_ = -99
        Pořízeno = -1
        Inicializováno = 0
        Ve_frontě = 1
        Zahájeno_zpracování = 2
        Ukončeno_zpracování = 8
        Ukončeno_s_chybou = 9
    End Enum

    Private _StavZpracovani As EStavZpracovani
    Public ReadOnly Property StavZpracovani() As EStavZpracovani
        Get
            Return _StavZpracovani
        End Get
    End Property

    Private _IdDavkyRisre As String
    Public ReadOnly Property IdDavkyRisre() As String
        Get
            Return _IdDavkyRisre
        End Get
    End Property

    Private _OcekZpracovani As Date?
    Public ReadOnly Property OcekZpracovani() As Date?
        Get
            Return _OcekZpracovani
        End Get
    End Property

    Private _Vytvoreno As Date?
    Public ReadOnly Property Vytvoreno() As Date?
        Get
            Return _Vytvoreno
        End Get
    End Property

    Private _PolozkyCerpani As List(Of RisreCerpaniStav)
    Public ReadOnly Property PolozkyCerpani() As List(Of RisreCerpaniStav)
        Get
            Return _PolozkyCerpani
        End Get
    End Property

    Private _PolozkyStavRozpoctu As List(Of RisreRozpocetStav)
    Public ReadOnly Property PolozkyStavRozpoctu() As List(Of RisreRozpocetStav)
        Get
            Return _PolozkyStavRozpoctu
        End Get
    End Property


    ''' <summary>
    ''' Opens its own connection, takes the next id_davky on it with no transaction, then inserts
    ''' one row with 11 positional parameters in the same order as the column list. Returns the new
    ''' id. Any error, including a failed Ico conversion, is rethrown wrapped with the original as
    ''' InnerException, so the initial 0 is not returned by a failed call.
    ''' </summary>
    Friend Function UlozSe() As Integer

        Dim vysl As Integer = 0

        Dim sSQL As String = "INSERT INTO uc_risre_stav (id_davky, rok, ico, nazev_davky, datum_stavu, "
        sSQL &= " fin_misto_ris, typ_davky, stav_zpracovani, id_davky_risre, okamzik_ocek_zpracovani, okamzik_vytvoreni)"
        sSQL &= " VALUES(?,?,?,?,?,  ?,?,?,?,?,?)"

        Try
            Using DB As New OleDbConnection(ConnectionKeeper.ConnString)
                DB.Open()
                Dim Id As Integer = SpojeniDb.GetNextID("uc_risre_stav", "id_davky", DB, Nothing)

                Using CM As New OleDbCommand(sSQL, DB)

                    CM.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = Id
                    CM.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                    ' The column is numeric, so Ico is converted with CDec; for example "12345678"
                    ' becomes 12345678D, while non-numeric text throws and is caught below.
                    CM.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(Ico)
                    CM.Parameters.Add(New OleDbParameter("nazev_davky", OleDbType.VarChar)).Value = NazevDavky
                    CM.Parameters.Add(New OleDbParameter("datum_stavu", OleDbType.Date)).Value = DatumStavu
                    CM.Parameters.Add(New OleDbParameter("fin_misto_ris", OleDbType.VarChar)).Value = FinMistoRis
                    CM.Parameters.Add(New OleDbParameter("typ_davky", OleDbType.SmallInt)).Value = CShort(TypDavky)
                    CM.Parameters.Add(New OleDbParameter("stav_zpracovani", OleDbType.SmallInt)).Value = CShort(StavZpracovani)
                    ' CObj of a Nothing string or an empty Date? gives Nothing, so If sends
                    ' DBNull.Value and the column gets SQL NULL; a bare Nothing would not be sent
                    ' as NULL.
                    CM.Parameters.Add(New OleDbParameter("id_davky_risre", OleDbType.VarChar)).Value = If(CObj(IdDavkyRisre), DBNull.Value)
                    CM.Parameters.Add(New OleDbParameter("okamzik_ocek_zpracovani", OleDbType.Date)).Value = If(CObj(OcekZpracovani), DBNull.Value)
                    CM.Parameters.Add(New OleDbParameter("okamzik_vytvoreni", OleDbType.Date)).Value = If(CObj(Vytvoreno), DBNull.Value)

                    ' PROVEDENI
                    CM.ExecuteNonQuery()

                End Using ' CM

                DB.Close()
                ' Set only after ExecuteNonQuery succeeded.
                vysl = Id
            End Using ' DB

        Catch ex As Exception
            Throw New Exception("Při ukládání dávky stavu rozpočtu nastala chyba: " & ex.Message, ex)
        End Try

        Return vysl
    End Function


    Private Function dejPolozkyStavuRozpoctu() As RisreRozpocetStavList
        Select Case _TypDavky
            Case ETypDavky.Stav_rozpočtu
            Case ETypDavky.Stav_čerpání
        End Select

        Return Nothing
    End Function

    Private Function dejPolozkyCerpaniRozpoctu() As RisreCerpaniStavList
        Select Case _TypDavky
            Case ETypDavky.Stav_rozpočtu
            Case ETypDavky.Stav_čerpání
        End Select

        Return Nothing
    End Function

    ''' <summary>
    ''' Checks for table uc_risre_stav and does not open the connection itself. The Using still
    ''' disposes it when Return leaves the block.
    ''' </summary>
    Public Shared Function JeCerpaniStav() As Boolean
        Using DB As New OleDbConnection(ConnectionKeeper.ConnString)
            Return SpojeniDb.ExistujeTabulka("uc_risre_stav", DB)
        End Using

    End Function


End Class
