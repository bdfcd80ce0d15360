' Loads one reservation header row by its id and keeps it, with its line items, in read-only
' fields. It turns that data into request objects for two web-service proxies, WsRisre and
' WsRisre031, which create a reservation, update it, or close it whole. It writes the service's
' answers back into obj_rezervace_hl and obj_rezervace_radky as a RIS identifier and the state
' letters "Z" or "U". It sums the line amounts on demand and checks whether any line still blocks
' closing. The expected sequence is: construct the object, build a payload, then call one of the
' UpdateRezervace overloads or UpdateAktualizaceRezervace to record the outcome.
Imports System.Data.OleDb

Imports syvafen.Fenix.SpolecneKlient

Public Class RezervaceFx
	''' <summary>
	''' The member order differs from the numeric values: outgoing (výdajové) is 2 and incoming
	''' (příjmové) is 3. The constructor casts the joined typknihy column straight to this enum by
	''' number.
	''' </summary>
	Public Enum ETypKnihy
		Běžné_objednávky_OSS = 1
		Příjmové_rezervace = 3
		Výdajové_rezervace = 2
	End Enum
	''' <summary>
	''' Filter counterpart of ETypKnihy; 0 stands for "all", and the other values match ETypKnihy
	''' number for number.
	''' </summary>
	Public Enum ETypKnihyFiltr
		_Všechny_ = 0
		Běžné_objednávky = 1
		Příjmové_rezervace = 3
		Výdajové_rezervace = 2
	End Enum

	''' <summary>
	''' Filter values for the EKIS state; 0 means no restriction.
	''' </summary>
	Public Enum EStavEkisFiltr
		_Všechny_ = 0
		Založené = 1
		Pořízené = 2
		Opravené = 3
		Uzavřené = 4
	End Enum

	''' <summary>
	''' The last three members have no explicit value, so they continue from Uzavřené = 3 as 4, 5
	''' and 6.
	''' </summary>
	Public Enum EStavRisFiltr
		_Všechny_ = 0
		Nepředané = 1
		Založené = 2
		Uzavřené = 3
		Neuzavřené
		Neuzavřené_před_splatností
		Neuzavřené_po_splatnosti
	End Enum

	''' <summary>
	''' Manual RIS state passed to RucniUpdateRezervace; dejZkratkuStavu turns it into the
	''' one-letter code stored in the database.
	''' </summary>
	Public Enum EStavRis
		Nepředaná = 0
		Založená = 1
		Uzavřená = 2
	End Enum
