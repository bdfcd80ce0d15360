' Turns processing-status messages from either the Inbox52 or the Inbox54 schema into plain
' objects, stores them in the database and reads their details back. An InboxStavZpracovani holds
' one status and owns a list of InboxDetailZpracovani records. It is built either from a
' deserialized message or from stored column values; in the second case, a positive IdZpravaStav
' reloads the details through DejDetailyZpracovani. UlozZpravuIB inserts the status row and then
' one row per detail in a single transaction. After the commit it maps the status id to an action
' and records that action on the UcetniVykaz reached through the matching Obalka.
Imports Syvafen.Fenix.SpolecneKlient
Public Class InboxDetailZpracovani
	Private _Cas As Date
	Private _Komponenta As String
	Private _Typ As String
	Private _Popis As String

	''' <summary>
	''' Copies the Value of each Inbox52 wrapper element. ZaznamTyp is cast with CType, so an object
	''' that is not an Inbox52.IdentifikatorType raises InvalidCastException.
	''' </summary>
	Public Sub New(ByVal Detail As Csuis.Inbox52.DetailZpracovaniType)
		With Detail
			_Cas = .Timestamp.Value
			_Komponenta = .Komponenta.Value
			_Typ = CType(.ZaznamTyp, Csuis.Inbox52.IdentifikatorType).Value
			_Popis = .ZaznamText.Value
		End With
	End Sub

	''' <summary>
	''' Mirrors the Inbox52 overload field for field, so both schema versions give the same record
	''' shape.
	''' </summary>
	Public Sub New(ByVal Detail As Csuis.Inbox54.DetailZpracovaniType)
		With Detail
			_Cas = .Timestamp.Value
			_Komponenta = .Komponenta.Value
			_Typ = CType(.ZaznamTyp, Csuis.Inbox54.IdentifikatorType).Value
			_Popis = .ZaznamText.Value
		End With
	End Sub

	''' <summary>
	''' Rebuilds a record from stored columns. The detail table has no component column, so
	''' Komponenta is always "?" here.
	''' </summary>
	Public Sub New(ByVal DatumCas As Date, ByVal TypZaznamu As String, ByVal Zaznam As String)
		_Cas = DatumCas
		_Komponenta = "?"
		_Typ = TypZaznamu
		_Popis = Zaznam
	End Sub

	Public ReadOnly Property Cas() As Date
		Get
			Return _Cas
		End Get
	End Property

	Public ReadOnly Property Komponenta() As String
		Get
			Return _Komponenta
		End Get
	End Property

	Public ReadOnly Property Typ() As String
		Get
			Return _Typ
		End Get
	End Property

	Public ReadOnly Property Popis() As String
		Get
			Return _Popis
		End Get
	End Property
End Class

