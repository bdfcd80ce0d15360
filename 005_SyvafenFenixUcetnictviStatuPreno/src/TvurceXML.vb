' Builds the communication envelopes sent to the CSUIS receiving side and turns objects into XML
' text for transmission. The two DejKomunikacniObalku functions fill the envelope header with the
' transaction ID, a UTC creation time, the recipient returned by SubjektCSUIS.VratSubjektCSUIS,
' and the sending unit with its responsible person. SerializujObjekt writes such an envelope, or
' any other object, with XmlSerializer. It chooses namespace prefixes by ETypKSerializaci and then
' patches element names as plain text; for the envelope form it also removes the signature element
' through VyjmoutIdentifikatorCelistvosti. PridejPrefix and OdstranitXmlKomentare edit an already
' loaded XmlDocument in place. The class keeps no fields, only constants, nested enums and shared
' functions.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Public Class TvurceXML

#Region "Konstanty & Enumy"

       ''' <summary>
       ''' Used with the VB Format function: T, the dot, 0 and Z are not date specifiers, so they
       ''' are copied literally and every stamp ends in ".0Z". For example a time of 14:05:33.482
       ''' gives "...T14:05:33.0Z".
       ''' </summary>
       Private Const DATUM_FORMAT_MESSAGE As String = "yyyy-MM-ddTHH:mm:ss.0Z" 'Format data pro prvek MessageHeader.DateTimeCreated
	''' <summary>
	''' Pads an identifier number with leading zeros to eight digits, so 123456 becomes "00123456".
	''' Longer numbers are written in full and not cut.
	''' </summary>
	Private Const ICO_FORMAT As String = "00000000"

       ''' <summary>
       ''' The values are set explicitly and have gaps (22 to 30, 34 to 51, 56 to 61, 61 to 115), so
       ''' a stored number maps to a member only by these exact values. Any use of the enum raises
       ''' the Obsolete warning.
       ''' </summary>
       <Obsolete("ZASTARALE pole, prosim nepouzivejte. Ponechano kvuli zpetne kompatibilite.")>
       Public Enum ERecordType
           Nedefinovano = 0
           ROZ01 = 1 'Rozvaha
           VZZ01 = 2 'Výkaz zisku a ztrát
           PPT01 = 3 'Přehled o peněžních tocích
           PUZ01 = 4 'Přehled o změnách vlastního kapitálu
           PKP01 = 5
           PSP01 = 6
           VMZKDCS01 = 7
           VNVDKCS01 = 8
           VPTDKCS01 = 9
           PDKCS01 = 10
           PKPDKCS01 = 11
           VPUZUK01 = 12
           VJUZ01 = 13
           IZ01 = 14
           VKUD01 = 15
           VSPUZUD01 = 16
           SP01 = 17
           SZ01 = 18
           SPP01 = 19
           SPZ01 = 20
           PP01 = 21
           DM01 = 22
           PAP_S = 30
           PAP_X = 31
           PAP_XI = 32
           PAP_XII = 33
           PAP_XIII = 34
           F2_12M01 = 51
           F2_04U01 = 52
           VNNVOSS01 = 53
           PRO01 = 54
           PRNVSPO01 = 55
           PKFVHPR01 = 56
           ZAM_1_04 = 61
           SUZ = 115   'Soupis účetních zápisů
       End Enum

	''' <summary>
	''' Aliases below share the numeric value of a base member, and SerializujObjekt compares by
	''' value, so Plugin behaves exactly as Envelope and Standard exactly as Risre. Jiny and
	''' GxmlObalka have no branch there: they get no added prefixes and no text patching, so in that
	''' function they behave the same.
	''' </summary>
	Public Enum ETypKSerializaci
		Jiny
		Envelope
		Message
		Vykaz
		GxmlObalka
		Risre
		RisreSigned
		' Names under which the RISRE part (049) asks for the same forms: its envelopes, the envelope
		' to sign with only the messaging namespaces, and plain documents.
		XmlNajetiso = Risre
		Standard = Risre
		BezEmptyNamespace = Risre
		BezXmlns = RisreSigned
		XmlJenDocument = RisreSigned
		AsObject = RisreSigned
		jako_dokument = Jiny
	    ' The same values under the names the main program (058) uses.
	    Plugin = Envelope
	    XML = Jiny
	    DoStringuInclXmlDeclarationEncoding1250 = GxmlObalka
	    TestZakladni = GxmlObalka
	    Novy = GxmlObalka
	    Iluze = GxmlObalka
	End Enum

