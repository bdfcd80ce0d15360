Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.ConnectionKeeper
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb
Imports System.Data.OleDb

''' <summary>
''' Třída zásouvací knihy FENIX.
''' </summary>
<Global.Microsoft.VisualBasic.ComClass(PohKnihaFx.ClassId, PohKnihaFx.InterfaceId, PohKnihaFx.EventsId)>
Public Class PohKnihaFx
    ''' <summary>
    ''' Unlike the other files, this class draws its COM GUIDs from the public constants below and
    ''' has no interface or event code of its own.
    ''' </summary>
    Friend Const CLS_PRE_EV_TYPY As Integer = 3800090
    ''' <summary>
    ''' GUID třídy v COM komponentě
    ''' </summary>
    Public Const ClassId As String = "B2001359-4125-41EE-B717-62B825937DA3"
    ''' <summary>
    ''' GUID rozhraní v COM komponentě
    ''' </summary>
    Public Const InterfaceId As String = "5B682791-B835-4FC2-85DC-6BEDB6A31EBB"
    ''' <summary>
    ''' GUID třídy události v COM komponentě
    ''' </summary>
    Public Const EventsId As String = "60E96A37-491D-4AAF-AE9A-FCE2EFAC54FF"

    ''' <summary>
    ''' These defaults remain when NaplnSeDleId finds no row: Id 0, empty name, Ručně_zadáno,
    ''' validity from Date.MinValue to Date.MaxValue.
    ''' </summary>
    Private _Id As Integer = 0
    Private _Ico As Double = 0
    Private _Nazev As String = String.Empty
    Private _Zkratka As String = String.Empty
    Private _Rok As Integer = 0
    Private _Dph As Boolean = False
    Private _KonstrukceVS As EKonstrukceVS = PohKnihaFx.EKonstrukceVS.Ručně_zadáno
    Private _RokyKnihy As New List(Of PohKnihaRokyFx)
    Private _BankovniSpojeniVlastni As New BankovniUcet
    Private _IdHeg As Integer
    Private _PlatnostOdHeg As Date = Date.MinValue
    ''' <summary>
    ''' No code in this class writes this field, so it always stays Date.MaxValue.
    ''' </summary>
    Private _PlatnostDoHeg As Date = Date.MaxValue

    ''' <summary>
    ''' Kniha Fenix, jako podřízená třída. Instance musí být pojmenována dle Class konktruktoru.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the book at once. An Id with no matching row leaves every field at its default.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        MyBase.New()
        Me.NaplnSeDleId(Id)
    End Sub

    ''' <summary> ID knihy v Fenixu </summary>
    Public ReadOnly Property Id() As Integer
        Get
            Return _Id
        End Get
    End Property

    ''' <summary> IČO plátce </summary>
    Public ReadOnly Property Ico() As Double
        Get
            Return _Ico
        End Get
    End Property

    ''' <summary> Název knihy </summary>
    Public ReadOnly Property Nazev() As String
        Get
            Return _Nazev
        End Get
    End Property

    ''' <summary> Zkratka knihy (mela by byt max 3 mistna... neni to vsak podminkou) </summary>
    Public ReadOnly Property Zkratka() As String
        Get
            Return _Zkratka
        End Get
    End Property

    ''' <summary> Kniha je rozpracovaná pro tento rok </summary>
    Public ReadOnly Property Rok() As Integer
        Get
            Return _Rok
        End Get
    End Property

    ''' <summary> Kniha je DPH - zde je zdankovana castka rozdelena na zaklad DPH a vypocteny DPH </summary>
    Public ReadOnly Property Dph() As Boolean
        Get
            Return _Dph
        End Get
    End Property

    ''' <summary>
    ''' Číselný kód definující konstrukci variabilního symbolu 
    ''' (zadat ručně/pořadové číslo/rok+pořadové číslo)
    ''' </summary>
    Public ReadOnly Property KonstrukceVS() As EKonstrukceVS
        Get
            Return _KonstrukceVS
        End Get
    End Property

    ''' <summary>
    ''' Konstrukce variabilního symbolu
    ''' </summary>
    Public Enum EKonstrukceVS
        ''' <summary>
        ''' Je zadáváno pořadové číslo
        ''' </summary>
        ''' <remarks>2</remarks>
        Pořadove_číslo = 2
        ''' <summary>
        ''' rrrrpppp
        ''' </summary>
        ''' <remarks>3</remarks>
        Rok_Pořadové_číslo = 3
        ''' <summary>
        ''' Ručně zadáno
        ''' </summary>
        ''' <remarks>4</remarks>
        Ručně_zadáno = 4
    End Enum

    Friend ReadOnly Property RokyKnihy() As List(Of PohKnihaRokyFx)
        Get
            Return _RokyKnihy
        End Get
    End Property
    Public ReadOnly Property BankovniSpojeniVlastni() As BankovniUcet
        Get
            Return _BankovniSpojeniVlastni
        End Get
    End Property
    Public ReadOnly Property IdHeg() As Integer
        Get
            Return _IdHeg
        End Get
    End Property

    Public ReadOnly Property PlatnostOdHeg() As Date
        Get
            Return _PlatnostOdHeg
        End Get
    End Property
    Public ReadOnly Property PlatnostDoHeg() As Date
        Get
            Return _PlatnostDoHeg
        End Get
    End Property

    ''' <summary>
    ''' Reads the book together with its own bank account. The LEFT JOIN keeps a book that has no
    ''' account; the bank columns are then null.
    ''' </summary>
    Public Sub NaplnSeDleId(ByVal IdFx As Integer)
        Dim Cmd As String

        Cmd = "SELECT typ_pohl,poh_typheg ,typ.ico,txt_typpoh,zkr_pohl,rok_bezny,dph,konstr_vs,"
        Cmd = Cmd & " bu.kod_ban,bu.ucet1,bu.naz_uc,bu.ucet_zahranici"
        Cmd = Cmd & " FROM poh_typpoh typ"
        Cmd = Cmd & " LEFT JOIN ban_ucmaj bu ON typ.uc_maj = bu.uc_maj"
        ' IdFx is an Integer, so only digits are appended to the SQL.
        Cmd = Cmd & " WHERE typ.typ_pohl = " & IdFx

        Using oleConn_ As OleDbConnection = New OleDbConnection(ConnString)
            oleConn_.Open()
            Using cmdSel As OleDbCommand = New OleDbCommand(Cmd, oleConn_)
                Using oleReader_ As OleDbDataReader = cmdSel.ExecuteReader
                    With oleReader_
                        ' typ_pohl is expected to match one row. If several match, the fields end
                        ' with the last row's values.
                        While .Read
                            _Id = DbVal.ToInt(.Item(0))
                            _IdHeg = DbVal.ToInt(.Item(1))
                            _Ico = DbVal.ToDbl(.Item(2))
                            _Nazev = DbVal.ToStr(.Item(3))
                            _Zkratka = DbVal.ToStr(.Item(4))
                            _Rok = DbVal.ToInt(.Item(5))
                            _Dph = DbVal.ToBool(.Item(6))
                            ' KonstrukceVS is taken from the konstr_vs column of the row; an empty
                            ' column keeps Ručně_zadáno.
                            If DbVal.ToInt(.Item(7)) > 0 Then _KonstrukceVS = CType(DbVal.ToInt(.Item(7)), PohKnihaFx.EKonstrukceVS)

                            Dim pkr As New PohKnihaRokyFx
                            ' Replaces the list created with the instance, so RokyKnihy must be
                            ' loaded before PlatnostOdHeg is derived below.
                            _RokyKnihy = pkr.NaplnSeznamDleId(_Id)

                            ' IBAN is not among the selected columns.
                            _BankovniSpojeniVlastni.IBAN = String.Empty    ' nemam?
                            _BankovniSpojeniVlastni.KodBanky = DbVal.ToStr(.Item(8))
                            If _BankovniSpojeniVlastni.KodBanky <> "" Then _BankovniSpojeniVlastni.KodBanky = _BankovniSpojeniVlastni.KodBanky.PadLeft(4, "0"c)
                            _BankovniSpojeniVlastni.CisloUctu = DbVal.ToStr(.Item(9))

                            ' Validity starts on 1 January of the first year in RokyKnihy (first
                            ' year 2019 gives 1.1.2019), otherwise of rok_bezny. A year of 0 makes
                            ' New Date throw ArgumentOutOfRangeException.
                            If _RokyKnihy.Count > 0 Then
                                _PlatnostOdHeg = New Date(_RokyKnihy(0).Rok, 1, 1)
                            Else
                                _PlatnostOdHeg = New Date(_Rok, 1, 1)
                            End If

                        End While
                    End With
                End Using
            End Using
            oleConn_.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Stores the ERP subject number on the book row given by idKniha. Any error is swallowed and
    ''' yields False. IdHeg of this instance is not changed.
    ''' </summary>
    Friend Function NastavitCisloSubjektuHeg(ByVal cisloSubjektu As Integer, ByVal idKniha As Integer) As Boolean
        NastavitCisloSubjektuHeg = False
        Dim sql As String = "UPDATE poh_typpoh SET poh_typheg = ? WHERE typ_pohl = ?"
        Try
            Using conn As New OleDbConnection(ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sql, conn)
                    ' OleDb binds ? placeholders by position, not by name, so the order of Add
                    ' must follow the SQL.
                    cmd.Parameters.Add(New OleDbParameter("poh_typheg", OleDbType.Integer)).Value = cisloSubjektu
                    cmd.Parameters.Add(New OleDbParameter("typ_pohl", OleDbType.Integer)).Value = idKniha
                    cmd.ExecuteNonQuery()
                    ' True once the statement has run, even if no row had typ_pohl = idKniha.
                    NastavitCisloSubjektuHeg = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            NastavitCisloSubjektuHeg = False
        End Try
    End Function

End Class