#Region "Properties"
	Private _IdRezervace As Integer
	Private _Ico As String
	Private _Rok As Short
	''' <summary>
	''' Starts as an empty string, so CisloObjednavky returns "" rather than Nothing when the
	''' loading query finds no row.
	''' </summary>
	Private _CisloObjednavky As String = ""
	Private _Typ As Short
	Private _Druh As String
	Private _CisloEkis As Integer
	Private _DatumAktualizaceRozpoctu As Date
	Private _Poznamka As String
	Private _Popis As String
	Private _Zakazka As String
	Private _Kontrola As Short
	Private _Inkaso As Short
	Private _InkasoUcetMaj As String
	Private _InkasoUcet As String
	''' <summary>
	''' Nullable so that a NULL bank code stays distinguishable from a stored 0; the update payload
	''' omits the element only when this has no value.
	''' </summary>
	Private _InkasoKodBanky As Short?
	Private _InkasoVariabilniS As String
	Private _InkasoSpecifickyS As String
	Private _IdentifikatorRis As String
	''' <summary>
	''' _StavRis and _StavEkis hold the one-letter codes from the database ("Z", "U", and "P" or
	''' empty for a reservation not yet handed over), not EStavRis values.
	''' </summary>
	Private _StavRis As String
	Private _StavEkis As String
	Private _PoridilLogin As String
	Private _PorizenoDatum As Date
	Private _TypKnihy As ETypKnihy
	Private _SpravceRozpoctuId As Integer
	Private _SpravceRozpoctuKod As String
	''' <summary>
	''' Line items, loaded by RezervacePolozkaFxList.DejSeznamRezervacePolozka in the loading
	''' constructor or passed in by the value constructor; both payload builders iterate over it.
	''' </summary>
	Private _Polozky As RezervacePolozkaFxList

	''' <summary>
	''' Lazy caches for CastkaCelkem and OtevrenaCastka; zero marks "not computed yet", so a
	''' reservation whose real total is zero queries the database again on every read.
	''' </summary>
	Private _CastkaCelkem As Decimal = Decimal.Zero
	Private _OtevrenaCastka As Decimal = Decimal.Zero
	''' <summary>
	''' Order state from obj_obj.stav; OtevrenaCastkaDleStavu uses it to decide whether the open
	''' amount counts as zero.
	''' </summary>
	Private _StavObjednavky As Objednavka.EStavObj
#End Region

#Region "Constructors"
	''' <summary>
	''' Reads the header by id, joined with the order (obj_obj), its budget administrator (kdf_srp)
	''' and the order supplement (obj_obj_doplnek). If no row matches, every field keeps its default
	''' and _Polozky stays Nothing.
	''' </summary>
	Public Sub New(ByVal vIdRezervace As Integer)
		Dim sql As String = "SELECT id_rezervace, r.ico AS ico, r.rok AS rok, rez_typ, rez_druh, rez_cislo_ekis, " _
					& "r.rez_dat_aktrozp, rez_poznamka,rez_popis, r.rez_zakazka, rez_kontrola, r.inkaso, inkaso_ucet_maj, " _
					& "inkaso_ucet, inkaso_kod_ban,inkaso_var_sym, inkaso_spec_sym, rez_identifikator_ris, rezervace_stav_ris, " _
					& "rezervace_stav_ekis,login_poriz, dat_poriz, d.rezervace AS typknihy, s.sr AS srid, " _
					& "s.srp AS srkod, o.cis_obj AS cis_obj, o.stav as stav_obj"
		' All three are inner joins, so a reservation without a matching order, administrator or
		' supplement row yields no row, and the object stays empty.
		sql &= " FROM obj_rezervace_hl r JOIN obj_obj o ON (r.rez_cislo_ekis=o.obj) JOIN kdf_srp s ON (o.sr=s.sr) JOIN obj_obj_doplnek d ON (o.obj=d.obj)"
		sql &= " WHERE id_rezervace = ?"
		Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
			cn.Open()
			Using cm As New OleDbCommand(sql, cn)
				cm.Parameters.Add(New OleDbParameter("id_rezervace", OleDbType.Integer)).Value = vIdRezervace
				Using dr As OleDbDataReader = cm.ExecuteReader
					With dr
						' Every row read overwrites the fields, so if the joins return several
						' rows the last one wins, and the item list is reloaded once per row.
						While .Read
							_IdRezervace = DbNaInt(.Item("id_rezervace"))
							_Ico = DbNaString(.Item("ico"))
							_Rok = DbNaShort(.Item("rok"))
							_Typ = DbNaShort(.Item("rez_typ"))
							_Druh = DbNaString(.Item("rez_druh"))
							_CisloEkis = DbNaInt(.Item("rez_cislo_ekis"))
							_DatumAktualizaceRozpoctu = DbNaDatum(.Item("rez_dat_aktrozp"))
							_Poznamka = DbNaString(.Item("rez_poznamka"))
							_Popis = DbNaString(.Item("rez_popis"))
							_Zakazka = DbNaString(.Item("rez_zakazka"))
							_Kontrola = DbNaShort(.Item("rez_kontrola"))
							_Inkaso = DbNaShort(.Item("inkaso"))
							_InkasoUcetMaj = DbNaString(.Item("inkaso_ucet_maj"))
							_InkasoUcet = DbNaString(.Item("inkaso_ucet"))
							' The DbNa helpers turn database values into .NET types; only this
							' column keeps NULL as a missing value.
							_InkasoKodBanky = DbNaNullableShort(.Item("inkaso_kod_ban"))
							_InkasoVariabilniS = DbNaString(.Item("inkaso_var_sym"))
							_InkasoSpecifickyS = DbNaString(.Item("inkaso_spec_sym"))
							_IdentifikatorRis = DbNaString(.Item("rez_identifikator_ris"))
							_StavRis = DbNaString(.Item("rezervace_stav_ris"))
							_StavEkis = DbNaString(.Item("rezervace_stav_ekis"))
							_PoridilLogin = DbNaString(.Item("login_poriz"))
							_PorizenoDatum = DbNaDatum(.Item("dat_poriz"))
							' Cast directly rather than through a DbNa helper, so the column must
							' hold a number that maps onto ETypKnihy.
							_TypKnihy = CType(.Item("typknihy"), ETypKnihy)
							_SpravceRozpoctuId = DbNaInt(.Item("srid"))
							_SpravceRozpoctuKod = DbNaString(.Item("srkod"))
							' The items are fetched with the id passed in, on a separate call made
							' while this reader is still open.
							_Polozky = RezervacePolozkaFxList.DejSeznamRezervacePolozka(vIdRezervace)
							_CisloObjednavky = DbNaString(.Item("cis_obj"))
							' The state is read as an integer first, then cast to
							' Objednavka.EStavObj.
							_StavObjednavky = CType(DbNaInt(.Item("stav_obj")), Objednavka.EStavObj)
						End While
					End With
				End Using
			End Using
			cn.Close()
		End Using
	End Sub
	''' <summary>
	''' Builds the object from values already loaded elsewhere, without touching the database; the
	''' item list is stored as the same reference that was passed in.
	''' </summary>
	Public Sub New( _
ByVal IdRezervace As Integer, _
ByVal Ico As String, _
ByVal Rok As Short, _
ByVal Typ As Short, _
ByVal Druh As String, _
ByVal CisloEkis As Integer, _
ByVal DatumAktualizaceRozpoctu As Date, _
ByVal Poznamka As String, _
ByVal Popis As String, _
ByVal Zakazka As String, _
ByVal Kontrola As Short, _
ByVal Inkaso As Short, _
ByVal InkasoUcetMaj As String, _
ByVal InkasoUcet As String, _
ByVal InkasoKodBanky As Short?, _
ByVal InkasoVariabilniS As String, _
ByVal InkasoSpecifickyS As String, _
ByVal IdentifikatorRis As String, _
ByVal StavRis As String, _
ByVal StavEkis As String, _
ByVal PoridilLogin As String, _
ByVal PorizenoDatum As Date, _
ByVal Polozky As RezervacePolozkaFxList, _
ByVal TypKnihy As ETypKnihy, _
ByVal SpravceRozpoctuId As Integer, _
ByVal SpravceRozpoctuKod As String, _
ByVal CisObj As String, _
ByVal StavObj As Objednavka.EStavObj _
			)

		_IdRezervace = IdRezervace
		_Ico = Ico
		_Rok = Rok
		_Typ = Typ
		_Druh = Druh
		_CisloEkis = CisloEkis
		_DatumAktualizaceRozpoctu = DatumAktualizaceRozpoctu
		_Poznamka = Poznamka
		_Popis = Popis
		_Zakazka = Zakazka
		_Kontrola = Kontrola
		_Inkaso = Inkaso
		_InkasoUcetMaj = InkasoUcetMaj
		_InkasoUcet = InkasoUcet
		_InkasoKodBanky = InkasoKodBanky
		_InkasoVariabilniS = InkasoVariabilniS
		_InkasoSpecifickyS = InkasoSpecifickyS
		_IdentifikatorRis = IdentifikatorRis
		_StavRis = StavRis
		_StavEkis = StavEkis
		_PoridilLogin = PoridilLogin
		_PorizenoDatum = PorizenoDatum
		_TypKnihy = TypKnihy
		_SpravceRozpoctuId = SpravceRozpoctuId
		_SpravceRozpoctuKod = SpravceRozpoctuKod
		_Polozky = Polozky
		_CisloObjednavky = CisObj
		_StavObjednavky = StavObj
	End Sub
#End Region

#Region "Gets,Sets"
	Public ReadOnly Property IdRezervace() As Integer
		Get
			Return _IdRezervace
		End Get
	End Property
	Public ReadOnly Property Ico() As String
		Get
			Return _Ico
		End Get
	End Property
	Public ReadOnly Property Rok() As Short
		Get
			Return _Rok
		End Get
	End Property
	Public ReadOnly Property CisloObjednavky() As String
		Get
			Return _CisloObjednavky
		End Get
	End Property
	Public ReadOnly Property Typ() As Short
		Get
			Return _Typ
		End Get
	End Property
	Public ReadOnly Property Druh() As String
		Get
			Return _Druh
		End Get
	End Property
	Public ReadOnly Property CisloEkis() As Integer
		Get
			Return _CisloEkis
		End Get
	End Property
	Public ReadOnly Property DatumAktualizaceRozpoctu() As Date
		Get
			Return _DatumAktualizaceRozpoctu
		End Get
	End Property
	Public ReadOnly Property Poznamka() As String
		Get
			Return _Poznamka
		End Get
	End Property
	Public ReadOnly Property Popis() As String
		Get
			Return _Popis
		End Get
	End Property
	Public ReadOnly Property Zakazka() As String
		Get
			Return _Zakazka
		End Get
	End Property
	Public ReadOnly Property Kontrola() As Short
		Get
			Return _Kontrola
		End Get
	End Property
	Public ReadOnly Property Inkaso() As Short
		Get
			Return _Inkaso
		End Get
	End Property
	Public ReadOnly Property InkasoUcetMaj() As String
		Get
			Return _InkasoUcetMaj
		End Get
	End Property
	Public ReadOnly Property InkasoUcet() As String
		Get
			Return _InkasoUcet
		End Get
	End Property
	Public ReadOnly Property InkasoKodBanky() As Short?
		Get
			Return _InkasoKodBanky
		End Get
	End Property
	Public ReadOnly Property InkasoVariabilniS() As String
		Get
			Return _InkasoVariabilniS
		End Get
	End Property
	Public ReadOnly Property InkasoSpecifickyS() As String
		Get
			Return _InkasoSpecifickyS
		End Get
	End Property
	Public ReadOnly Property IdentifikatorRis() As String
		Get
			Return _IdentifikatorRis
		End Get
	End Property


	''' <summary>
	''' Val reads the leading number from the stored identifier and groups it in threes for display,
	''' for example "1234567890" becomes "1 234 567 890".
	''' </summary>
	Public ReadOnly Property IdentifikatorRisFormat() As String
		Get
			Return Microsoft.VisualBasic.Format(Val(_IdentifikatorRis), "# ### ### ###")
		End Get
	End Property
	Public ReadOnly Property StavRis() As String
		Get
			Return _StavRis
		End Get
	End Property
	Public ReadOnly Property StavEkis() As String
		Get
			Return _StavEkis
		End Get
	End Property
	Public ReadOnly Property PoridilLogin() As String
		Get
			Return _PoridilLogin
		End Get
	End Property
	Public ReadOnly Property PorizenoDatum() As Date
		Get
			Return _PorizenoDatum
		End Get
	End Property
	Public ReadOnly Property TypKnihy() As ETypKnihy
		Get
			Return _TypKnihy
		End Get
	End Property
	Public ReadOnly Property SpravceRozpoctuId() As Integer
		Get
			Return _SpravceRozpoctuId
		End Get
	End Property
	Public ReadOnly Property SpravceRozpoctuKod() As String
		Get
			Return _SpravceRozpoctuKod
		End Get
	End Property
	Public ReadOnly Property Polozky() As RezervacePolozkaFxList
		Get
			Return _Polozky
		End Get
	End Property

	''' <summary>
	''' Computed on first read by getCastkaCelkem and cached in _CastkaCelkem.
	''' </summary>
	Public ReadOnly Property CastkaCelkem() As Decimal
		Get
			If _CastkaCelkem = Decimal.Zero Then _CastkaCelkem = getCastkaCelkem()
			Return _CastkaCelkem
		End Get
	End Property
	''' <summary>
	''' Shares the _OtevrenaCastka cache with OtevrenaCastkaDleStavu, so whichever is read first
	''' fills it for both.
	''' </summary>
	Public ReadOnly Property OtevrenaCastka() As Decimal
		Get
			If _OtevrenaCastka = Decimal.Zero Then _OtevrenaCastka = getOtevrenaCastka()
			Return _OtevrenaCastka
		End Get
	End Property


	''' <summary>
	''' Same open amount as OtevrenaCastka, except that it reports 0 for a fully finished
	''' reservation; the cached value itself is left unchanged.
	''' </summary>
	Public ReadOnly Property OtevrenaCastkaDleStavu() As Decimal
		Get
			If _OtevrenaCastka = Decimal.Zero Then
				_OtevrenaCastka = getOtevrenaCastka()
			End If
			' All three conditions must hold: the order is Realizovaná, and both EKIS and RIS
			' states are "U". If, say, only the RIS state is "U", the open amount computed from
			' the lines is returned.
			If _StavObjednavky = Objednavka.EStavObj.Realizovaná And _StavEkis = "U" And _StavRis = "U" Then
				Return 0
			Else
				Return _OtevrenaCastka
			End If
		End Get
	End Property
	Public ReadOnly Property StavObjednavky As Objednavka.EStavObj
		Get
			Return _StavObjednavky
		End Get
	End Property
#End Region

#Region "RISRE"

	''' <summary>
	''' Builds the create-reservation request for the WsRisre service from the header fields, then
	''' appends one item per line via DejPolozkuRezervaceRis.
	''' </summary>
	Friend Function DejRezervaciRis() As WsRisre.RezervaceType
		Dim rtrn As New WsRisre.RezervaceType
		With rtrn
			.DokladPuvodniCislo.Value = CisloEkis.ToString	' r.rez_cislo_ekis	'Rezervační číslo (číslo EKIS)
			' Only a stored value of 1 becomes True here, while DejAktualizaceRezervaceRis treats
			' any positive value as True; a value of 2, for example, is False on create and True
			' on update.
			.KontrolaRidiciPriznak.Value = IIf(Kontrola = 1, True, False)	' r.rez_kontrola	'Kontrola
			' A bank code for which Val yields 0 leaves the element out. Otherwise the code is
			' padded to four digits, so 800 is sent as "0800".
			If Val(InkasoKodBanky) = 0 Then 'r.inkaso_kod_ban
				.OrganizaceInkasujiciUcetBankaKod = Nothing
			Else
				.OrganizaceInkasujiciUcetBankaKod.Value = Format(InkasoKodBanky, "0000")
			End If
			If InkasoUcet Is Nothing Then 'r.inkaso_ucet
				.OrganizaceInkasujiciUcetBankovniCislo = Nothing
			Else
				.OrganizaceInkasujiciUcetBankovniCislo.Value = InkasoUcet
			End If
			' The description is never sent in the create request, even when _Popis holds text.
			.Popis = Nothing	' r.rez_popis
			If Poznamka Is Nothing Then ' r.rez_poznamka
				.Poznamka = Nothing
			Else
				.Poznamka.Value = Poznamka
			End If
			.RezervaceDruh.Value = Druh	'r.rez_druh
			.RezervaceInkasniPriznak.Value = IIf(Inkaso = 1, True, False)	' r.inkaso
			.RezervaceTyp.Value = Typ.ToString ' r.rez_typ
			.RozpocetAktualizaceDatum.Value = DatumAktualizaceRozpoctu	'r.rez_dat_aktrozp
			If InkasoSpecifickyS Is Nothing Then	' r.inkaso_spec_sym
				.SymbolSpecificky = Nothing
			Else
				.SymbolSpecificky.Value = InkasoSpecifickyS
			End If
			If InkasoVariabilniS Is Nothing Then	' r.inkaso_var_sym
				.SymbolVariabilni = Nothing
			Else
				.SymbolVariabilni.Value = InkasoVariabilniS
			End If
			If InkasoUcetMaj Is Nothing Then	' r.inkaso_ucet_maj
				.UcetBankovniInkasovanyCislo = Nothing
			Else
				.UcetBankovniInkasovanyCislo.Value = InkasoUcetMaj
			End If
			If Zakazka Is Nothing Then 'r.rez_zakazka
				.ZakazkaVerejnaCisloEvidencni = Nothing
			Else
				.ZakazkaVerejnaCisloEvidencni.Value = Zakazka
			End If
			' The item array is sized to the list count and filled in list order; when the list is
			' Nothing, Polozka is not assigned at all.
			If Not Polozky Is Nothing Then
				ReDim .Polozka(Polozky.Count - 1)
				Dim pi As Integer = 0
				For Each itm As RezervacePolozkaFx In Polozky
					.Polozka(pi) = itm.DejPolozkuRezervaceRis()
					pi += 1
				Next
			End If
		End With
		Return rtrn
	End Function

	''' <summary>
	''' Builds the change request for an existing reservation, identified by its RIS identifier.
	''' Aktualizovat resends the header and every line with its amounts and classifications. Uzavrit
	''' closes the whole reservation, reporting for each line only the amount drawn. Any other
	''' action throws.
	''' </summary>
	Friend Function DejAktualizaciRezervaceRis(ByVal typAkce As OdesilacRisre.ETypAkceRezervace) As WsRisre.RezervaceZmenaType
		Dim rtrn As New WsRisre.RezervaceZmenaType

		Select Case typAkce
			Case OdesilacRisre.ETypAkceRezervace.Aktualizovat
				With rtrn
					' The RIS identifier stored by SetIdRisAStav is the key the service uses to
					' find the reservation, so the update assumes the reservation was created and
					' its answer recorded first.
					.RezervaceCislo.Value = Me.IdentifikatorRis.ToString
					.RezervaceUzavreniPriznak = Nothing
					.DokladPuvodniCislo.Value = Me.CisloEkis.ToString

					If Me.Poznamka Is Nothing Then
						.Poznamka = Nothing
					Else
						.Poznamka.Value = Me.Poznamka
					End If

					If Me.Popis Is Nothing Then
						.Popis = Nothing
					Else
						.Popis.Value = Me.Popis
					End If

					If Me.Zakazka Is Nothing Then
						.ZakazkaVerejnaCisloEvidencni = Nothing
					Else
						.ZakazkaVerejnaCisloEvidencni.Value = Me.Zakazka
					End If

					' Any positive value counts as True for both flags.
					.KontrolaRidiciPriznak.Value = (Me.Kontrola > 0)
					.RezervaceInkasniPriznak.Value = (Me.Inkaso > 0)

					If Me.InkasoUcetMaj Is Nothing Then
						.UcetBankovniInkasovanyCislo = Nothing
					Else
						.UcetBankovniInkasovanyCislo.Value = Me.InkasoUcetMaj
					End If

					If Me.InkasoUcet Is Nothing Then
						.OrganizaceInkasujiciUcetBankovniCislo = Nothing
					Else
						.OrganizaceInkasujiciUcetBankovniCislo.Value = Me.InkasoUcet
					End If

					' Unlike the create request, only a missing code (Nothing) leaves this element
					' out; a stored 0 is sent as "0000".
					If Me.InkasoKodBanky Is Nothing Then
						.OrganizaceInkasujiciUcetBankaKod = Nothing
					Else
						.OrganizaceInkasujiciUcetBankaKod.Value = Format(Me.InkasoKodBanky, "0000")
					End If

					If Me.InkasoVariabilniS Is Nothing Then
						.SymbolVariabilni = Nothing
					Else
						.SymbolVariabilni.Value = Me.InkasoVariabilniS
					End If

					If Me.InkasoSpecifickyS Is Nothing Then
						.SymbolSpecificky = Nothing
					Else
						.SymbolSpecificky.Value = Me.InkasoSpecifickyS
					End If


					' A reservation with no lines sends no Polozka array at all.
					If Me.Polozky.Count > 0 Then
						ReDim .Polozka(Me.Polozky.Count - 1)

						Dim i As Integer

						' i starts at 0, because VB initialises a local Integer to zero, and it
						' counts positions in the array, while Cislo carries each line's own
						' number.
						For Each rp As RezervacePolozkaFx In Me.Polozky
							.Polozka(i) = New WsRisre.RezervaceZmenaPolozkaType
							With .Polozka(i)

								.Cislo.Value = rp.CisloRadku.ToString
								.Uzavreni = Nothing
								.ReferenceRezervaceViceleta = Nothing
								.SplatnostDatum.Value = rp.DatumSplatnosti '(Splatnost je povinná pouze u výdajových rezervací. U příjmových není.)
								.Castka.Value = rp.Castka
								.Castka.menaKod = "CZK"
								.Text.Value = rp.TextRadku

								' Each classification code is sent only when Val of it is
								' positive, so "", "0" or "000" leave the element out, while
								' "0123" is sent as "0123". The same rule applies to each of the
								' codes below.
								If Val(rp.FinancniMistoRis) > 0 Then
									.MistoFinancni.Value = rp.FinancniMistoRis
								Else
									.MistoFinancni = Nothing
								End If

								If Val(rp.ZdrojRis) > 0 Then
									.Zdroj.Value = rp.ZdrojRis
								Else
									.Zdroj = Nothing
								End If

								If Val(rp.ParagrafRis) > 0 Then
									.Paragraf.Value = rp.ParagrafRis
								Else
									.Paragraf = Nothing
								End If

								If Val(rp.PolozkaRis) > 0 Then
									.PolozkaRozpoctova.Value = rp.PolozkaRis
								Else
									.PolozkaRozpoctova = Nothing
								End If

								If Val(rp.EdsRis) > 0 Then
									.EdsSmvsAkce.Value = rp.EdsRis
								Else
									.EdsSmvsAkce = Nothing
								End If

								If Val(rp.PvsRis) > 0 Then
									.StrukturaPrijmovaVydajova.Value = rp.PvsRis
								Else
									.StrukturaPrijmovaVydajova = Nothing
								End If

								If Val(rp.UcelRis) > 0 Then
									.Ucel.Value = rp.UcelRis
								Else
									.Ucel = Nothing
								End If

								If Val(rp.ZazpRis) > 0 Then
									.JednotkaZaznamova.Value = rp.ZazpRis
								Else
									.JednotkaZaznamova = Nothing
								End If

								If Val(rp.UzemniJednotkaRis) > 0 Then
									.JednotkaUzemni.Value = rp.UzemniJednotkaRis
								Else
									.JednotkaUzemni = Nothing
								End If

								If Val(rp.UzRis) > 0 Then
									.ZnakUcelovy.Value = rp.UzRis
								Else
									.ZnakUcelovy = Nothing
								End If

							End With
							i += 1
						Next
					End If
				End With

				'-----------------
			Case OdesilacRisre.ETypAkceRezervace.Uzavrit
				' The RIS identifier is the only header identification in a close request; the
				' other header fields below are explicitly set to Nothing.
				With rtrn
					.RezervaceCislo = New WsRisre.RezervaceCislo1Type
					.RezervaceCislo.Value = Me.IdentifikatorRis.ToString

					.RezervaceUzavreniPriznak = New WsRisre.PriznakType
					' The header flag asks for the whole reservation to be closed; each line below
					' carries its own close flag as well.
					.RezervaceUzavreniPriznak.Value = True 'ano pro uzavření, ne pro částečné krácení

					.Popis = New WsRisre._PopisType
					.Popis.Value = "Uzavření celé rezervace"

					.DokladPuvodniCislo = Nothing ' RE
					.KontrolaRidiciPriznak = Nothing ' RU
					.OrganizaceInkasujiciUcetBankaKod = Nothing
					.OrganizaceInkasujiciUcetBankovniCislo = Nothing
					.SymbolSpecificky = Nothing
					.SymbolVariabilni = Nothing
					.UcetBankovniInkasovanyCislo = Nothing
					.ZakazkaVerejnaCisloEvidencni = Nothing ' ZV

					' With zero lines, Count - 1 is -1, which creates an empty array, so the
					' request still carries an array, only without items.
					.Polozka = New WsRisre.RezervaceZmenaPolozkaType(Me.Polozky.Count - 1) {}

					Dim i As Integer = 0
					For Each rp As RezervacePolozkaFx In Me.Polozky
						.Polozka(i) = New WsRisre.RezervaceZmenaPolozkaType
						With .Polozka(i)
							.Cislo = New WsRisre.RezervacePolozkaCisloType
							.Cislo.Value = rp.CisloRadku.ToString

							.Uzavreni = New WsRisre.RezervacePolozkaUzavreniType
							.Uzavreni.Priznak = New WsRisre.PriznakType
							.Uzavreni.Priznak.Value = True

							.Uzavreni.CerpaniCastka = New WsRisre.CastkaType
							' The amount reported as drawn is the sum of the blocked, reposted and
							' used amounts. For example, a line reserving 1000 with blokace 200,
							' přeúčtování 50, využitá BAN 100 and využitá KDF 300 reports 650,
							' which is the reservation minus the 350 that getOtevrenaCastka would
							' show as open.
							.Uzavreni.CerpaniCastka.Value = rp.CastkaBlokaceKdf + rp.CastkaPreuctovani + rp.CastkaVyuzitaBan + rp.CastkaVyuzitaKdf

							.ReferenceRezervaceViceleta = Nothing
							.SplatnostDatum = Nothing
							.MistoFinancni = Nothing
							.Zdroj = Nothing
							.Paragraf = Nothing
							.PolozkaRozpoctova = Nothing
							.StrukturaPrijmovaVydajova = Nothing 'RT
							.EdsSmvsAkce = Nothing
							.Castka = Nothing
							.Text = Nothing
							.Text = Nothing

							.Ucel = Nothing ' RUC
							.JednotkaZaznamova = Nothing
							.JednotkaUzemni = Nothing 'RUZ
							.ZnakUcelovy = Nothing 'RUZ2 (Položka ROZ=UCE)

							i += 1
						End With
					Next

				End With
				'------------------
			Case Else
				' The exception message names the action value, so a new enum member added without
				' a branch fails here rather than sending an empty request.
				Throw New Exception("Byl předán neznámý typ požadované operace: " & typAkce.ToString)
		End Select


		Return rtrn
	End Function
	''' <summary>
	''' Records the service's answer to a create request. A missing answer, or a missing
	''' RezervaceCislo value, throws. A missing identification block returns False and writes
	''' nothing. Otherwise the returned number is stored with state "Z" on the header and on all
	''' lines.
	''' </summary>
	Friend Function UpdateRezervace(ByVal odpovedRis As WsRisre.RezervaceOdpovedType) As Boolean
		Dim rtrn As Boolean = False

		If odpovedRis Is Nothing = False Then

			' Only this case returns without an exception or a database write; callers see it as
			' False.
			If Not odpovedRis.RezervaceIdentifikace Is Nothing Then
				With odpovedRis.RezervaceIdentifikace
					If .RezervaceCislo.Value Is Nothing = False Then
						rtrn = SetIdRisAStav(.RezervaceCislo.Value, "Z")
					Else
						Throw New Exception("Odpověď z RISRE nemá očekávaný stav")
					End If
				End With
			End If

		Else
			Throw New Exception("Očekávaná odpověď z RISRE nebyla nastavena")
		End If

		Return rtrn
	End Function
	''' <summary>
	''' Applies a reservation document listed by the service. First the header and all lines get its
	''' number and state ("U" when its close flag is set, otherwise "Z"). Then each line named in
	''' the document gets its own state. The returned status carries 0 for success and 99 otherwise.
	''' </summary>
	Friend Function UpdateRezervace(ByVal vypisRezervaceDoklad As WsRisre.RezervaceDokladType) As StatusZpracovani
		Dim rtrn As StatusZpracovani

		' Both branches make the same database call; the comparison only selects the message,
		' which distinguishes a newly assigned identifier from a state refresh.
		If IdentifikatorRis <> vypisRezervaceDoklad.RezervaceCislo.Value Then
			If SetIdRisAStav(vypisRezervaceDoklad.RezervaceCislo.Value, IIf(vypisRezervaceDoklad.UzavreniPriznak.Value, "U", "Z").ToString) Then
				rtrn = New StatusZpracovani(0, "U rezervace byl nastaven identifikátor RISRE na hodnotu: " & vypisRezervaceDoklad.RezervaceCislo.Value)
			Else
				rtrn = New StatusZpracovani(99, "U rezervace se nepodařilo nastavit identifikátor RISRE na hodnotu: " & vypisRezervaceDoklad.RezervaceCislo.Value)
			End If

		Else
			If SetIdRisAStav(vypisRezervaceDoklad.RezervaceCislo.Value, IIf(vypisRezervaceDoklad.UzavreniPriznak.Value, "U", "Z").ToString) Then
				rtrn = New StatusZpracovani(0, "U rezervace byl aktualizován stav ")
			Else
				rtrn = New StatusZpracovani(99, "U rezervace se nepodařilo aktualizovat stav")
			End If

		End If

		' This loop must run after SetIdRisAStav, because that call sets every line to the header
		' state, and the loop then overrides each listed line. For example, a closed line on an
		' open reservation ends up as "U" while the others stay "Z". The line number is converted
		' implicitly to the Short parameter.
		For iP As Integer = 0 To vypisRezervaceDoklad.Polozka.Length - 1
			With vypisRezervaceDoklad.Polozka(iP)
				SetStavPolozkyRezervace(IIf(.UzavreniPriznak.Value, "U", "Z").ToString, .Cislo.Value)
			End With
		Next

		Return rtrn
	End Function
#End Region

#Region "RISRE 031"

	''' <summary>
	''' Create request for the WsRisre031 proxy. The fields and rules match DejRezervaciRis, and the
	''' items come from DejPolozkuRezervaceRis031.
	''' </summary>
	Friend Function DejRezervaciRis031() As WsRisre031.RezervaceType
		Dim rtrn As New WsRisre031.RezervaceType
		With rtrn
			' In this proxy each element wrapper is created with New before its Value is set, and
			' it is left as Nothing when the value is absent.
			.DokladPuvodniCislo = New WsRisre031.DokladPuvodniCislo1Type
			.DokladPuvodniCislo.Value = CisloEkis.ToString	' r.rez_cislo_ekis	'Rezervační číslo (číslo EKIS)
			.KontrolaRidiciPriznak = New WsRisre031.PriznakType
			.KontrolaRidiciPriznak.Value = IIf(Kontrola = 1, True, False)	' r.rez_kontrola	'Kontrola
			' Same bank-code rule as the older create request: a value for which Val yields 0 is
			' omitted, and anything else is padded to four digits.
			If Val(InkasoKodBanky) = 0 Then 'r.inkaso_kod_ban
				.OrganizaceInkasujiciUcetBankaKod = Nothing
			Else
				.OrganizaceInkasujiciUcetBankaKod = New WsRisre031.OrganizaceInkasujiciUcetBankaKodType
				.OrganizaceInkasujiciUcetBankaKod.Value = Format(InkasoKodBanky, "0000")
			End If
			If InkasoUcet Is Nothing Then 'r.inkaso_ucet
				.OrganizaceInkasujiciUcetBankovniCislo = Nothing
			Else
				.OrganizaceInkasujiciUcetBankovniCislo = New WsRisre031.OrganizaceInkasujiciUcetBankovniCisloType
				.OrganizaceInkasujiciUcetBankovniCislo.Value = InkasoUcet
			End If
			.Popis = Nothing	' r.rez_popis
			If Poznamka Is Nothing Then ' r.rez_poznamka
				.Poznamka = Nothing
			Else
				.Poznamka = New WsRisre031.Poznamka1Type
				.Poznamka.Value = Poznamka
			End If
			.RezervaceDruh = New WsRisre031.RezervaceDruhType
			.RezervaceDruh.Value = Druh	'r.rez_druh
			.RezervaceInkasniPriznak = New WsRisre031.PriznakType
			.RezervaceInkasniPriznak.Value = IIf(Inkaso = 1, True, False)	' r.inkaso
			.RezervaceTyp = New WsRisre031.RezervaceTypType
			.RezervaceTyp.Value = Typ.ToString ' r.rez_typ
			.RozpocetAktualizaceDatum = New WsRisre031.RozpocetAktualizaceDatumType
			.RozpocetAktualizaceDatum.Value = DatumAktualizaceRozpoctu	'r.rez_dat_aktrozp
			If InkasoSpecifickyS Is Nothing Then	' r.inkaso_spec_sym
				.SymbolSpecificky = Nothing
			Else
				.SymbolSpecificky = New WsRisre031.SymbolSpecificky1Type
				.SymbolSpecificky.Value = InkasoSpecifickyS
			End If
			If InkasoVariabilniS Is Nothing Then	' r.inkaso_var_sym
				.SymbolVariabilni = Nothing
			Else
				.SymbolVariabilni = New WsRisre031.SymbolVariabilni1Type
				.SymbolVariabilni.Value = InkasoVariabilniS
			End If
			If InkasoUcetMaj Is Nothing Then	' r.inkaso_ucet_maj
				.UcetBankovniInkasovanyCislo = Nothing
			Else
				.UcetBankovniInkasovanyCislo = New WsRisre031.UcetBankovniInkasovanyCisloType
				.UcetBankovniInkasovanyCislo.Value = InkasoUcetMaj
			End If
			If Zakazka Is Nothing Then 'r.rez_zakazka
				.ZakazkaVerejnaCisloEvidencni = Nothing
			Else
				.ZakazkaVerejnaCisloEvidencni = New WsRisre031.ZakazkaVerejnaCisloEvidencni1Type
				.ZakazkaVerejnaCisloEvidencni.Value = Zakazka
			End If
			' Every line is converted in list order; when the list is Nothing, no Polozka array is
			' assigned.
			If Not Polozky Is Nothing Then
				ReDim .Polozka(Polozky.Count - 1)
				Dim pi As Integer = 0
				For Each itm As RezervacePolozkaFx In Polozky
					.Polozka(pi) = itm.DejPolozkuRezervaceRis031()
					pi += 1
				Next
			End If
		End With
		Return rtrn
	End Function

	''' <summary>
	''' WsRisre031 counterpart of DejAktualizaceRezervaceRis, with the same two actions and the same
	''' omission rules; here each sent element is created with New first.
	''' </summary>
	Friend Function DejAktualizaciRezervaceRis031(ByVal typAkce As OdesilacRisre031.ETypAkceRezervace) As WsRisre031.RezervaceZmenaType
		Dim rtrn As New WsRisre031.RezervaceZmenaType

		Select Case typAkce
			Case OdesilacRisre031.ETypAkceRezervace.Aktualizovat
				With rtrn
					.RezervaceCislo = New WsRisre031.RezervaceCislo1Type
					.RezervaceCislo.Value = Me.IdentifikatorRis.ToString
					.RezervaceUzavreniPriznak = Nothing
					.DokladPuvodniCislo = New WsRisre031.DokladPuvodniCisloType
					.DokladPuvodniCislo.Value = Me.CisloEkis.ToString

					If Me.Poznamka Is Nothing Then
						.Poznamka = Nothing
					Else
						.Poznamka = New WsRisre031.PoznamkaType
						.Poznamka.Value = Me.Poznamka
					End If

					If Me.Popis Is Nothing Then
						.Popis = Nothing
					Else
						.Popis = New WsRisre031.PopisType
						.Popis.Value = Me.Popis
					End If

					If Me.Zakazka Is Nothing Then
						.ZakazkaVerejnaCisloEvidencni = Nothing
					Else
						.ZakazkaVerejnaCisloEvidencni = New WsRisre031.ZakazkaVerejnaCisloEvidencniType
						.ZakazkaVerejnaCisloEvidencni.Value = Me.Zakazka
					End If

					.KontrolaRidiciPriznak = New WsRisre031.PriznakType
					.KontrolaRidiciPriznak.Value = (Me.Kontrola > 0)
					.RezervaceInkasniPriznak = New WsRisre031.PriznakType
					.RezervaceInkasniPriznak.Value = (Me.Inkaso > 0)

					If Me.InkasoUcetMaj Is Nothing Then
						.UcetBankovniInkasovanyCislo = Nothing
					Else
						.UcetBankovniInkasovanyCislo = New WsRisre031.UcetBankovniInkasovanyCisloType
						.UcetBankovniInkasovanyCislo.Value = Me.InkasoUcetMaj
					End If

					If Me.InkasoUcet Is Nothing Then
						.OrganizaceInkasujiciUcetBankovniCislo = Nothing
					Else
						.OrganizaceInkasujiciUcetBankovniCislo = New WsRisre031.OrganizaceInkasujiciUcetBankovniCisloType
						.OrganizaceInkasujiciUcetBankovniCislo.Value = Me.InkasoUcet
					End If

					If Me.InkasoKodBanky Is Nothing Then
						.OrganizaceInkasujiciUcetBankaKod = Nothing
					Else
						.OrganizaceInkasujiciUcetBankaKod = New WsRisre031.OrganizaceInkasujiciUcetBankaKodType
						.OrganizaceInkasujiciUcetBankaKod.Value = Format(Me.InkasoKodBanky, "0000")
					End If

					If Me.InkasoVariabilniS Is Nothing Then
						.SymbolVariabilni = Nothing
					Else
						.SymbolVariabilni = New WsRisre031.SymbolVariabilniType
						.SymbolVariabilni.Value = Me.InkasoVariabilniS
					End If

					If Me.InkasoSpecifickyS Is Nothing Then
						.SymbolSpecificky = Nothing
					Else
						.SymbolSpecificky = New WsRisre031.SymbolSpecifickyType
						.SymbolSpecificky.Value = Me.InkasoSpecifickyS
					End If


					' Only a non-empty list produces a Polozka array; the counter i again starts
					' at VB's default of 0.
					If Me.Polozky.Count > 0 Then
						ReDim .Polozka(Me.Polozky.Count - 1)

						Dim i As Integer

						For Each rp As RezervacePolozkaFx In Me.Polozky
							.Polozka(i) = New WsRisre031.RezervaceZmenaPolozkaType
							With .Polozka(i)

								.Cislo = New WsRisre031.RezervacePolozkaCisloType
								.Cislo.Value = rp.CisloRadku.ToString

								.Uzavreni = Nothing
								.ReferenceRezervaceViceleta = Nothing
								.SplatnostDatum = New WsRisre031.SplatnostDatumType
								.SplatnostDatum.Value = rp.DatumSplatnosti '(Splatnost je povinná pouze u výdajových rezervací. U příjmových není.)
								.Castka = New WsRisre031.CastkaType
								.Castka.Value = rp.Castka
								.Castka.menaKod = "CZK"
								.Text = New WsRisre031.RezervacePolozkaTextType
								.Text.Value = rp.TextRadku

								' A classification code is included only when Val of it is
								' positive; otherwise the element is Nothing, as in the older
								' proxy.
								If Val(rp.FinancniMistoRis) > 0 Then
									.MistoFinancni = New WsRisre031.MistoFinancniType
									.MistoFinancni.Value = rp.FinancniMistoRis
								Else
									.MistoFinancni = Nothing
								End If

								If Val(rp.ZdrojRis) > 0 Then
									.Zdroj = New WsRisre031.ZdrojType
									.Zdroj.Value = rp.ZdrojRis
								Else
									.Zdroj = Nothing
								End If

								If Val(rp.ParagrafRis) > 0 Then
									.Paragraf = New WsRisre031.ParagrafType
									.Paragraf.Value = rp.ParagrafRis
								Else
									.Paragraf = Nothing
								End If

								If Val(rp.PolozkaRis) > 0 Then
									.PolozkaRozpoctova = New WsRisre031.PolozkaRozpoctovaType
									.PolozkaRozpoctova.Value = rp.PolozkaRis
								Else
									.PolozkaRozpoctova = Nothing
								End If

								If Val(rp.EdsRis) > 0 Then
									.EdsSmvsAkce = New WsRisre031.EdsSmvsAkceType
									.EdsSmvsAkce.Value = rp.EdsRis
								Else
									.EdsSmvsAkce = Nothing
								End If

								If Val(rp.PvsRis) > 0 Then
									.StrukturaPrijmovaVydajova = New WsRisre031.StrukturaPrijmovaVydajovaType
									.StrukturaPrijmovaVydajova.Value = rp.PvsRis
								Else
									.StrukturaPrijmovaVydajova = Nothing
								End If

								If Val(rp.UcelRis) > 0 Then
									.Ucel = New WsRisre031.UcelType
									.Ucel.Value = rp.UcelRis
								Else
									.Ucel = Nothing
								End If

								If Val(rp.ZazpRis) > 0 Then
									.JednotkaZaznamova = New WsRisre031.JednotkaZaznamovaType
									.JednotkaZaznamova.Value = rp.ZazpRis
								Else
									.JednotkaZaznamova = Nothing
								End If

								If Val(rp.UzemniJednotkaRis) > 0 Then
									.JednotkaUzemni = New WsRisre031.JednotkaUzemniType
									.JednotkaUzemni.Value = rp.UzemniJednotkaRis
								Else
									.JednotkaUzemni = Nothing
								End If

								If Val(rp.UzRis) > 0 Then
									.ZnakUcelovy = New WsRisre031.ZnakUcelovyType
									.ZnakUcelovy.Value = rp.UzRis
								Else
									.ZnakUcelovy = Nothing
								End If

							End With
							i += 1
						Next
					End If
				End With

				'-----------------
			Case OdesilacRisre031.ETypAkceRezervace.Uzavrit
				' For closing, only the RIS identifier, the close flag and a fixed description
				' identify the request; the header data fields are cleared.
				With rtrn
					.RezervaceCislo = New WsRisre031.RezervaceCislo1Type
					.RezervaceCislo.Value = Me.IdentifikatorRis.ToString

					.RezervaceUzavreniPriznak = New WsRisre031.PriznakType
					.RezervaceUzavreniPriznak.Value = True 'ano pro uzavření, ne pro částečné krácení

					.Popis = New WsRisre031.PopisType
					.Popis.Value = "Uzavření celé rezervace"

					.DokladPuvodniCislo = Nothing ' RE
					.KontrolaRidiciPriznak = Nothing ' RU
					.OrganizaceInkasujiciUcetBankaKod = Nothing
					.OrganizaceInkasujiciUcetBankovniCislo = Nothing
					.SymbolSpecificky = Nothing
					.SymbolVariabilni = Nothing
					.UcetBankovniInkasovanyCislo = Nothing
					.ZakazkaVerejnaCisloEvidencni = Nothing ' ZV

					' Sized from the line count; an empty list gives an empty array.
					.Polozka = New WsRisre031.RezervaceZmenaPolozkaType(Me.Polozky.Count - 1) {}

					Dim i As Integer = 0
					For Each rp As RezervacePolozkaFx In Me.Polozky
						.Polozka(i) = New WsRisre031.RezervaceZmenaPolozkaType
						With .Polozka(i)
							.Cislo = New WsRisre031.RezervacePolozkaCisloType
							.Cislo.Value = rp.CisloRadku.ToString

							.Uzavreni = New WsRisre031.RezervacePolozkaUzavreniType
							.Uzavreni.Priznak = New WsRisre031.PriznakType
							.Uzavreni.Priznak.Value = True

							.Uzavreni.CerpaniCastka = New WsRisre031.CastkaType
							' The drawn amount reported on close is the sum of the same four line
							' amounts that getOtevrenaCastka subtracts from the reserved amount.
							.Uzavreni.CerpaniCastka.Value = rp.CastkaBlokaceKdf + rp.CastkaPreuctovani + rp.CastkaVyuzitaBan + rp.CastkaVyuzitaKdf

							.ReferenceRezervaceViceleta = Nothing
							.SplatnostDatum = Nothing
							.MistoFinancni = Nothing
							.Zdroj = Nothing
							.Paragraf = Nothing
							.PolozkaRozpoctova = Nothing
							.StrukturaPrijmovaVydajova = Nothing 'RT
							.EdsSmvsAkce = Nothing
							.Castka = Nothing
							.Text = Nothing
							.Text = Nothing

							.Ucel = Nothing ' RUC
							.JednotkaZaznamova = Nothing
							.JednotkaUzemni = Nothing 'RUZ
							.ZnakUcelovy = Nothing 'RUZ2 (Položka ROZ=UCE)

							i += 1
						End With
					Next

				End With
				'------------------
			Case Else
				' An action this method does not handle throws instead of returning a half-filled
				' request.
				Throw New Exception("Byl předán neznámý typ požadované operace: " & typAkce.ToString)
		End Select


		Return rtrn
	End Function
	''' <summary>
	''' Same handling as the WsRisre overload: a missing answer or number throws, a missing
	''' identification returns False, and otherwise the number is stored with state "Z".
	''' </summary>
	Friend Function UpdateRezervace(ByVal odpovedRis As WsRisre031.RezervaceOdpovedType) As Boolean
		Dim rtrn As Boolean = False

		If odpovedRis Is Nothing = False Then

			If Not odpovedRis.RezervaceIdentifikace Is Nothing Then
				With odpovedRis.RezervaceIdentifikace
					If .RezervaceCislo.Value Is Nothing = False Then
						rtrn = SetIdRisAStav(.RezervaceCislo.Value, "Z")
					Else
						Throw New Exception("Odpověď z RISRE nemá očekávaný stav")
					End If
				End With
			End If

		Else
			Throw New Exception("Očekávaná odpověď z RISRE nebyla nastavena")
		End If

		Return rtrn
	End Function
	''' <summary>
	''' Same procedure as the WsRisre document overload: first the header and all lines, then the
	''' per-line states from the document, with status 0 on success and 99 otherwise.
	''' </summary>
	Friend Function UpdateRezervace(ByVal vypisRezervaceDoklad As WsRisre031.RezervaceDokladType) As StatusZpracovani
		Dim rtrn As StatusZpracovani

		If IdentifikatorRis <> vypisRezervaceDoklad.RezervaceCislo.Value Then
			If SetIdRisAStav(vypisRezervaceDoklad.RezervaceCislo.Value, IIf(vypisRezervaceDoklad.UzavreniPriznak.Value, "U", "Z").ToString) Then
				rtrn = New StatusZpracovani(0, "U rezervace byl nastaven identifikátor RISRE na hodnotu: " & vypisRezervaceDoklad.RezervaceCislo.Value)
			Else
				rtrn = New StatusZpracovani(99, "U rezervace se nepodařilo nastavit identifikátor RISRE na hodnotu: " & vypisRezervaceDoklad.RezervaceCislo.Value)
			End If

		Else
			If SetIdRisAStav(vypisRezervaceDoklad.RezervaceCislo.Value, IIf(vypisRezervaceDoklad.UzavreniPriznak.Value, "U", "Z").ToString) Then
				rtrn = New StatusZpracovani(0, "U rezervace byl aktualizován stav ")
			Else
				rtrn = New StatusZpracovani(99, "U rezervace se nepodařilo aktualizovat stav")
			End If

		End If

		' Must follow the header update, which has just set every line to the header's state.
		For iP As Integer = 0 To vypisRezervaceDoklad.Polozka.Length - 1
			With vypisRezervaceDoklad.Polozka(iP)
				SetStavPolozkyRezervace(IIf(.UzavreniPriznak.Value, "U", "Z").ToString, .Cislo.Value)
			End With
		Next

		Return rtrn
	End Function
#End Region
	''' <summary>
	''' Stores the RIS identifier and writes one state letter into both the RIS and the EKIS state
	''' columns. The header is written first, then every line of the reservation. The result is True
	''' once both statements have run; a database error propagates as an exception rather than a
	''' False result.
	''' </summary>
	Private Function SetIdRisAStav(ByVal IdRIS As String, ByVal vStavRez As String) As Boolean
		Dim rtrn As Boolean = False


		Using cn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
			cn.Open()

			' OleDb parameters are positional, so the order in which they are added must match the
			' order of the ? markers, not their names.
			Dim sqlHead As String = "UPDATE obj_rezervace_hl SET rez_identifikator_ris = ?, rezervace_stav_ris = ?, rezervace_stav_ekis = ? " _
						 & " WHERE id_rezervace = ?"
			Using cmU As New OleDb.OleDbCommand(sqlHead, cn)
				With cmU
					.Parameters.Add(New OleDb.OleDbParameter("rez_identifikator_ris", OleDb.OleDbType.VarChar)).Value = IdRIS
					.Parameters.Add(New OleDb.OleDbParameter("rezervace_stav_ris", OleDb.OleDbType.Char)).Value = vStavRez
					.Parameters.Add(New OleDb.OleDbParameter("rezervace_stav_ekis", OleDb.OleDbType.Char)).Value = vStavRez
					.Parameters.Add(New OleDb.OleDbParameter("id_rezervace", OleDb.OleDbType.Integer)).Value = IdRezervace

					.ExecuteNonQuery()

					' The same command is reused for the lines; clearing the parameters first
					' keeps the three new values in ? order.
					.CommandText = "UPDATE obj_rezervace_radky SET radek_stav_ris = ?, radek_stav_ekis = ? WHERE id_rezervace = ?"
					.Parameters.Clear()
					.Parameters.Add(New OleDb.OleDbParameter("radek_stav_ris", OleDb.OleDbType.Char)).Value = vStavRez
					.Parameters.Add(New OleDb.OleDbParameter("radek_stav_ekis", OleDb.OleDbType.Char)).Value = vStavRez
					.Parameters.Add(New OleDb.OleDbParameter("id_rezervace", OleDb.OleDbType.Integer)).Value = IdRezervace

					.ExecuteNonQuery()
				End With
			End Using
			cn.Close()
			' Set only after both updates and the close have completed without throwing.
			rtrn = True
		End Using

		Return rtrn
	End Function


	''' <summary>
	''' Sets both state columns of one line, identified by the reservation id and the line number.
	''' The result is True once the statement has run; it is not checked whether any row matched.
	''' </summary>
	Private Function SetStavPolozkyRezervace(ByVal stavRez As String, ByVal cisloPolozky As Short) As Boolean
		Dim rtrn As Boolean = False


		Using cn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
			cn.Open()

			Dim sqlPol As String = "UPDATE obj_rezervace_radky SET radek_stav_ris = ?, radek_stav_ekis = ? WHERE id_rezervace = ? AND id_radek_rez = ?"

			Using cmU As New OleDb.OleDbCommand(sqlPol, cn)
				With cmU
					.Parameters.Add(New OleDb.OleDbParameter("radek_stav_ris", OleDb.OleDbType.Char)).Value = stavRez
					.Parameters.Add(New OleDb.OleDbParameter("radek_stav_ekis", OleDb.OleDbType.Char)).Value = stavRez
					.Parameters.Add(New OleDb.OleDbParameter("id_rezervace", OleDb.OleDbType.Integer)).Value = IdRezervace
					' The parameter name is irrelevant for positional OleDb binding; this fourth
					' value fills the id_radek_rez marker as a SmallInt.
					.Parameters.Add(New OleDb.OleDbParameter("id_rezervace", OleDb.OleDbType.SmallInt)).Value = cisloPolozky
					.ExecuteNonQuery()
				End With
			End Using
			cn.Close()
			rtrn = True
		End Using


		Return rtrn
	End Function

	''' <summary>
	''' Sets the identifier and state by hand, writing the header first and then all lines. For
	''' Nepředaná the RIS state becomes an empty string and the EKIS state "P"; for Založená or
	''' Uzavřená both get "Z" or "U". Any error is rethrown with the full text of the original
	''' exception.
	''' </summary>
	Friend Function RucniUpdateRezervace(ByVal stavRis As EStavRis, ByVal identifikatorRis As String) As Boolean
		Dim rtrn As Boolean = False

		Dim statusZkratkaProDb As String = dejZkratkuStavu(stavRis)
		Try
			Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
				cn.Open()

				Dim sqlUpdate As String = "UPDATE obj_rezervace_hl SET rez_identifikator_ris = ?, rezervace_stav_ris = ?, " _
				& "rezervace_stav_ekis = ? " _
				& "WHERE id_rezervace = ?"
				Using cm As New OleDbCommand(sqlUpdate, cn)
					cm.Parameters.Add(New OleDbParameter("rez_identifikator_ris", OleDbType.VarChar)).Value = identifikatorRis
					cm.Parameters.Add(New OleDbParameter("rezervace_stav_ris", OleDbType.Char)).Value = statusZkratkaProDb
					' An empty RIS code maps to "P" in the EKIS column, so a reservation marked as
					' not handed over still has a non-empty EKIS state.
					cm.Parameters.Add(New OleDbParameter("rezervace_stav_ekis", OleDbType.Char)).Value = IIf(statusZkratkaProDb = "", "P", statusZkratkaProDb)
					cm.Parameters.Add(New OleDbParameter("id_rezervace", OleDbType.Integer)).Value = IdRezervace
					cm.ExecuteNonQuery()
				End Using

				' The lines get the same pair of codes as the header, with the same mapping of an
				' empty RIS code to "P".
				sqlUpdate = "UPDATE obj_rezervace_radky SET radek_stav_ris = ?, radek_stav_ekis = ? WHERE id_rezervace = ?"
				Using cm As New OleDbCommand(sqlUpdate, cn)
					cm.Parameters.Add(New OleDbParameter("radek_stav_ris", OleDbType.Char)).Value = statusZkratkaProDb
					cm.Parameters.Add(New OleDbParameter("radek_stav_ekis", OleDbType.Char)).Value = IIf(statusZkratkaProDb = "", "P", statusZkratkaProDb)
					cm.Parameters.Add(New OleDbParameter("id_rezervace", OleDbType.Integer)).Value = IdRezervace
					cm.ExecuteNonQuery()
				End Using
				cn.Close()
				rtrn = True
			End Using
		Catch ex As Exception
			' The new exception embeds ex.ToString in its message but takes ex.InnerException as
			' its inner exception, so the original exception object itself is not chained.
			Throw New Exception("Nastala chyba při ručním nastavení rezervace:" & vbCrLf & ex.ToString, ex.InnerException)
		End Try
		Return rtrn
	End Function
	''' <summary>
	''' Maps EStavRis to the database letter: Založená to "Z", Uzavřená to "U", and Nepředaná or any
	''' other value to an empty string.
	''' </summary>
	Private Function dejZkratkuStavu(ByVal stav As EStavRis) As String
		Dim rtrn As String
		Select Case stav
			Case EStavRis.Nepředaná
				rtrn = ""
			Case EStavRis.Uzavřená
				rtrn = "U"
			Case EStavRis.Založená
				rtrn = "Z"
			Case Else
				rtrn = ""
		End Select
		Return rtrn
	End Function

	''' <summary>
	''' Records a successful update in the service by setting only the EKIS state of the header and
	''' all lines: "Z" after Aktualizovat, "U" after Uzavrit. When aktualizovanoVRisre is False
	''' nothing is written, and the method returns True.
	''' </summary>
	Friend Function UpdateAktualizaceRezervace(ByVal aktualizovanoVRisre As Boolean, ByVal typAkce As OdesilacRisre.ETypAkceRezervace) As Boolean
		Dim rtrn As Boolean = True

		Dim vStavEkis As String = ""
		' Any other action leaves vStavEkis as an empty string, and that empty value is what gets
		' written.
		Select Case typAkce
			Case OdesilacRisre.ETypAkceRezervace.Aktualizovat
				vStavEkis = "Z"
			Case OdesilacRisre.ETypAkceRezervace.Uzavrit
				vStavEkis = "U"
		End Select

		If aktualizovanoVRisre Then
			Try

				Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
					cn.Open()

					'head
					Dim sqlUpdate As String = "UPDATE obj_rezervace_hl SET rezervace_stav_ekis = ? " _
								& "WHERE id_rezervace = ?"
					Using cm As New OleDbCommand(sqlUpdate, cn)
						cm.Parameters.Add(New OleDbParameter("rezervace_stav_ekis", OleDbType.Char)).Value = vStavEkis
						' Bound by position to the id marker, whatever its name and declared type.
						' The lines statement below reuses the command with these same two
						' parameters, which fit its two ? markers in the same order.
						cm.Parameters.Add(New OleDbParameter("rez_identifikator_ris", OleDbType.VarChar)).Value = IdRezervace
						cm.ExecuteNonQuery()

						'řádky
						cm.CommandText = "UPDATE obj_rezervace_radky SET radek_stav_ekis = ? WHERE id_rezervace = ?"
						' Runs with the parameters already bound (state, then id), so the lines
						' get the same EKIS state as the header.
						cm.ExecuteNonQuery()
					End Using

					cn.Close()
				End Using
			Catch ex As Exception
				rtrn = False
				Throw New Exception("Nastala chyba při aktualizaci stavu rezervace v EKIS po úspěšné aktualizaci v RISRE: " & ex.Message, ex)
			End Try
		End If

		Return rtrn
	End Function

	''' <summary>
	''' The reservation can be closed only if none of its lines still has a non-zero blocked KDF
	''' amount or a non-zero used KDF amount. Each such line is listed in an optional warning box,
	''' and the method returns True when no line is found.
	''' </summary>
	Public Function LzeUzavrit(ByVal zobrazovatHlasku As Boolean) As Boolean
		Dim hlaska As String = ""

		Dim sql As String = "SELECT id_radek_rez, text_radek FROM obj_rezervace_radky WHERE id_rezervace = ? "
		sql &= " AND (castka_blokace_kdf <> 0 OR castka_vyuzita_kdf <> 0)"
		Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
			cn.Open()
			Using cm As New OleDbCommand(sql, cn)
				With cm
					.Parameters.Add(New OleDbParameter("id_rezervace", OleDbType.Integer)).Value = Me.IdRezervace
					Using dr As OleDbDataReader = cm.ExecuteReader
						With dr
							While .Read
								' Each offending line adds a new line of text with its id and its
								' text, for example "2 (service fee)".
								hlaska &= vbCrLf & .Item("id_radek_rez").ToString & " (" & .Item("text_radek").ToString & ")"
							End While
						End With
					End Using
				End With
			End Using
			cn.Close()
		End Using

		If zobrazovatHlasku AndAlso Len(hlaska) > 0 Then
			MsgBox("Rezervaci číslo " & Me.CisloEkis & " (identifikátor RIS = " & Me.IdentifikatorRis & ") nelze uzavřít; nevypořádané položky jsou v řádcích:" & vbCrLf & hlaska, MsgBoxStyle.Exclamation, "Pozor")
		End If

		' An empty list means no line blocks closing; this is returned even when the warning was
		' not shown.
		Return Len(hlaska) = 0
	End Function
	''' <summary>
	''' Sums castka_rezervace over the reservation's lines. With no lines the SUM is NULL, and the
	''' result stays 0.
	''' </summary>
	Private Function getCastkaCelkem() As Decimal
		Dim rtrn As Decimal = Decimal.Zero

		Dim iVal As Object = Nothing

		Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
			cn.Open()

			Dim sql As String = "SELECT SUM(castka_rezervace) FROM obj_rezervace_radky WHERE id_rezervace = ?"
			Using cm As New OleDbCommand(sql, cn)
				cm.Parameters.Add(New OleDbParameter("rez_identifikator_ris", OleDbType.VarChar)).Value = Me.IdRezervace

				iVal = cm.ExecuteScalar
				' ExecuteScalar gives DBNull when there are no rows to sum; that case keeps
				' Decimal.Zero.
				If Not iVal Is Nothing AndAlso Not IsDBNull(iVal) Then
					rtrn = iVal
				End If
			End Using
			cn.Close()
		End Using

		Return rtrn
	End Function

	''' <summary>
	''' Open amount: the reserved amount minus blocked and used KDF, used BAN and reposted amounts,
	''' summed over all lines. For example, a line of 1000 with 200, 300, 100 and 50 leaves 350.
	''' With no lines the result is 0.
	''' </summary>
	Private Function getOtevrenaCastka() As Decimal
		Dim rtrn As Decimal = Decimal.Zero

		Dim iVal As Object = Nothing

		Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
			cn.Open()

			' If any of these columns is NULL on a line, SQL makes that line's difference NULL,
			' and SUM leaves the line out.
			Dim sql As String = "SELECT SUM(castka_rezervace - castka_blokace_kdf - castka_vyuzita_kdf - castka_vyuzita_ban " _
			& "- castka_preuct) FROM obj_rezervace_radky WHERE id_rezervace = ?"
			Using cm As New OleDbCommand(sql, cn)
				cm.Parameters.Add(New OleDbParameter("rez_identifikator_ris", OleDbType.VarChar)).Value = Me.IdRezervace

				iVal = cm.ExecuteScalar
				If Not iVal Is Nothing AndAlso Not IsDBNull(iVal) Then
					rtrn = iVal
				End If
			End Using
			cn.Close()
		End Using

		Return rtrn
	End Function

End Class
