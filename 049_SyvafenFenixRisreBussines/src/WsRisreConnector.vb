' Builds envelope messages for a remote SOAP service, sends them and turns the replies into typed
' objects or on-screen reports. Each request gets a header from the sender's unit and responsible
' person, a body that wraps one payload, and a footer that is signed only on some paths. There are
' two transports. Generated proxies are prepared by PripravitSluzbu. The two Direct methods and
' OdeslatDokladPreuctovani instead serialize the envelope, sign it with SignEnvelope, post it
' through ExecuteSoapRequest and parse the reply text with the dejOdpoved readers. Signing depends
' on registerCryptoApi having mapped the SHA-256 and enveloped-signature URIs in the shared
' CryptoConfig. Reports and checks appear in modal dialogs, so callers must run where a dialog can
' be shown.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Text
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.Risre.Bussines.WsRisre

''' <summary>
''' Instance methods assemble and send messages, while shared methods handle transport, reply
''' parsing and signing. SignEnvelope is public and shared, so it can sign any envelope text that
''' has a msg:EnvelopeFooter element and an element whose ID matches the reference.
''' </summary>
Public Class WsRisreConnector
#Region "Promenne"
	''' <summary>
	''' Priznak zda se ma pri vytvareni elementu Signature pridat taky element KeyValue
	''' </summary>
	Private _vcetneKeyValue As Boolean = False
	''' <summary>
	''' Format mask for the sender's identification number: Format(CDec("12345"), ICO_FORMAT) pads
	''' to eight digits and gives "00012345"; longer numbers are not cut.
	''' </summary>
	Private Const ICO_FORMAT = "00000000"
	Private Const UID = "UID_PLACEHOLDER"
	Private Const PWD = "PASSWORD_PLACEHOLDER"
	''' <summary>
	''' Namespace passed to the serializer when the envelope is serialized for footer signing and
	''' for the report copies on most proxy paths; the ROP, Direct and Preuctovani paths pass an
	''' empty string instead.
	''' </summary>
	Private Const DEFAULT_NAMESPACE As String = "urn:cz:mfcr:iissp:schemas:Messaging:v1"
	''' <summary>
	''' Endpoint suffix appended to Nastaveni.Risre.UrlBase by plain concatenation in
	''' NacistRezervaci, like the literal suffixes used by the other Nacist methods.
	''' </summary>
	Private Const WS_REZ_INFO = "B_SP_EKIS_REZ"

	''' <summary>
	''' XML-DSig algorithm URIs: SignEnvelope picks either the SHA-1 or the SHA-256 digest/signature
	''' pair from the certificate, while PodepsatTeloZpravy uses the SHA-256 signature URI with the
	''' SHA-1 digest URI.
	''' </summary>
	Private Const SHA1DigestMethod As String = "http://www.w3.org/2000/09/xmldsig#sha1"
	Private Const SHA2DigestMethod As String = "http://www.w3.org/2001/04/xmlenc#sha256"
	Private Const SHA1SignatureMethod As String = "http://www.w3.org/2000/09/xmldsig#rsa-sha1"
	Private Const SHA2SignatureMethod As String = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
	''' <summary>
	''' URI of the enveloped-signature transform; registerCryptoApi maps it to
	''' XmlDsigEnvelopedSignatureTransformEx, and dejSignaturu writes it as the single transform of
	''' the footer reference.
	''' </summary>
	Private Const EnvelopedSignTrans As String = "http://www.w3.org/2000/09/xmldsig#enveloped-signature"
	''' <summary>
	''' Unprefixed tag name that ExecuteSoapRequest uses to find a signature already present in the
	''' outgoing text.
	''' </summary>
	Private Const SignElementName As String = "Signature"
	''' <summary>
	''' Compared with the friendly name of the certificate's own signature algorithm; any other
	''' name, such as sha1RSA or sha384RSA, makes SignEnvelope fall back to SHA-1.
	''' </summary>
	Private Const Sha256RSA As String = "sha256RSA"

	''' <summary>
	''' promenna naplnena v pripade selhani SignedXml.CheckSignature: obsahuje puvodni dokument plus podpis
	''' </summary>
	Friend Shared m_currentDoc As XmlDocument = Nothing
#End Region

