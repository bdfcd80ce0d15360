' Represents one bank account: it loads the account from the kdd_ucet table and links it to an
' external subject number through the heg_bankovni_spojeni table. An instance is filled in one of
' two ways. The Friend constructor takes the values directly. The lookup constructor instead finds
' the account id from the external number and then calls NaplnSeDleIdFx. Each database method
' opens its own OleDb connection from the shared connection string, so no connection outlives a
' call. AktualizovatDleHeg writes a new account and its link in one transaction when the link is
' missing, and NastavitCisloSubjektuHeg rewrites a single link pair.
Imports System.Data.OleDb

''' <include file="_Dokumentace.xml" path='Doc/members[@name="BankovniUcet"]/*'/>
<ComClass(BankovniUcet.ClassId, BankovniUcet.InterfaceId, BankovniUcet.EventsId)> _
Public Class BankovniUcet
#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "f6c272a4-8485-491d-83f9-49c86b99dae7"
    Public Const InterfaceId As String = "34c674f8-a9e5-47ec-8817-9c1cf1e110d8"
    Public Const EventsId As String = "f40542ac-56cc-41bc-8bf1-61bd843d8d60"
#End Region
    ''' <summary>
    ''' Key of the kdd_ucet row (the ucet column). It stays 0 until a constructor or NaplnSeDleIdFx
    ''' sets it.
    ''' </summary>
    Private _IdUctu As Integer
    Private _CisloUctu As String = ""
    Private _IBAN As String = ""
    Private _KodBanky As String = ""
    Private _KodMenyUctu As String = ""
    Private _UcetAktivni As Boolean = True
    Private _UcetJeZahranicni As Boolean = False
    ''' <summary>
    ''' Unlike the other strings this has no initializer, so it is Nothing after the parameterless
    ''' constructor.
    ''' </summary>
    Private _BIC As String
    ''' <summary>
    ''' External subject number read from bankovni_spojeni_ext. It is used as the link key when
    ''' AktualizovatDleHeg checks for and writes the link.
    ''' </summary>
    Private _CisloSubjektuHeg As Integer = 0
    Private _SpecSymbol As String = ""

    ''' <summary>
    ''' The parameterless public constructor is what COM clients use to create the object, and it
    ''' leaves every field at its default.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Normalizes input as it stores it: strings are trimmed and the bank code is zero-padded to
    ''' four digits. A non-numeric or empty KodBanky makes CInt throw, so no object is created.
    ''' </summary>
    Friend Sub New(IdUctu As Integer, CisloUctu As String, IBAN As String, KodBanky As String, KodMenyUctu As String, UcetAktivni As Boolean, UcetJeZahranicni As Boolean, BIC As String, CisloSubjektuHeg As Integer, SpecSymbol As String)
        Me._IdUctu = IdUctu
        Me._CisloUctu = Trim(CisloUctu)
        Me._IBAN = Trim(IBAN)
        ' Example: "300" becomes 300 and is then formatted as "0300".
        Me._KodBanky = Format(CInt(KodBanky), "0000")
        Me._KodMenyUctu = Trim(KodMenyUctu)
        Me._UcetAktivni = UcetAktivni
        Me._UcetJeZahranicni = UcetJeZahranicni
        Me._BIC = Trim(BIC)
        Me._CisloSubjektuHeg = CisloSubjektuHeg
        ' SpecSymbol is stored as given, without trimming.
        Me._SpecSymbol = SpecSymbol
    End Sub

    Friend Sub New(IdBankovniSpojeniHeg As Integer)

        Using conn As OleDbConnection = New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()

            Dim sql As String = "SELECT id_ucet FROM heg_bankovni_spojeni WHERE bankovni_spojeni_ext = ?"
            Try
                Using cmd = New OleDbCommand(sql, conn)
                    cmd.Parameters.Add(New OleDbParameter("bankovni_spojeni_ext", OleDbType.Integer)).Value = IdBankovniSpojeniHeg

                    ' Zero means no link row was found. In that case nothing is loaded and the
                    ' object keeps its defaults.
                    Dim idUcet As Integer = DbVal.ToInt(cmd.ExecuteScalar())
                    If idUcet > 0 Then
                        NaplnSeDleIdFx(idUcet)
                    End If
                End Using
            Catch ex As Exception
                ' Any failure in the lookup or the load is rethrown as a general exception whose
                ' message carries the full original exception text.
                Throw New Exception("Nezdařilo se získat bankovní spojení" & vbNewLine & ex.ToString())
            End Try
        End Using


    End Sub



    Public ReadOnly Property IdUctu() As Integer
        Get
            Return _IdUctu
        End Get
    End Property

    Public Property CisloUctu() As String
        Get
            Return Me._CisloUctu
        End Get
        Set(ByVal value As String)
            Me._CisloUctu = value
        End Set
    End Property

    Public Property IBAN() As String
        Get
            Return Me._IBAN
        End Get
        Set(ByVal value As String)
            Me._IBAN = value
        End Set
    End Property

    Public Property KodBanky() As String
        Get
            Return Me._KodBanky
        End Get
        Set(ByVal value As String)
            Me._KodBanky = value
        End Set
    End Property

    Public Property KodMenyUctu() As String
        Get
            Return Me._KodMenyUctu
        End Get
        Set(ByVal value As String)
            Me._KodMenyUctu = value
        End Set
    End Property

    Public Property UcetAktivni() As Boolean
        Get
            Return Me._UcetAktivni
        End Get
        Set(ByVal value As Boolean)
            Me._UcetAktivni = value
        End Set
    End Property

    Public Property UcetJeZahranicni() As Boolean
        Get
            Return Me._UcetJeZahranicni
        End Get
        Set(ByVal value As Boolean)
            Me._UcetJeZahranicni = value
        End Set
    End Property

    Public Property BIC() As String
        Get
            Return Me._BIC
        End Get
        Set(ByVal value As String)
            Me._BIC = value
        End Set
    End Property

    Public ReadOnly Property CisloSubjektuHeg() As Integer
        Get
            Return Me._CisloSubjektuHeg
        End Get
    End Property

    Public Property SpecSymbol() As String
        Get
            Return Me._SpecSymbol
        End Get
        Set(ByVal value As String)
            Me._SpecSymbol = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the fields from the row with the given account id. When no row matches, the loop
    ''' never runs and every field keeps its previous value.
    ''' </summary>
    Friend Sub NaplnSeDleIdFx(ByVal IdUcet As Integer)

        Using conn As OleDbConnection = New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()

            Dim sql As String
            ' The LEFT JOIN lets an account with no link row still load, with a null link column.
            ' Column order matters because the reader below reads by index.
            sql = "SELECT ucet,bankovni_spojeni_ext, bic, ucet_d, ucet_zahranici, kod_ban, stav, typ_uctu, spec_sym FROM kdd_ucet u " & _
                        "LEFT JOIN heg_bankovni_spojeni b ON (u.ucet=b.id_ucet) " & _
                        " WHERE ucet=?"
            Using cmd = New OleDbCommand(sql, conn)
                cmd.Parameters.Add(New OleDbParameter("ucet", OleDbType.Integer)).Value = IdUcet
                Using dr = cmd.ExecuteReader()
                    With dr
                        ' If the join returns several link rows for one account, each pass
                        ' overwrites the fields, so the last row's values remain.
                        Do While .Read()
                            Me._IdUctu = (DbVal.ToInt(dr(0)))
                            Me._CisloSubjektuHeg = DbVal.ToInt(dr(1))
                            Me._BIC = DbVal.ToStr(dr(2))
                            Me._CisloUctu = DbVal.ToStr(dr(3))
                            Me._IBAN = DbVal.ToStr(dr(4))
                            Me._KodBanky = DbVal.ToStr(dr(5))
                            ' Restores leading zeros the database column does not keep, e.g. 800
                            ' read as "800" becomes "0800". An empty code stays empty.
                            If Me._KodBanky <> "" Then Me._KodBanky = Me._KodBanky.PadLeft(4, "0"c)
                            ' The query has no currency column, so the currency code is always
                            ' cleared here.
                            Me._KodMenyUctu = ""
                            ' stav 1 means active and any other value means inactive.
                            ' AktualizovatDleHeg writes 1 or 2 to match.
                            Me._UcetAktivni = IIf(DbVal.ToInt(dr(6)) = 1, True, False)
                            ' typ_uctu 2 marks a foreign account. AktualizovatDleHeg writes 2 or 1
                            ' to match.
                            Me._UcetJeZahranicni = IIf(DbVal.ToInt(dr(7)) = 2, True, False)
                            ' A zero symbol becomes an empty string, and any other value becomes
                            ' its digits, e.g. 1234 gives "1234".
                            Me._SpecSymbol = IIf(DbVal.ToInt(dr(8)) = 0, "", DbVal.ToInt(dr(8))).ToString()
                        Loop
                    End With
                End Using
            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Nastaví novou vazbu  bankovního spojení na zadané číslo subjektu v Heg
    ''' </summary>
    ''' <param name="cisloSubjektu">číslo subjektu v Heg</param>
    ''' <returns>Vrací True/False podle úspěchu zápisu</returns>
    Friend Function NastavitCisloSubjektuHeg(ByVal cisloSubjektu As Integer) As Boolean
        Dim OK As Boolean = False
        ' The parameters are positional "?" markers, so they must be added in the same order as
        ' the columns: account id first, then the external number.
        Dim sql As String = "DELETE heg_bankovni_spojeni WHERE id_ucet = ? AND bankovni_spojeni_ext = ?"
        Try
            'vytvořit bankovní spojení ve Fénixu (jen spojení mezi nimi)
            Using conn As OleDbConnection = New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()

                Using cmd = New OleDbCommand(sql, conn)
                    cmd.Parameters.Add(New OleDbParameter("id_ucet", OleDbType.Integer)).Value = Me.IdUctu
                    cmd.Parameters.Add(New OleDbParameter("bankovni_spojeni_ext", OleDbType.Integer)).Value = cisloSubjektu
                    ' Deleting the pair first means the insert below leaves exactly one row for
                    ' this pair, even when it already existed.
                    cmd.ExecuteNonQuery()

                    ' The same two parameters are reused, because the insert lists its columns in
                    ' the same order as the delete's conditions.
                    cmd.CommandText = "INSERT INTO heg_bankovni_spojeni (id_ucet, bankovni_spojeni_ext) VALUES (?,?)"
                    cmd.ExecuteNonQuery()
                    OK = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            ' Any exception is swallowed, and the caller only sees False.
            OK = False
        End Try

        Return OK
    End Function


    ''' <summary>
    ''' Vloží bankovní spojení a jeho vazbu na číslo subjektu v Heg, pokud vazba ještě neexistuje
    ''' </summary>
    Friend Function AktualizovatDleHeg(ByVal IdEksub As Integer, ByVal LogFileName As String) As Boolean

        Dim OK As Boolean = False

        Dim trans As OleDbTransaction = Nothing

        Dim sql As String = _
            "SELECT id_ucet FROM heg_bankovni_spojeni " & _
            "WHERE bankovni_spojeni_ext = ?"
        Try
            Using conn As OleDbConnection = New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()

                ' Everything below runs in one transaction, so the account row and its link are
                ' written together or not at all.
                trans = conn.BeginTransaction(IsolationLevel.ReadCommitted)

                Using cmd = New OleDbCommand(sql, conn, trans)
                    cmd.Parameters.Add(New OleDbParameter("bankovni_spojeni_ext", OleDbType.Integer)).Value = CisloSubjektuHeg

                    ' The insert runs only when no link exists for CisloSubjektuHeg. If a link
                    ' already exists, nothing is written and the method still returns True.
                    If DbVal.ToInt(cmd.ExecuteScalar()) = 0 Then

                        ' The next id is taken on the same connection and transaction as the
                        ' inserts that use it.
                        Dim newIdUcet As Integer = SpolecneKlient.SpojeniDb.GetNextID("kdd_ucet", "ucet", conn, trans)

                        cmd.CommandText = _
                            "INSERT INTO kdd_ucet (ucet, ek_sub, ucet1, kod_ban, pob, " & _
                                " ucet_d, stav, typ_uctu, ucet_zahranici, ban_prijemce_jm," & _
                                    "ban_prijemce_ulice, ban_prijemce_mesto_st, ban_prijemce_dopoln, spec_sym, bic, " & _
                                    "ban_prijemce_zip, id_zeme, poradi)" & _
                            "VALUES (?, ?, ?, ?, '', " & _
                                " ?, ?, ?, ?, NULL," & _
                                    "NULL,NULL,NULL,?, ?, " & _
                                    "NULL,NULL,NULL)"
                        ' Parameters are cleared before each statement, because positional markers
                        ' bind strictly in the order they were added.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("ucet", OleDbType.Integer)).Value = newIdUcet
                        cmd.Parameters.Add(New OleDbParameter("ek_sub", OleDbType.Integer)).Value = IdEksub
                        cmd.Parameters.Add(New OleDbParameter("ucet1", OleDbType.VarChar)).Value = CisloUctu
                        ' CShort turns the zero-padded text back into a number, e.g. "0300" gives
                        ' 300. An empty or non-numeric code throws, which leads to rollback and
                        ' logging.
                        cmd.Parameters.Add(New OleDbParameter("kod_ban", OleDbType.SmallInt)).Value = CShort(KodBanky)
                        cmd.Parameters.Add(New OleDbParameter("ucet_d", OleDbType.VarChar)).Value = CisloUctu
                        ' This mapping is the reverse of the one in NaplnSeDleIdFx: active is
                        ' written as 1 and inactive as 2.
                        cmd.Parameters.Add(New OleDbParameter("stav", OleDbType.SmallInt)).Value = CShort(IIf(UcetAktivni, 1, 2))
                        cmd.Parameters.Add(New OleDbParameter("typ_uctu", OleDbType.SmallInt)).Value = CShort(IIf(UcetJeZahranicni, 2, 1))
                        cmd.Parameters.Add(New OleDbParameter("ucet_zahranici", OleDbType.VarChar)).Value = IBAN
                        ' Val reads the leading number of the text, so an empty symbol is written
                        ' as 0. NaplnSeDleIdFx later reads 0 back as an empty string.
                        cmd.Parameters.Add(New OleDbParameter("spec_sym", OleDbType.Decimal)).Value = Val(SpecSymbol)
                        cmd.Parameters.Add(New OleDbParameter("bic", OleDbType.VarChar)).Value = BIC
                        cmd.ExecuteNonQuery()

                        ' Links the new account id to the external subject number inside the same
                        ' transaction.
                        cmd.CommandText = "INSERT INTO heg_bankovni_spojeni (id_ucet, bankovni_spojeni_ext) VALUES (?,?)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("id_ucet", OleDbType.Integer)).Value = newIdUcet
                        cmd.Parameters.Add(New OleDbParameter("bankovni_spojeni_ext", OleDbType.Integer)).Value = CisloSubjektuHeg
                        cmd.ExecuteNonQuery()

                    End If

                    ' OK is set before Commit, but a failing Commit still ends in the Catch block,
                    ' which sets it back to False.
                    OK = True
                End Using
                trans.Commit()
                conn.Close()
            End Using
        Catch ex As Exception

            Try
                ' Rollback errors are ignored so that the original exception is still logged.
                If trans IsNot Nothing Then trans.Rollback()
            Catch : End Try

            ' The failure is logged both to the given file and to the database event log, with the
            ' account number and bank code to identify the record.
            Connector.LogToFile(LogFileName, _
                "!!! Fenix: chyba při přidání Bankovního spojení č.ú.:" & CisloUctu & "/" & KodBanky & vbNewLine & _
                ex.ToString & vbNewLine & _
                StrDup(80, "-"), True, False)
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Fenix: chyba při přidání Bankovního spojení č.ú.:" & CisloUctu & "/" & KodBanky & vbNewLine & _
                ex.ToString)
            OK = False

        End Try

        Return OK
    End Function
End Class
