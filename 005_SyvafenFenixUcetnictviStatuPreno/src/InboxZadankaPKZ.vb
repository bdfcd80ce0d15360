' Turns a PKZ request received in an Inbox 5.2 envelope into an object and stores it in the
' database. One constructor fills the fields from a whole envelope: it serializes the envelope to
' XML, reads the IC from the recipient header and the request from the message body. The other
' constructor takes a request object plus an IC; in test mode with no envelope, the data comes
' from a generated sample envelope instead. Each write method uses a caller's transaction when one
' is passed, and otherwise opens its own connection and transaction, commits it and closes it. The
' shared methods read stored XML back, or check whether a request or message row already exists.
Imports C = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
Imports CS = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class InboxZadankaPKZ

    ''' <summary>
    ''' Recipient IC kept as text. It is turned into a Decimal with Val for every database key, so
    ''' leading zeros drop out: "00111112" is written and searched as 111112.
    ''' </summary>
    Private _IC As String
    Private _Obdobi As DateTime
    Private _TerminZaslani As DateTime
    Private _ZadankaIdentifikace As String
    ''' <summary>
    ''' Stays Nothing when the request has no rows, because NaplnitObsahZeZadanky only allocates the
    ''' array when rows exist.
    ''' </summary>
    Private _InboxZadankaPKZradky() As InboxZadankaPKZradek
    ''' <summary>
    ''' Holds the serialized envelope. It is empty when the object was built from a request without
    ''' XML, and UlozitXmlObalku reads empty as "no XML to keep", so an existing stored row is
    ''' deleted rather than updated.
    ''' </summary>
    Private _XmlObalka As String

    ''' <summary>
    ''' konstruktor, který naplní obsah této třídy z Xml obálky
    ''' </summary>
    ''' <param name="ObalkaZpravy">obálka zprávy Inbox typu 5.2</param>
    ''' <remarks></remarks>
    Public Sub New(ObalkaZpravy As C.EnvelopeType)
        ' Sample content is generated only when both conditions hold: no envelope was passed and
        ' test mode is on. Every other call, including a Nothing envelope outside test mode, goes
        ' to NaplnitObsahZObalky.
        If ObalkaZpravy Is Nothing And Nastaveni.Globalni.TestModePKZ Then
            NaplnitTestovaciObsah()
        Else
            NaplnitObsahZObalky(ObalkaZpravy)
        End If
    End Sub

    ''' <summary>
    ''' konstruktor pro naplnění obsahu třídy z Bussiness modelu žádanky PKZ z Inbox XML
    ''' </summary>
    ''' <param name="ZadankaPKZ">Žádanka PKZ z Inbox XML</param>
    ''' <param name="Ico">IČ Účetní jednotky, jejímuž je žádanka určena</param>
    ''' <param name="XmlObalka">Xml objekt obalky</param>
    ''' <remarks></remarks>
    Public Sub New(ZadankaPKZ As C.ZadankaPKZ, Ico As String, Optional XmlObalka As String = "")

        ' The IC has to come from the caller here, because the request object carries no recipient
        ' header. XmlObalka defaults to an empty string, which affects what UlozitXmlObalku later
        ' does with the stored row.
        _IC = Ico
        NaplnitObsahZeZadanky(ZadankaPKZ)
        _XmlObalka = XmlObalka

    End Sub

    ''' <summary>
    ''' Fixed IC used as the recipient of the generated test envelope and for looking up its
    ''' accounting unit.
    ''' </summary>
    Private Const _TestModePKZ_SubjectICO As String = "00111112"

    Public Shared ReadOnly Property TestModePKZ_SubjectICO() As String
        Get
            Return _TestModePKZ_SubjectICO
        End Get
    End Property

    Public ReadOnly Property IC() As String
        Get
            Return _IC
        End Get
    End Property

    Public ReadOnly Property Obdobi() As DateTime
        Get
            Return _Obdobi
        End Get
    End Property

    Public ReadOnly Property TerminZaslani() As DateTime
        Get
            Return _TerminZaslani
        End Get
    End Property

    Public ReadOnly Property ZadankaIdentifikace() As String
        Get
            Return _ZadankaIdentifikace
        End Get
    End Property

    ''' <summary>
    ''' Returns the row array itself, so a caller that changes an element changes this object's
    ''' rows. It is Nothing when the request had no rows.
    ''' </summary>
    Public ReadOnly Property CastkaJednotkaUcetni() As InboxZadankaPKZradek()
        Get
            Return _InboxZadankaPKZradky
        End Get
    End Property

    Public ReadOnly Property XmlObalka() As String
        Get
            Return _XmlObalka
        End Get
    End Property

#Region "Naplnení obsahu z Xml dokumentu"

    ''' <summary>
    ''' naplní obsah třídy
    ''' </summary>
    ''' <param name="ObalkaZpravy">objekt serializovaný Xml dokumentem Inbox</param>
    ''' <remarks></remarks>
    Private Sub NaplnitObsahZObalky(ObalkaZpravy As C.EnvelopeType)

        ' i is a checkpoint set before each step, so the wrapped exception shows which step
        ' failed. For example, a message body whose item is not a ZadankaPKZ fails the assignment
        ' after i = 3 and is reported as "kontrolní bod: 3".
        Dim i As Integer = 0
        Try
            i = 1
            ' The whole envelope is serialized before anything is read from it, so XmlObalka keeps
            ' the received XML for UlozitXmlObalku to store later.
            Me._XmlObalka = TvurceXML.SerializujObjekt(ObalkaZpravy, TvurceXML.ETypKSerializaci.Envelope, "")

            i = 2
            ' The body item is assigned straight to MessageType, so an envelope whose body holds a
            ' different item type fails here at checkpoint 2.
            Dim message As CS.Inbox52.MessageType = ObalkaZpravy.EnvelopeBody.Item
            i = 3

            Dim ZadankaPKZ As C.ZadankaPKZ = message.MessageBody.Item

            i = 4
            Dim Prijemce As CS.Inbox52.RecipientSubjectType = ObalkaZpravy.EnvelopeHeader.Recipient
            i = 5
            ' The IC is taken as the text value of the recipient subject in the header. In
            ' generated test envelopes this is the IC padded to eight digits.
            Me._IC = Prijemce.Item.Value

            i = 6
            ' Reading the request is the last step, so every earlier checkpoint has to pass before
            ' any request field is set.
            NaplnitObsahZeZadanky(ZadankaPKZ)
        Catch ex As Exception
            Throw New Exception("Chyba při plnění obsahu žádanky z obálky - kontrolní bod: " & i, ex)
        End Try

    End Sub

    Private Sub NaplnitObsahZeZadanky(ZadankaPKZ As C.ZadankaPKZ)

        With ZadankaPKZ

            ' Obdobi, TerminZaslani and ZadankaIdentifikace are reached through their base types
            ' to read Value. If an element is missing, the cast yields Nothing and reading Value
            ' throws.
            Me._Obdobi = CType(.Obdobi, CS.Inbox52.DatumType).Value
            Me._TerminZaslani = CType(.TerminZaslani, CS.Inbox52.DatumType).Value
            Me._ZadankaIdentifikace = CType(.ZadankaIdentifikace, CS.Inbox52.IdentifikatorType).Value


            If .ZadankaRadek IsNot Nothing AndAlso .ZadankaRadek.Length > 0 Then
                ' Each new row object sits at the same index as its source row. An existing array
                ' is replaced, not extended.
                ReDim Me._InboxZadankaPKZradky(0 To .ZadankaRadek.Length - 1)
                For i As Integer = 0 To .ZadankaRadek.Length - 1
                    Me._InboxZadankaPKZradky(i) = New InboxZadankaPKZradek(.ZadankaRadek(i))
                Next
            End If

        End With
    End Sub

