' Loads, writes and deletes PKZ reports. The header lives in uc_vykaz_pkz, with its contact
' person, action history and rows in the uc_vykaz_pkz_kontakt, _akce and _radky tables, and
' Vymazat also clears the matching record in usp_zadanka_pkz. An instance is built either from
' values or by id, and each constructor then reads the current accounting period and derives a
' build time from it; actions and rows are read on demand over short-lived connections. The shared
' methods store data parsed from incoming XML: ZapsatZadanku stores a delivered request, first
' removing an earlier one of type 0 through Vymazat, and ZalozitNeboAktualizovatVykaz creates or
' updates the processed report and syncs its rows. The write helpers take an optional transaction:
' with one, they reuse its connection and leave the commit to the caller; without one, they open
' their own connection.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Data.OleDb

Public Class UcetniVykazPKZ
    Inherits PredekUcetniVykaz

    ''' <summary>
    ''' Request identifier that, together with the ICO, is used by the shared import methods to find
    ''' an existing report.
    ''' </summary>
    Protected _ZadankaIdentifikace As String
    ''' <summary>
    ''' Period date of the report; it is Nothing when the database column is NULL, and the import
    ''' path always inserts it as empty.
    ''' </summary>
    Protected _DatumObdobi As Nullable(Of Date)


    ''' <summary>
    ''' Leaves every field at its default; no accounting period or build time is set here.
    ''' </summary>
    Sub New()
        'nutno mít výchozí
    End Sub

    ''' <summary>
    ''' Fills the header straight from the given values without reading uc_vykaz_pkz, so the caller
    ''' is responsible for their consistency.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal Ico As String, ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal ZadankaIdentifikace As String, ByVal DatumObdobi As Nullable(Of Date), ByVal DatumVykazu As Nullable(Of Date), ByVal TerminZaslani As Nullable(Of Date), ByVal OkamzikVytvoreni As Nullable(Of Date), ByVal LoginVytvoreni As String, ByVal IdXmlZprava As Integer, ByVal OsobaKontaktni_Jmeno As String, ByVal OsobaKontaktni_Email As String, ByVal OsobaKontaktni_Telefon As String)
        Me._ID = ID
        Me._Ico = Ico
        Me._InterniCisloTypu = InterniCisloTypu
        Me._ZadankaIdentifikace = ZadankaIdentifikace
        Me._DatumObdobi = DatumObdobi
        Me._DatumVykazu = DatumVykazu
        Me._TerminZaslani = TerminZaslani
        Me._OkamzikVytvoreni = OkamzikVytvoreni
        Me._LoginVytvoreni = LoginVytvoreni
        Me._IdXmlZprava = IdXmlZprava

        ' The three contact values are handed over as given; no completeness check is made here.
        Me.SetOsobaKontaktni(OsobaKontaktni_Jmeno, OsobaKontaktni_Email, OsobaKontaktni_Telefon)

        ' The accounting period must be set before the build time, because NastavCasSestaveni
        ' falls back to _Rok and _Obdobi when there is no creation moment.
        Me.NastavUcetniObdobi()
        Me.NastavCasSestaveni()
    End Sub

    ''' <summary> 
    ''' Konstruktor pro načtení výkazu PKZ podle ID 
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        ' If no row has this id, the header fields keep their defaults, and only the period and
        ' build time below get values.
        Me.NaplnDleID(Id)
        Me.NastavUcetniObdobi()
        Me.NastavCasSestaveni()
    End Sub

    ''' <summary>
    ''' Reads one header row joined to its contact rows. Because the join is LEFT, a report without
    ''' a contact still returns one row with NULL contact columns. When several contact rows exist,
    ''' the loop runs once per row, so the last row read decides every field.
    ''' </summary>
    Private Sub NaplnDleID(ByVal IdVykazu As Integer)
        Dim Query As String = "SELECT h.id_vykaz, h.ico, h.typ_pkz, h.zadanka_identifikace, h.datum_obdobi, h.datum_vykazu, " _
                    & "h.termin_zaslani, h.okamzik_vytvoreni, h.login_vytvoreni, h.id_xml_zprava, " _
                    & "k.jmeno, k.email, k.telefon" _
                    & " FROM uc_vykaz_pkz h LEFT JOIN uc_vykaz_pkz_kontakt k ON h.id_vykaz = k.id_vykaz WHERE h.id_vykaz=?"

        Using con As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmdGetXml As New OleDbCommand() 'vytvoření nového příkazu
                cmdGetXml.Connection = con
                cmdGetXml.CommandText = Query

                ' OleDb binds placeholders by position, so this single parameter fills the only
                ' "?" in the query.
                cmdGetXml.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = IdVykazu
                Using rd As OleDbDataReader = cmdGetXml.ExecuteReader
                    With rd
                        While .Read
                            Me._ID = CInt(.Item(0))
                            Me._Ico = .Item(1).ToString
                            ' A stored type of 0 maps to PKZ_Z and 1 maps to PKZ_V; any other
                            ' value leaves _InterniCisloTypu unchanged.
                            Select Case CInt(.Item(2))
                                Case 0 : Me._InterniCisloTypu = TypVykazu.EOznaceniTypu.PKZ_Z
                                Case 1 : Me._InterniCisloTypu = TypVykazu.EOznaceniTypu.PKZ_V
                            End Select
                            Me._ZadankaIdentifikace = .Item(3).ToString
                            ' Each nullable date column is mapped to Nothing on DBNull, because
                            ' CDate cannot convert DBNull.
                            If .Item(4) Is DBNull.Value Then
                                Me._DatumObdobi = Nothing
                            Else
                                Me._DatumObdobi = CDate(.Item(4))
                            End If
                            If .Item(5) Is DBNull.Value Then
                                Me._DatumVykazu = Nothing
                            Else
                                Me._DatumVykazu = CDate(.Item(5))
                            End If
                            If .Item(6) Is DBNull.Value Then
                                Me._TerminZaslani = Nothing
                            Else
                                Me._TerminZaslani = CDate(.Item(6))
                            End If
                            If .Item(7) Is DBNull.Value Then
                                Me._OkamzikVytvoreni = Nothing
                            Else
                                Me._OkamzikVytvoreni = CDate(.Item(7))
                            End If
                            ' ToString on a DBNull login gives an empty string, so no null check
                            ' is needed here.
                            Me._LoginVytvoreni = .Item(8).ToString
                            Me._IdXmlZprava = CInt(.Item(9))

                            'kontaktní osoba
                            Dim jmeno As String = IIf(.Item(10) Is DBNull.Value, "", .Item(10)).ToString
                            Dim email As String = IIf(.Item(11) Is DBNull.Value, "", .Item(11)).ToString
                            Dim telefon As String = IIf(.Item(12) Is DBNull.Value, "", .Item(12)).ToString
                            Me.SetOsobaKontaktni(jmeno, email, telefon)
                        End While
                    End With
                End Using
            End Using
            con.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Takes the year and period from the current accounting period read from the database, not
    ''' from the report's own dates.
    ''' </summary>
    Private Sub NastavUcetniObdobi()
        Dim ucetniObdobi As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)

        Me._Rok = ucetniObdobi.Rok
        Me._Obdobi = ucetniObdobi.Obdobi

    End Sub

    ''' <summary>
    ''' Uses the creation moment when there is one; otherwise it uses the first day of month _Obdobi
    ''' in year _Rok. DateSerial rolls a month number above 12 into the following year.
    ''' </summary>
    Private Sub NastavCasSestaveni()
        If Not Me.OkamzikVytvoreni.HasValue Then
            Me._CasSestaveni = DateSerial(Me._Rok, Me._Obdobi, 1)
        Else
            Me._CasSestaveni = Me.OkamzikVytvoreni.Value
        End If
    End Sub

    ''' <summary>
    ''' Returns False without writing anything when the contact is missing or KontrolaVykazu reports
    ''' it incomplete, and also when the insert throws. The import path treats False as fatal,
    ''' rolling back and raising.
    ''' </summary>
    Private Shared Function ZapsatOsobuKontaktni(ByVal IdVykaz As Integer, osobaKontaktni As Base.IOsobaKontaktni, Optional ByVal Transaction As OleDbTransaction = Nothing) As Boolean
        If osobaKontaktni Is Nothing Then Return False
        If Not KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(osobaKontaktni) Then
            Return False
        End If
        Dim Conn As OleDbConnection
        ' With a transaction, the insert joins its connection and the caller commits; without one,
        ' a separate connection is opened just for this insert.
        If Transaction Is Nothing Then
            Conn = New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
        Else
            Conn = Transaction.Connection
        End If
        Dim Query As String = "INSERT INTO uc_vykaz_pkz_kontakt (id_vykaz,jmeno,email,telefon) VALUES (?,?,?,?)"
        Using cmd As OleDbCommand = New OleDbCommand(Query, Conn, Transaction)
            With cmd.Parameters
                .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = IdVykaz
                .Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = osobaKontaktni.JmenoValue
                .Add(New OleDbParameter("email", OleDbType.VarChar)).Value = osobaKontaktni.EmailValue
                .Add(New OleDbParameter("telefon", OleDbType.VarChar)).Value = osobaKontaktni.TelefonValue
            End With
            ' The exception is swallowed and reported only as False, so the caller decides whether
            ' to roll back.
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Return False
            End Try
        End Using
        ' Only a connection opened by this method is closed; a transaction's connection belongs to
        ' the caller.
        If Transaction Is Nothing Then Conn.Close()
        Return True
    End Function

    ''' <summary>
    ''' Naplní pole akcí výkazu
    ''' </summary>
    Protected Overrides Function DejAkceVykazu() As List(Of AkceVykazu)

        ' Returns every action of this report in the order the provider yields them, since the
        ' query has no ORDER BY. The list is empty when there are none.
        Dim vysledek As New List(Of AkceVykazu)

        Dim Query As String = "SELECT typ_akce, okamzik_akce, login_akce"
        Query += " FROM  uc_vykaz_pkz_akce  WHERE id_vykaz=?"

        Using con As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmdAkce As OleDbCommand = New OleDbCommand()
                cmdAkce.Connection = con
                cmdAkce.CommandText = Query
                'Parametr
                cmdAkce.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = Me.ID
                Using rd2 As OleDbDataReader = cmdAkce.ExecuteReader
                    With rd2
                        While .Read
                            ' Each row becomes an AkceVykazu bound to this report's id; the action
                            ' type column is read as an integer code.
                            vysledek.Add(New AkceVykazu(Me.ID, CInt(.Item(0)), CDate(.Item(1)), .Item(2).ToString))
                        End While
                    End With
                End Using
            End Using
            con.Close()
        End Using

        Return vysledek

    End Function

    ''' <summary>
    ''' Returns the action with the latest okamzik_akce, or Nothing when the report has no actions.
    ''' If several actions share that latest moment, the loop keeps the last one read.
    ''' </summary>
    Protected Overrides Function DejPosledniAkciVykazu() As AkceVykazu

        Dim vysledek As AkceVykazu = Nothing

        Dim Query As String = "SELECT typ_akce, okamzik_akce, login_akce FROM uc_vykaz_pkz_akce"
        Query += " WHERE id_vykaz=? AND okamzik_akce=(SELECT MAX(okamzik_akce) FROM uc_vykaz_pkz_akce WHERE id_vykaz=?)"

        Using con As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmdAkce As OleDbCommand = New OleDbCommand()
                cmdAkce.Connection = con
                cmdAkce.CommandText = Query
                'Parametry
                cmdAkce.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = Me.ID
                cmdAkce.Parameters.Add(New OleDbParameter("id_vykaz1", OleDbType.Integer)).Value = Me.ID
                Using rd2 As OleDbDataReader = cmdAkce.ExecuteReader
                    With rd2
                        While .Read
                            vysledek = New AkceVykazu(Me.ID, CInt(.Item(0)), CDate(.Item(1)), .Item(2).ToString)
                        End While
                    End With
                End Using
            End Using
            con.Close()
        End Using

        Return vysledek

    End Function

    Public ReadOnly Property ZadankaIdentifikace As String
        Get
            Return Me._ZadankaIdentifikace
        End Get
    End Property

    Public ReadOnly Property DatumObdobi As Nullable(Of Date)
        Get
            Return Me._DatumObdobi
        End Get
    End Property

    ''' <summary>
    ''' Zapíše do DB jeden řádek výkazu
    ''' </summary>
    Shared Sub ZapisRadekVykazuPKZ(ByVal RadekVykazu As RadekVykazuPKZ, Optional ByVal Transaction As OleDbTransaction = Nothing)

        Dim Conn As OleDbConnection
        ' Without a transaction, a private connection is opened and closed here; with one, the row
        ' goes into the caller's unit of work.
        If Transaction Is Nothing Then
            Conn = New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
        Else
            Conn = Transaction.Connection
        End If

        Dim Query As String = "INSERT INTO uc_vykaz_pkz_radky (id_vykaz,radek_identifikace,partner_ico,typ_krk,id_krk,vykaz_kod,vykaz_cast,polozka,sloupec,castka_vysvetlovana,text_zadost,text_vysvetleni,vykaz_datum_prijeti,vykaz_identifikator,castka_jednotky,castka_partner) VALUES" _
                            & " (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Using cmd As OleDbCommand = New OleDbCommand(Query, Conn, Transaction)
            With cmd.Parameters
                .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = RadekVykazu.IdVykaz
                .Add(New OleDbParameter("radek_identifikace", OleDbType.VarChar)).Value = RadekVykazu.RadekIdentifikace
                .Add(New OleDbParameter("partner_ico", OleDbType.VarChar)).Value = RadekVykazu.PartnerIco
                .Add(New OleDbParameter("typ_krk", OleDbType.VarChar)).Value = RadekVykazu.TypKrk
                .Add(New OleDbParameter("id_krk", OleDbType.VarChar)).Value = RadekVykazu.IdKrk
                .Add(New OleDbParameter("vykaz_kod", OleDbType.VarChar)).Value = RadekVykazu.VykazKod
                .Add(New OleDbParameter("vykaz_cast", OleDbType.VarChar)).Value = RadekVykazu.VykazCast
                .Add(New OleDbParameter("polozka", OleDbType.VarChar)).Value = RadekVykazu.Polozka
                .Add(New OleDbParameter("sloupec", OleDbType.VarChar)).Value = RadekVykazu.Sloupec
                ' The three amounts and the receipt date are bound as typed Decimal and Date
                ' parameters, while the remaining columns are text.
                .Add(New OleDbParameter("castka_vysvetlovana", OleDbType.Decimal)).Value = RadekVykazu.CastkaVysvetlovana
                .Add(New OleDbParameter("text_zadost", OleDbType.VarChar)).Value = RadekVykazu.TextZadost
                .Add(New OleDbParameter("text_vysvetleni", OleDbType.VarChar)).Value = RadekVykazu.TextVysvetleni
                .Add(New OleDbParameter("vykaz_datum_prijeti", OleDbType.Date)).Value = RadekVykazu.VykazDatumPrijeti
                .Add(New OleDbParameter("vykaz_identifikator", OleDbType.VarChar)).Value = RadekVykazu.VykazIdentifikator
                .Add(New OleDbParameter("castka_jednotky", OleDbType.Decimal)).Value = RadekVykazu.CastkaJednotky
                .Add(New OleDbParameter("castka_partner", OleDbType.Decimal)).Value = RadekVykazu.CastkaPartner
            End With
            ' On failure, a supplied transaction is rolled back before rethrowing, so the caller
            ' must not commit or roll it back again. A private connection is closed instead.
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                If Transaction IsNot Nothing Then Transaction.Rollback()
                If Transaction Is Nothing Then Conn.Close()
                ' When the provider message contains "duplicate key row", the text tells the user
                ' to correct the loaded XML and repeat the load, and the original message follows
                ' after a colon.
                Dim msg As String = "Při ukládání řádku """ & RadekVykazu.RadekIdentifikace & """ výkazu PKZ (id_vykaz = " & RadekVykazu.IdVykaz.ToString & ") nastala chyba" _
                & If(ex.Message.Contains("duplicate key row"), " - pokus o vložení duplicitní hodnoty" & ControlChars.CrLf & "Je nutno opravit chybu ve načítaném XML souboru a pak opakovat načtení" & ControlChars.CrLf + ControlChars.CrLf + "Text původní výjimky je", "") _
                & ":" & ControlChars.CrLf & ex.Message
                Throw New Exception(msg, ex)
            End Try
        End Using

        If Transaction Is Nothing Then Conn.Close()

    End Sub

    ''' <summary>
    ''' Vymaže jeden řádek výkazu
    ''' </summary>
    ''' <remarks>
    ''' Vypadá to jako nešikovné, že je řádek identifikován pomocí celého objektu, ale při pomalu XSD se nepodařilo udělat identifikaci pole IdVykaz v entitě řádku vykázu tak, aby ji tam deserializace dokázala nastavit.
    ''' </remarks>
    Shared Sub VymazRadekVykazuPKZ(ByVal RadekVykazu As RadekVykazuPKZ, Optional ByVal Transaction As OleDbTransaction = Nothing)
        VymazRadekVykazuPKZ(RadekVykazu.IdVykaz, RadekVykazu.RadekIdentifikace, Transaction)
    End Sub

    ''' <summary>
    ''' Vymaže jeden řádek výkazu
    ''' </summary>
    Shared Sub VymazRadekVykazuPKZ(ByVal IdVykaz As Integer, ByVal RadekIdentifikace As String, Optional ByVal Transaction As OleDbTransaction = Nothing)

        Dim Conn As OleDbConnection
        If Transaction Is Nothing Then
            Conn = New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
        Else
            Conn = Transaction.Connection
        End If

        Dim Query As String = "DELETE uc_vykaz_pkz_radky WHERE id_vykaz=? AND radek_identifikace=?"

        Using cmd As OleDbCommand = New OleDbCommand(Query, Conn, Transaction)
            With cmd.Parameters
                .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = IdVykaz
                .Add(New OleDbParameter("radek_identifikace", OleDbType.VarChar)).Value = RadekIdentifikace
            End With
            ' Error handling mirrors ZapisRadekVykazuPKZ: a supplied transaction is rolled back, a
            ' private connection is closed, and a wrapped exception is thrown.
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                If Transaction IsNot Nothing Then Transaction.Rollback()
                If Transaction Is Nothing Then Conn.Close()
                Throw New Exception("Při odstraňování řádku """ & RadekIdentifikace & """ výkazu PKZ (id_vykaz = " & IdVykaz.ToString & ") nastala chyba:" & ControlChars.CrLf & ex.Message, ex)
            End Try
        End Using

        If Transaction Is Nothing Then Conn.Close()

    End Sub

    ''' <summary>
    ''' Records an action for this report, keeping at most one row per action type: any existing row
    ''' of that type is deleted first, then a fresh one is inserted. Both statements run on one
    ''' connection without a transaction.
    ''' </summary>
    Public Sub PridejAkciVykazu(ByVal TypAkce As AkceVykazu.EAkceVykazu, TypVykazu As TypVykazu.EOznaceniTypu, Optional ByVal CasAkce As Date = Nothing)
        Dim Query As String = "DELETE uc_vykaz_pkz_akce WHERE id_vykaz=? AND typ_akce=?"
        'Protože v historii akcí nemá smysl vést mnoho stejných záznamů (o konkrétní akci nás zajímá jen čas a jednou akci jsme udělali, anebo ne), tak se tady před zápisem akce nejprve udělá delete.
        If CasAkce = Nothing Then CasAkce = Now
        Using con As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmdAkce As OleDbCommand = New OleDbCommand(Query, con)
                With cmdAkce.Parameters
                    .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = Me.ID
                    .Add(New OleDbParameter("typ_akce", OleDbType.SmallInt)).Value = TypAkce
                End With
                cmdAkce.ExecuteNonQuery()

                ' The command is reused: id_vykaz and typ_akce stay as the first two positional
                ' parameters, and the two added next fill the third and fourth placeholders of the
                ' INSERT.
                cmdAkce.CommandText = "INSERT INTO uc_vykaz_pkz_akce (id_vykaz,typ_akce,okamzik_akce,login_akce) VALUES (?, ?, ?, ?)"
                cmdAkce.Parameters.Add(New OleDbParameter("okamzik_akce", OleDbType.Date)).Value = CasAkce
                ' The action is attributed to the login of the currently signed-in user.
                cmdAkce.Parameters.Add(New OleDbParameter("login_akce", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login

                cmdAkce.ExecuteNonQuery()

            End Using
            con.Close()

        End Using

    End Sub


    ''' <summary>
    ''' Reads all rows of this report, sorted by radek_identifikace as the database orders those
    ''' values.
    ''' </summary>
    Public Function DejSeznamRadkuVykazu() As List(Of RadekVykazuPKZ)

        Dim vysledek As New List(Of RadekVykazuPKZ)

        Dim Query As String = "SELECT id_vykaz, radek_identifikace, partner_ico, typ_krk, id_krk, vykaz_kod, vykaz_cast, polozka, sloupec,"
        Query &= " castka_vysvetlovana, text_zadost, text_vysvetleni, vykaz_datum_prijeti, vykaz_identifikator, castka_jednotky, castka_partner"
        Query += " FROM uc_vykaz_pkz_radky  WHERE id_vykaz=?"
        Query += " ORDER BY radek_identifikace"

        Using con As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmdRadky As OleDbCommand = New OleDbCommand(Query, con)
                cmdRadky.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
                Using reader As OleDbDataReader = cmdRadky.ExecuteReader

                    While reader.Read

                        ' The amounts and the receipt date stay Nothing for NULL columns, because
                        ' CDec and CDate cannot convert DBNull.
                        Dim CastkaVysvetlovana As Nullable(Of Decimal) = Nothing
                        If reader.Item(9) IsNot DBNull.Value Then
                            CastkaVysvetlovana = CDec(reader.Item(9))
                        End If

                        Dim VykazDatumPrijeti As Nullable(Of Date) = Nothing
                        If reader.Item(12) IsNot DBNull.Value Then
                            VykazDatumPrijeti = CDate(reader.Item(12))
                        End If

                        Dim CastkaJednotky As Nullable(Of Decimal) = Nothing
                        If reader.Item(14) IsNot DBNull.Value Then
                            CastkaJednotky = CDec(reader.Item(14))
                        End If

                        Dim CastkaPartner As Nullable(Of Decimal) = Nothing
                        If reader.Item(15) IsNot DBNull.Value Then
                            CastkaPartner = CDec(reader.Item(15))
                        End If

                        ' NULL text columns become empty strings, and the argument order here must
                        ' match the RadekVykazuPKZ constructor parameters.
                        vysledek.Add(New RadekVykazuPKZ(CInt(reader.Item(0)),
                                                        reader.Item(1).ToString,
                                                        IIf(reader.Item(2) Is DBNull.Value, "", reader.Item(2)).ToString,
                                                        IIf(reader.Item(3) Is DBNull.Value, "", reader.Item(3)).ToString,
                                                        IIf(reader.Item(4) Is DBNull.Value, "", reader.Item(4)).ToString,
                                                        IIf(reader.Item(5) Is DBNull.Value, "", reader.Item(5)).ToString,
                                                        IIf(reader.Item(6) Is DBNull.Value, "", reader.Item(6)).ToString,
                                                        IIf(reader.Item(7) Is DBNull.Value, "", reader.Item(7)).ToString,
                                                        IIf(reader.Item(8) Is DBNull.Value, "", reader.Item(8)).ToString,
                                                        CastkaVysvetlovana,
                                                        IIf(reader.Item(10) Is DBNull.Value, "", reader.Item(10)).ToString,
                                                        IIf(reader.Item(11) Is DBNull.Value, "", reader.Item(11)).ToString,
                                                        VykazDatumPrijeti,
                                                        IIf(reader.Item(13) Is DBNull.Value, "", reader.Item(13)).ToString,
                                                        CastkaJednotky,
                                                        CastkaPartner
                                                       ))

                    End While

                End Using
            End Using
            con.Close()
        End Using

        Return vysledek

    End Function


    ''' <summary>
    ''' Založí či aktualizuje výkaz PKZ ze zadaného objektu ze souboru
    ''' </summary>
    ''' <returns>Úspěch</returns>
    Public Shared Function ZalozitNeboAktualizovatVykaz(ByVal ObjVykazu As Inbox52.VykazPKZ) As Boolean
        Dim rowId As Integer = 0
        Dim zadankaIdentifikace As String = String.Empty
        If ObjVykazu.ZadankaIdentifikace IsNot Nothing Then
            zadankaIdentifikace = ObjVykazu.ZadankaIdentifikace.Value
        End If
        Dim ICO As Decimal = 0
        Dim radkyIdentifikace As New List(Of String)
        If ObjVykazu.VykazHlavicka.SubjektICO IsNot Nothing Then
            ICO = ObjVykazu.VykazHlavicka.SubjektICOValue
        End If
        Using cnUcet1 As New OleDbConnection(ConnectionKeeper.ConnString)

            'Napred prozkoumame, zda uz existuje vykaz se stejnym identifikatorem zadanky
            cnUcet1.Open()

            Dim fTransaction As OleDbTransaction = Nothing

            'Otestuju, zda vykaz existuje
            Dim query As String = "SELECT id_vykaz FROM uc_vykaz_pkz WHERE zadanka_identifikace=? AND ico=?"
            Using cmdSelectVykazID As New OleDbCommand(query, cnUcet1)
                'Parametry
                With cmdSelectVykazID.Parameters
                    .Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = zadankaIdentifikace
                    .Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = ICO
                End With
                ' ExecuteScalar returns Nothing when no report matches, which converts to 0 and
                ' selects the insert branch below.
                rowId = cmdSelectVykazID.ExecuteScalar
                'Ze zadanky vytvorime bud novy uc_vykaz_pkz, anebo aktualizujeme existujici
                Dim commandText As String

                ' The lookup ran before the transaction began; from here on, every statement on
                ' this command must carry the transaction, because OleDb rejects commands on a
                ' connection with a pending local transaction.
                fTransaction = cnUcet1.BeginTransaction(IsolationLevel.ReadCommitted)

                With cmdSelectVykazID
                    .Transaction = fTransaction
                    ' Update branch: contact and action history are dropped, the header is
                    ' rewritten as type 1, and the rows are synced with the file.
                    If rowId > 0 Then
                        'Vymazeme info o akcich s vykazem a kontaktni osobe
                        .Parameters.Clear()
                        .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = rowId
                        Try
                            .CommandText = "DELETE uc_vykaz_pkz_kontakt WHERE id_vykaz=?"
                            .ExecuteNonQuery()
                            .CommandText = "DELETE uc_vykaz_pkz_akce WHERE id_vykaz=?"
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            If fTransaction IsNot Nothing Then fTransaction.Rollback()
                            Throw New Exception("Došlo k chybě při pokusu o vymazání údajů původního výkazu PKZ s identifikačním číslem: " & zadankaIdentifikace & " pro IČO " & ICO & ":" & ControlChars.CrLf & ex.Message, ex)
                        End Try

                        .Parameters.Clear()
                        .Parameters.Add(New OleDbParameter("datum_vykazu", OleDbType.Date)).Value = ObjVykazu.VykazHlavicka.DatumVykazValue
                        .Parameters.Add(New OleDbParameter("okamzik_vytvoreni", OleDbType.Date)).Value = Now
                        .Parameters.Add(New OleDbParameter("login_vytvoreni", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login
                        .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = rowId
                        ' typ_pkz 1 marks the report as processed, which ZapsatZadanku later
                        ' refuses to overwrite with a request; id_xml_zprava is reset to 0.
                        commandText = "UPDATE uc_vykaz_pkz SET typ_pkz = 1, datum_vykazu = ?, okamzik_vytvoreni = ?,login_vytvoreni = ?, id_xml_zprava = 0 WHERE id_vykaz = ?"
                        Try
                            .CommandText = commandText
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            If fTransaction IsNot Nothing Then fTransaction.Rollback()
                            Throw New Exception("Došlo k chybě při pokusu o aktualizaci údajů výkazu PKZ s identifikačním číslem: " & zadankaIdentifikace & " pro IČO " & ICO & ":" & ControlChars.CrLf & ex.Message, ex)
                        End Try

                        'Zjistim identifikatory jiz existujicich radku vykazu
                        .Parameters.Clear()
                        .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = rowId
                        .CommandText = "SELECT radek_identifikace FROM uc_vykaz_pkz_radky WHERE id_vykaz=?"
                        ' The reader must be closed before the command runs again, because the
                        ' connection allows only one open reader at a time.
                        Dim rdr As OleDb.OleDbDataReader = cmdSelectVykazID.ExecuteReader()
                        While rdr.Read
                            radkyIdentifikace.Add(rdr.Item(0).ToString)
                        End While
                        rdr.Close()

                        'V cyklu aktualizujes stávající nebo vkládáš neexistující
                        Dim radek As Inbox52.VykazPKZVykazRadek
                        Dim noveIdentifikaceRadky As Integer
                        For Each radek In ObjVykazu.VykazRadek
                            'Zjistim, jestli puvodni vykaz obsahuje i tento radek
                            noveIdentifikaceRadky = radkyIdentifikace.FindIndex(Function(RadekIdentifikace As String) RadekIdentifikace = radek.RadekIdentifikace.Value)
                            If noveIdentifikaceRadky < 0 Then
                                'Pokud radek nema, tak ho zapisu
                                ZapisRadekVykazuPKZ(New RadekVykazuPKZ(rowId, radek.RadekIdentifikace.Value, radek.Vysvetleni.Value), fTransaction)
                            Else
                                'Pokud ho ma, tak provedu aktualizaci jeho samotneho
                                .Parameters.Clear()
                                .Parameters.Add(New OleDbParameter("text_vysvetleni", OleDbType.VarChar)).Value = radek.Vysvetleni.Value
                                .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = rowId
                                .Parameters.Add(New OleDbParameter("radek_identifikace", OleDbType.VarChar)).Value = radek.RadekIdentifikace.Value
                                commandText = "UPDATE uc_vykaz_pkz_radky SET text_vysvetleni = ? WHERE id_vykaz = ? AND radek_identifikace = ?"
                                Try
                                    .CommandText = commandText
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    If fTransaction IsNot Nothing Then fTransaction.Rollback()
                                    Throw New Exception("Došlo k chybě při pokusu o aktualizaci řádku """ & radek.RadekIdentifikace.Value & """ výkazu PKZ s identifikačním číslem: " & zadankaIdentifikace & " pro IČO " & ICO & ":" & ControlChars.CrLf & ex.Message, ex)
                                End Try

                                'Aktualizovany radek se nebude mazat
                                radkyIdentifikace.RemoveAt(noveIdentifikaceRadky)
                            End If
                        Next

                        'Smazou se ty radky puvodniho vykazu, ktere v novem vykazu nejsou
                        If radkyIdentifikace.Count > 0 Then
                            commandText = "DELETE uc_vykaz_pkz_radky WHERE id_vykaz = ? AND radek_identifikace = ?"
                            For intI = 0 To radkyIdentifikace.Count - 1
                                .Parameters.Clear()
                                .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = rowId
                                .Parameters.Add(New OleDbParameter("radek_identifikace", OleDbType.VarChar)).Value = radkyIdentifikace(intI)
                                Try
                                    .CommandText = commandText
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    If fTransaction IsNot Nothing Then fTransaction.Rollback()
                                    Throw New Exception("Došlo k chybě při pokusu o vymazání řádku """ & radkyIdentifikace(intI) & """ výkazu PKZ s identifikačním číslem: " & zadankaIdentifikace & " pro IČO " & ICO & ":" & ControlChars.CrLf & ex.Message, ex)
                                End Try
                            Next
                        End If

                    Else
                        ' Insert branch: the next id is taken inside the transaction, on the same
                        ' connection as the insert that follows.
                        Dim noveIdPKZ As Integer = SpojeniDb.GetNextID("uc_vykaz_pkz", "id_vykaz", cnUcet1, fTransaction)
                        .Parameters.Clear()
                        .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = noveIdPKZ
                        .Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = ICO
                        ' A new report is created directly as type 1; the period date and the
                        ' sending deadline are left empty.
                        .Parameters.Add(New OleDbParameter("typ_pkz", OleDbType.SmallInt)).Value = 1
                        .Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = zadankaIdentifikace
                        .Parameters.Add(New OleDbParameter("datum_obdobi", OleDbType.Date)).Value = Nothing
                        .Parameters.Add(New OleDbParameter("datum_vykazu", OleDbType.Date)).Value = ObjVykazu.VykazHlavicka.DatumVykazValue
                        .Parameters.Add(New OleDbParameter("termin_zaslani", OleDbType.Date)).Value = Nothing
                        .Parameters.Add(New OleDbParameter("okamzik_vytvoreni", OleDbType.Date)).Value = Now
                        .Parameters.Add(New OleDbParameter("login_vytvoreni", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login
                        .Parameters.Add(New OleDbParameter("id_xml_zprava", OleDbType.Integer)).Value = 0

                        'Zapis hlaviček výkazu PKZ
                        Try
                            .CommandText = "INSERT INTO uc_vykaz_pkz (id_vykaz,ico,typ_pkz,zadanka_identifikace,datum_obdobi,datum_vykazu,termin_zaslani,okamzik_vytvoreni,login_vytvoreni,id_xml_zprava) VALUES (?,?,?,?,?,?,?,?,?,?)"
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            If fTransaction IsNot Nothing Then fTransaction.Rollback()
                            Throw New Exception("Došlo k chybě při pokusu o záznam hlavičky výkazu PKZ s identifikačním číslem: " & zadankaIdentifikace & " pro IČO " & ICO & ":" & ControlChars.CrLf & ex.Message, ex)
                        End Try

                        'Zapis všech řádků
                        Dim radek As Inbox52.VykazPKZVykazRadek
                        For Each radek In ObjVykazu.VykazRadek
                            ZapisRadekVykazuPKZ(New RadekVykazuPKZ(noveIdPKZ, radek.RadekIdentifikace.Value, radek.Vysvetleni.Value), fTransaction)
                        Next
                        ' rowId now holds the new id, so the contact write below works for both
                        ' branches.
                        rowId = noveIdPKZ
                    End If

                    'Zapis kontaktni osoby
                    If Not ZapsatOsobuKontaktni(rowId, ObjVykazu.VykazHlavicka.GetOsobaKontaktni, fTransaction) Then
                        If fTransaction IsNot Nothing Then fTransaction.Rollback()
                        Throw New Exception("Nepodařilo se zapsat kontaktní osobu k výkazu PKZ s identifikačním číslem: " & zadankaIdentifikace & " pro IČO " & ICO)
                    End If

                    ' Commit happens only after the header, rows and contact have all been
                    ' written, so a failure at any earlier step leaves the database unchanged.
                    fTransaction.Commit()
                End With
            End Using
            cnUcet1.Close()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Zapíše do tabulky uc_vykaz_pkz_zadanky jednu zadanku
    ''' </summary>
    ''' <param name="ObjVykazu">Objekt idenitifikace pro jednotlivou žádanku</param>
    ''' <param name="ico">IČO</param>
    ''' <param name="envelopeXmlStr">Celý XML výkazu</param>
    Public Shared Function ZapsatZadanku(ByVal ObjVykazu As Inbox52.ZadankaPKZ, ByVal ico As String, ByVal envelopeXmlStr As String) As Boolean
        Dim UspechOverall As Boolean = True
        'Přednastavní testovací proměnné
        Dim ICO_Long As Decimal = Val(ico)
        Dim ZadankaIdentifikace As String = ObjVykazu.ZadankaIdentifikace.Value
        Dim idPKZ As Integer = 0
        Dim typPKZ As Integer = 0

        'Otevřeme připojení k OLE DB Databázovému serveru
        Dim commandText As String = "SELECT id_vykaz, typ_pkz FROM uc_vykaz_pkz WHERE ico = ? AND zadanka_identifikace = ?"
        Using cnUCet1 As New OleDbConnection(ConnectionKeeper.ConnString)
            cnUCet1.Open()
            Using cmdSelectvykazId As New OleDbCommand(commandText, cnUCet1)
                cmdSelectvykazId.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = ICO_Long
                cmdSelectvykazId.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = ZadankaIdentifikace
                Using reader As OleDb.OleDbDataReader = cmdSelectvykazId.ExecuteReader
                    ' If several reports match, the last row read decides the id and the type.
                    While reader.Read
                        idPKZ = CInt(reader.Item(0))
                        typPKZ = CInt(reader.Item(1))
                    End While
                End Using
                ' The transaction begins after the reader has been closed by its Using block, so
                ' the lookup itself is not part of it.
                Dim fTransaction As OleDbTransaction = cnUCet1.BeginTransaction(IsolationLevel.ReadCommitted)

                'Provedu reakci na existenci/neexistenci s typ výkazu
                If idPKZ <> 0 And typPKZ <> 0 Then
                    'Nebudeme ji mazat a budeme na to hlasit chybu
                    UspechOverall = False
                    fTransaction.Rollback()
                    Throw New Exception("Záznam PKZ s identifikačním číslem: " & ZadankaIdentifikace & " pro IČO " & ico & " se již nachází ve stavu zpracovaného výkazu. V tomto stavu již záznam nelze nahradit záznamem ve stavu doručené žádanky. Pokud má být záznam skutečně nahrazen, nutno původní záznam vymazat v modulu Výkaznictví.")

                ElseIf idPKZ <> 0 Then
                    ' Vymazat runs inside this transaction, so its deletions are rolled back
                    ' together with the new request if the save fails.
                    UspechOverall = Vymazat(ZadankaIdentifikace, ICO_Long, fTransaction)
                End If

                If UspechOverall Then
                    'Zapis zadanky výkazu
                    Dim InboxZadanka As New Bussines.InboxZadankaPKZ(ObjVykazu, ico, envelopeXmlStr)
                    ' InboxZadankaPKZ receives the transaction and reports success as a Boolean,
                    ' and that result decides between commit and rollback below.
                    UspechOverall = InboxZadanka.UlozitDoVykaznictvi(fTransaction)
                End If

                If UspechOverall Then
                    fTransaction.Commit()
                Else
                    fTransaction.Rollback()
                End If
            End Using
            cnUCet1.Close()
        End Using
        Return UspechOverall
    End Function

    ''' <summary>
    ''' Vymaže celý výkaz PKZ a ponechá jen jeho žádost
    ''' </summary>
    Public Shared Function Vymazat(ByVal ZadankaIdentifikace As String, ByVal Ico As Decimal, Optional ByVal Transaction As OleDbTransaction = Nothing) As Boolean

        Dim stagedCommand As Boolean = Transaction IsNot Nothing

        Dim Conn As OleDbConnection
        If Not stagedCommand Then
            Conn = New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
        Else
            Conn = Transaction.Connection
        End If

        Dim Ico_Long As Decimal = Val(Ico)
        Dim commandText As String = "SELECT id_vykaz FROM uc_vykaz_pkz WHERE ico = ? AND zadanka_identifikace = ?"
        ' When no report matches, Id stays 0, nothing is deleted, and the usp_zadanka_pkz row is
        ' left in place as well.
        Dim Id As Integer = 0
        Using cmdSelectVykazObj As New OleDbCommand(commandText, Conn, Transaction)
            With cmdSelectVykazObj.Parameters
                .Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico_Long
                .Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = ZadankaIdentifikace
            End With
            Id = cmdSelectVykazObj.ExecuteScalar
            If Id <> 0 Then
                If Not stagedCommand Then
                    ' Its own transaction is started only once there is something to delete, and
                    ' it must be attached to the command before the next statement runs.
                    Transaction = Conn.BeginTransaction(IsolationLevel.ReadCommitted)
                    cmdSelectVykazObj.Transaction = Transaction
                End If

                With cmdSelectVykazObj
                    Try
                        ' This statement reuses the two lookup parameters, ico and
                        ' zadanka_identifikace, in the same positional order.
                        .CommandText = "DELETE usp_zadanka_pkz WHERE ico = ? AND zadanka_identifikace = ?"
                        .ExecuteNonQuery()

                        'Odstraním všechny části výkazu
                        .Parameters.Clear()
                        .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = Id
                        .CommandText = "DELETE uc_vykaz_pkz WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                        .CommandText = "DELETE uc_vykaz_pkz_kontakt WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                        .CommandText = "DELETE uc_vykaz_pkz_akce WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                        .CommandText = "DELETE uc_vykaz_pkz_radky WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        ' With a caller's transaction, neither rollback nor close happens here;
                        ' the caller receives the exception and owns the cleanup.
                        If Not stagedCommand Then
                            If Transaction IsNot Nothing Then Transaction.Rollback()
                            Conn.Close()
                        End If
                        Throw New Exception("Došlo k chybě při pokusu o vymazání původního výkazu PKZ s identifikačním číslem: " & ZadankaIdentifikace & " pro IČO " & Ico & ":" & ControlChars.CrLf & ex.Message, ex)
                    End Try

                End With
            End If
        End Using

        ' When there was no match, Transaction is still Nothing in own-connection mode, so only
        ' the connection is closed.
        If Not stagedCommand Then
            If Transaction IsNot Nothing Then Transaction.Commit()
            Conn.Close()
        End If

        Return True

    End Function

    ''' <summary>
    ''' Takes the report date straight from the header's DatumVykazu.
    ''' </summary>
    Friend Overrides Function DejDatumVykazuPodleHlavicky() As Nullable(Of Date)
        Return Me.DatumVykazu
    End Function

End Class