#Region "Sit."
	''' <summary>
	''' Picks the certificate anew on each call: from the database under the key TU_RISRE when
	''' Nastaveni.Risre.CertJeVDb is set, otherwise through Podepisovac, which lets the user choose.
	''' PripravitSluzbu and CreateWebRequest each call it once per request, so with the non-database
	''' setting every request can prompt again. Callers treat a Nothing result as sending without a
	''' client certificate.
	''' </summary>
	Friend Shared Function dejCertifikatRisre() As X509Certificate2
		Dim cert As X509Certificate2
		If Nastaveni.Risre.CertJeVDb Then
			cert = Certifikat.GetCertFromDb("TU_RISRE", 0)
		Else
			'Jinak si certifikat vybere uzivatel ze souboru nebo z OS
			cert = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát:")
		End If
		Return cert
	End Function

    ''' <summary>
    ''' Wraps a payload in RisreZpravaType and accepts only the four listed payload types;
    ''' SestavitObalkuObecnou and the budget request builders set the item directly and skip this
    ''' check. A Nothing payload matches none of the tests and then fails on GetType in the error
    ''' branch with NullReferenceException.
    ''' </summary>
    Private Function dejZpravaRisre(obsahZpravy As Object) As RisreZpravaType
        Dim zprava As New RisreZpravaType

		If TypeOf obsahZpravy Is RozpoctoveOpatreniType _
			Or TypeOf obsahZpravy Is RozpoctoveOpatreniIdentifikaceType _
			Or TypeOf obsahZpravy Is RezervaceType _
			Or TypeOf obsahZpravy Is WsRisre.RezervaceZmenaType Then

			zprava.Item = obsahZpravy
		Else
			' The message names the rejected runtime type, for example "(String)" when a string is
			' passed.
			Throw New Exception("Byl učiněn pokus vložit do RISRE zprávy nesprávný typ (" & obsahZpravy.GetType.Name & ")")
		End If

		Return zprava
	End Function

    ''' <summary>
    ''' Builds the routing header. Recipient data comes from the shared SubjektCSUIS settings and
    ''' sender data from the unit UJ and the person ZO, and each envelope gets its own transaction
    ''' id. It assigns .Value on nested members without creating them, so it relies on
    ''' EnvelopeHeaderType's constructor creating DateTimeCreated, Recipient, Sender and their
    ''' nested parts; a Nothing there raises NullReferenceException.
    ''' </summary>
    Private Function dejEnvelopeHeader(ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeHeaderType
        Dim eh As New EnvelopeHeaderType

        With eh
            .Authentication = Nothing

            ' Local time from Now, not UTC.
            .DateTimeCreated.Value = Now

            'Ve vystupni zprave vynechat. Kritericky pouzivana vstupni doklady uvadi identifikator, ktery byl do EDS_SMVS prirazen v ramci vstupni zpravy.
            .ReferenceTransactionId = Nothing

            'prijemce zpravy
            With .Recipient
                ' Recipient values come from one shared settings object, so every message built
                ' here goes to the same module and subject.
                .Module.Value = SubjektCSUIS.VratSubjektCSUIS.ModuleRisre                'rozpoctovy modul
                .SubjectName.Value = SubjektCSUIS.VratSubjektCSUIS.SubjectName
                .SubjectUnitId = Nothing
                .ResponsiblePerson = Nothing

                Dim subjektIco As New SubjektICOType
                subjektIco.Value = SubjektCSUIS.VratSubjektCSUIS.IC
                .Item = subjektIco
            End With

            'odesilatel zpravy
            With .Sender
                .Module = Nothing                'systemovy modul
                .SubjectName.Value = UJ.Nazev     'Nazev jednotky
                .SubjectUnitId = Nothing

                Dim SubjektIcoSend As New SubjektICOType
                ' CDec throws InvalidCastException when the stored number is not numeric;
                ' otherwise the mask pads it, e.g. "4567" becomes "00004567".
                SubjektIcoSend.Value = Format(CDec(UJ.ICO), ICO_FORMAT)
                .Item = SubjektIcoSend

                With .ResponsiblePerson
                    Dim telList As New List(Of FaxTelefonCisloType)

                    ' A Nothing, empty or blank address sets Email to Nothing so the element is
                    ' left out; otherwise the trimmed address is sent.
                    If ZO.Email IsNot Nothing Then
                        If Trim(ZO.Email) <> "" Then .Email.Value = Trim(ZO.Email) Else .Email = Nothing
                    Else
                        .Email = Nothing
                    End If

                    .PersonId.Value = DbFunkce.NaString(ZO.LoginRisre)       'osobni cislo 
                    ' Each part is trimmed and the joined result trimmed again, so a missing part
                    ' leaves no stray space: Jmeno "" and Prijmeni " X " give " X", then "X".
                    .PersonName.Value = Trim(Trim(ZO.Jmeno) & " " & Trim(ZO.Prijmeni))   'cele jmeno

                    Dim telCislo As New FaxTelefonCisloType

                    ' VB Trim turns Nothing into an empty string, so a Nothing or blank number is
                    ' skipped; spaces inside are removed, e.g. "12 34 56" becomes "123456".
                    If Trim(ZO.Telefon) <> "" Then
                        telCislo.Value = Replace(ZO.Telefon, " ", "")
                        telList.Add(telCislo)
                    End If

                    If Trim(ZO.Mobil) <> "" Then
                        ' A new object for the second number keeps the first list entry from being
                        ' overwritten.
                        telCislo = New FaxTelefonCisloType
                        telCislo.Value = Replace(ZO.Mobil, " ", "")
                        telList.Add(telCislo)
                    End If

                    ' The list is copied into an array because the generated type exposes an
                    ' array; with no numbers PhoneNumber is Nothing, so no empty phone element is
                    ' written.
                    If telList.Count > 0 Then
                        Dim telCisla(telList.Count - 1) As FaxTelefonCisloType

                        For i As Integer = 0 To telList.Count - 1
                            telCisla(i) = telList(i)
                        Next

                        .PhoneNumber = telCisla
                    Else
                        .PhoneNumber = Nothing
                    End If
                    ' Left cuts the login to at most 12 characters and returns shorter logins
                    ' unchanged; a Nothing UzivatelFx throws here.
                    .UserName.Value = Left(ZO.UzivatelFx.Login, 12)  'login uzivatele
                End With
            End With

            'ID transakce tvoreno guid
            .TransactionId.Value = Replace(Guid.NewGuid.ToString, "-", "")
        End With
        Return eh
    End Function

    ''' <summary>
    ''' Returns an unsigned footer unless signing is enabled in the settings and both a certificate
    ''' and the envelope are given, so builders that call it without arguments get an unsigned
    ''' footer. For a signed footer the whole envelope, body included, is serialized and the body
    ''' referenced as #EnvelopeBody is signed, so the envelope must already carry that ID.
    ''' </summary>
    Private Function dejEnvelopeFooter(Optional obalkaZpravy As EnvelopeType = Nothing, _
                                       Optional cert As X509Certificate2 = Nothing) As EnvelopeFooterType
        Dim ef As New EnvelopeFooterType
        With ef
            .Processing = Nothing
            'Certifikace u jednotlivych zprav.
            If Nastaveni.Risre.SignCert <> Nastaveni.Risre.ESignAlgor.Nepodepisovat _
                And cert IsNot Nothing Then
                If obalkaZpravy IsNot Nothing Then
                    Dim serializovanaZprava As String = TvurceXML.SerializujObjekt(obalkaZpravy, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)
                    ' Replace is exact and case-sensitive, so only a declaration spelled exactly
                    ' like this one is removed before the text is loaded for signing.
                    Dim telo As String = Trim(Replace(serializovanaZprava, "<?xml version=""1.0"" encoding=""UTF-8"" ?>", ""))
                    Dim signature As String = PodepsatTeloZpravy(telo, cert)
                    .Signature = dejSignaturu(signature, cert)
                Else
                    .Signature = Nothing
                End If
            Else
                .Signature = Nothing
            End If
        End With

        Return ef
    End Function

	''' <summary>
	''' Removes CRLF pairs anywhere, text values included, then collapses whitespace between a
	''' closing and an opening bracket: "&lt;a&gt;" &amp; vbCrLf &amp; "  &lt;b/&gt;" becomes
	''' "&lt;a&gt;&lt;b/&gt;". Lone LF characters inside text values stay.
	''' </summary>
	Private Function formatovatXml(ByVal vstup As String) As String
		Dim result As String = ""
		result = Replace(vstup, vbCrLf, "")
		Dim r As Regex = New Regex(">\s*<")
		result = Trim(r.Replace(result, "><"))
		Return result
	End Function

	''' <summary>
	''' Tato funkce prijima dokument (z vrchu odstranenou hlavicku), v kterem vyhleda a podepise element
	''' s identifikatorem EnvelopeBody
	''' </summary>
	''' <param name="teloZpravy">Dokument k podepsani bez xml hlavicky</param>
	''' <param name="cert">certifikat s jeho privatnim klicem</param>
	''' <returns>podpis jako text (OuterXml)</returns>
	Private Function PodepsatTeloZpravy(ByVal teloZpravy As String, ByVal cert As X509Certificate2) As String

		' Whitespace is dropped on load, so indentation in teloZpravy does not enter the canonical
		' form that gets digested.
		Dim Doc As XmlDocument = New XmlDocument With {.PreserveWhitespace = False}
		Doc.LoadXml(teloZpravy)

		Dim singXMLObj As SignedXml = New SignedXml(Doc)
		singXMLObj.SigningKey = cert.PrivateKey

		' SignedXml resolves this URI to the element whose Id, id or ID attribute equals
		' EnvelopeBody, which is why the reservation builders set EnvelopeBody.ID; without it
		' ComputeSignature cannot find the referenced element.
		Dim EnvelopeBodyReference As Reference = New Reference("#EnvelopeBody")

		Dim kinfo As KeyInfo = New KeyInfo

		' EndCertOnly puts only the signing certificate, not its chain, into KeyInfo; the subject
		' name added next becomes the X509SubjectName element that dejSignaturu reads back.
		Dim x509d As New KeyInfoX509Data(cert, X509IncludeOption.EndCertOnly)
		x509d.AddSubjectName(cert.SubjectName.Name)
		kinfo.AddClause(x509d)

		'Registrace algoritmu pro SHA256
		registerCryptoApi()

		' registerCryptoApi has run before this point, so the SHA-256 signature URI set next
		' resolves through CryptoConfig to RSAPKCS1SHA256SignatureDescription when the signature
		' is computed.
		singXMLObj.KeyInfo = kinfo
		singXMLObj.SignedInfo.SignatureMethod = SHA2SignatureMethod
		' SignedInfo is canonicalized with inclusive C14N without comments.
		singXMLObj.SignedInfo.CanonicalizationMethod = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"

		EnvelopeBodyReference.DigestMethod = SHA1DigestMethod
		' The enveloped transform removes any Signature element from the digest input, so the
		' digest is the same whether or not a signature is present in the document.
		EnvelopeBodyReference.AddTransform(New XmlDsigEnvelopedSignatureTransform)
		singXMLObj.AddReference(EnvelopeBodyReference)

		Try
			singXMLObj.ComputeSignature()
		Catch ex As Exception
			' Any signing failure is rethrown with the original message appended; when that
			' message contains the given phrase, an installation hint is added.
			Throw New Exception("Při pokusu o podepsání zprávy došlo chybě" & IIf(InStr(ex.Message, "nelze vytvořit popis") > 0, " (pravděpodobně není nainstalována knihovna Security.Cryptography.dll nebo není upraven soubor machine.config)", "").ToString & " :" & vbCrLf & ex.Message)
		End Try

		' Shows the result of verifying the just-computed signature with the key from KeyInfo in a
		' modal box, so this path needs a UI thread and a click before it returns.
		MsgBox(singXMLObj.CheckSignature)

		' Only the Signature element is returned, not the signed document; dejSignaturu turns it
		' into the footer's generated type.
		Return singXMLObj.GetXml.OuterXml

	End Function

	''' <summary>
	''' Copies a Signature element, given as text, into the generated SignatureType by looking up
	''' each part by its unprefixed tag name and taking the first match. A missing element makes
	''' Item(0) Nothing, and the resulting NullReferenceException is wrapped in the exception at the
	''' end.
	''' </summary>
	Private Function dejSignaturu(ByVal XmlString As String, ByVal cert As X509Certificate2) As SignatureType
		Dim podpis As New SignatureType
		Try
			Dim xmlSig As New XmlDocument
			xmlSig.LoadXml(XmlString)

			With podpis
				With .SignedInfo
					.CanonicalizationMethod.Algorithm = xmlSig.GetElementsByTagName("CanonicalizationMethod").Item(0).Attributes("Algorithm").Value
					.SignatureMethod.Algorithm = xmlSig.GetElementsByTagName("SignatureMethod").Item(0).Attributes("Algorithm").Value

					' One reference with a fixed URI, matching the single reference
					' PodepsatTeloZpravy creates.
					Dim ref(0) As ReferenceType
					ref(0) = New ReferenceType
					With ref(0)
						.URI = "#EnvelopeBody" 'podepisuje se aktualne zprava, z ni je teda pouze element EnvelopeBody

						.DigestMethod.Algorithm = xmlSig.GetElementsByTagName("DigestMethod").Item(0).Attributes("Algorithm").Value
						' Digest and signature values are decoded from Base64 because the
						' generated type holds raw bytes, which the serializer encodes again on
						' output.
						.DigestValue = Convert.FromBase64String(xmlSig.GetElementsByTagName("DigestValue").Item(0).InnerText)
						.Transforms = Nothing

						' Only the enveloped-signature transform is listed, matching the one
						' transform added in PodepsatTeloZpravy.
						Dim trans(0) As TransformType
						trans(0) = New TransformType
						trans(0).Algorithm = EnvelopedSignTrans
						.Transforms = trans

						.Id = Nothing
					End With
					.Reference = ref
				End With

				.SignatureValue.Value = Convert.FromBase64String(xmlSig.GetElementsByTagName("SignatureValue").Item(0).InnerText)

				Dim certRaw As Byte() = Convert.FromBase64String(xmlSig.GetElementsByTagName("X509Certificate").Item(0).InnerText)
				Dim subjektName As String = xmlSig.GetElementsByTagName("X509SubjectName").Item(0).InnerText

				Dim ki As New KeyInfoType
				Dim x509d As New X509DataType

				' Items and ItemsElementName are parallel arrays, and the serializer names
				' Items(i) by ItemsElementName(i), so index 0 must stay the subject name and index
				' 1 the raw certificate.
				Dim obj(1) As Object
				obj(0) = subjektName
				obj(1) = certRaw
				x509d.Items = obj

				Dim objChoice(1) As ItemsChoiceType
				objChoice(0) = ItemsChoiceType.X509SubjectName
				objChoice(1) = ItemsChoiceType.X509Certificate
				x509d.ItemsElementName = objChoice

				' With _vcetneKeyValue set, KeyInfo lists KeyValue before X509Data; the choice
				' array is filled out of order, but index 0 still names KeyValue and index 1
				' X509Data, matching objData2.
				If _vcetneKeyValue Then
					'varianta s vlozenim elementu KeyValue
					Dim objElem2(1) As ItemsChoiceType2
					objElem2(1) = ItemsChoiceType2.X509Data
					objElem2(0) = ItemsChoiceType2.KeyValue
					ki.ItemsElementName = objElem2

					Dim objData2(1) As Object
					objData2(0) = New KeyValueType

					Dim ObjKeyValue As New KeyValueType
					Dim xmlVal = xmlSig.GetElementsByTagName("RSAKeyValue").Item(0)
					ObjKeyValue.Item = xmlVal
					objData2(0) = ObjKeyValue

					objData2(1) = x509d
					ki.Items = objData2
				Else
					Dim objData(0) As Object
					objData(0) = x509d
					ki.Items = objData

					Dim objElem(0) As ItemsChoiceType2
					objElem(0) = ItemsChoiceType2.X509Data
					ki.ItemsElementName = objElem
				End If
				.KeyInfo = ki

				'nema se obsadit
				.Object = Nothing
			End With

		Catch ex As Exception
            ' Any failure while copying, including a missing element or bad Base64, comes out as
            ' one exception with the original as InnerException.
            Throw New Exception("Nastala chyba při deserializaci:", ex)
        End Try

        Return podpis
    End Function
#End Region

#Region "API req"
    ''' <summary>
    ''' Builds the report text from the worst severity code and each item's text, one per line, and
    ''' shows it together with the request XML in a modal frmHlaseniZpracovani. Codes I, W and E get
    ''' a label; any other code leaves the prefix bare. TypMaximum and Polozka must both be set,
    ''' since a Nothing in either throws NullReferenceException. The hand-written reply readers
    ''' always set Polozka but set TypMaximum only when the reply holds a non-empty value.
    ''' </summary>
    Friend Shared Sub logovatHlaseni(hlaseni As ZpracovaniHlaseniType, Optional xmlZprava As String = "")
        Dim vystup As String = "Typ hlášení:"
        Dim typHlaseni As String

        typHlaseni = hlaseni.TypMaximum.Value
        Select Case typHlaseni
            Case "I"
                vystup = vystup & "Informace"
            Case "W"
                vystup = vystup & "Varování"
            Case "E"
                vystup = vystup & "Chyba"
        End Select

        For index As Integer = 0 To hlaseni.Polozka.Length - 1
            With hlaseni.Polozka(index)
                ' Example: TypMaximum "W" with two items gives "Typ hlášení:Varování", followed by
                ' each item's text on its own line.
                vystup = vystup & vbCrLf & .Text.Value
            End With
        Next

        Dim vypis As New frmHlaseniZpracovani(vystup, xmlZprava)
        ' ShowDialog blocks until the user closes the form.
        vypis.ShowDialog()
    End Sub

	''' <summary>
	''' Configures a generated proxy for one call: a new cookie container, URL, timeout, client
	''' certificate and optional proxy. It returns the same instance, so the DirectCast back to the
	''' concrete proxy type in each caller cannot fail.
	''' </summary>
	Private Function PripravitSluzbu(ws As SoapHttpClientProtocol, url As String) As SoapHttpClientProtocol
		Dim cert As X509Certificate2 = dejCertifikatRisre()

		With ws
			.CookieContainer = New CookieContainer
			.Url = url
			' TimeoutCSUIS is taken as seconds: a setting of 30 gives 30000 milliseconds.
			.Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
			If cert IsNot Nothing Then .ClientCertificates.Add(cert)
			If Nastaveni.Globalni.Proxy.UseProxy Then .Proxy = WsConnector.DejNastavenouProxy
		End With
		Return ws
	End Function
#End Region

#Region "Sestaveni zprav"
	''' <summary>
	''' The body gets no ID because the footer stays unsigned and nothing references the body.
	''' </summary>
	Private Function SestavitObalkuRisreRop(ByVal rop As RozpoctoveOpatreniType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeType
		Dim er As New EnvelopeType
		With er
            .EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
			.EnvelopeBody.ID = Nothing
			.EnvelopeBody.Item = dejZpravaRisre(rop)
            .EnvelopeFooter = dejEnvelopeFooter()
		End With
		Return er
	End Function

    ''' <summary>
    ''' Same shape as SestavitObalkuRisreRop, for a lookup by identification.
    ''' </summary>
    Private Function SestavitObalkuRisreRopInfo(ByVal ropi As RozpoctoveOpatreniIdentifikaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeType
        Dim er As New EnvelopeType
        With er
            .EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
            .EnvelopeBody.ID = Nothing
            .EnvelopeBody.Item = dejZpravaRisre(ropi)
            .EnvelopeFooter = dejEnvelopeFooter()
        End With
        Return er
    End Function

    ''' <summary>
    ''' The header is set before the With block and the body before the footer, because
    ''' dejEnvelopeFooter serializes this same envelope and signs the element with ID EnvelopeBody.
    ''' </summary>
    Private Function SestavitObalkuRezervace(ByVal rez As RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As EnvelopeType
        Dim eh As New EnvelopeType
		eh.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With eh
            .EnvelopeBody.ID = "EnvelopeBody"

            .EnvelopeBody.Item = dejZpravaRisre(rez)

            ' Clearing the signature first keeps any earlier signature out of the text that
            ' dejEnvelopeFooter serializes; it relies on EnvelopeType's constructor creating the
            ' footer.
            .EnvelopeFooter.Signature = Nothing
            .EnvelopeFooter = dejEnvelopeFooter(eh, cert)
        End With
        Return eh
    End Function

    ''' <summary>
    ''' Same sequence as SestavitObalkuRezervace, except that the footer is serialized as it was
    ''' created, because its signature is not cleared first.
    ''' </summary>
    Private Function SestavitObalkuRezervaceZmena(ByVal rezZmena As RezervaceZmenaType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As EnvelopeType
        Dim eh As New EnvelopeType
		eh.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With eh
            .EnvelopeBody.ID = "EnvelopeBody"

            .EnvelopeBody.Item = dejZpravaRisre(rezZmena)
            .EnvelopeFooter = dejEnvelopeFooter(eh, cert)
        End With
        Return eh
    End Function

    ''' <summary>
    ''' Builds a reservation query from the request's original document number and the financial
    ''' place of its first item. With no items the place is sent as an empty string, and a Nothing
    ''' Polozka array throws. The two values go into a TextType array, with the document number
    ''' first.
    ''' </summary>
    Private Function SestavitObalkuRezervaceNacteni(ByVal rez As RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeType
		Dim er As New EnvelopeType
		er.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With er
			.EnvelopeBody.ID = "EnvelopeBody"
			Dim pozadavek As New RisreZpravaType
			Dim zprava As New RezervaceDotazType
			Dim polozkyDotazu(1) As TextType

			Dim doklad As New DokladPuvodniCislo1Type
			doklad.Value = rez.DokladPuvodniCislo.Value

			'rezervaci rozlisuje podle mista financniho a dokladu, musime predat v polozce v dotazovanem dokladu
			Dim mistoFinancni As New MistoFinancniType
			If rez.Polozka.Length > 0 Then
				mistoFinancni.Value = rez.Polozka(0).MistoFinancni.Value
			Else
				mistoFinancni.Value = ""
			End If

			polozkyDotazu(0) = doklad
			polozkyDotazu(1) = mistoFinancni
			zprava.Items = polozkyDotazu
			pozadavek.Item = zprava

			.EnvelopeBody.Item = pozadavek
            .EnvelopeFooter = dejEnvelopeFooter()
        End With

        Return er
    End Function

    ''' <summary>
    ''' Sets the request directly into RisreZpravaType without the type check in dejZpravaRisre; the
    ''' footer stays unsigned.
    ''' </summary>
    Private Function SestavitObalkuNacteniRozpoctu(rozpocetPozadavek As RozpocetStavPozadavekType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeType
		Dim eh As New EnvelopeType
		eh.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With eh
			.EnvelopeBody.ID = "EnvelopeBody"
			Dim pozadavek As New RisreZpravaType
			pozadavek.Item = rozpocetPozadavek
			.EnvelopeBody.Item = pozadavek

            .EnvelopeFooter = dejEnvelopeFooter()
        End With

        Return eh
    End Function

    ''' <summary>
    ''' An InboxType goes into the body as it is; anything else is wrapped in RisreZpravaType with
    ''' no type check. The footer is unsigned here, and OdeslatDokladPreuctovani signs the
    ''' serialized text afterwards with SignEnvelope.
    ''' </summary>
    Private Function SestavitObalkuObecnou(zpravaPolozka As Object, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeType
		Dim eh As New EnvelopeType
		With eh
			.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
			.EnvelopeBody.ID = "EnvelopeBody"

			If TypeOf zpravaPolozka Is InboxType Then
				.EnvelopeBody.Item = zpravaPolozka
			Else
				Dim zprava As New RisreZpravaType
				zprava.Item = zpravaPolozka

				.EnvelopeBody.Item = zprava
			End If

            .EnvelopeFooter = dejEnvelopeFooter()
        End With

        Return eh
    End Function

    ''' <summary>
    ''' Same as SestavitObalkuNacteniRozpoctu, for a RozpocetCerpaniStavPozadavekType request.
    ''' </summary>
    Private Function SestavitObalkuNacteniCerpaniRozpoctu(rozpocetPozadavek As RozpocetCerpaniStavPozadavekType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As EnvelopeType
		Dim eh As New EnvelopeType
		eh.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With eh
			.EnvelopeBody.ID = "EnvelopeBody"
			Dim pozadavek As New RisreZpravaType
			pozadavek.Item = rozpocetPozadavek
			.EnvelopeBody.Item = pozadavek

            .EnvelopeFooter = dejEnvelopeFooter()
        End With

        Return eh
    End Function

#End Region

    ''' <summary>
    ''' Pri odesilani pouzit ExecuteSoapRequest
    ''' </summary>
    ''' <param name="xmlString"></param>
    <Obsolete("Nahrazeno metodou ExecuteSoapRequest",
     True)>
    Private Shared Sub ExecuteSoapRequest_OLD(xmlString As String)
        ' Marked obsolete with the error flag, so any call is rejected at compile time; the body
        ' writes the wrapped request text to a temp file and prints the reply to the console.
        Dim request As HttpWebRequest = CreateWebRequest(Nastaveni.Risre.UrlRezer)
        Dim soapEnvelopeXml As New XmlDocument

		Dim vstup As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf &
		  "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf &
		  "<soap:Body>" & vbCrLf
		vstup &= Replace(xmlString, "<?xml version=""1.0"" encoding=""UTF-8""?>", "")
		vstup &= vbCrLf & "</soap:Body>" & vbCrLf &
		"</soap:Envelope>"

        'Podpis
        Dim Doc As XmlDocument = New XmlDocument With {.PreserveWhitespace = False}
        Doc.LoadXml(xmlString)
        Dim singXMLObj As SignedXml = New SignedXml(Doc)
        MsgBox("Ověření podpisu před posláním requestu: " & singXMLObj.CheckSignature())


        Try
            ' The temp folder is created if needed, and Risre.xml in it is overwritten on each
            ' call; New UTF8Encoding writes no byte-order mark.
            Dim path As String = IO.Path.GetTempPath & "USP_CSUIS\"
            Directory.CreateDirectory(path)

            Using sw As New StreamWriter(path & "Risre.xml", False, New UTF8Encoding)
                sw.Write(vstup)
            End Using

            Using stream As Stream = request.GetRequestStream()
                soapEnvelopeXml.Save(stream)
            End Using

            Using response As WebResponse = request.GetResponse
                Using rd As New StreamReader(response.GetResponseStream)
                    Dim soapResult As String = rd.ReadToEnd
                    Console.WriteLine(soapResult)

                End Using
            End Using
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na založení rezervace nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try


    End Sub


    ''' <summary>
    ''' Posts an envelope inside a SOAP 1.1 Envelope and returns the first recognised reply element
    ''' as text. If none of the four expected elements is present, it returns an empty string.
    ''' Callers pass the result to a dejOdpoved reader, which then fails on LoadXml for an empty
    ''' string.
    ''' </summary>
    Private Shared Function ExecuteSoapRequest(xmlString As String, url As String) As String
        Cursor.Current = Cursors.WaitCursor

        Dim request As HttpWebRequest = CreateWebRequest(url)
        Dim soapEnvelopeXml As New XmlDocument

        Dim vstup As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf &
          "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf &
          "<soap:Body>" & vbCrLf
			' The XML declaration is removed case-insensitively so it does not end up inside
			' soap:Body. The form without a space before ?> is tried first, then, if a declaration
			' remains, the form with one. Any other declaration, such as one naming another
			' encoding, stays in the text.
			Dim strVstup As String = Replace(xmlString, "<?xml version=""1.0"" encoding=""utf-8""?>", "", Compare:=CompareMethod.Text)
			If InStr(strVstup, "<?xml version=""1.0") <> 0 Then
				strVstup = Replace(xmlString, "<?xml version=""1.0"" encoding=""utf-8"" ?>", "", Compare:=CompareMethod.Text)
			End If

			vstup &= strVstup

			vstup &= vbCrLf & "</soap:Body>" & vbCrLf &
		"</soap:Envelope>"

		'Podpis
		Dim Doc As XmlDocument = New XmlDocument With {.PreserveWhitespace = False}
		Doc.LoadXml(xmlString)
		Dim singXMLObj As SignedXml = New SignedXml(Doc)
		' GetElementsByTagName matches qualified names, so a signature written as sig:Signature is
		' found only by the first lookup and an unprefixed one only by the second.
		If Doc.GetElementsByTagName("sig:Signature").Item(0) Is Nothing AndAlso Doc.GetElementsByTagName(SignElementName).Item(0) IsNot Nothing Then
			singXMLObj.LoadXml(Doc.GetElementsByTagName(SignElementName).Item(0))
		End If


		Try
			Dim odpoved = ""

			Using requestStream = request.GetRequestStream
				' Encoding.UTF8.GetBytes writes no byte-order mark, so the bytes start with the
				' declaration that matches the utf-8 charset in the Content-Type header.
				Dim buf = Encoding.UTF8.GetBytes(vstup)
				requestStream.Write(buf, 0, buf.Length)
				requestStream.Flush()
				requestStream.Close()
			End Using

			Using response As WebResponse = request.GetResponse
				Using rd As New StreamReader(response.GetResponseStream)
					Dim odpovedText = rd.ReadToEnd

					Dim odpovedDoc As New XmlDocument
					odpovedDoc.LoadXml(odpovedText)

					' Reply elements are matched in this order by their qualified name with the
					' risre prefix; a reply that uses another prefix matches none of them, and
					' odpoved stays empty.
					If odpovedDoc.GetElementsByTagName("risre:RezervaceOdpoved").Count > 0 Then
						odpoved = odpovedDoc.GetElementsByTagName("risre:RezervaceOdpoved").Item(0).OuterXml
					ElseIf odpovedDoc.GetElementsByTagName("risre:RezervaceZmenaOdpoved").Count > 0 Then
						odpoved = odpovedDoc.GetElementsByTagName("risre:RezervaceZmenaOdpoved").Item(0).OuterXml
					ElseIf odpovedDoc.GetElementsByTagName("risre:ZpracovaniChyba").Count > 0 Then
                        odpoved = odpovedDoc.GetElementsByTagName("risre:ZpracovaniChyba").Item(0).OuterXml
                    ElseIf odpovedDoc.GetElementsByTagName("risre:PreuctovaniSkutecnostiOdpoved").Count > 0 Then
                        odpoved = odpovedDoc.GetElementsByTagName("risre:PreuctovaniSkutecnostiOdpoved").Item(0).OuterXml
					End If

				End Using
			End Using

			Return odpoved
		Catch ex As Exception
			' The default cursor is restored before the error is rethrown with the full exception
			' text.
			Cursor.Current = Cursors.Default
			Throw New Exception("Při odesílání požadavku na založení rezervace nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try
    End Function

	''' <summary>
	''' Reads an update reply from text by qualified risre: tag names instead of XmlSerializer. The
	''' flag is True only for the exact text "true", so "1" or "True" give False. A missing
	''' TypMaximum makes Item(0) Nothing, and the NullReferenceException is wrapped below.
	''' </summary>
	Private Shared Function dejOdpovedRezervaceAkt(odpovedString As String) As RezervaceZmenaOdpovedType
		Dim rov As New RezervaceZmenaOdpovedType
		Try
			With rov
				'pokud odpoved neni ve formatu ISS, tak se resi jen tady
				.ZpracovaniVysledek = New ZpracovaniHlaseniType

				.ZpracovaniVysledek.Polozka = New ZpracovaniHlaseniTypePolozka(-1) {}

				Dim doc As New XmlDocument
				doc.LoadXml(odpovedString)

				If doc.GetElementsByTagName("risre:RezervaceAktualizovanaPriznak").Count > 0 Then
					.RezervaceAktualizovanaPriznak = New PriznakType
					.RezervaceAktualizovanaPriznak.Value = IIf(doc.GetElementsByTagName("risre:RezervaceAktualizovanaPriznak").Item(0).InnerText = "true", True, False)
				End If

				Dim typMaximum = doc.GetElementsByTagName("risre:TypMaximum").Item(0).InnerText
				If typMaximum.Length > 0 Then
					.ZpracovaniVysledek.TypMaximum = New ZpracovaniVysledekTypType
					.ZpracovaniVysledek.TypMaximum.Value = typMaximum
				End If

				' Every risre:Polozka in the document is collected, wherever it sits. Each one is
				' reloaded into its own document so the ID, Typ and Text lookups see only that
				' item, and docPol is reused because LoadXml replaces its content. With no items,
				' polField is declared with upper bound -1, which is an empty array.
				Dim polozky As XmlNodeList = doc.GetElementsByTagName("risre:Polozka")
				Dim polField(polozky.Count - 1) As ZpracovaniHlaseniTypePolozka

				Dim index As Integer = 0
				Dim docPol As New XmlDocument
				For Each polozkaChyby As XmlNode In polozky
					polField(index) = New ZpracovaniHlaseniTypePolozka
					docPol.LoadXml(polozkaChyby.OuterXml)
					With polField(index)
						.ID = New ZpracovaniVysledekIDType
						If docPol.GetElementsByTagName("risre:ID").Count > 0 Then .ID.Value = docPol.GetElementsByTagName("risre:ID").Item(0).InnerText

						.Typ = New ZpracovaniVysledekTypType
						If docPol.GetElementsByTagName("risre:Typ").Count > 0 Then .Typ.Value = docPol.GetElementsByTagName("risre:Typ").Item(0).InnerText

						.Text = New ZpracovaniVysledekTextType
						If docPol.GetElementsByTagName("risre:Text").Count > 0 Then .Text.Value = docPol.GetElementsByTagName("risre:Text").Item(0).InnerText
					End With

					index += 1
				Next

				.ZpracovaniVysledek.Polozka = polField
			End With
		Catch ex As Exception
			Throw New Exception("Při deserializaci odpovědi Risre nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try

		Return rov
	End Function


    ''' <summary>
    ''' Same reading pattern as dejOdpovedRezervaceAkt. The reservation number is the InnerText of
    ''' RezervaceIdentifikace, which joins the text of all its descendants, so it holds only the
    ''' number when that element contains nothing else.
    ''' </summary>
    Private Shared Function dejOdpovedRezervace(odpovedString As String) As RezervaceOdpovedType
        Dim ro As New RezervaceOdpovedType
        Try
            With ro
                'pokud odpoved neni ve formatu ISS, tak se resi jen tady
                .ZpracovaniVysledek = New ZpracovaniHlaseniType

                .ZpracovaniVysledek.Polozka = New ZpracovaniHlaseniTypePolozka(-1) {}

                Dim doc As New XmlDocument
                doc.LoadXml(odpovedString)

                If doc.GetElementsByTagName("risre:RezervaceIdentifikace").Count > 0 Then
                    .RezervaceIdentifikace = New RezervaceIdentifikaceType    'identifikace rezervace
                    .RezervaceIdentifikace.RezervaceCislo = New RezervaceCislo1Type
                    .RezervaceIdentifikace.RezervaceCislo.Value = doc.GetElementsByTagName("risre:RezervaceIdentifikace").Item(0).InnerText
                End If

                Dim typMaximum = doc.GetElementsByTagName("risre:TypMaximum").Item(0).InnerText
                If typMaximum.Length > 0 Then
                    .ZpracovaniVysledek.TypMaximum = New ZpracovaniVysledekTypType
                    .ZpracovaniVysledek.TypMaximum.Value = typMaximum
                End If

                Dim polozky As XmlNodeList = doc.GetElementsByTagName("risre:Polozka")
                Dim polField(polozky.Count - 1) As ZpracovaniHlaseniTypePolozka

                Dim index As Integer = 0
                Dim docPol As New XmlDocument
                For Each polozkaChyby As XmlNode In polozky
                    polField(index) = New ZpracovaniHlaseniTypePolozka
                    docPol.LoadXml(polozkaChyby.OuterXml)
                    With polField(index)
                        .ID = New ZpracovaniVysledekIDType
                        If docPol.GetElementsByTagName("risre:ID").Count > 0 Then .ID.Value = docPol.GetElementsByTagName("risre:ID").Item(0).InnerText

                        .Typ = New ZpracovaniVysledekTypType
                        If docPol.GetElementsByTagName("risre:Typ").Count > 0 Then .Typ.Value = docPol.GetElementsByTagName("risre:Typ").Item(0).InnerText

                        .Text = New ZpracovaniVysledekTextType
                        If docPol.GetElementsByTagName("risre:Text").Count > 0 Then .Text.Value = docPol.GetElementsByTagName("risre:Text").Item(0).InnerText
                    End With

                    index += 1
                Next

                .ZpracovaniVysledek.Polozka = polField
            End With
        Catch ex As Exception
            Throw New Exception("Při deserializaci odpovědi Risre nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try

        Return ro
    End Function


	''' <summary>
	''' Deserializes the reply with XmlSerializer. The objects set up before Deserialize are
	''' replaced by its result, so the returned object holds only what the text contained.
	''' XmlResolver Nothing stops the reader from resolving external resources.
	''' </summary>
	Private Shared Function DeserializeOdpoved(odpovedString As String) As RezervaceOdpovedType
		Dim rov As New RezervaceOdpovedType
		Try
			Dim serializer As New XmlSerializer(rov.GetType())
			Dim nameSpaces As New XmlSerializerNamespaces
			nameSpaces.Add("Risre", "urn:cz:mfcr:iissp:schemas:Risre:v1")

			Dim txtReader As New StringReader(odpovedString)
			Dim xmlReader As New XmlTextReader(txtReader)
			xmlReader.XmlResolver = Nothing

			rov.RezervaceIdentifikace = New RezervaceIdentifikaceType    'identifikace rezervace
			With rov
				.RezervaceIdentifikace.RezervaceCislo = New RezervaceCislo1Type
				.ZpracovaniVysledek = New ZpracovaniHlaseniType
				.ZpracovaniVysledek.TypMaximum = New ZpracovaniVysledekTypType
				.ZpracovaniVysledek.Polozka = New ZpracovaniHlaseniTypePolozka(-1) {}
			End With

			rov = DirectCast(serializer.Deserialize(xmlReader), RezervaceOdpovedType)
		Catch ex As Exception
			Throw New Exception("Při deserializaci odpovědi Risre nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try
		Return rov
	End Function

	''' <summary>
	''' The StringReader is disposed in Finally even if Deserialize throws, and that exception
	''' reaches the caller unwrapped.
	''' </summary>
	Private Shared Function DeserializeRisreZprava(ByVal xml As String) As RisreZpravaType
		Dim sr As StringReader = Nothing, xmls As XmlSerializer = New XmlSerializer(GetType(RisreZpravaType))
		Try
			sr = New StringReader(xml)
			Return CType(xmls.Deserialize(XmlReader.Create(sr)), RisreZpravaType)
		Finally
			If sr IsNot Nothing Then
				sr.Dispose()
			End If
		End Try
	End Function

	''' <summary>
	''' thlavicka comes from GetType of a new instance and is never Nothing, so the deserialized
	''' object is returned. The readers are closed only when deserialization succeeds, and failures
	''' come back with their message prefixed.
	''' </summary>
	Private Function DeserializeOdpovedPreuctovani(ByVal XmlString As String) As PreuctovaniSkutecnostiOdpovedType
		Dim hlavicka As New PreuctovaniSkutecnostiOdpovedType
		Dim thlavicka As Type = hlavicka.GetType

		hlavicka = Nothing
		Try


			If thlavicka IsNot Nothing Then
				Dim serial As XmlSerializer = New XmlSerializer(GetType(PreuctovaniSkutecnostiOdpovedType))
				Dim txtReader As New StringReader(XmlString)
				Dim xmlReader As New XmlTextReader(txtReader)
				xmlReader.XmlResolver = Nothing
				hlavicka = serial.Deserialize(xmlReader)

				xmlReader.Close()
				txtReader.Close()
			End If
		Catch ex As Exception
			Throw New Exception("Nastala chyba při deserializaci odpovědi Přeúčtování: " & ex.Message, ex)
		End Try

		Return hlavicka
	End Function

	''' <summary>
	''' Same reading pattern as dejOdpovedRezervace; the document number is the InnerText of
	''' PreuctovaniSkutecnostiIdentifikace, including its descendants' text.
	''' </summary>
	Private Shared Function dejOdpovedPreuctovaniSkut(odpovedString As String) As PreuctovaniSkutecnostiOdpovedType
		Dim pskv As New PreuctovaniSkutecnostiOdpovedType
		Try
			With pskv

				.ZpracovaniVysledek = New ZpracovaniHlaseniType

				.ZpracovaniVysledek.Polozka = New ZpracovaniHlaseniTypePolozka(-1) {}

				Dim doc As New XmlDocument
				doc.LoadXml(odpovedString)

				If doc.GetElementsByTagName("risre:PreuctovaniSkutecnostiIdentifikace").Count > 0 Then
					.PreuctovaniSkutecnostiIdentifikace = New PreuctovaniSkutecnostiIdentifikaceType
					.PreuctovaniSkutecnostiIdentifikace.DokladCislo = New PreuctovaniSkutecnostiDokladCisloType
					.PreuctovaniSkutecnostiIdentifikace.DokladCislo.Value = doc.GetElementsByTagName("risre:PreuctovaniSkutecnostiIdentifikace").Item(0).InnerText
				End If

				Dim typMaximum = doc.GetElementsByTagName("risre:TypMaximum").Item(0).InnerText
				If typMaximum.Length > 0 Then
					.ZpracovaniVysledek.TypMaximum = New ZpracovaniVysledekTypType
					.ZpracovaniVysledek.TypMaximum.Value = typMaximum
				End If

				Dim polozky As XmlNodeList = doc.GetElementsByTagName("risre:Polozka")
				Dim polField(polozky.Count - 1) As ZpracovaniHlaseniTypePolozka

				Dim index As Integer = 0
				Dim docPol As New XmlDocument
				For Each polozkaChyby As XmlNode In polozky
					polField(index) = New ZpracovaniHlaseniTypePolozka
					docPol.LoadXml(polozkaChyby.OuterXml)
					With polField(index)
						.ID = New ZpracovaniVysledekIDType
						If docPol.GetElementsByTagName("risre:ID").Count > 0 Then .ID.Value = docPol.GetElementsByTagName("risre:ID").Item(0).InnerText

						.Typ = New ZpracovaniVysledekTypType
						If docPol.GetElementsByTagName("risre:Typ").Count > 0 Then .Typ.Value = docPol.GetElementsByTagName("risre:Typ").Item(0).InnerText

						.Text = New ZpracovaniVysledekTextType
						If docPol.GetElementsByTagName("risre:Text").Count > 0 Then .Text.Value = docPol.GetElementsByTagName("risre:Text").Item(0).InnerText
					End With

					index += 1
				Next

				.ZpracovaniVysledek.Polozka = polField
			End With
		Catch ex As Exception
			Throw New Exception("Při deserializaci odpovědi Risre nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try

		Return pskv
	End Function


	''' <summary>
	''' Encodes to UTF-8 and decodes again, so valid text comes back unchanged and unpaired
	''' surrogates come back as U+FFFD. The byte-order-mark flag has no effect, because GetBytes
	''' never writes a preamble.
	''' </summary>
	Private Shared Function encodeToUtf8(ByVal str As String) As String
		Dim enc As Encoding
		enc = New System.Text.UTF8Encoding(True)
		Dim encodedBytes As Byte() = enc.GetBytes(str)

		Return enc.GetString(encodedBytes)
	End Function

	''' <summary>
	''' Creates the POST request for ExecuteSoapRequest. WebRequest.Create returns a WebRequest that
	''' is narrowed to HttpWebRequest, so a URL with a scheme other than http or https throws
	''' InvalidCastException here.
	''' </summary>
	Private Shared Function CreateWebRequest(url As String) As HttpWebRequest
		Dim rq As HttpWebRequest = WebRequest.Create(url)

		With rq
			' Fixed SOAPAction header, with its value in quotes.
			.Headers.Add("SOAPAction", """http://sap.com/xi/WebService/soap1.1""")
			.ContentType = "text/xml; charset=utf-8"
			.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; MS Web Services Client Protocol 4.0.30319.296)"
			.Method = "POST"
			.Accept = "text/xml"
			.CookieContainer = New CookieContainer
			' Same seconds-to-milliseconds timeout as PripravitSluzbu.
			.Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS

			If Nastaveni.Globalni.Proxy.UseProxy Then .Proxy = WsConnector.DejNastavenouProxy
			'Certifikat, ktery se pouziva pri ukladani dokumentu musi byt stejny s timto.
			Dim cert As X509Certificate2 = dejCertifikatRisre()
			If cert IsNot Nothing Then .ClientCertificates.Add(cert)
		End With
        Return rq
    End Function

    ''' <summary>
    ''' Proxy path: serializes the envelope first so the report dialog can show what was sent, calls
    ''' the generated method, then inspects the item in zprava's body. A report item is shown with
    ''' logovatHlaseni, an item of the response type is returned, and any other item leaves the
    ''' result Nothing. Errors are wrapped with the original message.
    ''' </summary>
    Friend Function OdeslatPozadavekROP(rop As RozpoctoveOpatreniType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As RozpoctoveOpatreniOdpovedType
		Dim rov As RozpoctoveOpatreniOdpovedType = Nothing

        Dim ws As New SI_B23_ROPData_OUTSyncService
        ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlRop), SI_B23_ROPData_OUTSyncService)

		Dim zprava = SestavitObalkuRisreRop(rop, ZO, UJ)

        Try
			With ws
				Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, "")
				.SI_B23_ROPData_OUTSync(zprava)
				Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

				If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
                    logovatHlaseni(TypPolozky, xmlString)
                ElseIf TypeOf (TypPolozky) Is RozpoctoveOpatreniOdpovedType Then
                    rov = DirectCast(DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item, RozpoctoveOpatreniOdpovedType)
                End If

            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na založení ROP nastala chyba: " & ex.Message, ex)
        End Try

        Return rov
    End Function


    ''' <summary>
    ''' Builds the identification from the request's chapter, year and original document number,
    ''' then follows the same proxy path as OdeslatPozadavekROP.
    ''' </summary>
    Friend Function NacistROP(rop As RozpoctoveOpatreniType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As RozpoctoveOpatreniVypisType
        Dim rop_info As RozpoctoveOpatreniVypisType = Nothing

        Dim ws As New SI_B14_ROPData_OUTSyncService
        ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlRopInfo), SI_B14_ROPData_OUTSyncService)

		Dim ropi As New RozpoctoveOpatreniIdentifikaceType
		With ropi
			.Kapitola.Value = rop.Kapitola.Value
			.Rok.Value = rop.Rok.Value

			Dim doklad As New DokladPuvodniCislo1Type
			doklad.Value = rop.DokladPuvodniCislo.Value
			.Item = doklad
		End With

		Dim zprava = SestavitObalkuRisreRopInfo(ropi, ZO, UJ)

        Try
			With ws
                Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, "")

                .SI_B14_ROPData_OUTSync(zprava)
                Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

                If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
                    logovatHlaseni(TypPolozky, xmlString)
                ElseIf TypeOf (TypPolozky) Is RozpoctoveOpatreniVypisType Then
                    rop_info = DirectCast(DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item, RozpoctoveOpatreniVypisType)
                End If
			End With
		Catch ex As Exception
			Throw New Exception("Při odesílání požadavku na získání informace o ROP nastala chyba: " & ex.Message, ex)
        End Try

        Return rop_info
    End Function

    <Obsolete("Metoda nahrazena metodou OdeslatZalozeniRezervaceDirect()", True)>
    Friend Function OdeslatZalozeniRezervace(rez As RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As RezervaceOdpovedType
        ' Marked obsolete with the error flag, so it cannot be called;
        ' OdeslatZalozeniRezervaceDirect does this work.
        Dim rov As RezervaceOdpovedType = Nothing

        Dim ws As New SI_B21_REZData_OUTSyncService
        ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlRezer), SI_B21_REZData_OUTSyncService)

        Dim zprava = SestavitObalkuRezervace(rez, ZO, UJ, cert)

        Try
            With ws
                Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

                .SI_B21_REZData_OUTSync(zprava)
                Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

                TvurceXML.SerializujObjekt(TypPolozky, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

                If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
                    logovatHlaseni(TypPolozky, xmlString)
                ElseIf TypeOf (TypPolozky) Is RezervaceOdpovedType Then
                    rov = DirectCast(zprava.EnvelopeBody.Item, RezervaceOdpovedType)
                End If
            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na založení rezervace nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try

        Return rov
    End Function

	''' <summary>
	''' Builds the envelope inline with body ID EnvelopeBody and an empty footer, then serializes
	''' it. It signs it only when a certificate is given, posts it to UrlRezer and parses the reply
	''' text.
	''' </summary>
	Friend Function OdeslatZalozeniRezervaceDirect(rez As RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As RezervaceOdpovedType
		Dim rov As RezervaceOdpovedType = Nothing

		Dim zprava As New EnvelopeType
		zprava.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With zprava
			.EnvelopeBody.ID = "EnvelopeBody"
			.EnvelopeBody.Item = dejZpravaRisre(rez)
			' The footer is cleared so the Signature that SignEnvelope appends is its only
			' content; SignEnvelope finds the footer by the qualified name msg:EnvelopeFooter, so
			' the serialized text must use that prefix.
			.EnvelopeFooter.Signature = Nothing
			.EnvelopeFooter.Processing = Nothing
		End With
		Try
			Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlJenDocument, "")

			If cert IsNot Nothing Then xmlString = SignEnvelope(xmlString, "#EnvelopeBody", cert)
			rov = dejOdpovedRezervace(ExecuteSoapRequest(xmlString, Nastaveni.Risre.UrlRezer))
			' The processing report is shown for every reply, successful ones included.
			logovatHlaseni(rov.ZpracovaniVysledek, xmlString)

			'test na rozpadnuti vystupu odpovedi (neni mozne ziskat identifikatory id rezervaci a identifikatory polozek rezervace)
			If rov.RezervaceIdentifikace Is Nothing Then rov = Nothing
		Catch ex As Exception
			Throw New Exception("Při odesílání požadavku na založení rezervace nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try

		Return rov
	End Function

	<Obsolete("Metoda nahrazena metodou OdeslatZalozeniRezervaceDirect()", True)>
	Friend Function OdeslatAktualizaciRezervace(rezZmena As RezervaceZmenaType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As RezervaceZmenaOdpovedType
		' Marked obsolete with the error flag; OdeslatAktualizaciRezervaceDirect sends updates.
		Dim roa As RezervaceZmenaOdpovedType = Nothing

		Dim ws As New SI_B24_REZAKTData_OUTSyncService
		ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlRezerAkt), SI_B24_REZAKTData_OUTSyncService)

		Dim zprava = SestavitObalkuRezervaceZmena(rezZmena, ZO, UJ, cert)

		Try
			With ws
				Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

				.SI_B24_REZAKTData_OUTSync(zprava)
				Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

				If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
					logovatHlaseni(TypPolozky, xmlString)
				ElseIf TypeOf (TypPolozky) Is RezervaceZmenaOdpovedType Then
					roa = DirectCast(zprava.EnvelopeBody.Item, RezervaceZmenaOdpovedType)
				End If
			End With
		Catch ex As Exception
			Throw New Exception("Při odesílání požadavku na aktualizaci rezervace nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try

		Return roa
	End Function

	''' <summary>
	''' Same sequence as OdeslatZalozeniRezervaceDirect, posted to UrlRezerAkt. The reply object is
	''' returned even when its update flag is False.
	''' </summary>
	Friend Function OdeslatAktualizaciRezervaceDirect(rezZmena As WsRisre.RezervaceZmenaType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As RezervaceZmenaOdpovedType
		Dim roa As RezervaceZmenaOdpovedType = Nothing

		Dim zprava As New EnvelopeType
		zprava.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
		With zprava
			.EnvelopeBody.ID = "EnvelopeBody"
			.EnvelopeBody.Item = dejZpravaRisre(rezZmena)
			.EnvelopeFooter.Signature = Nothing
			.EnvelopeFooter.Processing = Nothing
		End With
		Try

			Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlJenDocument, "")
			If cert IsNot Nothing Then xmlString = SignEnvelope(xmlString, "#EnvelopeBody", cert)
			roa = dejOdpovedRezervaceAkt(ExecuteSoapRequest(xmlString, Nastaveni.Risre.UrlRezerAkt))
			' The report is shown only when the reply has no update flag or the flag is False; a
			' True flag returns without a dialog.
			If roa.RezervaceAktualizovanaPriznak IsNot Nothing Then
				If Not roa.RezervaceAktualizovanaPriznak.Value Then
					logovatHlaseni(roa.ZpracovaniVysledek, xmlString)
				End If
			Else
				logovatHlaseni(roa.ZpracovaniVysledek, xmlString)
			End If
		Catch ex As Exception
			Throw New Exception("Při odesílání požadavku na aktualizaci rezervace nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try

		Return roa
	End Function


    ''' <summary>
    ''' Proxy path for a reservation query. The endpoint is UrlBase followed directly by
    ''' WS_REZ_INFO, so UrlBase must already end with any separator the path needs.
    ''' </summary>
    Friend Function NacistRezervaci(rez As RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As RezervaceVypisType
        Dim rv As RezervaceVypisType = Nothing

        Dim ws As New SI_B15_REZData_OUTSyncService
        ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlBase & WS_REZ_INFO), SI_B15_REZData_OUTSyncService)

        Dim zprava = SestavitObalkuRezervaceNacteni(rez, ZO, UJ)

        Try
            With ws
                Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

                .SI_B15_REZData_OUTSync(zprava)
                Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

                If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
                    logovatHlaseni(TypPolozky, xmlString)
                ElseIf TypeOf (TypPolozky) Is RezervaceVypisType Then
                    rv = DirectCast(DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item, RezervaceVypisType)
                End If
            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na info o rezervaci nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try

        Return rv
    End Function

    ''' <summary>
    ''' Proxy path for the budget state request: a DavkaOdpovedType reply is returned and its report
    ''' shown, while a plain report is only shown and Nothing is returned.
    ''' </summary>
    Friend Function NacistRozpocetHlavicka(rozpocetPozadavek As RozpocetStavPozadavekType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As DavkaOdpovedType
        Dim rozpocet As DavkaOdpovedType = Nothing

        Dim ws As New SI_B16_STRORqst_OUTSyncService
        ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlBase & "B_SP_EKIS_STRO"), SI_B16_STRORqst_OUTSyncService)

        Dim zprava = SestavitObalkuNacteniRozpoctu(rozpocetPozadavek, ZO, UJ)

        Try
            With ws
                Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

                .SI_B16_STRORqst_OUTSync(zprava)
                Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

                If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
                    logovatHlaseni(TypPolozky, xmlString)
                ElseIf TypeOf (TypPolozky) Is DavkaOdpovedType Then
                    rozpocet = DirectCast(TypPolozky, DavkaOdpovedType)
                    logovatHlaseni(DirectCast(TypPolozky, DavkaOdpovedType).ZpracovaniVysledek, xmlString)
                Else

                End If
            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na rozpočet nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try

        Return rozpocet
    End Function

    ''' <summary>
    ''' Same as NacistRozpocetHlavicka, for the RozpocetCerpaniStavPozadavekType request on its own
    ''' endpoint.
    ''' </summary>
    Friend Function NacistCerpaniRozpoctuHlavicka(rozpocetCerpaniPozadavek As RozpocetCerpaniStavPozadavekType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As DavkaOdpovedType
        Dim rozpocet As DavkaOdpovedType = Nothing

        Dim ws As New SI_B17_CERORqst_OUTSyncService
        ws = DirectCast(PripravitSluzbu(ws, Nastaveni.Risre.UrlBase & "B_SP_EKIS_CERO"), SI_B17_CERORqst_OUTSyncService)

        Dim zprava = SestavitObalkuNacteniCerpaniRozpoctu(rozpocetCerpaniPozadavek, ZO, UJ)

        Try
            With ws
                Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

                .SI_B17_CERORqst_OUTSync(zprava)
                Dim TypPolozky = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

                If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
                    logovatHlaseni(TypPolozky, xmlString)
                ElseIf TypeOf (TypPolozky) Is DavkaOdpovedType Then
                    rozpocet = DirectCast(TypPolozky, DavkaOdpovedType)
                    logovatHlaseni(DirectCast(TypPolozky, DavkaOdpovedType).ZpracovaniVysledek, xmlString)
                Else

                End If
            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na čerpání rozpočetu nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try

        Return rozpocet
    End Function

    ' Sign an XML file and load signature into XmlElement object.
    Public Shared Function SignEnvelope(ByVal xmlDoc As String, coPodepsat As String, ByVal cert As X509Certificate2) As String


		' Chooses SHA-256 for both digest and signature when the certificate's own signature
		' algorithm is sha256RSA; every other certificate, for example one issued with sha384RSA,
		' gets the SHA-1 pair.
		Dim _isSha256 As Boolean = cert.SignatureAlgorithm.FriendlyName = Sha256RSA

		Dim Doc As XmlDocument = New XmlDocument
		Doc.LoadXml(xmlDoc)

		Dim singXMLObj As SignedXml = New SignedXml(Doc)
		' coPodepsat is a fragment URI such as #EnvelopeBody, resolved to the element whose Id, id
		' or ID attribute matches.
		Dim docRef As New Reference(coPodepsat)

		docRef.DigestMethod = If(_isSha256, SHA2DigestMethod, SHA1DigestMethod)

		' Transforms run in order: the enveloped transform drops the Signature element, then
		' exclusive C14N canonicalizes the referenced element; SignedInfo itself uses inclusive
		' C14N below.
		docRef.AddTransform(New XmlDsigEnvelopedSignatureTransform())
		docRef.AddTransform(New XmlDsigExcC14NTransform())

		Dim kinfo As KeyInfo = New KeyInfo

		Dim x509d As New KeyInfoX509Data(cert, X509IncludeOption.EndCertOnly)
        x509d.AddSubjectName(cert.SubjectName.Name)
		kinfo.AddClause(x509d)

		' Registration has to happen before ComputeSignature so that the SHA-256 URI resolves to
		' RSAPKCS1SHA256SignatureDescription.
		registerCryptoApi()

		' The certificate must carry an accessible private key; without one ComputeSignature
		' cannot sign.
		singXMLObj.SigningKey = cert.PrivateKey
		singXMLObj.KeyInfo = kinfo
		singXMLObj.AddReference(docRef)
		singXMLObj.SignedInfo.SignatureMethod = If(_isSha256, SHA2SignatureMethod, SHA1SignatureMethod)
		singXMLObj.SignedInfo.CanonicalizationMethod = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"

		singXMLObj.ComputeSignature()

		Dim xmlDigitalSignature As XmlElement = singXMLObj.GetXml()

		Dim xmlDigitalSignatureString As String = xmlDigitalSignature.OuterXml
		' The signature is computed first and then appended to the first msg:EnvelopeFooter; the
		' enveloped transform keeps it out of the digest, so appending it does not change what was
		' signed. Without that footer element, Item(0) is Nothing and AppendChild throws
		' NullReferenceException.
		Doc.GetElementsByTagName("msg:EnvelopeFooter").Item(0).AppendChild(Doc.ImportNode(xmlDigitalSignature, True))
		' Returns the whole document, which ExecuteSoapRequest then strips of its declaration and
		' wraps in the SOAP envelope.
		Return Doc.OuterXml
	End Function
	''' <summary>
	''' Maps the SHA-256 signature URI and the enveloped-signature URI in the application-wide
	''' CryptoConfig to the two nested classes below. Each mapping is added only when CreateFromName
	''' does not already yield that class, so calls after the first change nothing. Any failure only
	''' shows a message box, and signing goes on with whatever mapping exists.
	''' </summary>
	Private Shared Sub registerCryptoApi()
		Try
			Dim testObject As Object = CryptoConfig.CreateFromName(SHA2SignatureMethod)
			' The empty Then branch means the mapping is already right and nothing is registered.
			If Not testObject Is Nothing AndAlso TypeOf (testObject) Is RSAPKCS1SHA256SignatureDescription Then
			Else
				CryptoConfig.AddAlgorithm(GetType(RSAPKCS1SHA256SignatureDescription), SHA2SignatureMethod)
			End If


			Dim testEnveloped As Object = CryptoConfig.CreateFromName(EnvelopedSignTrans)
			If Not testEnveloped Is Nothing AndAlso TypeOf (testEnveloped) Is XmlDsigEnvelopedSignatureTransformEx Then
			Else
				' This mapping applies to every SignedXml in the application domain that creates
				' the enveloped transform from its URI, such as one loaded from existing XML for
				' verification; the references built in this class add transform instances
				' directly.
				CryptoConfig.AddAlgorithm(GetType(XmlDsigEnvelopedSignatureTransformEx), EnvelopedSignTrans)
			End If
		Catch
			MsgBox("XmlSign_RegisterCryptError")
		End Try
	End Sub

	''' <summary>
	''' Works in two stages: a batch status query by GUID that asks for the message list at once,
	''' then one inbox request per listed message id. Budget and spending states found in those
	''' messages are stored through RisreHlavickaStavList under both batch identifiers, and reports
	''' are shown along the way.
	''' </summary>
	Public Function NacistInboxRisre(ByVal IdDavky As Integer, ByVal IdDavkyRisre As String, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As ZpracovaniVysledekTypType
		Dim zpracovani As New ZpracovaniVysledekTypType

		Dim davka As New DavkaDotazType
		Dim zpravyId As New List(Of String)
		With davka
			Dim idDscr As New IdentifikatorGUIDType
			idDscr.Value = IdDavkyRisre
			.Item = idDscr
			.SeznamZpravPredaniOkamzitePriznak = New PriznakType
			.SeznamZpravPredaniOkamzitePriznak.Value = True
		End With


		Dim wsDavky As New SI_B12_DSTAVRqst_OUTSyncService
		wsDavky = DirectCast(PripravitSluzbu(wsDavky, Nastaveni.Risre.UrlBase & "B_SP_EKIS_DSTAV"), SI_B12_DSTAVRqst_OUTSyncService)

		Dim zprava = SestavitObalkuObecnou(davka, ZO, UJ)

		Dim xmlString As String
		Dim TypPolozky As Object 'pokud neprijde zprava
		Try
			Dim rz As RisreZpravaType
			With wsDavky
				xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

				.SI_B12_DSTAVRqst_OUTSync(zprava)
				TypPolozky = Nothing

				' The reply may come wrapped in RisreZpravaType, where a DavkaOdpovedType or an
				' error report is kept, or as InboxType. Any other body throws InvalidCastException,
				' which is wrapped below.
				If TypeOf zprava.EnvelopeBody.Item Is RisreZpravaType Then
					rz = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType)
					' Only a batch reply or a report is kept from a RisreZpravaType body, so the
					' SeznamZpravType branch below is reached only through the InboxType path.
					If TypeOf rz.Item Is DavkaOdpovedType OrElse TypeOf rz.Item Is ZpracovaniHlaseniType Then TypPolozky = rz.Item
				Else
					TypPolozky = DirectCast(zprava.EnvelopeBody.Item, InboxType).Item
				End If

				If TypeOf (TypPolozky) Is ZpracovaniHlaseniType Then
					logovatHlaseni(TypPolozky, xmlString)
				ElseIf TypeOf (TypPolozky) Is SeznamZpravType Then
					Dim polozky = DirectCast(TypPolozky, SeznamZpravType)
					' Ids are collected in reply order; a Nothing Zprava array throws, and the
					' exception is wrapped below.
					For i As Integer = 0 To polozky.Zprava.Length - 1
						zpravyId.Add(polozky.Zprava(i).ZpravaId.Value)
					Next

				ElseIf TypeOf (TypPolozky) Is DavkaOdpovedType Then

					logovatHlaseni(DirectCast(TypPolozky, DavkaOdpovedType).ZpracovaniVysledek, xmlString)
				Else

				End If
			End With
		Catch ex As Exception
			Throw New Exception("Při odesílání požadavku na dávku z Inboxu nastala chyba:" & vbCrLf & ex.ToString, ex)
		End Try

		If zpravyId.Count > 0 Then
			' One request object and one InboxType are reused for every id, and only
			' ZpravaId.Value changes. This works because each envelope is serialized and sent
			' before the next id overwrites the value. Each envelope gets a new header and so a
			' new transaction id.
			Dim zpPoz = New ZpravaPozadavekType
			Dim inb = New InboxType

			zpPoz.ZpravaId = New MessageIdType

			Dim wsInbox As New SI_B11_INBOXRqst_OUTSyncService
			wsInbox = DirectCast(PripravitSluzbu(wsInbox, Nastaveni.Risre.UrlBase & "B_SP_EKIS_INBOX"), SI_B11_INBOXRqst_OUTSyncService)

			For Each zpPozId As String In zpravyId
				zpPoz.ZpravaId.Value = zpPozId
				inb.Item = zpPoz
				zprava = SestavitObalkuObecnou(inb, ZO, UJ)

				Try
					Dim xmlZprava As String
					Dim odpovedItem
					With wsInbox

						xmlZprava = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlNajetiso, DEFAULT_NAMESPACE)

						.SI_B11_INBOXRqst_OUTSync(zprava)
						odpovedItem = DirectCast(zprava.EnvelopeBody.Item, RisreZpravaType).Item

						If TypeOf (odpovedItem) Is ZpracovaniHlaseniType Then
							logovatHlaseni(odpovedItem, xmlZprava)
						ElseIf TypeOf (odpovedItem) Is RozpocetStavOdpovedType Then
							Dim rozpocetStav = DirectCast(odpovedItem, RozpocetStavOdpovedType)
							' Stored under the local batch id and the remote batch GUID together.
							RisreHlavickaStavList.UlozStavyRozpoctu(IdDavky, IdDavkyRisre, rozpocetStav)
						ElseIf TypeOf (odpovedItem) Is RozpocetCerpaniStavOdpovedType Then
							Dim rozpocetCerpaniStav = DirectCast(odpovedItem, RozpocetCerpaniStavOdpovedType)
							RisreHlavickaStavList.UlozStavyCerpaniRozpoctu(IdDavky, IdDavkyRisre, rozpocetCerpaniStav)
						ElseIf TypeOf (odpovedItem) Is DavkaOdpovedType Then

							logovatHlaseni(DirectCast(odpovedItem, DavkaOdpovedType).ZpracovaniVysledek, xmlZprava)
						Else

						End If

					End With
				Catch ex As Exception
					' A failure on one message ends the loop; states already stored for earlier
					' messages are not undone here.
					Throw New Exception("Při odesílání požadavku na zprávu z Inboxu nastala chyba:" & vbCrLf & ex.ToString, ex)
				End Try
			Next

		End If
		Return zpracovani
	End Function

    ''' <summary>
    ''' Maps the local document into PreuctovaniSkutecnostiType item by item, wraps it in a generic
    ''' envelope, signs it when certPodpis is given, posts it and reads the reply. An E or W result
    ''' shows the report. Otherwise a returned document number is written back to Doklad with
    ''' SetDokladRisValue and the code "Z". An information box follows when zobrazitInfo is set and
    ''' that call returns True.
    ''' </summary>
    Public Function OdeslatDokladPreuctovani(Doklad As DokladRis, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, certPodpis As X509Certificate2, zobrazitInfo As Boolean) As ZpracovaniVysledekTypType
        Dim zpracovani As New ZpracovaniVysledekTypType
        Dim skostPresun As New PreuctovaniSkutecnostiType
		With skostPresun
			With .Datum
				.Value = Doklad.DatumPreuctovani
			End With
			.DatumOd = Nothing
			.Druh.Value = Doklad.DruhPreuct
			.IdentifikatorExterni.Value = Doklad.IdentifEkis
			' Poznamka, TextPolozky and RezervaceIdentifRis must not be Nothing, since .Length is
			' read on them; empty strings leave the element out.
			If Doklad.Poznamka.Length > 0 Then
				.Poznamka.Value = Doklad.Poznamka
			Else
				.Poznamka = Nothing
			End If
			' ReDim with Count - 1 gives an empty array for a document without items.
			ReDim .Polozka(Doklad.Polozky.Count - 1)

			Dim index As Integer = 0
			' The loop variable is not read; items are read by index instead, so Polozky must be
			' indexable in the same order in which it enumerates.
			For Each Polozka In Doklad.Polozky
				.Polozka(index) = New PreuctovaniSkutecnostiPolozkaType

				With .Polozka(index)
					.Castka.Value = Doklad.Polozky(index).Castka
					.Cislo.Value = Doklad.Polozky(index).CisloRadkuRis.ToString

					' Val reads leading digits, so "0012" gives 12 and is sent, while "", "abc",
					' "0" or "-5" give zero or less and the element is omitted; the same rule
					' applies to the other Val checks below.
					If Val(Doklad.Polozky(index).EdsRis) > 0 Then
						.EdsSmvsAkce.Value = Doklad.Polozky(index).EdsRis
					Else
						.EdsSmvsAkce = Nothing
					End If

					If Val(Doklad.Polozky(index).UzemJednotkaRis) > 0 Then
						.JednotkaUzemni.Value = Doklad.Polozky(index).UzemJednotkaRis
					Else
						.JednotkaUzemni = Nothing
					End If

					If Val(Doklad.Polozky(index).ZazpRis) > 0 Then
						.JednotkaZaznamova.Value = Doklad.Polozky(index).ZazpRis
					Else
						.JednotkaZaznamova = Nothing
					End If

					.MistoFinancni.Value = Doklad.Polozky(index).FinMistoRis
					' Only the value 1 gives True; 0, 2 or any other value gives False. Prijemce
					' follows the same rule.
					.Odesilatel.Value = CBool(Doklad.Polozky(index).Odesilatel = 1)
					.Paragraf.Value = Doklad.Polozky(index).ParagrafRis
					.PolozkaRozpoctova.Value = Doklad.Polozky(index).PolozkaRis
					.Prijemce.Value = CBool(Doklad.Polozky(index).Prijemce = 1)

					If Doklad.Polozky(index).RezervaceIdentifRis.Length > 0 Then
						.RezervaceCislo.Value = Doklad.Polozky(index).RezervaceIdentifRis
                    Else
                        .RezervaceCislo = Nothing
                    End If

                    ' Positive line numbers are sent as text, so 3 becomes "3"; zero or a negative
                    ' number omits the element.
                    If Doklad.Polozky(index).IdRadekReezervace > 0 Then
                        .RezervacePolozkaCislo.Value = Doklad.Polozky(index).IdRadekReezervace.ToString
                    Else
                        .RezervacePolozkaCislo = Nothing
                    End If

                    .StrukturaPrijmovaVydajova.Value = Doklad.Polozky(index).PvsRis

					If Doklad.Polozky(index).TextPolozky.Length > 0 Then
						.Text.Value = Doklad.Polozky(index).TextPolozky
					Else
						.Text = Nothing
					End If

                    If Val(Doklad.Polozky(index).UcelRis) > 0 Then
                        .Ucel.Value = Doklad.Polozky(index).UcelRis
                    Else
                        .Ucel = Nothing
                    End If

                    If Val(Doklad.Polozky(index).ZdrojRis) > 0 Then
                        .Zdroj.Value = Doklad.Polozky(index).ZdrojRis
                    Else
                        .Zdroj = Nothing
                    End If

                    If Val(Doklad.Polozky(index).UzRis) > 0 Then
                        .ZnakUcelovy.Value = Doklad.Polozky(index).UzRis
                    Else
                        .ZnakUcelovy = Nothing
                    End If

                    If Doklad.Polozky(index).TextPolozky.Length > 0 Then
                        .Text.Value = Doklad.Polozky(index).TextPolozky
                    Else
                        .Text = Nothing
                    End If
                End With

				index += 1
			Next
		End With

		Dim WS As New SI_B25_PSKData_OUTSyncService
		WS = DirectCast(PripravitSluzbu(WS, Nastaveni.Risre.UrlBase & "B_EKIS_SP_PSK"), SI_B25_PSKData_OUTSyncService)

        Dim zprava = SestavitObalkuObecnou(skostPresun, ZO, UJ)

        Try
            Dim xmlString = TvurceXML.SerializujObjekt(zprava, TvurceXML.ETypKSerializaci.XmlJenDocument, "")
            If certPodpis IsNot Nothing Then xmlString = SignEnvelope(xmlString, "#EnvelopeBody", certPodpis)
            ' An unrecognised reply arrives as an empty string and fails in
            ' dejOdpovedPreuctovaniSkut. The check below uses Or, so both sides are evaluated, and
            ' a reply without TypMaximum throws NullReferenceException there; both failures are
            ' wrapped below. Any code other than E or W, such as I, counts as success.
            Dim odpoved = dejOdpovedPreuctovaniSkut(ExecuteSoapRequest(xmlString, Nastaveni.Risre.UrlBase & "B_EKIS_SP_PSK"))

            'chyba vyskocila
            If odpoved.ZpracovaniVysledek.TypMaximum.Value = "E" Or odpoved.ZpracovaniVysledek.TypMaximum.Value = "W" Then
                logovatHlaseni(odpoved.ZpracovaniVysledek, xmlString)
            Else
                'Bez chyby
                If odpoved.PreuctovaniSkutecnostiIdentifikace IsNot Nothing Then
                    Dim cisloDoklady = odpoved.PreuctovaniSkutecnostiIdentifikace.DokladCislo.Value
                    If Doklad.SetDokladRisValue(cisloDoklady, "Z") Then
                        If zobrazitInfo Then MsgBox("Přeúčtování bylo přijato do RISRE s číslem " & cisloDoklady, MsgBoxStyle.Information, "Ok")
                    End If
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na 'Přeúčtování skutečnosti' nastala chyba:" & vbCrLf & ex.ToString, ex)
        End Try
        Return zpracovani
    End Function

#Region "XmlDsigEnvelopedSignatureTransformEx"
	''' <summary>
	''' Enveloped-signature transform that uses the shared m_currentDoc when it is handed Nothing as
	''' input; any other input goes to the base transform unchanged. registerCryptoApi maps the
	''' enveloped-signature URI to this class.
	''' </summary>
	Public Class XmlDsigEnvelopedSignatureTransformEx
		Inherits XmlDsigEnvelopedSignatureTransform

		Public Overrides Sub LoadInput(ByVal obj As Object)
			If obj Is Nothing Then
				If WsRisreConnector.m_currentDoc Is Nothing Then
					Throw New ArgumentNullException("XmlSignUtility.m_currentDoc")
				End If
				MyBase.LoadInput(WsRisreConnector.m_currentDoc)
			Else
				MyBase.LoadInput(obj)
			End If
		End Sub
	End Class
#End Region

	''' <summary>
	''' Signature description for RSA PKCS#1 v1.5 with SHA-256, whose parts are named by type names
	''' that CryptoConfig resolves; registerCryptoApi maps the SHA-256 signature URI to it, so
	''' SignedXml can sign and verify with that method.
	''' </summary>
	Public Class RSAPKCS1SHA256SignatureDescription
		Inherits SignatureDescription
		Public Sub New()
			KeyAlgorithm = "System.Security.Cryptography.RSACryptoServiceProvider"
			DigestAlgorithm = "System.Security.Cryptography.SHA256Managed"
			FormatterAlgorithm = "System.Security.Cryptography.RSAPKCS1SignatureFormatter"
			DeformatterAlgorithm = "System.Security.Cryptography.RSAPKCS1SignatureDeformatter"
		End Sub
		''' <summary>
		''' Builds the deformatter used for verification, sets it up with the given key and fixes
		''' its hash to SHA256, so it expects a SHA-256 hash.
		''' </summary>
		Public Overrides Function CreateDeformatter(ByVal key As AsymmetricAlgorithm) As AsymmetricSignatureDeformatter
			Dim item As AsymmetricSignatureDeformatter = DirectCast(CryptoConfig.CreateFromName(Me.DeformatterAlgorithm), AsymmetricSignatureDeformatter)
			item.SetKey(key)
			item.SetHashAlgorithm("SHA256")
			Return item
		End Function
	End Class

End Class
