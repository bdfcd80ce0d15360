' Builds the XML message for one operational record, loaded by its id, stores it and returns the
' stored message id. Only two record kinds produce a report: a list of cash funds and a list of
' disposable assets. Each report builder gets its shared header from NastavHlavickuOZ, which takes
' its report date from DejDatumOZ, and then adds one row per indicator of the record. The envelope
' is serialized with an empty body. The separately serialized report is then spliced into it as
' text, and the result is optionally signed before it is saved.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Public Class TvurceOperativnihoZaznamu

	''' <summary>
	''' Returns the id given by ZpravaList.UlozitNovouXMLZpravuOperativnihoZaznamu, or 0 when no
	''' report object was built; with Cert Nothing the message is stored unsigned.
	''' </summary>
	Function SestavXmlOperZaznamDejIdZpravy(ByVal IdOperZaznam As Integer, ByVal Cert As Security.Cryptography.X509Certificates.X509Certificate2) As Integer

		Dim MojeOZ As New OperativniZaznam(IdOperZaznam)

		Dim ObjekVykazu As Object = Nothing

		Dim OSU As New UcetniJednotka(Decimal.Parse(MojeOZ.Ico))
		' The organisation type for the record's year decides later whether the report header
		' carries a Kapitola value.
		Dim TypOrganizace As UcetniJednotka.ETypOrg = OSU.DejTypOrganizace(MojeOZ.Rok)
		Dim Recordtype As TvurceXML.ERecordType = TvurceXML.ERecordType.Nedefinovano

		With MojeOZ
			Select Case .InterniCisloTypu
				Case OperativniZaznam.ETypOperativnihoZaznamu.PenezniProstredky
					ObjekVykazu = SestavitSoupisPeneznichProstredku(MojeOZ, TypOrganizace)
					Recordtype = TvurceXML.ERecordType.PP01

				Case OperativniZaznam.ETypOperativnihoZaznamu.MajetekDisponibilni
					ObjekVykazu = SestavitSoupisDisponibilnihoMajetku(MojeOZ, TypOrganizace)
					Recordtype = TvurceXML.ERecordType.DM01

				' These four kinds have no builder, so ObjekVykazu stays Nothing and the function
				' shows the "NEBYL sestaven" message and returns 0 without the unknown-type
				' warning.
				Case OperativniZaznam.ETypOperativnihoZaznamu.Pohledavky
				Case OperativniZaznam.ETypOperativnihoZaznamu.Zavazky
				Case OperativniZaznam.ETypOperativnihoZaznamu.PohledavkyPodminene
				Case OperativniZaznam.ETypOperativnihoZaznamu.ZavazkyPodminene
				Case Else
					MsgBox("Neznámý typ operativního záznamu <" & .InterniCisloTypu.ToString & "> ", MsgBoxStyle.Exclamation, "Pozor")
			End Select
		End With


		If ObjekVykazu IsNot Nothing Then
			Dim ObalVZprave As New Inbox54.MessageType
			Dim Hlavicka As New Inbox54.MessageHeaderType
			Dim PayloadZpravy As New Inbox54.MessageBodyType
			Dim Paticka As New Inbox54.MessageFooterType

			With Hlavicka
				If .DateTimeCreated Is Nothing Then .DateTimeCreated = New Inbox54.DatumCasType
				' The current UTC time is formatted to whole seconds with a zero fraction and then
				' parsed back into a Date.
				.DateTimeCreated.Value = CDate(Format(Now.ToUniversalTime, "yyyy-MM-ddTHH:mm:ss.0Z"))

				If .RecordType Is Nothing Then .RecordType = New Inbox54.DruhReportuType
				.RecordType.Value = PredekTvurceVykazu.F3(Recordtype)

				If .MessageId Is Nothing Then .MessageId = New Inbox54.MessageIdType
				' A new GUID is generated on every call, so each build of the same record gets a
				' different message id.
				.MessageId.Value = System.Guid.NewGuid.ToString

			End With
			PayloadZpravy.Item = ObjekVykazu
			Paticka.Prilohy = Nothing
			Paticka.Signature = Nothing
			With ObalVZprave
				.ID = "elementToSign"
				.MessageHeader = Hlavicka
				' The body is left empty so the serialized envelope contains the self-closing
				' MessageBody element that the text replacement below swaps for the report XML.
				.MessageBody = New Inbox54.MessageBodyType
				.MessageFooter = Paticka
			End With

			Dim MsgNamespace As String
			Dim MsgString As String
			Dim HlavniObsah As String


			' The namespace is picked from the runtime type of the report object, so it must match
			' the builder chosen above.
			MsgNamespace = PridatNamespaceDleTypuOperZaznamu(ObjekVykazu)
			' The report and the envelope are serialized separately, the envelope with no
			' namespace, and are joined only as strings.
			MsgString = TvurceXML.SerializujObjekt(ObjekVykazu, TvurceXML.ETypKSerializaci.Vykaz, MsgNamespace)
			HlavniObsah = TvurceXML.SerializujObjekt(ObalVZprave, TvurceXML.ETypKSerializaci.Message, "")

			Dim VerzeAplikace As String = vbCrLf & "<!-- Fenix-USP verze " & My.Application.Info.Version.ToString & ", XML sestaveno " & Format(Now) & " -->"
			' The XML declaration is replaced by a comment with the application version and build
			' time, so the fragment can sit inside the envelope; only an exact textual match of
			' the declaration is replaced.
			MsgString = Replace(MsgString, "<?xml version=""1.0"" encoding=""UTF-8"" ?>", VerzeAplikace)
			MsgString = "<cus:MessageBody>" & MsgString & vbCrLf & "</cus:MessageBody>"
			' These replacements depend on the serializer's exact output text; if the placeholder
			' or the root tag is written differently, that replacement does nothing.
			HlavniObsah = Replace(HlavniObsah, "<cus:MessageBody />", MsgString)
			HlavniObsah = Replace(HlavniObsah, "<MessageType ", "<cus:Message ")
			HlavniObsah = Replace(HlavniObsah, "</MessageType>", "</cus:Message>")
			If Cert IsNot Nothing Then
				Dim RetezecSPodepsanouZpravou As String = SpolecneKlient.Podepisovac.PodepsatZpravu(HlavniObsah, Cert, "cus:MessageFooter")
				' Whitespace is preserved so that reparsing the signed string does not alter the
				' signed content.
				Dim XMLDoc As New Xml.XmlDocument With {.PreserveWhitespace = True}
				XMLDoc.LoadXml(RetezecSPodepsanouZpravou)
				RetezecSPodepsanouZpravou = XMLDoc.OuterXml
				' If signing yields Nothing, the unsigned envelope is saved instead.
				HlavniObsah = If(RetezecSPodepsanouZpravou IsNot Nothing, RetezecSPodepsanouZpravou, HlavniObsah)
			End If

			Return ZpravaList.UlozitNovouXMLZpravuOperativnihoZaznamu(MojeOZ, HlavniObsah)
		ElseIf MojeOZ IsNot Nothing Then
			With MojeOZ
				MsgBox("Operativní záznam " & .InterniCisloTypu.ToString & " pro IČO " & .Ico & " za období " & .Obdobi.ToString & "/" & .Rok.ToString &
					   vbCrLf & " předpřipravený uživatelem " & .LoginSestaveni & vbCrLf & "NEBYL sestaven", MsgBoxStyle.Exclamation, "Pozor")
			End With
		Else
			MsgBox("Operativní záznam s ID = " & IdOperZaznam & " nebyl sestaven", MsgBoxStyle.Exclamation, "Pozor")
		End If

		Return 0

	End Function

	''' <summary>
	''' Maps the report object type to its schema namespace URN; any other object gets an empty
	''' string.
	''' </summary>
	Private Function PridatNamespaceDleTypuOperZaznamu(ByVal ObjOperZaznamu As Object) As String

		Select Case True
			Case TypeOf ObjOperZaznamu Is Inbox54.ProstredkyPenezniSoupis : Return "urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1"
			Case TypeOf ObjOperZaznamu Is Inbox54.MajetekDisponibilniSoupis : Return "urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1"
			Case Else : Return ""
		End Select

	End Function

	''' <summary>
	''' The header is passed ByRef so the newly created header object lands directly in the report's
	''' VykazHlavicka field.
	''' </summary>
	Friend Sub NastavHlavickuOZ(ByRef Hlavicka As Inbox54.VykazUcetniHlavickaType, OZ As OperativniZaznam, TypOrganizace As UcetniJednotka.ETypOrg)

		Hlavicka = New Inbox54.VykazUcetniHlavickaType
		With Hlavicka
			If .DatumSestaveni Is Nothing Then .DatumSestaveni = New Inbox54.DatumSestaveniType
			' Only the date part of the build time is kept.
			.DatumSestaveni.Value = CDate(OZ.CasSestaveni.ToString("yyyy-MM-dd"))

			If .DatumVykaz Is Nothing Then .DatumVykaz = New Inbox54.DatumVykazType
			.DatumVykaz.Value = CDate(DejDatumOZ(OZ).ToString("yyyy-MM-dd"))

			If .SubjektICO Is Nothing Then .SubjektICO = New Inbox54.SubjektICOType
			' The IČO is zero-padded to eight digits, for example 12345 becomes 00012345.
			.SubjektICO.Value = Format(CDec(OZ.Ico), "00000000")

			' Only these two organisation types get a Kapitola element; for the others it is set
			' to Nothing and left out of the XML.
			If TypOrganizace = UcetniJednotka.ETypOrg.PrispevkoveCentralni Or TypOrganizace = UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu Then
				If .Kapitola Is Nothing Then .Kapitola = New Inbox54.KapitolaType1
				.Kapitola.Value = UcetniJednotka.DejKapitoluStRozpoctu(OZ.Ico, OZ.Rok)
			Else
				.Kapitola = Nothing
			End If

			If .FinancniCastkaMena Is Nothing Then .FinancniCastkaMena = New Inbox54.MenaKodVycetType
			.FinancniCastkaMena.Value = PredekTvurceVykazu.EMenaKodVycet.CZK.ToString

			If .FinancniCastkaRad Is Nothing Then .FinancniCastkaRad = New Inbox54.FinancniCastkaRadType
			' A per-year setting chooses whether amounts are reported in units or in thousands.
			.FinancniCastkaRad.Value = If(Nastaveni.Globalni.CenyDoVykazuvKc(OZ.Rok), PredekTvurceVykazu.EFinancniCastkaRad.Jednotky, PredekTvurceVykazu.EFinancniCastkaRad.Tisice)
		End With

	End Sub

	''' <summary>
	''' Cash and asset records always get January 31 of their year. Other records get the last day
	''' of their period month, found as the first of the next month minus one day. Period 2 gives
	''' the last day of February, including the 29th in leap years.
	''' </summary>
	Private Function DejDatumOZ(OZ As OperativniZaznam) As Date
		Dim VratitDatum As Date
		Dim Datum As Date

		If OZ.InterniCisloTypu = OperativniZaznam.ETypOperativnihoZaznamu.PenezniProstredky Or OZ.InterniCisloTypu = OperativniZaznam.ETypOperativnihoZaznamu.MajetekDisponibilni Then
			VratitDatum = New Date(OZ.Rok, 1, 31)
		Else
			' For period 13, December is used, so the result is December 31.
			Datum = New Date(OZ.Rok, If(OZ.Obdobi = 13, 12, OZ.Obdobi), 1)	'Pokud je Obdobi 13, jedná se o kontolní návrh rozpočtu, který se připravuje v 12 období (prosinec)
			Datum = DateAdd(DateInterval.Month, 1, Datum)
			VratitDatum = DateAdd(DateInterval.Day, -1, Datum)
		End If
		Return VratitDatum
	End Function


#Region "Tvorba XML dle typů operativního záznamu"

	''' <summary>
	''' Builds the cash-funds list: the header, the DatumOd–DatumDo range and one row per bank
	''' indicator. An empty indicator collection gives a zero-length row array.
	''' </summary>
	Private Function SestavitSoupisPeneznichProstredku(OZ As OperativniZaznam, ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object

		Dim Soupis As New Inbox54.ProstredkyPenezniSoupis

		With Soupis
			NastavHlavickuOZ(.VykazHlavicka, OZ, TypOrganizace)

			ReDim .VykazRadek(OZ.UkazateleBan.Count - 1)
			' The index starts at -1 and is incremented before use, so the first row goes to index
			' 0.
			Dim i As Integer = -1

			With Soupis
				.DatumOd = New Inbox54.DatumXMLOmezenyRozsahType
				' The value is set through the base DatumType, and formatting drops the time part.
				DirectCast(.DatumOd, Inbox54.DatumType).Value = CDate(Format(OZ.DatumOd, "yyyy-MM-dd"))
				.DatumDo = New Inbox54.DatumXMLOmezenyRozsahType
				DirectCast(.DatumDo, Inbox54.DatumType).Value = CDate(Format(OZ.DatumDo, "yyyy-MM-dd"))


				For Each UkBan As UkazatelOzBan In OZ.UkazateleBan
					i += 1

					.VykazRadek(i) = New Inbox54.ProstredkyPenezniSoupisVykazRadek

					With .VykazRadek(i)
						If .ObratDAL Is Nothing Then .ObratDAL = New Inbox54.FinancniCastkaType
						.ObratDAL.Value = UkBan.ObratDal

						If .ObratMD Is Nothing Then .ObratMD = New Inbox54.FinancniCastkaType
						.ObratMD.Value = UkBan.ObratMD

						Dim BankUcet As New Inbox54.BankaUcetStructure
						Dim UCis As New Inbox54.UcetCisloType
						DirectCast(UCis, Inbox54.IdentifikatorType).Value = UkBan.BankovniUcet
						Dim BKod As New Inbox54.BankaKodType
						DirectCast(BKod, Inbox54.KodType).Value = UkBan.KodBanky
						BankUcet.Item = UCis
						BankUcet.Item1 = BKod
						BankUcet.Rozsireni = Nothing
						BankUcet.objektID = Nothing 'GUID není požadován

						.UcetBankovniCislo = BankUcet
						If .VkladTrvani Is Nothing Then .VkladTrvani = New Inbox54.DatumXMLOmezenyRozsahType
						' A year of 1900 or earlier, which includes an unset Date, is treated as
						' having no end date and gets the open-ended value 12/31/9999.
						If UkBan.DatumUkonceni.Year > 1900 Then
							DirectCast(.VkladTrvani, Inbox54.DatumType).Value = UkBan.DatumUkonceni
						Else
							DirectCast(.VkladTrvani, Inbox54.DatumType).Value = #12/31/9999#
						End If
						If .UcetSynteticky Is Nothing Then .UcetSynteticky = New Inbox54.UcetSyntetickyCisloType
						DirectCast(.UcetSynteticky, Inbox54.IdentifikatorType).Value = UkBan.SU
						If .ZustatekKonecny Is Nothing Then .ZustatekKonecny = New Inbox54.FinancniCastkaType
						.ZustatekKonecny.Value = UkBan.KonecnyStav
						If .ZustatekPocatecni Is Nothing Then .ZustatekPocatecni = New Inbox54.FinancniCastkaType
						.ZustatekPocatecni.Value = UkBan.PocatecniStav
						' The foreign-currency balance and currency code are written only for a
						' nonzero balance, negative ones included; otherwise both are Nothing and
						' left out.
						If Math.Abs(UkBan.KonecnyStavCiziMena) > 0 Then
							If .ZustatekKonecnyCiziMena Is Nothing Then .ZustatekKonecnyCiziMena = New Inbox54.FinancniCastkaType
							.ZustatekKonecnyCiziMena.Value = UkBan.KonecnyStavCiziMena
							If .Mena Is Nothing Then .Mena = New Inbox54.MenaKodVycetType
							.Mena.Value = UkBan.MenaKod
						Else
							.ZustatekKonecnyCiziMena = Nothing
							.Mena = Nothing
						End If



					End With

				Next

			End With
		End With
		Return Soupis

	End Function

	''' <summary>
	''' Builds the disposable-assets list: the header and one row per asset indicator, each with its
	''' account, value, optional foreign currency, note and liquidity date.
	''' </summary>
	Private Function SestavitSoupisDisponibilnihoMajetku(OZ As OperativniZaznam, ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object

		Dim Soupis As New Inbox54.MajetekDisponibilniSoupis

		With Soupis
			NastavHlavickuOZ(.VykazHlavicka, OZ, TypOrganizace)

			ReDim .VykazRadek(OZ.UkazateleMaj.Count - 1)

			Dim Datum As New Inbox54.DatumXMLOmezenyRozsahType
			Dim i As Integer = -1

			With Soupis
				For Each UkazMaj As UkazatelOzMaj In OZ.UkazateleMaj
					i += 1
					.VykazRadek(i) = New Inbox54.MajetekDisponibilniSoupisVykazRadek

					With .VykazRadek(i)
						If .UcetSynteticky Is Nothing Then .UcetSynteticky = New Inbox54.UcetSyntetickyCisloType
						DirectCast(.UcetSynteticky, Inbox54.IdentifikatorType).Value = UkazMaj.SU

						If .OceneniHodnotaRealna Is Nothing Then .OceneniHodnotaRealna = New Inbox54.FinancniCastkaKladnaType
						.OceneniHodnotaRealna.Value = UkazMaj.CastkaKc

						' The currency code and foreign amount are written only for a nonzero
						' foreign amount; otherwise both are cleared.
						If Math.Abs(UkazMaj.CastkaMena) > 0 Then
							If .Mena Is Nothing Then .Mena = New Inbox54.MenaKodVycetType
							.Mena.Value = UkazMaj.MenaKod
							If .OceneniMenaCizi Is Nothing Then .OceneniMenaCizi = New Inbox54.FinancniCastkaKladnaType
							.OceneniMenaCizi.Value = UkazMaj.CastkaMena
						Else
							.Mena = Nothing
							.OceneniMenaCizi = Nothing
						End If

						If .Poznamka Is Nothing Then .Poznamka = New Inbox54.ZaznamFinancniText60Type
						.Poznamka.Value = UkazMaj.PopisText

						' A new date object is created for each row so that rows do not share one
						' instance.
						Datum = New Inbox54.DatumXMLOmezenyRozsahType
						DirectCast(Datum, Inbox54.DatumType).Value = CDate(Format(UkazMaj.TerminLikvidity, "yyyy-MM-dd"))
						' The liquidity date, without its time part, is stored in the row's Item
						' slot.
						.Item = Datum

					End With

				Next

			End With

		End With

		Return Soupis

	End Function


#End Region


End Class