#End Region

#Region "Komunikační obálka"

	''' <summary>
       ''' Vytvoří komunikační obálku dle daných parametrů
       ''' </summary>
       ''' <param name="ObjektTelo">Odesílaný objekt s informacemi do účetních výkazů</param>
       ''' <param name="TransID">ID Transakce</param>
       ''' <returns></returns>
       Public Shared Function DejKomunikacniObalku_Inbox52(ByVal ObjektTelo As Object, ByVal ZO As ZodpovednaOsoba, ByVal TransID As String, ByVal UJ As UcetniJednotka) As csuis.Inbox52.EnvelopeType

           'Definice - KOMUNIKAČNÍ OBÁLKA
           Dim Envelope As New csuis.Inbox52.EnvelopeType
           ' Only the envelope header is filled here; body and footer stay empty. Each call reads
           ' the recipient data anew, creates a new GUID and takes timestamps from the current
           ' clock, so two calls never give the same message ID.
           Dim EnvelopeHeader As New csuis.Inbox52.EnvelopeHeaderType
           Dim EnvelopeFooter As New csuis.Inbox52.EnvelopeFooterType
           Dim EnvelopeBody As New csuis.Inbox52.EnvelopeBodyType

           'Definice - ZPRÁVA
           Dim message As New csuis.Inbox52.MessageType
           Dim mheader As New csuis.Inbox52.MessageHeaderType
           Dim mbody As New csuis.Inbox52.MessageBodyType
           Dim mfooter As New csuis.Inbox52.MessageFooterType

           'Naplneni HLAVICKY OBALKY
           EnvelopeHeader.Authentication = Nothing 'Pokud obalka neni sifrovana.
           ' TransID must not be Nothing, because ToString is called on it and would throw.
           EnvelopeHeader.TransactionId = New csuis.Inbox52.MessageIdType1 : With EnvelopeHeader.TransactionId : .Value = TransID.ToString : End With
           EnvelopeHeader.ReferenceTransactionId = Nothing
           With EnvelopeHeader
               .DateTimeCreated = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.DatumCasType
               ' Formatting to text and parsing back cuts the value to whole seconds. Now is
               ' converted to UTC to match the literal Z that the format writes.
               .DateTimeCreated.Value = CDate(Format(Now.ToUniversalTime(), DATUM_FORMAT_MESSAGE))
           End With

           'PRIJEMCE - Naplněný blok pro příjemce - tj. Oblast CSUIS - IIS SP
           Dim SCSUIS As SubjektCSUIS = SubjektCSUIS.VratSubjektCSUIS

           'Příjemce CSUIS
           EnvelopeHeader.Recipient = New csuis.Inbox52.RecipientSubjectType
           EnvelopeHeader.Recipient.Module = New csuis.Inbox52.ModuleType
           EnvelopeHeader.Recipient.Module.Value = SCSUIS.Module
           EnvelopeHeader.Recipient.SubjectName = New csuis.Inbox52.TextType
           EnvelopeHeader.Recipient.SubjectName.Value = SCSUIS.SubjectName
           EnvelopeHeader.Recipient.SubjectUnitId = Nothing 'Žádná jednotka subjektu
           EnvelopeHeader.Recipient.ResponsiblePerson = Nothing 'Není požadováno posílat informace o Zodpovědné osobě
           Dim RecipientSubjectId As New csuis.Inbox52.SubjectIdType
           ' CDec throws InvalidCastException when the recipient IC is not numeric. A numeric IC
           ' is zero-padded, so 4005 becomes "00004005".
           RecipientSubjectId.Value = Format(CDec(SCSUIS.IC), ICO_FORMAT)
           EnvelopeHeader.Recipient.Item = RecipientSubjectId
           SCSUIS = Nothing

           'ODESLATEL - Naplněný blok pro odesílatele - tj. ÚJ 
           Dim Odesilatel As Inbox52.SenderSubjectType
           ' Odesilatel refers to the same object as the header's Sender, so everything set
           ' through Odesilatel below lands in the envelope header.
           With EnvelopeHeader
               .Sender = New csuis.Inbox52.SenderSubjectType
               Odesilatel = .Sender
           End With

           'Odesílací alternativa 2. ÚJ.
           With Odesilatel
               .Module = Nothing 'Není požadováno
               .SubjectName = New csuis.Inbox52.TextType : .SubjectName.Value = UJ.Nazev
               .SubjectUnitId = Nothing 'Žádná jednotka subjektu.
               Dim SenderSubjectId As New csuis.Inbox52.SubjectIdType()
               ' The sender's ICO follows the same rule: it must be numeric and is padded to eight
               ' digits.
               SenderSubjectId.Value = Format(CDec(UJ.ICO), ICO_FORMAT)
               .Item = SenderSubjectId
               .ResponsiblePerson = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.PersonType
               With .ResponsiblePerson
                   ' Slot 0 holds the landline and slot 1 the mobile number. An empty number sets
                   ' its slot to Nothing, but the array keeps both slots: with only a mobile the
                   ' result is {Nothing, mobile}.
                   Dim TelefonCisloPole(1) As csuis.Inbox52.FaxTelefonCisloType
                   TelefonCisloPole(0) = New csuis.Inbox52.FaxTelefonCisloType
                   TelefonCisloPole(1) = New csuis.Inbox52.FaxTelefonCisloType
                   ' The same ZO.IdKod value is written both as CertificateId and, a few lines
                   ' below, as PersonId.
                   .CertificateId = New csuis.Inbox52.KodType : .CertificateId.Value = ZO.IdKod
                   If Trim(ZO.Email) <> "" Then
                       .Email = New csuis.Inbox52.EmailType : .Email.Value = Trim(ZO.Email)
                   Else
                       .Email = Nothing
                   End If
                   .PersonId = New csuis.Inbox52.PersonIdType() : .PersonId.Value = ZO.IdKod
                   ' Trim removes the joining space when one name part is empty, so an empty first
                   ' name leaves just the surname.
                   .PersonName = New csuis.Inbox52.TextType : .PersonName.Value = Trim(ZO.Jmeno & " " & ZO.Prijmeni)
                   If Trim(ZO.Telefon) <> "" Then
                       ' Only spaces are removed, so "123 456 789" becomes "123456789"; characters
                       ' such as a leading plus stay.
                       TelefonCisloPole(0).Value = Replace(ZO.Telefon, " ", "")
                   Else
                       TelefonCisloPole(0) = Nothing
                   End If
                   If Trim(ZO.Mobil) <> "" Then
                       TelefonCisloPole(1).Value = Replace(ZO.Mobil, " ", "")
                   Else
                       TelefonCisloPole(1) = Nothing
                   End If
                   .PhoneNumber = TelefonCisloPole
                   ' Logins longer than 12 characters are cut to their first 12; shorter ones pass
                   ' unchanged.
                   .UserName = New csuis.Inbox52.UserNameType : .UserName.Value = Left(ZO.UzivatelFx.Login, 12)
               End With
           End With

           'Naplneni HLAVICKY ZPRAVY
           With mheader
               ' This stamp is read from the clock separately from the envelope stamp, so the two
               ' can differ by a second when the clock crosses a boundary between the reads.
               .DateTimeCreated = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.DatumCasType() : .DateTimeCreated.Value = CDate(Format(Now.ToUniversalTime(), DATUM_FORMAT_MESSAGE))
               ' The record type is the fixed code "001", whatever the caller passes.
               .RecordType = New csuis.Inbox52.DruhReportuType() : .RecordType.Value = "001"
               'Generovani noveho GUID
               .MessageId = New csuis.Inbox52.MessageIdType() : .MessageId.Value = Guid.NewGuid().ToString
           End With

           'Naplneni TELA ZPRAVY
           mbody.Item = Nothing 'Deklarace vykazu

           'Naplneni OBSAHU ZPRAVY
           message.ID = "elementToSign"
           message.MessageHeader = mheader
           message.MessageBody = mbody
           message.MessageFooter = mfooter

           'Krok 2a - Naplnění komunikační obálky
           EnvelopeBody.Item = Nothing
           EnvelopeFooter.Processing = Nothing
           EnvelopeFooter.Signature = Nothing

           'Naplnění komunikačního obálky
           Envelope.EnvelopeHeader = EnvelopeHeader
           Envelope.EnvelopeBody = EnvelopeBody
           Envelope.EnvelopeFooter = EnvelopeFooter

           Return Envelope

       End Function

       ''' <summary>
       ''' Vytvoří komunikační obálku dle daných parametrů
       ''' </summary>
       ''' <param name="ObjektTelo">Odesílaný objekt s informacemi do účetních výkazů</param>
       ''' <param name="TransID">ID Transakce</param>
       ''' <returns></returns>
       Public Shared Function DejKomunikacniObalku_Inbox54(ByVal ObjektTelo As Object, ByVal ZO As ZodpovednaOsoba, ByVal TransID As String, ByVal UJ As UcetniJednotka) As csuis.Inbox54.EnvelopeType

           'Definice - KOMUNIKAČNÍ OBÁLKA
           Dim Envelope As New csuis.Inbox54.EnvelopeType
           ' Built step for step like the Inbox52 envelope, but on the Inbox54 types. A change to
           ' the filled fields has to be made in both functions to keep their outputs alike.
           Dim EnvelopeHeader As New csuis.Inbox54.EnvelopeHeaderType
           Dim EnvelopeFooter As New csuis.Inbox54.EnvelopeFooterType
           Dim EnvelopeBody As New csuis.Inbox54.EnvelopeBodyType

           'Definice - ZPRÁVA
           Dim message As New csuis.Inbox54.MessageType
           Dim mheader As New csuis.Inbox54.MessageHeaderType
           Dim mbody As New csuis.Inbox54.MessageBodyType
           Dim mfooter As New csuis.Inbox54.MessageFooterType

           'Naplneni HLAVICKY OBALKY
           EnvelopeHeader.Authentication = Nothing 'Pokud obalka neni sifrovana.
           EnvelopeHeader.TransactionId = New csuis.Inbox54.MessageIdType1 : With EnvelopeHeader.TransactionId : .Value = TransID.ToString : End With
           EnvelopeHeader.ReferenceTransactionId = Nothing
           With EnvelopeHeader
               .DateTimeCreated = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.DatumCasType
               ' Same whole-second UTC value as in the Inbox52 envelope.
               .DateTimeCreated.Value = CDate(Format(Now.ToUniversalTime(), DATUM_FORMAT_MESSAGE))
           End With

           'PRIJEMCE - Naplněný blok pro příjemce - tj. Oblast CSUIS - IIS SP
           Dim SCSUIS As SubjektCSUIS = SubjektCSUIS.VratSubjektCSUIS

           'Příjemce CSUIS
           EnvelopeHeader.Recipient = New csuis.Inbox54.RecipientSubjectType
           EnvelopeHeader.Recipient.Module = New csuis.Inbox54.ModuleType
           EnvelopeHeader.Recipient.Module.Value = SCSUIS.Module
           EnvelopeHeader.Recipient.SubjectName = New csuis.Inbox54.TextType
           EnvelopeHeader.Recipient.SubjectName.Value = SCSUIS.SubjectName
           EnvelopeHeader.Recipient.SubjectUnitId = Nothing 'Žádná jednotka subjektu
           EnvelopeHeader.Recipient.ResponsiblePerson = Nothing 'Není požadováno posílat informace o Zodpovědné osobě
           Dim RecipientSubjectId As New csuis.Inbox54.SubjectIdType
           ' Same padding and numeric precondition on the recipient IC as in the Inbox52 function.
           RecipientSubjectId.Value = Format(CDec(SCSUIS.IC), ICO_FORMAT)
           EnvelopeHeader.Recipient.Item = RecipientSubjectId
           SCSUIS = Nothing

           'ODESLATEL - Naplněný blok pro odesílatele - tj. ÚJ 
           Dim Odesilatel As Inbox54.SenderSubjectType
           With EnvelopeHeader
               .Sender = New csuis.Inbox54.SenderSubjectType
               Odesilatel = .Sender
           End With

           'Odesílací alternativa 2. ÚJ.
           With Odesilatel
               .Module = Nothing 'Není požadováno
               .SubjectName = New csuis.Inbox54.TextType : .SubjectName.Value = UJ.Nazev
               .SubjectUnitId = Nothing 'Žádná jednotka subjektu.
               Dim SenderSubjectId As New csuis.Inbox54.SubjectIdType()
               SenderSubjectId.Value = Format(CDec(UJ.ICO), ICO_FORMAT)
               .Item = SenderSubjectId
               .ResponsiblePerson = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.PersonType
               With .ResponsiblePerson
                   ' Same two-slot layout: landline first, mobile second, with an empty number
                   ' left as a Nothing slot.
                   Dim TelefonCisloPole(1) As csuis.Inbox54.FaxTelefonCisloType
                   TelefonCisloPole(0) = New csuis.Inbox54.FaxTelefonCisloType
                   TelefonCisloPole(1) = New csuis.Inbox54.FaxTelefonCisloType
                   .CertificateId = New csuis.Inbox54.KodType : .CertificateId.Value = ZO.IdKod
                   If Trim(ZO.Email) <> "" Then
                       .Email = New csuis.Inbox54.EmailType : .Email.Value = Trim(ZO.Email)
                   Else
                       .Email = Nothing
                   End If
                   .PersonId = New csuis.Inbox54.PersonIdType() : .PersonId.Value = ZO.IdKod
                   .PersonName = New csuis.Inbox54.TextType : .PersonName.Value = Trim(ZO.Jmeno & " " & ZO.Prijmeni)
                   If Trim(ZO.Telefon) <> "" Then
                       TelefonCisloPole(0).Value = Replace(ZO.Telefon, " ", "")
                   Else
                       TelefonCisloPole(0) = Nothing
                   End If
                   If Trim(ZO.Mobil) <> "" Then
                       TelefonCisloPole(1).Value = Replace(ZO.Mobil, " ", "")
                   Else
                       TelefonCisloPole(1) = Nothing
                   End If
                   .PhoneNumber = TelefonCisloPole
                   ' Login is cut to 12 characters here as well.
                   .UserName = New csuis.Inbox54.UserNameType : .UserName.Value = Left(ZO.UzivatelFx.Login, 12)
               End With
           End With

           'Naplneni HLAVICKY ZPRAVY
           With mheader
               .DateTimeCreated = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.DatumCasType() : .DateTimeCreated.Value = CDate(Format(Now.ToUniversalTime(), DATUM_FORMAT_MESSAGE))
               .RecordType = New csuis.Inbox54.DruhReportuType() : .RecordType.Value = "001"
               'Generovani noveho GUID
               .MessageId = New csuis.Inbox54.MessageIdType() : .MessageId.Value = Guid.NewGuid().ToString
           End With

           'Naplneni TELA ZPRAVY
           mbody.Item = Nothing 'Deklarace vykazu

           'Naplneni OBSAHU ZPRAVY
           message.ID = "elementToSign"
           message.MessageHeader = mheader
           message.MessageBody = mbody
           message.MessageFooter = mfooter

           'Krok 2a - Naplnění komunikační obálky
           EnvelopeBody.Item = Nothing
           EnvelopeFooter.Processing = Nothing
           EnvelopeFooter.Signature = Nothing

           'Naplnění komunikačního obálky
           Envelope.EnvelopeHeader = EnvelopeHeader
           Envelope.EnvelopeBody = EnvelopeBody
           Envelope.EnvelopeFooter = EnvelopeFooter

           Return Envelope

       End Function


	''' <summary>
	''' Vrátí Xml požadovaného objektu
	''' </summary>
	''' <param name="obj">Odesílaný objekt s informacemi do účetních výkazů</param>
       ''' <param name="TypKSerializaci">Typ serializace, podle něhož se přidají jmenné prostory a upraví výsledné Xml</param>
       ''' <param name="DefJmennyProstor">Je-li prázdný, pak ignorován, jinak obsahuje název jm.prostoru, které se má k objektu načíst</param>
	''' <returns>Vrací Xml ve stringu</returns>
       Public Shared Function SerializujObjekt(ByVal obj As Object, ByVal TypKSerializaci As ETypKSerializaci, _
                                               Optional ByVal DefJmennyProstor As String = "") As String

           Dim funcstring As String = "" 'konverzní string vraceny ve funkci.

		'Ziskani typu prenasenniho objektu.
		Dim typ As System.Type
           ' The runtime type of obj drives the serializer, so a derived object is written with
           ' its own members. A Nothing obj throws at this call.
           typ = obj.GetType()

           'Vytvoření paměťového streamu 
           Dim stream As New MemoryStream()

           'Ziskani xml serializeru serializaci dle jmenneho prostoru (response/request)   
           Dim xmlNs As New XmlSerializerNamespaces()

           'Do stringu uloz Xmlns prostor dle odesilaneho prostoru dat. 
           Dim serializer As XmlSerializer
           ' Envelope and Risre differ only by the risre prefix. RisreSigned declares msg, iissp
           ' and risre only, without cus, sig and xsi. Message and Vykaz add only their own schema
           ' prefixes.
           Select Case TypKSerializaci
               Case ETypKSerializaci.Envelope
                   'Pridani jmenného prostoru
                   xmlNs.Add("msg", "urn:cz:mfcr:iissp:schemas:Messaging:v1")
                   xmlNs.Add("cus", "urn:cz:mfcr:iissp:schemas:Cus:v1")
                   xmlNs.Add("iissp", "urn:cz:mfcr:iissp:schemas:Common:v1")
                   xmlNs.Add("sig", "http://www.w3.org/2000/09/xmldsig#")
                   xmlNs.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
               Case ETypKSerializaci.Message
                   'Pridani jmenného prostoru
                   xmlNs.Add("cus", "urn:cz:mfcr:iissp:schemas:Cus:v1")
               Case ETypKSerializaci.Vykaz
                   'Pridani jmenného prostoru
                   xmlNs.Add("acc", "urn:cz:isvs:micr:schemas:AccountTypes:v1")
                   xmlNs.Add("bus", "urn:cz:isvs:micr:schemas:BusinessTypes:v2")
                   xmlNs.Add("cct", "urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")
                   xmlNs.Add("ctm", "urn:cz:isvs:micr:schemas:CommonTypes:v1")
                   xmlNs.Add("stm", "urn:cz:isvs:micr:schemas:StatementTypes:v1")
                   xmlNs.Add("sig", "http://www.w3.org/2000/09/xmldsig#")
               Case ETypKSerializaci.Risre
                   'Pridani jmenného prostoru
                   xmlNs.Add("msg", "urn:cz:mfcr:iissp:schemas:Messaging:v1")
                   xmlNs.Add("cus", "urn:cz:mfcr:iissp:schemas:Cus:v1")
                   xmlNs.Add("iissp", "urn:cz:mfcr:iissp:schemas:Common:v1")
                   xmlNs.Add("sig", "http://www.w3.org/2000/09/xmldsig#")
                   xmlNs.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
                   xmlNs.Add("risre", "urn:cz:mfcr:iissp:schemas:Risre:v1")
               Case ETypKSerializaci.RisreSigned
                   'Pridani jmenného prostoru
                   xmlNs.Add("msg", "urn:cz:mfcr:iissp:schemas:Messaging:v1")
                   xmlNs.Add("iissp", "urn:cz:mfcr:iissp:schemas:Common:v1")
                   xmlNs.Add("risre", "urn:cz:mfcr:iissp:schemas:Risre:v1")
           End Select

           ' With an empty DefJmennyProstor the namespaces come from the type's serialization
           ' attributes alone. Otherwise the given URI becomes the default namespace for elements
           ' that declare none of their own.
           If DefJmennyProstor = "" Then
               serializer = New XmlSerializer(typ)
           Else
               serializer = New XmlSerializer(typ, DefJmennyProstor)
           End If


		'Serializace objektu do xml streamu.
           serializer.Serialize(stream, obj, xmlNs)

		'Ziskat - Převést z Xml streamu do Xml stringu.
		stream.Seek(0, SeekOrigin.Begin)
		' The Seek is needed because Serialize leaves the stream positioned at its end, where
		' ReadToEnd would return an empty string.
		funcstring = New StreamReader(stream, Text.Encoding.UTF8).ReadToEnd()

           ' This has an effect only when the declaration matches this exact text; any other
           ' declaration is left as it is.
           funcstring = Replace(funcstring, "<?xml version=""1.0""?>", "<?xml version=""1.0"" encoding=""UTF-8"" ?>")

           If TypKSerializaci = ETypKSerializaci.Envelope Then

               ' These are text replacements on any tag name ending in SubjectUnitId> or
               ' SubjectId>, in both start and end tags, with or without a prefix. For example
               ' "<msg:SubjectId>" becomes "<msg:IC>", so both kinds of identifier end up as IC
               ' elements.
               funcstring = Replace(funcstring, "SubjectUnitId>", "IC>")
               funcstring = Replace(funcstring, "SubjectId>", "IC>")
               ' EnvelopeType must be renamed first, or the next step would produce
               ' "<msg:EnvelopeType". The "<Envelope" match also covers unprefixed start tags such
               ' as "<EnvelopeHeader", while only the "</Envelope>" end tag is changed.
               funcstring = Replace(funcstring, "<EnvelopeType", "<Envelope")
               funcstring = Replace(funcstring, "<Envelope", "<msg:Envelope")
               funcstring = Replace(funcstring, "</EnvelopeType>", "</Envelope>")
               funcstring = Replace(funcstring, "</Envelope>", "</msg:Envelope>")
               ' This runs last because it parses the text, which therefore has to be well-formed
               ' XML after the renames above.
               funcstring = VyjmoutIdentifikatorCelistvosti(funcstring)

           End If

           ' The RISRE forms get only the root rename, with no IC renaming and no signature
           ' removal. The steps for "msg:EnvelopeType" cover a root that the serializer already
           ' wrote with the msg prefix.
           If TypKSerializaci = ETypKSerializaci.Risre Or TypKSerializaci = ETypKSerializaci.RisreSigned Then

               funcstring = Replace(funcstring, "<EnvelopeType", "<Envelope")
               funcstring = Replace(funcstring, "<Envelope", "<msg:Envelope")
               funcstring = Replace(funcstring, "<msg:EnvelopeType", "<msg:Envelope")
               funcstring = Replace(funcstring, "</EnvelopeType>", "</Envelope>")
               funcstring = Replace(funcstring, "</Envelope>", "</msg:Envelope>")
               funcstring = Replace(funcstring, "</msg:EnvelopeType>", "</msg:Envelope>")

           End If

		Return funcstring

	End Function

#Region "Funkce pro prepinani prefixu elementu"

       Public Shared Function VyjmoutIdentifikatorCelistvosti(ByVal XmlString As String) As String

           Dim XmlDocNakladkyString As String = XmlString

           ' The check ignores case. Text without the signature tag is returned unchanged and is
           ' never parsed.
           If InStr(XmlString, "sig:Signature", CompareMethod.Text) = 0 Then
               Return XmlDocNakladkyString
           End If

           Dim xmldoc As XmlDocument
           xmldoc = New XmlDocument()
           ' Keeping whitespace makes OuterXml below keep the serializer's original layout around
           ' the remaining nodes.
           xmldoc.PreserveWhitespace = True
           xmldoc.LoadXml(XmlString)

           ' GetElementsByTagName matches the qualified name, so the prefixed footer is tried
           ' first, then the unprefixed one; only the first match is used. If neither exists, the
           ' element is Nothing and the next line throws.
           Dim xmlElementFooter As XmlElement = CType(xmldoc.GetElementsByTagName("msg:EnvelopeFooter")(0), XmlElement)
           If xmlElementFooter Is Nothing Then xmlElementFooter = CType(xmldoc.GetElementsByTagName("EnvelopeFooter")(0), XmlElement)
           ' The search covers all descendants of the footer, but RemoveChild below accepts only a
           ' direct child of the footer and throws ArgumentException for a deeper match.
           Dim xmlElementSignature As XmlElement = CType(xmlElementFooter.GetElementsByTagName("sig:Signature")(0), XmlElement)
           If xmlElementSignature Is Nothing Then xmlElementSignature = CType(xmlElementFooter.GetElementsByTagName("Signature")(0), XmlElement)

           'Vyjmout
           xmlElementFooter.RemoveChild(xmlElementSignature)

           'Serializovat upravený XML dokument do stringu
           XmlDocNakladkyString = xmldoc.OuterXml

           Return XmlDocNakladkyString

       End Function

       Friend Shared Function PridejPrefix(ByVal El As XmlElement, ByVal Prefix As String) As XmlElement

           ' Setting Prefix changes only the prefix shown in the markup, not the element's
           ' namespace URI. The element is edited in place, and the same instance is returned.
           If El.Prefix <> Prefix Then El.Prefix = Prefix

           If El.HasChildNodes Then

               ' Only the first child is inspected. If it is text, the children are left
               ' untouched. Otherwise every child must be an XmlElement, because For Each casts
               ' each node and a comment or whitespace node would throw InvalidCastException.
               If El.ChildNodes(0).NodeType <> XmlNodeType.Text Then

                   For Each ChildElement As XmlElement In El.ChildNodes

                       ChildElement.Prefix = Prefix
                       ' The recursion carries the same prefix down through every element level
                       ' beneath El.
                       PridejPrefix(ChildElement, Prefix)

                   Next

               End If

           End If

           Return El

       End Function

       Public Shared Sub OdstranitXmlKomentare(ByRef xdoc As System.Xml.XmlDocument)

           Dim xcol As XmlNodeList
           ' The XPath selects comment nodes anywhere in the document, including those outside the
           ' root element.
           xcol = xdoc.SelectNodes("//comment()")

           For Each xn As XmlNode In xcol
               ' For a comment at document level the parent is the document itself, so those
               ' comments are removed too. The document passed in is modified in place; the sub
               ' never assigns the ByRef variable.
               xn.ParentNode.RemoveChild(xn)
           Next

       End Sub

#End Region

#End Region

   End Class