#End Region

#Region "Uložení a čtení Xml objektů do databáze"
    ''' <summary>
    ''' Returns the stored envelope XML for an IC and request identifier. When no row matches,
    ''' ExecuteScalar gives Nothing and the function returns Nothing.
    ''' </summary>
    Public Shared Function DejXmlObalkuZDatabaze(Ico As String, ZadankaIdentifikace As String) As String

        Using OleCon As New OleDbConnection(ConnectionKeeper.ConnString)

            OleCon.Open()

            Dim SelectSQL As String = "SELECT xml_zadanka FROM usp_zadanka_pkz" & _
                        " WHERE ico = ?" & _
                        " AND zadanka_identifikace = ?"
            Using Prikaz As New OleDbCommand(SelectSQL, OleCon)

                Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                ' The identifier is cut to 12 characters here, just as in every insert and update
                ' in this class, so lookups match stored keys. For example, a 14-character
                ' identifier is both stored and searched as its first 12 characters.
                Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(ZadankaIdentifikace, 12)

                Dim SerObalka As String = Prikaz.ExecuteScalar

                Return SerObalka

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Same lookup, but by the primary key id_zadanka, which UlozitXmlObalku returns and
    ''' UlozitZpravuInboxu stores with each message row.
    ''' </summary>
    Public Shared Function DejXmlObalkuZDatabaze(IdZadanka As Integer) As String

        Using OleCon As New OleDbConnection(ConnectionKeeper.ConnString)

            OleCon.Open()

            Dim SelectSQL As String = "SELECT xml_zadanka FROM usp_zadanka_pkz" & _
                        " WHERE id_zadanka = ?"
            Using Prikaz As New OleDbCommand(SelectSQL, OleCon)

                ' OleDb placeholders are positional, so the parameter name does not affect which
                ' value is bound to the single question mark.
                Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Integer)).Value = IdZadanka

                Dim SerObalka As String = Prikaz.ExecuteScalar

                Return SerObalka

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Vraci XML vybrané zprávy z obálky
    ''' </summary>
    ''' <param name="IdZadanka">Id Žádanky v tabulce usp_zadanka_pkz</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DejXmlZpravuZDatabaze(IdZadanka As Integer) As String
        ' The stored envelope is deserialized and only its body item is serialized again. The
        ' result is the message XML without the envelope header and footer.
        Dim ObalkaZpravy As C.EnvelopeType = NahravacXML.DeserializujObecnyXML(DejXmlObalkuZDatabaze(IdZadanka), GetType(C.EnvelopeType))
        Return TvurceXML.SerializujObjekt(ObalkaZpravy.EnvelopeBody.Item, TvurceXML.ETypKSerializaci.Message, "")
    End Function

    ''' <summary>
    ''' ověří zda je žádanka již uložena jako výkaz
    ''' </summary>
    ''' <remarks></remarks>
    Public Function JeUlozenaVeVykaznictvi() As Boolean

        Dim JeUlozena As Boolean = True
        ' Searches for the header row that UlozitDoVykaznictvi writes, using the same
        ' Val-converted IC and the same 12-character identifier. If a row exists, its id_vykaz is
        ' greater than zero and the function returns True.
        Dim sSQL As String = "SELECT id_vykaz FROM uc_vykaz_pkz" & _
                " WHERE ico = ?" & _
                " AND zadanka_identifikace = ?"

        Dim dbIC As Decimal = Val(_IC)

        Using OleCon As New OleDbConnection(ConnectionKeeper.ConnString)
            OleCon.Open()
            Using Prikaz As New OleDbCommand(sSQL, OleCon)
                Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = dbIC
                Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(_ZadankaIdentifikace, 12)

                JeUlozena = Prikaz.ExecuteScalar > 0
            End Using
            OleCon.Close()
        End Using

        Return JeUlozena

    End Function

    ''' <summary>
    ''' Uloží žádanku PKZ do výkaznictví jako nový výkaz
    ''' </summary>
    ''' <param name="Transaction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UlozitDoVykaznictvi(Optional Transaction As OleDb.OleDbTransaction = Nothing) As Boolean

        ' A transaction passed by the caller belongs to the caller. In that case this method
        ' neither commits, rolls back nor closes the connection, so the header, its rows and the
        ' caller's other work succeed or fail together.
        Dim TransactionProPredmet As Boolean = Not Transaction Is Nothing
        Dim Uspesne As Boolean = False

        Dim OleCon As OleDbConnection
        If TransactionProPredmet Then
            OleCon = Transaction.Connection
        Else
            OleCon = New OleDbConnection(ConnectionKeeper.ConnString)
            OleCon.Open()
            Transaction = OleCon.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        End If

        Try
            Dim dbIC As Decimal = Val(_IC)
            Dim sSQL As String
            sSQL = "INSERT INTO uc_vykaz_pkz (id_vykaz, ico, typ_pkz, zadanka_identifikace, datum_obdobi, datum_vykazu, termin_zaslani, okamzik_vytvoreni, login_vytvoreni, id_xml_zprava)"
            sSQL &= " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            ' The next id is taken inside the same transaction, and the same idVykaz is used for
            ' the header and every row, which ties the rows to their header.
            Dim idVykaz As Integer = SpojeniDb.GetNextID("uc_vykaz_pkz", "id_vykaz", OleCon, Transaction)
            Using Prikaz As New OleDbCommand(sSQL, OleCon, Transaction)
                Prikaz.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = idVykaz
                Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = dbIC
                ' typ_pkz and id_xml_zprava are always written as 0 by this method, and the
                ' datum_vykazu parameter is given Nothing.
                Prikaz.Parameters.Add(New OleDbParameter("typ_pkz", OleDbType.SmallInt)).Value = 0
                Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(_ZadankaIdentifikace, 12)
                Prikaz.Parameters.Add(New OleDbParameter("datum_obdobi", OleDbType.Date)).Value = _Obdobi
                Prikaz.Parameters.Add(New OleDbParameter("datum_vykazu", OleDbType.Date)).Value = Nothing
                Prikaz.Parameters.Add(New OleDbParameter("termin_zaslani", OleDbType.Date)).Value = _TerminZaslani
                ' okamzik_vytvoreni records the local time of the insert, and login_vytvoreni the
                ' login of the signed-in user.
                Prikaz.Parameters.Add(New OleDbParameter("okamzik_vytvoreni", OleDbType.Date)).Value = Now
                Prikaz.Parameters.Add(New OleDbParameter("login_vytvoreni", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login
                Prikaz.Parameters.Add(New OleDbParameter("id_xml_zprava", OleDbType.Integer)).Value = 0
                Prikaz.ExecuteNonQuery()

                ' When there are no rows, If substitutes an empty array, so only the header is
                ' inserted.
                For Each Radek As InboxZadankaPKZradek In If(_InboxZadankaPKZradky, New InboxZadankaPKZradek() {})

                    ' The header command is reused for each row. Its parameters are cleared and
                    ' its text replaced, while its connection and transaction stay the same.
                    Prikaz.Parameters.Clear()
                    Prikaz.CommandText = "INSERT INTO uc_vykaz_pkz_radky (id_vykaz, radek_identifikace, partner_ico, typ_krk, id_krk, vykaz_kod, vykaz_cast, polozka, sloupec, "
                    Prikaz.CommandText &= "castka_vysvetlovana, text_zadost, text_vysvetleni, vykaz_datum_prijeti, vykaz_identifikator, castka_jednotky, castka_partner)"
                    Prikaz.CommandText &= " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

                    Prikaz.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = idVykaz
                    ' Text values are cut to fixed lengths before insert: 12 characters for the
                    ' row identifier, 8 for the partner IC and 50 for the KRK and report fields. A
                    ' shorter string passes through unchanged.
                    Prikaz.Parameters.Add(New OleDbParameter("radek_identifikace", OleDbType.VarChar)).Value = Left(Radek.RadekIdentifikace, 12)
                    Prikaz.Parameters.Add(New OleDbParameter("partner_ico", OleDbType.VarChar)).Value = Left(Radek.PartnerIC, 8)
                    Prikaz.Parameters.Add(New OleDbParameter("typ_krk", OleDbType.VarChar)).Value = Left(Radek.TypKRK, 50)
                    Prikaz.Parameters.Add(New OleDbParameter("id_krk", OleDbType.VarChar)).Value = Left(Radek.IdKRK, 50)
                    Prikaz.Parameters.Add(New OleDbParameter("vykaz_kod", OleDbType.VarChar)).Value = Left(Radek.VykazKod, 50)
                    Prikaz.Parameters.Add(New OleDbParameter("vykaz_cast", OleDbType.VarChar)).Value = Left(Radek.VykazCast, 50)
                    Prikaz.Parameters.Add(New OleDbParameter("polozka", OleDbType.VarChar)).Value = Left(Radek.PolozkaCislo, 50)
                    Prikaz.Parameters.Add(New OleDbParameter("sloupec", OleDbType.VarChar)).Value = Left(Radek.Sloupec, 50)
                    Prikaz.Parameters.Add(New OleDbParameter("castka_vysvetlovana", OleDbType.Decimal)).Value = Radek.CastkaVysvetlovana
                    Prikaz.Parameters.Add(New OleDbParameter("text_zadost", OleDbType.VarChar)).Value = Radek.ZadostText
                    ' The explanation text is always inserted as an empty string. Only the request
                    ' text comes from the row.
                    Prikaz.Parameters.Add(New OleDbParameter("text_vysvetleni", OleDbType.VarChar)).Value = ""
                    Prikaz.Parameters.Add(New OleDbParameter("vykaz_datum_prijeti", OleDbType.Date)).Value = Radek.VykazDatumPrijeti
                    Prikaz.Parameters.Add(New OleDbParameter("vykaz_identifikator", OleDbType.VarChar)).Value = Radek.VykazIdentifikator
                    Prikaz.Parameters.Add(New OleDbParameter("castka_jednotky", OleDbType.Decimal)).Value = Radek.CastkaJednotkaUcetni
                    Prikaz.Parameters.Add(New OleDbParameter("castka_partner", OleDbType.Decimal)).Value = Radek.CastkaPartner
                    Prikaz.ExecuteNonQuery()
                Next

            End Using

            ' Only a transaction opened by this method is committed here. Under a caller's
            ' transaction the rows stay uncommitted until the caller decides.
            If Not TransactionProPredmet Then Transaction.Commit()
            Uspesne = True

        Catch ex As Exception

            ' On any failure, this method rolls back and closes only what it opened itself. It
            ' then rethrows with the request identifier and IC in the message and the original
            ' exception as inner exception.
            If Not TransactionProPredmet AndAlso Not Transaction Is Nothing Then Transaction.Rollback()
            Uspesne = False
            If Not TransactionProPredmet Then OleCon.Close()

            Throw New Exception("Při pokusu o uložení žádanky výkazu PKZ " & _ZadankaIdentifikace & " pro IČO " & _IC & " nastala chyba: " & vbNewLine & ex.Message, ex)

        End Try

        If Not TransactionProPredmet Then OleCon.Close()

        Return Uspesne

    End Function

    ''' <summary>
    ''' Makes the usp_zadanka_pkz row for this IC and identifier match XmlObalka. With no row and
    ''' XML present it inserts a row; with a row and XML present it updates the XML; with a row and
    ''' empty XML it deletes the row; with no row and empty XML it does nothing. It returns the row
    ''' id, which stays the old id even after a delete, and 0 when no row existed and nothing was
    ''' inserted.
    ''' </summary>
    Private Function UlozitXmlObalku(Optional ByVal Transaction As OleDb.OleDbTransaction = Nothing) As Integer

        Dim TransactionProPredmet As Boolean = Not Transaction Is Nothing
        Dim dbIC As Decimal = Val(_IC)
        Dim IdZadanka As Integer = 0
        Dim OleCon As OleDbConnection

        If TransactionProPredmet Then
            OleCon = Transaction.Connection
        Else
            OleCon = New OleDbConnection(ConnectionKeeper.ConnString)
            OleCon.Open()
            Transaction = OleCon.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        End If

        Dim SelectSQL As String = "SELECT id_zadanka FROM usp_zadanka_pkz" & _
                    " WHERE ico = ?" & _
                    " AND zadanka_identifikace = ?"
        Using Prikaz As New OleDbCommand(SelectSQL, OleCon, Transaction)
            Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = dbIC
            Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(_ZadankaIdentifikace, 12)
            ' The lookup runs inside the transaction, so rows inserted earlier in the same
            ' transaction are seen. When nothing is found, Nothing converts to 0 and leads to the
            ' insert branch.
            IdZadanka = Prikaz.ExecuteScalar

            Try

                Prikaz.Parameters.Clear()

                If IdZadanka = 0 Then

                    If XmlObalka = "" Then

                        ' An empty statement text is the signal, checked below, that no command
                        ' should run.
                        SelectSQL = "" 'už je smazána

                    Else

                        IdZadanka = SpojeniDb.GetNextID("usp_zadanka_pkz", "id_zadanka", OleCon, Transaction)
                        ' Parameters are added in the order of the question marks in the INSERT
                        ' built below, because OleDb binds by position and not by name.
                        Prikaz.Parameters.Add(New OleDbParameter("id_zadanka", OleDbType.Integer)).Value = IdZadanka
                        Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(_ZadankaIdentifikace, 12)
                        Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = dbIC
                        Prikaz.Parameters.Add(New OleDbParameter("xml_zadanka", OleDbType.LongVarChar)).Value = XmlObalka

                        SelectSQL = "INSERT INTO usp_zadanka_pkz" & _
                        " (id_zadanka, zadanka_identifikace, ico, xml_zadanka)" & _
                        " VALUES (?, ?, ?, ?)"

                    End If

                Else

                    If XmlObalka = "" Then

                        Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = dbIC
                        Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(_ZadankaIdentifikace, 12)
                        Prikaz.Parameters.Add(New OleDbParameter("id_zadanka", OleDbType.Integer)).Value = IdZadanka

                        ' The delete matches on IC, identifier and the id just read, so only the
                        ' row found by the lookup is removed.
                        SelectSQL = "DELETE usp_zadanka_pkz" & _
                        " WHERE ico = ?" & _
                        " And zadanka_identifikace = ?" & _
                        " And id_zadanka = ?"

                    Else
                        ' The XML parameter comes first because it fills the SET placeholder,
                        ' which comes before the three WHERE placeholders.
                        Prikaz.Parameters.Add(New OleDbParameter("xml_zadanka", OleDbType.LongVarChar)).Value = XmlObalka
                        Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = dbIC
                        Prikaz.Parameters.Add(New OleDbParameter("zadanka_identifikace", OleDbType.VarChar)).Value = Left(_ZadankaIdentifikace, 12)
                        Prikaz.Parameters.Add(New OleDbParameter("id_zadanka", OleDbType.Integer)).Value = IdZadanka

                        SelectSQL = "UPDATE usp_zadanka_pkz" & _
                        " Set xml_zadanka = ?" & _
                        " WHERE ico = ?" & _
                        " And zadanka_identifikace = ?" & _
                        " And id_zadanka = ?"
                    End If

                End If

                If SelectSQL <> "" Then

                    Prikaz.CommandText = SelectSQL
                    Prikaz.ExecuteNonQuery()

                End If

                ' A transaction opened here is committed right after the single write. A caller's
                ' transaction is left open.
                If Not TransactionProPredmet Then Transaction.Commit()

            Catch ex As Exception

                If Not TransactionProPredmet AndAlso Not Transaction Is Nothing Then
                    Transaction.Rollback()
                End If

                IdZadanka = 0
                Throw New Exception("Při pokusu o uložení xml do tabulky ""usp_zadanka_pkz"" pro žádanku PKZ " & _ZadankaIdentifikace & " pro IČO " & _IC & " nastala chyba: " & vbNewLine & ex.Message, ex)
            End Try

        End Using

        If Not TransactionProPredmet Then OleCon.Close()

        Return IdZadanka

    End Function

#End Region

    ''' <summary>
    ''' Uloží do tabulky usp_inbox_zprava_zadanka
    ''' </summary>
    ''' <param name="ZpravaType"></param>
    ''' <param name="Transaction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UlozitZpravuInboxu(ByVal ZpravaType As CS.Inbox52.ZpravaType, Optional ByVal Transaction As OleDb.OleDbTransaction = Nothing) As Boolean
        ' Unpacks the Inbox 5.2 message fields from their typed wrappers and hands them to the
        ' common private overload.
        Dim sZadankaId As String = CType(ZpravaType.ZpravaId, CS.Inbox52.IdentifikatorType).Value
        Dim sZadankaNazev As String = CType(ZpravaType.ZpravaNazev, CS.Inbox52.TextType).Value
        Dim sRefIdPrenosu As String = CType(ZpravaType.RefIdPrenosu, CS.Inbox52.IdentifikatorType).Value
        Dim dtDatumVytvoreni As DateTime = ZpravaType.ZpravaDatumVytvoreni.Value
        Return UlozitZpravuInboxu(sZadankaId, sZadankaNazev, sRefIdPrenosu, dtDatumVytvoreni, Transaction)
    End Function

    ''' <summary>
    ''' Same unpacking for Inbox 5.4 messages, so both versions end up in the same tables.
    ''' </summary>
    Public Function UlozitZpravuInboxu(ByVal ZpravaType As CS.Inbox54.ZpravaType, Optional ByVal Transaction As OleDb.OleDbTransaction = Nothing) As Boolean
        Dim sZadankaId As String = CType(ZpravaType.ZpravaId, CS.Inbox54.IdentifikatorType).Value
        Dim sZadankaNazev As String = CType(ZpravaType.ZpravaNazev, CS.Inbox54.TextType).Value
        Dim sRefIdPrenosu As String = CType(ZpravaType.RefIdPrenosu, CS.Inbox54.IdentifikatorType).Value
        Dim dtDatumVytvoreni As DateTime = ZpravaType.ZpravaDatumVytvoreni.Value
        Return UlozitZpravuInboxu(sZadankaId, sZadankaNazev, sRefIdPrenosu, dtDatumVytvoreni, Transaction)
    End Function

    ''' <summary>
    ''' Stores the envelope XML first and then a message row that points to it. Both steps use one
    ''' transaction, so when this method owns the transaction, either both are committed or both are
    ''' rolled back.
    ''' </summary>
    Private Function UlozitZpravuInboxu(ByVal sZadankaId As String, ByVal sZadankaNazev As String, ByVal sRefIdPrenosu As String, ByVal dtDatumVytvoreni As DateTime, Optional ByVal Transaction As OleDb.OleDbTransaction = Nothing) As Boolean
        Dim Uspesne As Boolean = False
        Dim TransactionProPredmet As Boolean = Not Transaction Is Nothing

        ' otevřít JEN tehdy, když není zadán
        Dim OleCon As OleDbConnection
        If TransactionProPredmet Then
            OleCon = Transaction.Connection
        Else
            OleCon = New OleDbConnection(ConnectionKeeper.ConnString)
            OleCon.Open()
            Transaction = OleCon.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        End If

        Try
            ' The transaction is passed on, so UlozitXmlObalku neither commits nor closes. Its
            ' returned id becomes the link from the message row; it is 0 when no XML was kept and
            ' no row existed.
            Dim idZadanka As Integer = UlozitXmlObalku(Transaction)

            Dim SelectSQL As String = "INSERT INTO usp_inbox_zprava_zadanka (id_inbox_zprava_zadanka, id_zadanka, zprava_zadanka_id, zadanka_nazev, ref_id_prenosu, datum_vytvoreni)"
            SelectSQL &= " VALUES (?, ?, ?, ?, ?, ?)"
            Using Prikaz As New OleDbCommand(SelectSQL, OleCon, Transaction)

                ' The new id is taken inside the same transaction as the insert that uses it.
                Dim idZpravaZadanka As Integer = SpojeniDb.GetNextID("usp_inbox_zprava_zadanka", "id_inbox_zprava_zadanka", OleCon, Transaction)

                Prikaz.Parameters.Add(New OleDbParameter("id_inbox_zprava_zadanka", OleDbType.Integer)).Value = idZpravaZadanka
                Prikaz.Parameters.Add(New OleDbParameter("id_zadanka", OleDbType.Integer)).Value = idZadanka
                Prikaz.Parameters.Add(New OleDbParameter("zprava_zadanka_id", OleDbType.Char)).Value = sZadankaId
                Prikaz.Parameters.Add(New OleDbParameter("zadanka_nazev", OleDbType.VarChar)).Value = sZadankaNazev
                Prikaz.Parameters.Add(New OleDbParameter("ref_id_prenosu", OleDbType.Char)).Value = sRefIdPrenosu
                Prikaz.Parameters.Add(New OleDbParameter("datum_vytvoreni", OleDbType.Date)).Value = dtDatumVytvoreni

                Try
                    Prikaz.ExecuteNonQuery()

                    ' This single commit makes both the envelope row and the message row permanent
                    ' together.
                    If Not TransactionProPredmet Then Transaction.Commit()

                    Uspesne = True

                Catch ex As Exception

                    If Not TransactionProPredmet Then
                        If Not Transaction Is Nothing Then Transaction.Rollback()
                    End If

                    Uspesne = False
                    Throw New Exception("Při pokusu o uložení zprávy Inboxu k žádance PKZ do tabulky ""usp_inbox_zprava_zadanka"" nastala chyba: " & vbNewLine & ex.Message, ex)

                End Try

            End Using
        Catch
            ' After a commit or rollback the transaction's Connection becomes Nothing. The check
            ' therefore skips a second rollback when the inner handler has already rolled back,
            ' and the bare Throw keeps the original exception.
            If Not TransactionProPredmet Then
                If Transaction.Connection IsNot Nothing Then Transaction.Rollback()
                OleCon.Close()
            End If
            Throw
        End Try

        'zavřít JEN tehdy, když nebyl zadán Transaction
        If Not TransactionProPredmet Then OleCon.Close()

        Return Uspesne

    End Function

    ''' <summary>
    ''' Kontroluje, zda je již uložena zpráva inboxu do tabulky usp_inbox_zprava_zadanka
    ''' </summary>
    ''' <param name="InboxZpravaId">ID zprávy Inboxu vůči které se kontroluje existence tabulce usp_inbox_zprava_zadanka</param>
    ''' <remarks></remarks>
    Public Shared Function JeUlozenaZpravaInboxu(ByVal InboxZpravaId As String) As Boolean

        ' Looks up a message row by the Inbox message id alone, so a caller can tell whether a
        ' message has already been stored before calling UlozitZpravuInboxu again.
        Dim JeUlozena As Boolean = True
        Dim sSQL As String = "SELECT id_inbox_zprava_zadanka FROM usp_inbox_zprava_zadanka" & _
                " WHERE zprava_zadanka_id = ?"

        Using OleCon As New OleDbConnection(ConnectionKeeper.ConnString)
            OleCon.Open()
            Using Prikaz As New OleDbCommand(sSQL, OleCon)
                Prikaz.Parameters.Add(New OleDbParameter("zprava_zadanka_id", OleDbType.Char)).Value = InboxZpravaId
                JeUlozena = Prikaz.ExecuteScalar > 0
            End Using
            OleCon.Close()
        End Using

        Return JeUlozena

    End Function

#Region "Testování"

    ''' <summary>
    ''' Naplneni testovacimi daty
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NaplnitTestovaciObsah()

        ' Builds a sample request with two rows. The first row leaves the KRK fields, section and
        ' column unset; the second sets them all, some to empty strings. This covers both the
        ' missing and the empty values that the row insert has to handle.
        Dim ZadankaPKZ As New CS.Inbox52.ZadankaPKZ
        With ZadankaPKZ
            .ZadankaIdentifikace = New CS.Inbox52.ZadankaIdentifikaceType
            CType(.ZadankaIdentifikace, CS.Inbox52.IdentifikatorType).Value = "000000000001"

            .Obdobi = New CS.Inbox52.DatumXMLOmezenyRozsahType
            CType(.Obdobi, CS.Inbox52.DatumType).Value = DateSerial(2015, 12, 31)
            .TerminZaslani = New CS.Inbox52.DatumXMLOmezenyRozsahType
            CType(.TerminZaslani, CS.Inbox52.DatumType).Value = DateSerial(2016, 1, 31)

            ' řádky
            ReDim .ZadankaRadek(0 To 1)

            ' první řádek
            .ZadankaRadek(0) = New CS.Inbox52.ZadankaRadekType
            With .ZadankaRadek(0)
                .RadekIdentifikace = New CS.Inbox52.RadekIdentifikaceType
                CType(.RadekIdentifikace, CS.Inbox52.IdentifikatorType).Value = "ABC001"

                .PartnerIC = New CS.Inbox52.SubjektICOType
                CType(.PartnerIC, CS.Inbox52.IdentifikatorType).Value = "99999999"

                .VykazKod = New CS.Inbox52.VykazKodType
                CType(.VykazKod, CS.Inbox52.IdentifikatorType).Value = "C002"

                .PolozkaCislo = New CS.Inbox52.IdentifikatorType
                .PolozkaCislo.Value = "A.I.9."

                .CastkaVysvetlovana = New CS.Inbox52.FinancniCastkaType
                CType(.CastkaVysvetlovana, CS.Inbox52.CenaType).Value = 1000

                .ZadostText = New CS.Inbox52.TextType
                .ZadostText.Value = "Text žádosti o vysvětlení"

            End With

            ' druhý řádek
            .ZadankaRadek(1) = New CS.Inbox52.ZadankaRadekType

            With .ZadankaRadek(1)
                .RadekIdentifikace = New CS.Inbox52.RadekIdentifikaceType
                CType(.RadekIdentifikace, CS.Inbox52.IdentifikatorType).Value = "000000000003"

                .PartnerIC = New CS.Inbox52.SubjektICOType
                CType(.PartnerIC, CS.Inbox52.IdentifikatorType).Value = "99999999"

                .TypKRK = New CS.Inbox52.IdentifikatorType
                .TypKRK.Value = "KK451"

                .IdKRK = New CS.Inbox52.IdentifikatorType
                .IdKRK.Value = "33043"

                .VykazKod = New CS.Inbox52.VykazKodType
                CType(.VykazKod, CS.Inbox52.IdentifikatorType).Value = "C030"

                .VykazCast = New CS.Inbox52.IdentifikatorType
                .VykazCast.Value = ""

                .PolozkaCislo = New CS.Inbox52.IdentifikatorType
                .PolozkaCislo.Value = ""

                .Sloupec = New CS.Inbox52.IdentifikatorType
                .Sloupec.Value = ""

                .CastkaVysvetlovana = New CS.Inbox52.FinancniCastkaType
                CType(.CastkaVysvetlovana, CS.Inbox52.CenaType).Value = 90000

                .ZadostText = New CS.Inbox52.TextType
                .ZadostText.Value = "Text žádosti o vysvětlení"

            End With
        End With

        ' The sample request is wrapped in a full envelope and sent through the same path as a
        ' received one, so the test object also gets serialized XML and an IC from the recipient
        ' header.
        Dim Obalka As C.EnvelopeType = TestModePKZ_DejZadankuPKZvObalce(ZadankaPKZ)

        NaplnitObsahZObalky(Obalka)

    End Sub

    ''' <summary>
    ''' Builds an Inbox 5.2 envelope around the request. The message header has a fixed id and the
    ''' current UTC time, the sender comes from SubjektCSUIS, and the recipient is the accounting
    ''' unit of the test IC. Authentication, reference ids and footer contents are left Nothing.
    ''' </summary>
    Private Function TestModePKZ_DejZadankuPKZvObalce(Zadanka As C.ZadankaPKZ) As C.EnvelopeType

        Dim CSUIS As SubjektCSUIS = SubjektCSUIS.VratSubjektCSUIS()
        ' The unit is loaded by the test IC converted to Decimal, and its name and IC fill the
        ' recipient subject.
        Dim UcJed As New UcetniJednotka(CDec(TestModePKZ_SubjectICO))

        Dim message As New C.MessageType
        With message
            .MessageHeader = New C.MessageHeaderType
            With .MessageHeader

                .MessageId = New C.MessageIdType
                CType(.MessageId, C.IdentifikatorType).Value = "001bf99999999f05a08a2015f11a22"

                .DateTimeCreated = New C.DatumCasType
                ' Now is converted to UTC to match the literal Z that the format writes.
                .DateTimeCreated.Value = Format(Now.ToUniversalTime(), "yyyy-MM-ddTHH:mm:ss.0Z")

            End With

            .MessageBody = New C.MessageBodyType
            .MessageBody.Item = Zadanka
            .MessageFooter = New C.MessageFooterType
        End With

        Dim ObalkaZpravy As New C.EnvelopeType
        ObalkaZpravy.EnvelopeHeader = New C.EnvelopeHeaderType

        With ObalkaZpravy.EnvelopeHeader

            .Authentication = Nothing

            .TransactionId = New C.MessageIdType1
            ' The transaction id uses the same fixed value as the message id.
            CType(.TransactionId, C.IdentifikatorType).Value = "001bf99999999f05a08a2015f11a22"

            .ReferenceTransactionId = Nothing

            .DateTimeCreated = New C.DatumCasType
            .DateTimeCreated.Value = Format(Now.ToUniversalTime(), "yyyy-MM-ddTHH:mm:ss.0Z")

            .Sender = New C.SenderSubjectType
            With .Sender
                .Module = New C.ModuleType
                CType(.Module, C.IdentifikatorType).Value = CSUIS.Module
                .SubjectName = New C.TextType
                .SubjectName.Value = CSUIS.SubjectName
                .SubjectUnitId = Nothing
                Dim CSUIS_IC As New C.SubjectIdType
                ' Formatting with "00000000" pads the IC to eight digits, so an IC whose value is
                ' 111112 is written as "00111112".
                CType(CSUIS_IC, C.IdentifikatorType).Value = Format(CDec(CSUIS.IC), "00000000")
                .Item = CSUIS_IC

                .ResponsiblePerson = New C.PersonType
                With .ResponsiblePerson
                    .PersonName = New C.TextType
                    .PersonName.Value = "Administrator CSUIS"
                    .Email = New C.EmailType
                    CType(.Email, C.IdentifikatorType).Value = "csuis_admin@mfcr.cz"
                    .PersonId = New C.PersonIdType
                    CType(.PersonId, C.IdentifikatorType).Value = "1"
                End With

            End With

            .Recipient = New C.RecipientSubjectType
            With .Recipient
                .Module = Nothing
                .SubjectName = New C.TextType
                .SubjectName.Value = UcJed.Nazev
                .SubjectUnitId = Nothing
                Dim UCJednRecip As New C.SubjektICOType
                ' The recipient IC is padded the same way, and this padded text is what
                ' NaplnitObsahZObalky stores as _IC.
                CType(UCJednRecip, C.IdentifikatorType).Value = Format(CDec(UcJed.ICO), "00000000")
                .Item = UCJednRecip

            End With
        End With

        ObalkaZpravy.EnvelopeBody = New C.EnvelopeBodyType
        ' The message is placed in the envelope body, which is where NaplnitObsahZObalky looks for
        ' it.
        ObalkaZpravy.EnvelopeBody.Item = message

        ObalkaZpravy.EnvelopeFooter = New C.EnvelopeFooterType
        With ObalkaZpravy.EnvelopeFooter
            .Processing = Nothing
            .Signature = Nothing

        End With

        ' The envelope is returned by assigning it to the function name.
        TestModePKZ_DejZadankuPKZvObalce = ObalkaZpravy

    End Function


#End Region

End Class
