' Provides two shared builders for report transfers that work independently. DejKodovanouDavku56
' finds a stored file through a description made from year, period and IČO, and returns its bytes
' as Base64. DejCastVykazuPriloha loads the PRI-type report and copies its attachment rows,
' grouped by numeric code, into parts A, D and E of a UcetniZaverkaPriloha object. It then clears
' the other parts and serializes the object to XML with the declaration line removed.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.File2Db
Imports c = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base
Imports u = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54

Public Class TvurceGxmlTextoveDavky

	''' <summary>
	''' vrací kódovanou dávku 56
	''' </summary>
	''' <param name="Ico"></param>
	''' <param name="Rok"></param>
	''' <param name="Obdobi"></param>
	''' <param name="ZalamovatData">Jestli bude vracet data base64 s formátováním</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function DejKodovanouDavku56(Ico As Decimal, Rok As Int16, Obdobi As Int16, ZalamovatData As Boolean) As String

		Dim kodovana As String = ""

		' The period is zero-padded to two digits and the IČO to eight, so period 3 and IČO 12345
		' give "… 03 00012345"; the stored file's description must match this text exactly.
		Dim popis As String = "UCAGORD " + Rok.ToString + " " + Format(Obdobi, "00") + " " + Format(Ico, "00000000")

		Dim fileStoreId As FileStore = New FileStore(ConnectionKeeper.ConnString, My.Application.Info.ProductName, PrihlasenaOsobaUSP.UzivatelFx.Login)

		' The id found by description goes straight to the content lookup, so what happens when no
		' file matches is decided by FileStore.
		Dim idVExterniSystemu As Integer = fileStoreId.GetIdSouborDlePopisu(popis)

		Dim bytes() As Byte = fileStoreId.GetContentAsByteArray(idVExterniSystemu)

		' With no content the method returns an empty string rather than failing.
		If (bytes IsNot Nothing) Then
			' InsertLineBreaks wraps the Base64 output every 76 characters; None gives a single
			' line.
			kodovana = Convert.ToBase64String(bytes, IIf(ZalamovatData, Base64FormattingOptions.InsertLineBreaks, Base64FormattingOptions.None))
		End If

		Return kodovana

	End Function

	''' <summary>
	''' Keeps the bytes at even indexes 0, 2, 4 and so on. The upper bound n\2 + n Mod 2 - 1 gives
	''' ceil(n/2) elements: 5 bytes give bound 2, three elements taken from indexes 0, 2 and 4, and
	''' an empty input gives bound -1, an empty array.
	''' </summary>
	Private Shared Function DejLicheBajty(ByVal PoleBajtu As Byte()) As Byte()
		Dim vysledek(PoleBajtu.Length() \ 2 + PoleBajtu.Length() Mod 2 - 1) As Byte
		For i As Integer = 0 To PoleBajtu.Length() - 1 Step 1
			If (i Mod 2 = 0) Then
				vysledek(i \ 2) = PoleBajtu(i)
			End If
		Next
		Return vysledek
	End Function


	''' <summary>
	''' Vrátí XML část pro účetní výkazy
	''' </summary>
	''' <param name="Ico"></param>
	''' <param name="Rok"></param>
	''' <param name="Obdobi"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function DejCastVykazuPriloha(Ico As Decimal, Rok As Int16, Obdobi As Int16) As String

		Dim xml As String = ""

		Dim vykaz As New UcetniVykaz(Rok, Obdobi, Ico, TypVykazu.EOznaceniTypu.PRI)

		' Read for the report year, this decides whether the part E amounts take HodnotaKc or
		' HodnotaTis.
		Dim CenyVKc As Boolean = IIf(Nastaveni.Globalni.CenyDoVykazuvKc(vykaz.Rok), True, False)

		If vykaz IsNot Nothing Then

			Dim vyk As New u.UcetniZaverkaPriloha
			Dim Tvurce As TvurceVykazu = New TvurceVykazu
			Dim uj As UcetniJednotka = New UcetniJednotka(vykaz.Ico)
			Dim typOrganizace As UcetniJednotka.ETypOrg = uj.DejTypOrganizace(vykaz.Rok)

			vyk.VykazHlavicka = New u.VykazUcetniHlavickaType
			Tvurce.NastavHlavickuVykazu_Ifc(vyk.VykazHlavicka, vykaz, typOrganizace)

			Dim s As List(Of PrilohaVykazu)

			'CAST A
			With vyk

				With .CastA

					'A1
					s = vykaz.DejSeznamPrilohVykazu(101)
					If s.Count > 0 Then
						.PolozkaA1.Text.Value = s(0).TextPrilohy
					End If

					s = vykaz.DejSeznamPrilohVykazu(102)
					If s.Count > 0 Then
						.PolozkaA2.Text.Value = s(0).TextPrilohy
					End If

					s = vykaz.DejSeznamPrilohVykazu(103)
					If s.Count > 0 Then
						.PolozkaA3.Text.Value = s(0).TextPrilohy
					End If

					s = vykaz.DejSeznamPrilohVykazu(106)
					If s.Count > 0 Then
						.PolozkaA6.Text.Value = s(0).TextPrilohy
					End If

				End With

				'CAST D
				With .CastD

					s = vykaz.DejSeznamPrilohVykazu(401)
					If s.Count > 0 Then
						.PolozkaD1.Text.Value = s(0).TextPrilohy
						' Only D1 carries both text and value; D2 to D7 take just the value in
						' thousands.
						.PolozkaD1.Hodnota.Value = s(0).HodnotaTis
					End If

					s = vykaz.DejSeznamPrilohVykazu(402)
					If s.Count > 0 Then
						.PolozkaD2.Hodnota.Value = s(0).HodnotaTis
					End If

					s = vykaz.DejSeznamPrilohVykazu(403)
					If s.Count > 0 Then
						.PolozkaD3.Hodnota.Value = s(0).HodnotaTis
					End If

					s = vykaz.DejSeznamPrilohVykazu(404)
					If s.Count > 0 Then
						.PolozkaD4.Hodnota.Value = s(0).HodnotaTis
					End If

					s = vykaz.DejSeznamPrilohVykazu(405)
					If s.Count > 0 Then
						.PolozkaD5.Hodnota.Value = s(0).HodnotaTis
					End If

					s = vykaz.DejSeznamPrilohVykazu(406)
					If s.Count > 0 Then
						.PolozkaD6.Hodnota.Value = s(0).HodnotaTis
					End If

					s = vykaz.DejSeznamPrilohVykazu(407)
					If s.Count > 0 Then
						.PolozkaD7.Hodnota.Value = s(0).HodnotaTis
					End If


				End With

				'CAST E
				With .CastE

					s = vykaz.DejSeznamPrilohVykazu(501)
					' One counter serves all four E arrays and is reset to 0 before each fill.
					Dim p As Int16 = 0

					If s.Count > 0 Then

						' The upper bound s.Count - 1 makes one array element for each attachment
						' row.
						Dim E1(s.Count - 1) As u.PolozkaETypeRadek

						p = 0
						For Each r As PrilohaVykazu In s

							E1(p) = New u.PolozkaETypeRadek

							E1(p).Komentar.Value = r.TextPrilohy
							E1(p).PolozkaSouvisejici.Value = r.OznaceniUkazatele
							' IIf evaluates both HodnotaKc and HodnotaTis before choosing one.
							E1(p).Castka.Value = IIf(CenyVKc, r.HodnotaKc, r.HodnotaTis)
							p += 1

						Next

						.PolozkaE1 = E1

					Else

						' An empty group leaves the item as Nothing instead of an empty array.
						.PolozkaE1 = Nothing

					End If

					s = vykaz.DejSeznamPrilohVykazu(502)

					If s.Count > 0 Then

						Dim E2(s.Count - 1) As u.PolozkaETypeRadek
						p = 0
						For Each r As PrilohaVykazu In s

							E2(p) = New u.PolozkaETypeRadek

							E2(p).Komentar.Value = r.TextPrilohy
							E2(p).PolozkaSouvisejici.Value = r.OznaceniUkazatele
							E2(p).Castka.Value = IIf(CenyVKc, r.HodnotaKc, r.HodnotaTis)
							p += 1

						Next

						.PolozkaE2 = E2

					Else

						.PolozkaE2 = Nothing

					End If

					s = vykaz.DejSeznamPrilohVykazu(503)

					If s.Count > 0 Then

						Dim E3(s.Count - 1) As u.PolozkaETypeRadek

						p = 0
						For Each r As PrilohaVykazu In s

							E3(p) = New u.PolozkaETypeRadek

							E3(p).Komentar.Value = r.TextPrilohy
							E3(p).PolozkaSouvisejici.Value = r.OznaceniUkazatele
							E3(p).Castka.Value = IIf(CenyVKc, r.HodnotaKc, r.HodnotaTis)
							p += 1

						Next

						.PolozkaE3 = E3

					Else

						.PolozkaE3 = Nothing

					End If

					s = vykaz.DejSeznamPrilohVykazu(504)

					If s.Count > 0 Then

						Dim E4(s.Count - 1) As u.PolozkaETypeRadek

						p = 0

						For Each r As PrilohaVykazu In s

							E4(p) = New u.PolozkaETypeRadek

							E4(p).Komentar.Value = r.TextPrilohy
							E4(p).PolozkaSouvisejici.Value = r.OznaceniUkazatele
							E4(p).Castka.Value = IIf(CenyVKc, r.HodnotaKc, r.HodnotaTis)
							p += 1

						Next

						.PolozkaE4 = E4

					Else

						.PolozkaE4 = Nothing

					End If

				End With  'cast E

				' The parts and items not filled above are cleared, along with the header set
				' earlier, before serialization.
				.CastA.PolozkaA4 = Nothing
				.CastA.PolozkaA5 = Nothing
				.CastB = Nothing
				.CastC = Nothing
				.CastF = Nothing
				.CastG = Nothing
				.CastH = Nothing
				.VykazHlavicka = Nothing

			End With

			' The namespace passed here becomes the XML namespace of the serialized report.
			xml = TvurceXML.SerializujObjekt(vyk, TvurceXML.ETypKSerializaci.Vykaz,
																						"urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")

		End If

		'V XML pro datovky musi byt smazana ta podpukrzovka s hlavickou
		Return Replace(xml, "<?xml version=""1.0"" encoding=""UTF-8"" ?>", "")

	End Function


End Class
