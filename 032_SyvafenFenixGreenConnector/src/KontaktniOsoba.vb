' Holds one contact person as read-only values fixed by the Friend constructor, and writes it into
' the Fenix database over OleDb using ConnString. The table heg_kontaktni_osoba links a Fenix
' contact row to a HEG subject number by pairing id_kontaktni_osoba with kontaktni_osoba_ext.
' NastavitCisloSubjektuHeg rewrites that pair for IdOsoba. AktualizovatDleHeg looks the pair up by
' CisloSubjektuHeg and, when none exists, creates both the kdf_kont_osoba row and the pair inside
' one transaction. Both methods report success as a Boolean instead of throwing.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.ConnectionKeeper

''' <summary>
''' The three GUID constants below are passed to ComClass, so changing any of them changes the COM
''' identity that existing COM clients see.
''' </summary>
<Global.Microsoft.VisualBasic.ComClass(KontaktniOsoba.ClassId, KontaktniOsoba.InterfaceId, KontaktniOsoba.EventsId)>
Public Class KontaktniOsoba
    ''' <summary>
    ''' GUID třídy v COM komponentě
    ''' </summary>
    Public Const ClassId As String = "1ec195fb-6f98-49b7-b320-fb904ae2eaa0"
    ''' <summary>
    ''' GUID rozhraní v COM komponentě
    ''' </summary>
    Public Const InterfaceId As String = "b11566ba-faf4-4ea4-96b1-51fd5f49c89f"
    ''' <summary>
    ''' GUID třídy události v COM komponentě
    ''' </summary>
    Public Const EventsId As String = "5967a998-372e-437f-a1a4-6d8fc4262b16"

    Private _IdOsoba As Integer = 0
    ''' <summary>
    ''' AktualizovatDleHeg overwrites this before its database work, so it keeps the new value even
    ''' when that call fails.
    ''' </summary>
    Private _IdAdresaVazba As Integer = 0
    Private _Jmeno As String = ""
    Private _Prijmeni As String = ""
    Private _Titul As String = ""
    Private _Funkce As String = ""
    Private _TelZam As String = ""
    Private _TelDom As String = ""
    Private _Mobil As String = ""
    Private _Fax As String = ""
    Private _Email As String = ""
    ''' <summary>
    ''' HEG subject number that AktualizovatDleHeg uses as the kontaktni_osoba_ext lookup key and
    ''' stores in a newly created pair.
    ''' </summary>
    Private _CisloSubjektuHeg As Integer = 0

    Friend Sub New(ByVal IdOsoba As Integer, ByVal IdAdresaVazba As Integer, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal Titul As String, ByVal Funkce As String,
                   ByVal TelZam As String, ByVal TelDom As String, ByVal Mobil As String, ByVal Fax As String, ByVal Email As String, ByVal CisloSubjektuHeg As Integer)
        _IdOsoba = IdOsoba
        _IdAdresaVazba = IdAdresaVazba
        _Jmeno = Jmeno
        _Prijmeni = Prijmeni
        _Titul = Titul
        _Funkce = Funkce
        _TelZam = TelZam
        _TelDom = TelDom
        _Mobil = Mobil
        _Fax = Fax
        _Email = Email
        _CisloSubjektuHeg = CisloSubjektuHeg
    End Sub

    Public ReadOnly Property IdOsoba() As Integer
        Get
            Return _IdOsoba
        End Get
    End Property
    Public ReadOnly Property IdAdresaVazba() As Integer
        Get
            Return _IdAdresaVazba
        End Get
    End Property
    Public ReadOnly Property Jmeno() As String
        Get
            Return _Jmeno
        End Get
    End Property
    Public ReadOnly Property Prijmeni() As String
        Get
            Return _Prijmeni
        End Get
    End Property
    Public ReadOnly Property Titul() As String
        Get
            Return _Titul
        End Get
    End Property
    Public ReadOnly Property Funkce() As String
        Get
            Return _Funkce
        End Get
    End Property
    Public ReadOnly Property TelZam() As String
        Get
            Return _TelZam
        End Get
    End Property
    Public ReadOnly Property TelDom() As String
        Get
            Return _TelDom
        End Get
    End Property
    Public ReadOnly Property Mobil() As String
        Get
            Return _Mobil
        End Get
    End Property
    Public ReadOnly Property Fax() As String
        Get
            Return _Fax
        End Get
    End Property
    Public ReadOnly Property Email() As String
        Get
            Return _Email
        End Get
    End Property
    ''' <summary>
    ''' Číslo subjektu z HEG odpovídající této kontaktní osobě (Fenix)
    ''' </summary>
    Public ReadOnly Property CisloSubjektuHeg() As Integer
        Get
            Return _CisloSubjektuHeg
        End Get
    End Property

    ''' <summary>
    ''' Deletes every row with the pair (IdOsoba, cisloSubjektu) and inserts it once again, so one
    ''' such row remains whether or not it existed before. Returns True only when both statements
    ''' ran, and any exception is swallowed and gives False. Only the database is written; the
    ''' CisloSubjektuHeg property keeps its constructed value.
    ''' </summary>
    Friend Function NastavitCisloSubjektuHeg(ByVal cisloSubjektu As Integer) As Boolean
        NastavitCisloSubjektuHeg = False
        Dim sql As String = "DELETE heg_kontaktni_osoba WHERE id_kontaktni_osoba = ? AND kontaktni_osoba_ext = ?"
        Try
            Using conn As New OleDbConnection(ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sql, conn)
                    cmd.Parameters.Add(New OleDbParameter("id_kontaktni_osoba", OleDbType.Integer)).Value = IdOsoba
                    cmd.Parameters.Add(New OleDbParameter("kontaktni_osoba_ext", OleDbType.Integer)).Value = cisloSubjektu
                    cmd.ExecuteNonQuery()
                    ' Only the text changes here: the two parameters added above stay attached and
                    ' bind to the INSERT placeholders in the same order.
                    cmd.CommandText = "INSERT INTO heg_kontaktni_osoba (id_kontaktni_osoba, kontaktni_osoba_ext) VALUES (?,?)"
                    cmd.ExecuteNonQuery()
                    NastavitCisloSubjektuHeg = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            NastavitCisloSubjektuHeg = False
        End Try
    End Function

    ''' <summary>
    ''' Makes sure a Fenix contact exists for CisloSubjektuHeg. If the mapping table already holds a
    ''' Fenix id for it, nothing is written, the existing kdf_kont_osoba row is not updated, and the
    ''' result is True. Otherwise a new id is taken, and the contact and its mapping are inserted in
    ''' one ReadCommitted transaction.
    ''' </summary>
    Friend Function AktualizovatDleHeg(ByVal IdEksub As Integer, ByVal IdAdresaVazba As Integer, ByVal LogFileName As String) As Boolean
        AktualizovatDleHeg = False
        Me._IdAdresaVazba = IdAdresaVazba

        Dim tx As OleDbTransaction = Nothing
        Dim sql As String = "SELECT id_kontaktni_osoba FROM heg_kontaktni_osoba WHERE kontaktni_osoba_ext = ?"
        Try
            Using conn As New OleDbConnection(ConnString)
                conn.Open()
                tx = conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Using cmd As New OleDbCommand(sql, conn, tx)
                    cmd.Parameters.Add(New OleDbParameter("kontaktni_osoba_ext", OleDbType.Integer)).Value = CisloSubjektuHeg
                    Dim osobaId As Integer = DbVal.ToInt(cmd.ExecuteScalar())
                    ' A lookup result converted to 0 is taken to mean that no mapping exists yet.
                    If osobaId = 0 Then
                        Dim cisloOsobyFenix As Integer
                        ' The open connection and transaction are passed in, so the id lookup runs
                        ' inside them.
                        cisloOsobyFenix = SpojeniDb.GetNextID("kdf_kont_osoba", "id_kont_osoba", conn, tx)
                        ' OleDb binds ? placeholders by position, so the parameters below must
                        ' follow this column list exactly, with fax before tel_mobil; the last six
                        ' columns are fixed at 0.
                        cmd.CommandText = "INSERT INTO kdf_kont_osoba (id_kont_osoba, id_adresa_vazba, jmeno, prijmeni, titul, funkce," _
                            & "tel_zamestnani, tel_domu, fax, tel_mobil, mail_adresa, osoba_master, izm, scz, idl, idn, idp) VALUES (?,?,?, ?,?,?, ?,?,?, ?,?,0, " _
                            & " 0,0,0,0,0)"
                        ' The lookup parameter is still attached and would otherwise take the
                        ' first placeholder, so the collection is cleared first.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("id_kont_osoba", OleDbType.Integer)).Value = cisloOsobyFenix
                        cmd.Parameters.Add(New OleDbParameter("id_adresa_vazba", OleDbType.Integer)).Value = Me.IdAdresaVazba
                        cmd.Parameters.Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = Me.Jmeno
                        cmd.Parameters.Add(New OleDbParameter("prijmeni", OleDbType.VarChar)).Value = Me.Prijmeni
                        cmd.Parameters.Add(New OleDbParameter("titul", OleDbType.VarChar)).Value = Me.Titul
                        cmd.Parameters.Add(New OleDbParameter("funkce", OleDbType.VarChar)).Value = Me.Funkce
                        cmd.Parameters.Add(New OleDbParameter("tel_zamestnani", OleDbType.VarChar)).Value = Me.TelZam
                        cmd.Parameters.Add(New OleDbParameter("tel_domu", OleDbType.VarChar)).Value = Me.TelDom
                        cmd.Parameters.Add(New OleDbParameter("fax", OleDbType.VarChar)).Value = Me.Fax
                        cmd.Parameters.Add(New OleDbParameter("tel_mobil", OleDbType.VarChar)).Value = Me.Mobil
                        cmd.Parameters.Add(New OleDbParameter("mail_adresa", OleDbType.VarChar)).Value = Me.Email
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "INSERT INTO heg_kontaktni_osoba (id_kontaktni_osoba, kontaktni_osoba_ext) VALUES (?,?)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("id_kontaktni_osoba", OleDbType.Integer)).Value = cisloOsobyFenix
                        cmd.Parameters.Add(New OleDbParameter("kontaktni_osoba_ext", OleDbType.Integer)).Value = CisloSubjektuHeg
                        cmd.ExecuteNonQuery()
                    End If
                    ' This is set before Commit; if Commit throws, the catch block resets the
                    ' result to False.
                    AktualizovatDleHeg = True
                End Using
                tx.Commit()
                conn.Close()
            End Using
        Catch ex As Exception
            ' Rollback errors are ignored so that the original exception still gets logged; tx is
            ' Nothing when the failure happened before BeginTransaction returned.
            Try
                If Not tx Is Nothing Then
                    tx.Rollback()
                End If
            Catch
            End Try
            ' The failure is logged twice: to the given file, followed by an 80-dash separator
            ' line, and to the database event log.
            Connector.LogToFile(LogFileName, "!!! Fenix: chyba při přidání kontaktní osoby: " & Prijmeni & " " & Jmeno & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Fenix: chyba při přidání kontaktní osoby: " & Prijmeni & " " & Jmeno & vbNewLine & ex.ToString)
            AktualizovatDleHeg = False
        End Try
    End Function

End Class