''' <summary>
''' One processing status with its detail records; UlozZpravuIB persists it and the column-based
''' constructor reloads it.
''' </summary>
Public Class InboxStavZpracovani
	Private _Typ As String
	Private _Id As String
	''' <summary>
	''' Only the column-based constructor sets this; the message-based constructors leave it at the
	''' default Date value.
	''' </summary>
	Private _DatumZpravy As Date
	Private _Nazev As String
	Private _Popis As String
	Private _RefIdPrenosu As String
	''' <summary>
	''' Created together with the object, so DetailyZpracovani is never Nothing and the constructors
	''' can append to it directly.
	''' </summary>
	Private _DetailyZpracovani As New List(Of InboxDetailZpracovani)
	''' <summary>
	''' Only set by the column-based constructor. Elsewhere it stays Nothing, and the IdZpravaInbox
	''' property then returns "" because Trim turns Nothing into an empty string.
	''' </summary>
	Private _IdZpravaInbox As String

	Public Sub New(ByVal StavZpracovani As Csuis.Inbox52.StavZpracovaniType)
		With StavZpracovani
			_Id = CType(.StavId, Csuis.Inbox52.IdentifikatorType).Value
			_Nazev = CType(.StavNazev, Csuis.Inbox52.TextType).Value
			_Popis = .StavPopis.Value
			_RefIdPrenosu = CType(.RefIdPrenosu, Csuis.Inbox52.IdentifikatorType).Value
			_Typ = CType(.StavTyp, Csuis.Inbox52.IdentifikatorType).Value

			' Keeps the details in message order. An empty array adds nothing, but the array
			' itself must not be Nothing, or .Length throws.
			For i As Integer = 0 To .DetailyZpracovani.Length - 1
				_DetailyZpracovani.Add(New InboxDetailZpracovani(.DetailyZpracovani(i)))
			Next
		End With
	End Sub

	Public Sub New(ByVal StavZpracovani As Csuis.Inbox54.StavZpracovaniType)
		With StavZpracovani
			_Id = CType(.StavId, Csuis.Inbox54.IdentifikatorType).Value
			_Nazev = CType(.StavNazev, Csuis.Inbox54.TextType).Value
			_Popis = .StavPopis.Value
			_RefIdPrenosu = CType(.RefIdPrenosu, Csuis.Inbox54.IdentifikatorType).Value
			_Typ = CType(.StavTyp, Csuis.Inbox54.IdentifikatorType).Value

			For i As Integer = 0 To .DetailyZpracovani.Length - 1
				_DetailyZpracovani.Add(New InboxDetailZpracovani(.DetailyZpracovani(i)))
			Next
		End With
	End Sub


	''' <summary>
	''' Builds the object from stored column values. IdZpravaStav defaults to 0, which skips the
	''' detail query.
	''' </summary>
	Public Sub New(ByVal StavId As String, ByVal StavNazev _
	 As String, ByVal StavPopis As String, ByVal StavTyp As String, ByVal RefIdPrenosu As String, ByVal DatumVytvoreni As Date _
	 , ByVal IdZpravaInbox As String, Optional ByVal IdZpravaStav As Integer = 0)
		_Id = StavId
		_IdZpravaInbox = IdZpravaInbox
		_Nazev = StavNazev
		_Popis = StavPopis
		_Typ = StavTyp
		_RefIdPrenosu = RefIdPrenosu
		_DatumZpravy = DatumVytvoreni
		' Only a positive id triggers a database read, so the object can be built without a
		' database connection when the id is 0 or negative.
		If IdZpravaStav > 0 Then
			Me.NaplnDetailyZpracovani(Me.DejDetailyZpracovani(IdZpravaStav))
		End If


	End Sub

	Public ReadOnly Property Typ() As String
		Get
			Return _Typ
		End Get
	End Property

	Public ReadOnly Property Id() As String
		Get
			Return _Id
		End Get
	End Property

	Public ReadOnly Property DatumZpravy() As Date
		Get
			Return _DatumZpravy
		End Get
	End Property

	Public ReadOnly Property Nazev() As String
		Get
			Return _Nazev
		End Get
	End Property

	Public ReadOnly Property Popis() As String
		Get
			Return _Popis
		End Get
	End Property

	Public ReadOnly Property RefIdPrenosu() As String
		Get
			' Strips surrounding spaces so the value can be used directly as the lookup key for
			' the Obalka in UlozZpravuIB.
			Return Trim(_RefIdPrenosu)
		End Get
	End Property

	Public ReadOnly Property DetailyZpracovani() As List(Of InboxDetailZpracovani)
		Get
			' Returns the live list rather than a copy; anything added through it, as
			' NaplnDetailyZpracovani does, changes this object.
			Return _DetailyZpracovani
		End Get
	End Property

	Public ReadOnly Property IdZpravaInbox() As String
		Get
			Return Trim(_IdZpravaInbox)
		End Get
	End Property

	''' <summary>
	''' Replaces Nothing or "" with a single space; for example, an empty detail Popis is stored as
	''' " ".
	''' </summary>
	Private Function GetNoEmptyString(ByVal text As String) As String
		If String.IsNullOrEmpty(text) Then
			Return " "
		Else
			Return text
		End If
	End Function

	Public Function UlozZpravuIB(ByVal HlavickaZpravy As InboxZprava) As Integer
		UlozZpravuIB = 0
		' The Obalka is found by this status's trimmed RefIdPrenosu before the transaction starts.
		' A result of 0 or less is still inserted, but it skips the action step after the commit.
		Dim IdObalka As Integer = Obalka.DejIdObalkyDleTransactionId(Me.RefIdPrenosu)
		Const SqlIns As String = _
		 "INSERT INTO usp_inbox_zprava_stav (id_inbox_zprava_stav, id_obalka, zprava_stav_id, stav_id, stav_nazev " & _
		 ", stav_popis, stav_typ, ref_id_prenosu, datum_vytvoreni)" & _
		 " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
		Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
			Dim act As OleDb.OleDbTransaction = Nothing
			conn.Open()
			' The header insert, every detail insert and every GetNextID call share this
			' connection and transaction. The commit therefore publishes all of them together, and
			' an exception before it leaves nothing committed.
			act = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
			Dim IdZprava As Integer = SpojeniDb.GetNextID("usp_inbox_zprava_stav", "id_inbox_zprava_stav", conn, act)
			Using cmd As New OleDb.OleDbCommand(SqlIns, conn)
				With cmd
					.Transaction = act
					.Parameters.Add(New OleDb.OleDbParameter("id_inbox_zprava_stav", OleDb.OleDbType.Integer)).Value = IdZprava
					.Parameters.Add(New OleDb.OleDbParameter("id_obalka", OleDb.OleDbType.Integer)).Value = IdObalka
					' Message id, transfer reference and creation date come from the
					' HlavickaZpravy header, not from this object. Left cuts each text to its
					' column width, e.g. a 40-character id keeps its first 36 characters.
					.Parameters.Add(New OleDb.OleDbParameter("zprava_stav_id", OleDb.OleDbType.Char)).Value = Microsoft.VisualBasic.Left(HlavickaZpravy.IdZprava, 36)
					.Parameters.Add(New OleDb.OleDbParameter("stav_id", OleDb.OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(_Id, 10)
					.Parameters.Add(New OleDb.OleDbParameter("stav_nazev", OleDb.OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(_Nazev, 255)
					.Parameters.Add(New OleDb.OleDbParameter("stav_popis", OleDb.OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(_Popis, 255)
					.Parameters.Add(New OleDb.OleDbParameter("stav_typ", OleDb.OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(_Typ, 10)
					.Parameters.Add(New OleDb.OleDbParameter("ref_id_prenosu", OleDb.OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(HlavickaZpravy.RefIdPrenosu, 36)
					.Parameters.Add(New OleDb.OleDbParameter("datum_vytvoreni", OleDb.OleDbType.Date)).Value = HlavickaZpravy.DatumVytvoreni
					.ExecuteNonQuery()

					'detaily
					For Each Detail As InboxDetailZpracovani In DetailyZpracovani
						Dim IdDetail As Integer
						' The same command is reused for the details. Clearing the parameters and
						' replacing CommandText keeps the five positional ? markers matched to the
						' five parameters that follow, in order.
						.Parameters.Clear()
						IdDetail = SpojeniDb.GetNextID("usp_inbox_zprava_stav_detail", "id_inbox_zprava_stav_detail", conn, act)
						.CommandText = "INSERT INTO usp_inbox_zprava_stav_detail (id_inbox_zprava_stav_detail, id_inbox_zprava_stav, cas_zaznamu, typ_zaznamu, zaznam)"
						.CommandText &= " VALUES (?, ?, ?, ?, ?)"

						.Parameters.Add(New OleDb.OleDbParameter("id_inbox_zprava_stav_detail", OleDb.OleDbType.Integer)).Value = IdDetail
						' Links each detail row to the status row whose id was just generated.
						.Parameters.Add(New OleDb.OleDbParameter("id_inbox_zprava_stav", OleDb.OleDbType.Integer)).Value = IdZprava
						.Parameters.Add(New OleDb.OleDbParameter("cas_zaznamu", OleDb.OleDbType.Date)).Value = Detail.Cas
						' Truncation runs before the blank substitution, so an empty or missing
						' type is stored as " ".
						.Parameters.Add(New OleDb.OleDbParameter("typ_zaznamu", OleDb.OleDbType.VarChar)).Value = GetNoEmptyString(Microsoft.VisualBasic.Left(Detail.Typ, 10))
						.Parameters.Add(New OleDb.OleDbParameter("zaznam", OleDb.OleDbType.LongVarChar)).Value = GetNoEmptyString(Detail.Popis)
						.ExecuteNonQuery()
					Next
				End With
			End Using
			' The commit happens only after every detail is written. The method returns the new
			' status row id.
			act.Commit()
			conn.Close()
			UlozZpravuIB = IdZprava
		End Using

		' Runs after the commit, so a failure from here on leaves the stored rows in place.
		If IdObalka > 0 Then
			Dim objObalka As Obalka = New Obalka(IdObalka)
			If Not objObalka Is Nothing Then
				' When the Obalka's message yields no UcetniVykaz, no action is recorded.
				Dim v As UcetniVykaz = objObalka.Zprava.DejVykazZpravy()
				Dim dt As Date = HlavickaZpravy.DatumVytvoreni
				If Not v Is Nothing Then
					Dim akce As AkceVykazu.EAkceVykazu
					' Normalises the id before matching, e.g. " procok " becomes "PROCOK".
					Dim idStavu As String = UCase(Trim(_Id))
					' DELVD, VVKOK and MVKOK mean processing is in progress, and PROCOK means
					' processed OK. Every other id, including unknown ones, is recorded as a
					' returned error.
					Select Case idStavu
						Case "DELVD", "VVKOK", "MVKOK"
							akce = AkceVykazu.EAkceVykazu.CsúisProbíháZpracování
						Case "PROCOK"
							akce = AkceVykazu.EAkceVykazu.CsúisZpracovánoOK
						Case Else	' "DELNOK", "VVKNOK"
							akce = AkceVykazu.EAkceVykazu.CsúisVrácenaChyba
					End Select
					'Zapište akci do stavu - pro hlavní výkaz i PAR, GAR
					With v
						' The action is dated with the header's creation date, not with the
						' current time.
						.PridejAkciVykazu(akce, v.InterniCisloTypu, dt)

						Dim par_required, gar_required As Boolean

						' Only PRI-type reports test their inner XML for companions. Each
						' companion found is built for the same Rok, Obdobi and Ico and gets the
						' same action and date.
						If .InterniCisloTypu = TypVykazu.EOznaceniTypu.PRI Then
							OdesilacVykazu.TestVykaz_PRI_GAR_PAR(objObalka.Zprava.DejVnitrniXMLVykazu(), par_required, gar_required)
							If par_required Then
								Dim par As New UcetniVykaz(.Rok, .Obdobi, .Ico, TypVykazu.EOznaceniTypu.GAR)
								If Not par Is Nothing Then par.PridejAkciVykazu(akce, par.InterniCisloTypu, dt)
							End If

							If gar_required Then
								Dim gar As New UcetniVykaz(.Rok, .Obdobi, .Ico, TypVykazu.EOznaceniTypu.PAR)
								If Not gar Is Nothing Then gar.PridejAkciVykazu(akce, gar.InterniCisloTypu, dt)
							End If
						End If
					End With

				End If
			End If

		End If			'obalka jde k nam z inboxu
	End Function

	''' <summary>
	''' Returns the details of one stored status, oldest cas_zaznamu first, or an empty list when
	''' there are none.
	''' </summary>
	Public Function DejDetailyZpracovani(ByVal IdZpravy As Integer) As List(Of InboxDetailZpracovani)
		DejDetailyZpracovani = New List(Of InboxDetailZpracovani)
		Const sql As String = "SELECT cas_zaznamu, typ_zaznamu, zaznam" & _
		 " FROM usp_inbox_zprava_stav_detail WHERE id_inbox_zprava_stav=?" & _
		 " ORDER BY cas_zaznamu"
		Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
			conn.Open()
			Using cmd As New OleDb.OleDbCommand(sql, conn)
				cmd.Parameters.Add(New OleDb.OleDbParameter("id_inbox_zprava_stav", OleDb.OleDbType.Integer)).Value = IdZpravy
				Using reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
					Dim rdr As OleDb.OleDbDataReader = reader
					While rdr.Read()
						DejDetailyZpracovani.Add(New InboxDetailZpracovani(DbFunkce.DbNaDatum(rdr(0)), DbFunkce.DbNaString(rdr(1)), DbFunkce.DbNaString(rdr(2))))
					End While
					rdr = Nothing
				End Using
			End Using
			conn.Close()
		End Using
	End Function

	''' <summary>
	''' Appends without clearing, so loading the same list twice duplicates every detail.
	''' </summary>
	Public Sub NaplnDetailyZpracovani(ByVal SeznamDetailu As List(Of InboxDetailZpracovani))
		For Each Detail As InboxDetailZpracovani In SeznamDetailu
			DetailyZpracovani.Add(Detail)
		Next
	End Sub

End Class
