' Models a postal address for COM clients and moves it between the kdf_adresa and kdf_adresa_vazba
' tables and the heg_adresa table, which maps a local address id to an external number
' (adresa_ext) and optionally an external binding number. Instances come from the value
' constructors, which only copy arguments, or from New(vId) and NewAdresa, which read an existing
' address over a fresh OleDb connection built from ConnectionKeeper.ConnString and normalize its
' columns. AktualizovatDleHeg goes the other way: it uses CisloSubjektuHeg to check whether the
' address is already mapped and, if not, inserts the address, its mapping and a binding to a
' subject in one transaction, then passes the new binding id to each contact person. The Nastavit
' functions edit heg_adresa for the current IdAdresa and report failure as False rather than
' throwing.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' The three GUID constants below give COM clients the identity of the class, its interface and its
''' events, so changing any of them changes that identity for clients registered against it.
''' </summary>
<ComClass(Adresa.ClassId, Adresa.InterfaceId, Adresa.EventsId)> _
Public Class Adresa

    Public Const ClassId As String = "79260e92-6dad-4ecb-a281-293f68f09ff2"
    Public Const InterfaceId As String = "f2490c87-a620-46cf-8c2b-58249c141bf7"
    Public Const EventsId As String = "3fbb29d4-226e-4dd4-9ad4-1d59419a44ee"

    ''' <summary>
    ''' COM creation needs a public parameterless constructor; it leaves every field at its
    ''' initializer, and Konstruktor or NewAdresa then fill the object.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Copies values only and touches no database. It sets neither CisloOrientacniZnak nor
    ''' AdresaVazbaHeg.
    ''' </summary>
    Public Sub Konstruktor(ByVal IdAdresa As Integer, ByVal Ulice As String, ByVal PSC As String, ByVal PObox As String, ByVal Misto As String, ByVal Zeme As String, ByVal CisloOrientacni As String, ByVal CisloPopisne As String, ByVal TypAdresy As Short, ByVal AdresaVazba As Integer, ByVal CisloSubjektuHeg As Integer, ByVal Okres As String, ByVal CastObce As String, ByVal ZnakCisDom As String, ByVal DodaciPosta As String)
        _IdAdresa = IdAdresa
        _Ulice = Ulice
        _PSC = PSC
        _PObox = PObox
        _Misto = Misto
        _Zeme = Zeme
        _CisloOrientacni = CisloOrientacni
        ' The descriptive house number arrives as CisloPopisne and is stored as CisloDomovni; the
        ' loaders fill the same field from column cisdom.
        _CisloDomovni = CisloPopisne
        _TypAdresy = TypAdresy
        _AdresaVazba = AdresaVazba
        _CisloSubjektuHeg = CisloSubjektuHeg
        ' No contact list or address role is among the parameters, so these two lines read back
        ' the object's own properties and leave the list and the role unchanged.
        _KontaktniOsoby = KontaktniOsoby
        _Okres = Okres
        _CastObce = CastObce
        _ZnakCisDom = ZnakCisDom
        _DodaciPosta = DodaciPosta
        _ModAdresy = ModAdresy
    End Sub

    Private _IdAdresa As Integer = 0
    Public ReadOnly Property IdAdresa() As Integer
        Get
            Return _IdAdresa
        End Get
    End Property
    Private _Ulice As String = ""
    Public ReadOnly Property Ulice() As String
        Get
            Return _Ulice
        End Get
    End Property
    Private _PSC As String = ""
    Public ReadOnly Property PSC() As String
        Get
            Return _PSC
        End Get
    End Property
    Private _PObox As String = ""
    Public ReadOnly Property PObox() As String
        Get
            Return _PObox
        End Get
    End Property
    Private _Misto As String = ""
    Public ReadOnly Property Misto() As String
        Get
            Return _Misto
        End Get
    End Property

    Private _CisloOrientacni As String = ""
    Public ReadOnly Property CisloOrientacni() As String
        Get
            Return _CisloOrientacni
        End Get
    End Property

    Private _CisloDomovni As String = ""
    Public ReadOnly Property CisloDomovni() As String
        Get
            Return _CisloDomovni
        End Get
    End Property

    ''' <summary>
    ''' Filled only by the loaders, from column porc; neither value constructor sets it.
    ''' </summary>
    Private _CisloOrientacniZnak As String = ""
    Public ReadOnly Property CisloOrientacniZnak() As String
        Get
            Return _CisloOrientacniZnak
        End Get
    End Property

    ''' <summary>
    ''' Set only by the value constructors. The loaders read typ_adresy but use it only to choose
    ''' the country, so after loading this stays 0.
    ''' </summary>
    Private _TypAdresy As Short = 0
    Public ReadOnly Property TypAdresy() As Short
        Get
            Return _TypAdresy
        End Get
    End Property
    Private _Zeme As String = ""
    Public ReadOnly Property Zeme() As String
        Get
            Return _Zeme
        End Get
    End Property
    ''' <summary>
    ''' Binding id with no public property; New(vId) uses it to select the contact persons of that
    ''' binding.
    ''' </summary>
    Private _AdresaVazba As Integer = 0
    ''' <summary>
    ''' Starts as an empty list rather than Nothing, but the full constructor replaces it with
    ''' whatever list it is given, which may be Nothing.
    ''' </summary>
    Private _KontaktniOsoby As New List(Of KontaktniOsoba)
    Public ReadOnly Property KontaktniOsoby() As List(Of KontaktniOsoba)
        Get
            Return _KontaktniOsoby
        End Get
    End Property
    Private _CisloSubjektuHeg As Integer = 0
    Public ReadOnly Property CisloSubjektuHeg() As Integer
        Get
            Return _CisloSubjektuHeg
        End Get
    End Property

    ''' <summary>
    ''' Set only by the loaders, from heg_adresa.adresa_vazba_ext; 0 when no mapping row joins.
    ''' </summary>
    Private _AdresaVazbaHeg As Integer = 0
    Public ReadOnly Property AdresaVazbaHeg() As Integer
        Get
            Return _AdresaVazbaHeg
        End Get
    End Property

    ''' <summary>
    ''' Unlike the earlier string fields, this one and the next three have no initializer, so they
    ''' are Nothing until a constructor or loader sets them.
    ''' </summary>
    Private _Okres As String
    Public ReadOnly Property Okres() As String
        Get
            Return _Okres
        End Get
    End Property

    Private _CastObce As String
    Public ReadOnly Property CastObce() As String
        Get
            Return _CastObce
        End Get
    End Property

    Private _ZnakCisDom As String
    Public ReadOnly Property ZnakCisDom() As String
        Get
            Return _ZnakCisDom
        End Get
    End Property
    Private _DodaciPosta As String
    Public ReadOnly Property DodaciPosta() As String
        Get
            Return _DodaciPosta
        End Get
    End Property

    Private _ModAdresy As EModAdresy = EModAdresy.Nedefinováno
    Public ReadOnly Property ModAdresy() As EModAdresy
        Get
            Return _ModAdresy
        End Get
    End Property

    ''' <summary>
    ''' The loaders assign adr_typ straight into a field of this type, so these numbers must match
    ''' the values stored in kdf_adresa_vazba.adr_typ.
    ''' </summary>
    Public Enum EModAdresy
        Nedefinováno = 0
        Sídlo = 1
        Místo_podnikání = 2
    End Enum

    ''' <summary>
    ''' Defaults to "T" and is the only property a caller can set after construction.
    ''' </summary>
    Private _TypAdresyDluznik As String = "T"
    Public Property TypAdresyDluznik() As String
        Get
            Return _TypAdresyDluznik
        End Get
        Set(ByVal value As String)
            _TypAdresyDluznik = value
        End Set
    End Property

    ''' <summary>
    ''' Loads one address with its binding, its heg mapping and the binding's contact persons.
    ''' </summary>
    Friend Sub New(ByVal vId As Integer)

        Dim strSql As String
        ' Readers below take columns by position, so the select list order must match the .Item
        ' indexes from 0 to 16.
        strSql = "SELECT ulice, psc, po_box, obec, typ_adresy, ciso, cisdom, v.id_adresa_vazba, ha.adresa_ext, a.adresa"
        strSql &= ", znakdc, nazco, dodaci_posta, naz_okr, ha.adresa_vazba_ext, adr_typ,porc"
        ' Inner join: an address with no binding returns no rows, and every field then keeps its
        ' initial value.
        strSql &= " FROM  kdf_adresa a JOIN kdf_adresa_vazba v ON (a.adresa = v.adresa)"
        strSql &= " LEFT JOIN heg_adresa ha ON (a.adresa = ha.id_adresa)"
        strSql &= " WHERE a.adresa=" & vId
        Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(strSql, conn)
                Using dr As OleDbDataReader = cmd.ExecuteReader()
                    With dr
                        ' An address with several bindings returns several rows; each overwrites
                        ' the fields, so the last row read wins.
                        While .Read
                            _Ulice = Trim(DbVal.ToStr(.Item(0)))
                            _PSC = DbVal.ToStr(.Item(1))
                            _PObox = DbVal.ToStr(.Item(2))
                            _Misto = Trim(DbVal.ToStr(.Item(3)))
                            ' Only typ_adresy "Z" looks up the country name with a second query;
                            ' any other value, including empty, means the Czech Republic.
                            If Trim(DbVal.ToStr(.Item(4))) = "Z" Then
                                _Zeme = DejNazevZemeCesky(vId)
                            Else
                                _Zeme = "Česká republika"
                            End If
                            _CisloOrientacni = Trim(DbVal.ToStr(.Item(5)))
                            ' A stored 0 means no number, so "0" becomes an empty string; the same
                            ' holds for the descriptive number below.
                            If _CisloOrientacni = "0" Then _CisloOrientacni = ""
                            _CisloDomovni = Trim(DbVal.ToStr(.Item(6)))
                            If _CisloDomovni = "0" Then _CisloDomovni = ""
                            _AdresaVazba = DbVal.ToInt(.Item(7))
                            _CisloSubjektuHeg = DbVal.ToInt(.Item(8))
                            _IdAdresa = DbVal.ToInt(.Item(9))
                            _ZnakCisDom = DbVal.ToStr(.Item(10))
                            ' An empty house number sign defaults to "P".
                            If _ZnakCisDom = "" Then _ZnakCisDom = "P"
                            _CastObce = DbVal.ToStr(.Item(11))
                            _DodaciPosta = DbVal.ToStr(.Item(12))
                            _Okres = DbVal.ToStr(.Item(13))
                            _AdresaVazbaHeg = DbVal.ToInt(.Item(14))
                            ' adr_typ 1 loads as Sídlo and 2 as Místo_podnikání.
                            _ModAdresy = DbVal.ToInt(.Item(15))
                            _CisloOrientacniZnak = Trim(DbVal.ToStr(.Item(16)))
                        End While
                    End With
                End Using
                ' The command is reused only after the first reader has been disposed, since the
                ' connection cannot run a second reader while one is open.
                cmd.CommandText = "SELECT  o.id_kont_osoba, id_adresa_vazba, jmeno, prijmeni, titul, funkce, tel_zamestnani, tel_domu, tel_mobil, fax, mail_adresa, h.kontaktni_osoba_ext"
                cmd.CommandText &= " FROM kdf_kont_osoba o LEFT JOIN heg_kontaktni_osoba h ON (o.id_kont_osoba = h.id_kontaktni_osoba)"
                ' Uses the binding id from the last row read; if no row came back it is 0 and the
                ' filter asks for id_adresa_vazba = 0.
                cmd.CommandText &= " WHERE id_adresa_vazba = " & _AdresaVazba
                Using dr As OleDbDataReader = cmd.ExecuteReader()
                    With dr
                        While .Read
                            ' Column order maps onto the KontaktniOsoba constructor arguments:
                            ' contact id, binding id, ten text fields, then the external contact
                            ' number as an integer.
                            Me._KontaktniOsoby.Add(
                                New KontaktniOsoba(
                                    DbVal.ToInt(.Item(0)), DbVal.ToInt(.Item(1)), DbVal.ToStr(.Item(2)),
                                    DbVal.ToStr(.Item(3)), DbVal.ToStr(.Item(4)), DbVal.ToStr(.Item(5)),
                                    DbVal.ToStr(.Item(6)), DbVal.ToStr(.Item(7)), DbVal.ToStr(.Item(8)),
                                    DbVal.ToStr(.Item(9)), DbVal.ToStr(.Item(10)), DbVal.ToInt(.Item(11))))
                        End While
                    End With
                End Using
            End Using
            conn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Copies every value, including the address role, and keeps the caller's contact list itself
    ''' as the instance list.
    ''' </summary>
    Friend Sub New(ByVal IdAdresa As Integer, ByVal Ulice As String, ByVal PSC As String, ByVal PObox As String, ByVal Misto As String, ByVal Zeme As String, ByVal CisloOrientacni As String, ByVal CisloPopisne As String, ByVal TypAdresy As Short, ByVal AdresaVazba As Integer, ByVal CisloSubjektuHeg As Integer, ByVal KontaktniOsoby As List(Of KontaktniOsoba), ByVal Okres As String, ByVal CastObce As String, ByVal ZnakCisDom As String, ByVal DodaciPosta As String, ByVal ModAdresy As EModAdresy)
        _IdAdresa = IdAdresa
        _Ulice = Ulice
        _PSC = PSC
        _PObox = PObox
        _Misto = Misto
        _Zeme = Zeme
        _CisloOrientacni = CisloOrientacni
        _CisloDomovni = CisloPopisne
        _TypAdresy = TypAdresy
        _AdresaVazba = AdresaVazba
        _CisloSubjektuHeg = CisloSubjektuHeg
        _KontaktniOsoby = KontaktniOsoby
        _Okres = Okres
        _CastObce = CastObce
        _ZnakCisDom = ZnakCisDom
        _DodaciPosta = DodaciPosta
        _ModAdresy = ModAdresy
    End Sub

    ''' <summary>
    ''' Returns the Czech country name for a foreign address, or an empty string on any failure.
    ''' </summary>
    Private Function DejNazevZemeCesky(ByVal IdAdresa As Integer) As String
        Dim result As String = ""
        Dim strSql As String = "SELECT nazev_statu_cesky FROM kdf_adresa2 WHERE adresa = " & IdAdresa

        Try
            Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As OleDbCommand = New OleDbCommand(strSql, conn)
                    ' With no row, ExecuteScalar returns Nothing and ToString throws, so the catch
                    ' below turns a missing row into an empty string as well. A NULL value
                    ' converts to an empty string directly.
                    result = cmd.ExecuteScalar().ToString
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            result = ""
        End Try

        DejNazevZemeCesky = result
    End Function
    'zapise cislo subjektu v heg do heg_adresa
    Friend Function NastavitCisloSubjektuHeg(ByVal cisloSubjektu As Integer) As Boolean
        Dim result As Boolean = False
        Dim strSql As String = "DELETE heg_adresa WHERE id_adresa = ? AND adresa_ext = ?"
        Try
            Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As OleDbCommand = New OleDbCommand(strSql, conn)
                    ' OleDb binds ? placeholders by position, so parameters must be added in
                    ' placeholder order: id_adresa first, then adresa_ext.
                    cmd.Parameters.Add(New OleDbParameter("id_adresa", OleDbType.Integer)).Value = IdAdresa
                    cmd.Parameters.Add(New OleDbParameter("adresa_ext", OleDbType.Integer)).Value = cisloSubjektu
                    cmd.ExecuteNonQuery()
                    ' The INSERT has the same two placeholders in the same order, so the
                    ' parameters already on the command are reused unchanged.
                    cmd.CommandText = "INSERT INTO heg_adresa (id_adresa, adresa_ext) VALUES (?,?)"
                    cmd.ExecuteNonQuery()
                    result = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            result = False
        End Try
        NastavitCisloSubjektuHeg = result
    End Function
    'zapise cislo adresa vazby v heg do heg_adresa
    Friend Function NastavitCisloAdresaVazbaHeg(ByVal AdresaVazba As Integer, ByVal AdresaHeg As Integer) As Boolean
        Dim result As Boolean = False
        Dim strSql As String = "UPDATE heg_adresa SET adresa_vazba_ext=? WHERE id_adresa = ? AND adresa_ext = ?"

        Try
            Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As OleDbCommand = New OleDbCommand(strSql, conn)
                    cmd.Parameters.Add(New OleDbParameter("adresa_vazba_ext", OleDbType.Integer)).Value = AdresaVazba
                    cmd.Parameters.Add(New OleDbParameter("id_adresa", OleDbType.Integer)).Value = IdAdresa
                    cmd.Parameters.Add(New OleDbParameter("adresa_ext", OleDbType.Integer)).Value = AdresaHeg
                    ' The affected row count is ignored, so True is returned even when no mapping
                    ' row matched.
                    cmd.ExecuteNonQuery()
                    result = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            result = False
        End Try
        NastavitCisloAdresaVazbaHeg = result
    End Function

    ''' <summary>
    ''' Returns True both when the external number is already mapped, in which case nothing is
    ''' written, and after a successful insert of a new address. All statements share one
    ''' ReadCommitted transaction on one connection.
    ''' </summary>
    Friend Function AktualizovatDleHeg(ByVal IdEksub As Integer, ByVal LogFileName As String) As Boolean
        Dim Result As Boolean = False

        Dim tran As OleDbTransaction = Nothing

        Dim strSql As String = "SELECT id_adresa FROM heg_adresa WHERE adresa_ext = ?"
        'kontroluje, zda dana adresa je v $DFENIXDIR.heg_adresa

        Try
            Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                tran = conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Using cmd As OleDbCommand = New OleDbCommand(strSql, conn, tran)
                    cmd.Parameters.Add(New OleDbParameter("adresa_ext", OleDbType.Integer)).Value = CisloSubjektuHeg
                    ' This local IdAdresa hides the property of the same name. A missing row or a
                    ' NULL converts to 0, which means the external number is not yet mapped.
                    Dim IdAdresa = DbVal.ToInt(cmd.ExecuteScalar())
                    If IdAdresa = 0 Then
                        ' The new key comes from SpojeniDb.GetNextID inside the same transaction
                        ' and connection as the inserts that use it.
                        Dim IdNovyAdresa As Integer = SpojeniDb.GetNextID("kdf_adresa", "adresa", conn, tran)
                        cmd.CommandText = "INSERT INTO kdf_adresa (adresa, psc, obec, nazco, ulice, " &
                                          "  cisdom, znakdc, ciso, porc, nazmescast, " &
                                          "  dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr, prostrednik, platnost_od, id_centralni_reg, id_lokalni_reg) VALUES (?,?,?,?,?, ?,?,?,?,?, ?,?,?,?,?, ?,?,?,?)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("adresa", OleDbType.Integer)).Value = IdNovyAdresa
                        ' Spaces are removed and Val parses the leading digits, so "110 00"
                        ' becomes 11000; an empty code gives 0.
                        cmd.Parameters.Add(New OleDbParameter("psc", OleDbType.Integer)).Value = Val(Replace(PSC, " ", ""))
                        cmd.Parameters.Add(New OleDbParameter("obec", OleDbType.VarChar)).Value = DbVal.ToStr(Misto)
                        cmd.Parameters.Add(New OleDbParameter("nazco", OleDbType.VarChar)).Value = CastObce
                        cmd.Parameters.Add(New OleDbParameter("ulice", OleDbType.VarChar)).Value = DbVal.ToStr(Ulice)
                        ' Val takes the leading numeric part, so "12a" gives 12 and an empty
                        ' string gives 0; the orientation number below is converted the same way.
                        cmd.Parameters.Add(New OleDbParameter("cisdom", OleDbType.Integer)).Value = DbVal.ToInt(Val(CisloDomovni))
                        cmd.Parameters.Add(New OleDbParameter("znakdc", OleDbType.VarChar)).Value = ZnakCisDom
                        cmd.Parameters.Add(New OleDbParameter("ciso", OleDbType.SmallInt)).Value = DbVal.ToInt(Val(CisloOrientacni))
                        cmd.Parameters.Add(New OleDbParameter("porc", OleDbType.VarChar)).Value = ""
                        cmd.Parameters.Add(New OleDbParameter("nazmescast", OleDbType.VarChar)).Value = ""
                        cmd.Parameters.Add(New OleDbParameter("dodaci_posta", OleDbType.VarChar)).Value = DodaciPosta
                        cmd.Parameters.Add(New OleDbParameter("po_box", OleDbType.VarChar)).Value = DbVal.ToStr(PObox)
                        ' New addresses are always stored with typ_adresy "A", so a later load of
                        ' this address reports the Czech Republic.
                        cmd.Parameters.Add(New OleDbParameter("typ_adresy", OleDbType.VarChar)).Value = "A"
                        cmd.Parameters.Add(New OleDbParameter("cislo_bytu", OleDbType.VarChar)).Value = ""
                        cmd.Parameters.Add(New OleDbParameter("naz_okr", OleDbType.VarChar)).Value = Okres
                        cmd.Parameters.Add(New OleDbParameter("prostrednik", OleDbType.VarChar)).Value = ""
                        ' Validity starts at the local time of insertion.
                        cmd.Parameters.Add(New OleDbParameter("platnost_od", OleDbType.Date)).Value = Now
                        cmd.Parameters.Add(New OleDbParameter("id_centralni_reg", OleDbType.Integer)).Value = 0
                        cmd.Parameters.Add(New OleDbParameter("id_lokalni_reg", OleDbType.Integer)).Value = 0
                        cmd.ExecuteNonQuery()
                        ' Records the mapping to the external number right after the address, so a
                        ' later call finds it in the first query and inserts nothing.
                        cmd.CommandText = "INSERT INTO heg_adresa (id_adresa, adresa_ext) VALUES (?,?)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("id_adresa", OleDbType.Integer)).Value = IdNovyAdresa
                        cmd.Parameters.Add(New OleDbParameter("adresa_ext", OleDbType.Integer)).Value = CisloSubjektuHeg
                        cmd.ExecuteNonQuery()
                        ' A second key from GetNextID, used for the binding that ties the new
                        ' address to subject IdEksub.
                        Dim IdNovyAdresaVazba As Integer = SpojeniDb.GetNextID("kdf_adresa_vazba", "id_adresa_vazba", conn, tran)
                        cmd.CommandText = "INSERT INTO kdf_adresa_vazba (id_adresa_vazba, adresa, ek_sub, adr_typ, adr_master, " &
                                          " misto_sidlo_pod, izm, scz, idl, idn,  " &
                                          "  idp, stav) VALUES (?,?,?,?,?, ?,?,?,?,?, ?,?)"
                        cmd.Transaction = tran
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("id_adresa_vazba", OleDbType.Integer)).Value = IdNovyAdresaVazba
                        cmd.Parameters.Add(New OleDbParameter("adresa", OleDbType.Integer)).Value = IdNovyAdresa
                        cmd.Parameters.Add(New OleDbParameter("ek_sub", OleDbType.Integer)).Value = IdEksub
                        ' The loaders read adr_typ into ModAdresy, so the role is stored from
                        ' ModAdresy. Nedefinováno is stored as 2, which reloads as Místo_podnikání.
                        cmd.Parameters.Add(New OleDbParameter("adr_typ", OleDbType.SmallInt)).Value = If(ModAdresy = EModAdresy.Nedefinováno, 2S, CShort(ModAdresy))
                        cmd.Parameters.Add(New OleDbParameter("adr_master", OleDbType.Integer)).Value = 0
                        cmd.Parameters.Add(New OleDbParameter("misto_sidlo_pod", OleDbType.VarChar)).Value = ""
                        cmd.Parameters.Add(New OleDbParameter("izm", OleDbType.SmallInt)).Value = 0
                        cmd.Parameters.Add(New OleDbParameter("scz", OleDbType.Integer)).Value = 0
                        cmd.Parameters.Add(New OleDbParameter("idl", OleDbType.Integer)).Value = 0
                        cmd.Parameters.Add(New OleDbParameter("idn", OleDbType.Integer)).Value = 0
                        cmd.Parameters.Add(New OleDbParameter("idp", OleDbType.Integer)).Value = 0
                        ' The binding is inserted with stav 1 and all of its reference columns set
                        ' to 0.
                        cmd.Parameters.Add(New OleDbParameter("stav", OleDbType.SmallInt)).Value = 1
                        cmd.ExecuteNonQuery()
                        'k nové adrese přidat kontaktní adresy, které máme v poli KontaktniOsoby
                        If Not (KontaktniOsoby Is Nothing) Then
                            For Each kontOsoba As KontaktniOsoba In KontaktniOsoby
                                kontOsoba.AktualizovatDleHeg(IdEksub, IdNovyAdresaVazba, LogFileName)
                            Next
                        End If
                    End If

                    Result = True
                End Using
                ' The commit is inside the Try, so a failing commit is also rolled back, logged,
                ' and returned as False.
                tran.Commit()
                conn.Close()
            End Using
        Catch ex As Exception
            ' A rollback error is swallowed so the original exception is the one that gets logged.
            Try
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
            Catch
            End Try
            ' The failure goes both to the log file and to the database event log, labelled with
            ' street and city.
            Connector.LogToFile(LogFileName,
                      "!!! Fenix: chyba při přidání Adresy: " & Ulice & ", " & Misto & vbNewLine &
                 ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Fenix: chyba při přidání Adresy: " & Ulice & ", " & Misto & vbNewLine & ex.ToString)
            Result = False
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Reloads this instance from an address row without requiring a binding, overwriting the
    ''' loaded fields but leaving the contact list unchanged.
    ''' </summary>
    Friend Sub NewAdresa(ByVal vId As Integer)

        Dim strSql As String
        ' Binding id and adr_typ are selected as constant 0, so after loading AdresaVazba is 0 and
        ' ModAdresy is Nedefinováno.
        strSql = "SELECT ulice, psc, po_box, obec, typ_adresy, ciso, cisdom, 0 as id_adresa_vazba, ha.adresa_ext, a.adresa"
        'ciso jako cisloOrientacni, cisdom jako cisloPopisne
        strSql &= ", znakdc, nazco, dodaci_posta, naz_okr, ha.adresa_vazba_ext, 0 as adr_typ, porc"
        ' Only the heg mapping is left-joined, so any existing address returns a row even when it
        ' has no binding yet.
        strSql &= " FROM  kdf_adresa a LEFT JOIN heg_adresa ha ON (a.adresa = ha.id_adresa)"
        strSql &= " WHERE a.adresa=" & vId
        Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(strSql, conn)
                Using dr As OleDbDataReader = cmd.ExecuteReader()
                    With dr
                        ' Applies the same normalization as New(vId): country by typ_adresy, "0"
                        ' numbers to empty, and "P" as the default house number sign.
                        While .Read
                            _Ulice = Trim(DbVal.ToStr(.Item(0)))
                            _PSC = DbVal.ToStr(.Item(1))
                            _PObox = DbVal.ToStr(.Item(2))
                            _Misto = Trim(DbVal.ToStr(.Item(3)))
                            If Trim(DbVal.ToStr(.Item(4))) = "Z" Then
                                _Zeme = DejNazevZemeCesky(vId)
                            Else
                                _Zeme = "Česká republika"
                            End If
                            _CisloOrientacni = Trim(DbVal.ToStr(.Item(5)))
                            If _CisloOrientacni = "0" Then _CisloOrientacni = ""
                            _CisloDomovni = Trim(DbVal.ToStr(.Item(6)))
                            If _CisloDomovni = "0" Then _CisloDomovni = ""
                            _AdresaVazba = DbVal.ToInt(.Item(7))
                            _CisloSubjektuHeg = DbVal.ToInt(.Item(8))
                            _IdAdresa = DbVal.ToInt(.Item(9))
                            _ZnakCisDom = DbVal.ToStr(.Item(10))
                            If _ZnakCisDom = "" Then _ZnakCisDom = "P"
                            _CastObce = DbVal.ToStr(.Item(11))
                            _DodaciPosta = DbVal.ToStr(.Item(12))
                            _Okres = DbVal.ToStr(.Item(13))
                            _AdresaVazbaHeg = DbVal.ToInt(.Item(14))
                            _ModAdresy = DbVal.ToInt(.Item(15))
                            _CisloOrientacniZnak = Trim(DbVal.ToStr(.Item(16)))
                        End While
                    End With
                End Using
            End Using
            ' No contact query follows, because there is no binding whose contacts could be read.
            conn.Close()
        End Using
    End Sub

End Class
