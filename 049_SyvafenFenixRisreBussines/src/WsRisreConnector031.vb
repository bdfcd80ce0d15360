' Builds, signs and sends messages for the RISRE budget service: budget measures (ROP),
' reservations and their changes, budget and drawing state queries, inbox retrieval, and transfers
' of actual spending. Each entry point fills a WsRisre031.EnvelopeType with three parts: a header
' built from the responsible person and the accounting unit, a body whose item is wrapped by
' dejZpravaRisre or placed directly, and a footer. The proxy-based methods pass the envelope to a
' generated SOAP proxy prepared by PripravitSluzbu and read the reply back from that same
' envelope. The Direct methods and the transfer method serialize the envelope, optionally sign the
' EnvelopeBody element with SignEnvelope, post it through ExecuteSoapRequest and parse the reply
' text with the dejOdpoved readers. Processing reports reach the user through logovatHlaseni, and
' registerCryptoApi must run before any signature is computed so that the SHA-256 URIs resolve.
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Web.Services.Protocols
Imports System.Reflection
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.Windows.Forms
Imports System.Web

''' <summary>
''' An instance carries only the _vcetneKeyValue flag. The request sender, the web request factory,
''' SignEnvelope and most reply readers are Shared, so they can be used without an instance.
''' </summary>
Public Class WsRisreConnector031

    ''' <summary>
    ''' Chooses the shape of the KeyInfo built by dejSignaturu. When True, a KeyValue entry is
    ''' emitted before X509Data, and the signature XML must then contain an RSAKeyValue element.
    ''' When False, only X509Data is emitted.
    ''' </summary>
    Private _vcetneKeyValue As Boolean = False

    ''' <summary>
    ''' Format mask for the sender ICO: eight digits with leading zeros, so 12345 becomes 00012345.
    ''' </summary>
    Const ICO_FORMAT = "00000000"
    Const UID = "<UID>"
    Const PWD = "<PASSWORD>"
    ''' <summary>
    ''' Namespace passed to TvurceXML.SerializujObjekt in Standard mode. It is used when the
    ''' envelope is serialized for signing in dejEnvelopeFooter and for the XML text that is shown
    ''' next to processing reports.
    ''' </summary>
    Const DEFAULT_NAMESPACE = "urn:cz:mfcr:iissp:schemas:Messaging:v1"
    ''' <summary>
    ''' Service path that NacistRezervaci appends to Nastaveni.Risre.UrlBase. The concatenation adds
    ''' no separator, so UrlBase must already end with whatever the path needs.
    ''' </summary>
    Const WS_REZ_INFO = "B_SP_EKIS_REZ"

    ''' <summary>
    ''' Digest URIs for the signed Reference. SignEnvelope picks the SHA-256 one only for
    ''' certificates whose signature algorithm friendly name is sha256RSA.
    ''' </summary>
    Const SHA1DigestMethod = "http://www.w3.org/2000/09/xmldsig#sha1"
    Const SHA2DigestMethod = "http://www.w3.org/2001/04/xmlenc#sha256"

    ''' <summary>
    ''' Signature URIs for SignedInfo, chosen by the same certificate test. The SHA-256 URI is also
    ''' the CryptoConfig name under which registerCryptoApi installs
    ''' RSAPKCS1SHA256SignatureDescription.
    ''' </summary>
    Const SHA1SignatureMethod = "http://www.w3.org/2000/09/xmldsig#rsa-sha1"
    Const SHA2SignatureMethod = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"

    ''' <summary>
    ''' Enveloped-signature transform URI. dejSignaturu writes it into the Transform element, and
    ''' registerCryptoApi maps it to XmlDsigEnvelopedSignatureTransformEx.
    ''' </summary>
    Const EnvelopedSignTrans = "http://www.w3.org/2000/09/xmldsig#enveloped-signature"

    ''' <summary>
    ''' Unprefixed element name that ExecuteSoapRequest searches for when no sig:Signature element
    ''' is present.
    ''' </summary>
    Const SignElementName = "Signature"
    ''' <summary>
    ''' Compared with X509Certificate2.SignatureAlgorithm.FriendlyName. The comparison is exact and
    ''' case-sensitive.
    ''' </summary>
    Const Sha256RSA = "sha256RSA"

    ''' <summary>
    ''' Shared across all instances and threads. XmlDsigEnvelopedSignatureTransformEx falls back to
    ''' this document when it receives no input, and throws ArgumentNullException if it is still
    ''' Nothing at that moment.
    ''' </summary>
    Friend Shared m_currentDoc As XmlDocument = Nothing


    ''' <summary>
    ''' Returns the client certificate attached to both proxies and raw web requests. With CertJeVDb
    ''' set, it is loaded from the database under TU_RISRE. Otherwise
    ''' Podepisovac.VyberCertifikatProPodepsani is called with a prompt text, so every caller goes
    ''' through that path again.
    ''' </summary>
    Friend Shared Function dejCertifikatRisre() As X509Certificate2

        If Nastaveni.Risre.CertJeVDb Then
            Return Certifikat.GetCertFromDb("TU_RISRE", 0)
        Else
            Return Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát:")
        End If
    End Function

    ''' <summary>
    ''' Wraps a message item in RisreZpravaType and sets ItemElementName to the matching choice,
    ''' which tells the serializer which element name to write; Item and ItemElementName must agree.
    ''' A type outside the five handled ones throws. Nothing also falls into the Else branch, where
    ''' GetType raises NullReferenceException before the message text is built.
    ''' </summary>
    Private Function dejZpravaRisre(ByVal obsahZpravy As Object) As WsRisre031.RisreZpravaType
        Dim vysledek = New WsRisre031.RisreZpravaType

        If (TypeOf (obsahZpravy) Is WsRisre031.RozpoctoveOpatreniType) Then
            vysledek.ItemElementName = WsRisre031.ItemChoiceType.RozpoctoveOpatreni
            vysledek.Item = obsahZpravy
        ElseIf (TypeOf (obsahZpravy) Is WsRisre031.RozpoctoveOpatreniIdentifikaceType) Then
            vysledek.Item = obsahZpravy
            vysledek.ItemElementName = WsRisre031.ItemChoiceType.RozpoctoveOpatreniDotaz
        ElseIf TypeOf (obsahZpravy) Is WsRisre031.RezervaceType Then
            vysledek.Item = obsahZpravy
            vysledek.ItemElementName = WsRisre031.ItemChoiceType.Rezervace
        ElseIf TypeOf (obsahZpravy) Is WsRisre031.RezervaceZmenaType Then
            vysledek.Item = obsahZpravy
            vysledek.ItemElementName = WsRisre031.ItemChoiceType.RezervaceZmena
        ElseIf TypeOf (obsahZpravy) Is WsRisre031.PreuctovaniSkutecnostiType Then
            vysledek.Item = obsahZpravy
            vysledek.ItemElementName = WsRisre031.ItemChoiceType.PreuctovaniSkutecnosti
        Else
            Throw New System.Exception("Byl učiněn pokus vložit do RISRE zprávy nesprávný typ (" + obsahZpravy.GetType.Name + ")")
        End If

        Return vysledek
    End Function

    ''' <summary>
    ''' Builds the message header. Recipient data come from the SubjektCSUIS singleton, and sender
    ''' data come from the accounting unit and the responsible person. A fresh transaction id is
    ''' generated on every call, so two envelopes built from identical inputs still differ.
    ''' </summary>
    Private Function dejEnvelopeHeader(ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeHeaderType
        Dim vysledek = New WsRisre031.EnvelopeHeaderType
        With vysledek
            .Authentication = Nothing
            .DateTimeCreated = New WsRisre031.DatumCasType
            ' Local time from Now, not UTC.
            .DateTimeCreated.Value = Now
            .ReferenceTransactionId = Nothing
            .Recipient = New WsRisre031.RecipientSubjectType
            With .Recipient
                .Module = New WsRisre031.ModuleType
                .Module.Value = SubjektCSUIS.VratSubjektCSUIS.ModuleRisre
                .SubjectName = New WsRisre031.TextType
                .SubjectName.Value = SubjektCSUIS.VratSubjektCSUIS.SubjectName
                .SubjectUnitId = Nothing
                .ResponsiblePerson = Nothing
                Dim ico = New WsRisre031.SubjektICOType
                ico.Value = SubjektCSUIS.VratSubjektCSUIS.IC
                .Item = ico
            End With


            .Sender = New WsRisre031.SenderSubjectType
            With .Sender
                .Module = Nothing
                .SubjectName = New WsRisre031.TextType
                .SubjectName.Value = UJ.Nazev
                .SubjectUnitId = Nothing
                Dim ico = New WsRisre031.SubjektICOType
                ' CDec followed by Format pads the ICO to eight digits, so "4567" becomes
                ' 00004567, while numbers longer than eight digits keep all their digits. A
                ' non-numeric ICO makes CDec throw InvalidCastException.
                ico.Value = Format(CDec(UJ.ICO), ICO_FORMAT)
                .Item = ico


                .ResponsiblePerson = New WsRisre031.PersonType
                With .ResponsiblePerson
                    Dim telList = New List(Of WsRisre031.FaxTelefonCisloType)

                    ' The e-mail element is left out when the address is Nothing or only
                    ' whitespace; otherwise the address is sent trimmed.
                    If Not ZO.Email Is Nothing Then
                        If Not Trim(ZO.Email) = "" Then
                            .Email = New WsRisre031.EmailType
                            .Email.Value = Trim(ZO.Email)
                        Else
                            .Email = Nothing
                        End If

                    Else
                        .Email = Nothing
                    End If

                    .PersonId = New WsRisre031.PersonIdType
                    .PersonId.Value = DbFunkce.NaString(ZO.LoginRisre)
                    .PersonName = New WsRisre031.TextType
                    ' The inner trims leave a single space between the names, and the outer trim
                    ' removes it when one part is empty. For example, Jmeno " Jan " with an empty
                    ' Prijmeni gives "Jan".
                    .PersonName.Value = Trim(Trim(ZO.Jmeno) & " " & Trim(ZO.Prijmeni))
                    Dim telCislo = New WsRisre031.FaxTelefonCisloType
                    ' VB Trim returns an empty string for Nothing, so a missing phone number
                    ' counts as blank. Spaces are stripped from the numbers, so "602 123 456"
                    ' becomes "602123456"; the landline is listed before the mobile.
                    If Not Trim(ZO.Telefon) = "" Then
                        telCislo.Value = Replace(ZO.Telefon, " ", "")
                        telList.Add(telCislo)
                    End If

                    If Not Trim(ZO.Mobil) = "" Then
                        ' A new object is required here. Reusing telCislo would put the same
                        ' instance into the list twice and overwrite the landline value.
                        telCislo = New WsRisre031.FaxTelefonCisloType
                        telCislo.Value = Replace(ZO.Mobil, " ", "")
                        telList.Add(telCislo)
                    End If
                    ' The list is copied into an array with upper bound Count - 1, so two numbers
                    ' give New ...(1), which has two slots. With no numbers, PhoneNumber stays
                    ' Nothing rather than becoming an empty array.
                    If telList.Count > 0 Then
                        Dim telCisla = New WsRisre031.FaxTelefonCisloType(telList.Count - 1) {}
                        For i = 0 To telList.Count - 1
                            telCisla(i) = telList.Item(i)
                        Next
                        .PhoneNumber = telCisla
                    Else
                        .PhoneNumber = Nothing
                    End If
                    .UserName = New WsRisre031.UserNameType
                    ' Left cuts the login to at most 12 characters, and shorter logins pass
                    ' unchanged. A Nothing UzivatelFx throws here.
                    .UserName.Value = Left(ZO.UzivatelFx.Login, 12)

                End With

            End With
            .TransactionId = New WsRisre031.MessageIdType
            ' Guid text with the hyphens removed, which is always 32 hexadecimal characters.
            .TransactionId.Value = Replace(Guid.NewGuid.ToString, "-", "")
        End With
        Return vysledek
    End Function

    ''' <summary>
    ''' Returns a footer that carries a signature only when three conditions hold:
    ''' Nastaveni.Risre.SignCert is nonzero, a certificate is given, and the envelope is supplied.
    ''' In that case the envelope is serialized, its declaration is stripped, PodepsatTeloZpravy
    ''' signs it, and dejSignaturu maps the result into SignatureType. Called without arguments, it
    ''' returns an unsigned footer.
    ''' </summary>
    Private Function dejEnvelopeFooter(Optional ByVal obalkaZpravy As WsRisre031.EnvelopeType = Nothing, Optional ByVal cert As X509Certificate2 = Nothing) As WsRisre031.EnvelopeFooterType
        Dim vysledek = New WsRisre031.EnvelopeFooterType
        With vysledek
            .Processing = Nothing
            If (Nastaveni.Risre.SignCert <> 0) And Not (cert Is Nothing) Then
                If Not (obalkaZpravy Is Nothing) Then
                    ' The envelope is serialized in Standard mode with DEFAULT_NAMESPACE before
                    ' signing, and only the element referenced as #EnvelopeBody enters the digest.
                    Dim strTeloZpravy = TvurceXML.SerializujObjekt(obalkaZpravy, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                    ' Only this exact declaration text is removed before LoadXml. The body must
                    ' carry the ID EnvelopeBody, or the reference cannot be resolved.
                    Dim strTeloZpravySigned = PodepsatTeloZpravy(Trim(Replace(strTeloZpravy, "<?xml version=""1.0"" encoding=""UTF-8"" ?>", "")), cert)
                    .Signature = dejSignaturu(strTeloZpravySigned, cert)
                Else
                    .Signature = Nothing
                End If

            Else
                .Signature = Nothing
            End If
        End With
        Return vysledek
    End Function

    ''' <summary>
    ''' Removes CRLF pairs everywhere and whitespace runs between a closing &gt; and the next &lt;.
    ''' For example, "&lt;a&gt;" + CRLF + "  &lt;b/&gt;" becomes "&lt;a&gt;&lt;b/&gt;", while other
    ''' whitespace inside text content stays.
    ''' </summary>
    Private Function formatovatXml(ByVal vstup As String) As String
        Dim vysledek = ""
        vysledek = Replace(vstup, vbCrLf, "")
        Dim expr As New System.Text.RegularExpressions.Regex(">\s*<")
        vysledek = Trim(expr.Replace(vysledek, "><"))
        Return vysledek
    End Function

    ''' <summary>
    ''' Signs the element referenced as #EnvelopeBody in the given XML. It returns only the
    ''' resulting Signature element as text, not the signed document, and dejEnvelopeFooter turns
    ''' that text into SignatureType.
    ''' </summary>
    Private Function PodepsatTeloZpravy(ByVal teloZpravy As String, ByVal cert As X509Certificate2) As String
        Dim message As XmlDocument = New XmlDocument()
        ' Whitespace is not preserved on load, so the digest is computed over the document as
        ' reparsed here, not over the original string's formatting.
        message.PreserveWhitespace = False
        message.LoadXml(teloZpravy)

        Dim signedXml As SignedXml = New SignedXml(message)

        ' For a certificate without an accessible private key this is Nothing, and
        ' ComputeSignature then fails inside the Try below.
        signedXml.SigningKey = cert.PrivateKey

        Dim reference As Reference = New Reference("#EnvelopeBody")

        Dim keyInfo As KeyInfo = New KeyInfo

        ' KeyInfo carries the end certificate and its subject name. dejSignaturu later reads both
        ' back from the X509Certificate and X509SubjectName elements.
        Dim keyInfoData As KeyInfoX509Data = New KeyInfoX509Data(cert, X509IncludeOption.EndCertOnly)
        keyInfoData.AddSubjectName(cert.SubjectName.Name)

        keyInfo.AddClause(keyInfoData)


        ' Must run before ComputeSignature so that the SHA-256 signature URI set below resolves to
        ' a SignatureDescription.
        registerCryptoApi()

        signedXml.KeyInfo = keyInfo
        signedXml.SignedInfo.SignatureMethod = SHA2SignatureMethod
        signedXml.SignedInfo.CanonicalizationMethod = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"

        reference.DigestMethod = SHA1DigestMethod
        reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())

        signedXml.AddReference(reference)

        Try
            signedXml.ComputeSignature()
        Catch ex As Exception
            ' Any signing failure is rethrown with its original message. When that message
            ' contains "nelze vytvořit popis", a hint about the cryptography library or
            ' machine.config is appended.
            Throw New System.Exception("Při pokusu o podepsání zprávy došlo chybě" + IIf(InStr(ex.Message, "nelze vytvořit popis") > 0, " (pravděpodobně není nainstalována knihovna Security.Cryptography.dll nebo není upraven soubor machine.config)", "").ToString + " :" + vbNewLine + ex.Message)
        End Try

        MsgBox(signedXml.CheckSignature())

        Return signedXml.GetXml().OuterXml
    End Function

    ''' <summary>
    ''' Converts the Signature XML produced by PodepsatTeloZpravy into the generated SignatureType.
    ''' Algorithms, digest, signature value and certificate data are read by tag name, always taking
    ''' the first element of each name. A missing element or invalid Base64 raises an exception that
    ''' is wrapped with a deserialization message.
    ''' </summary>
    Private Function dejSignaturu(ByVal XmlString As String, ByVal cert As X509Certificate2) As WsRisre031.SignatureType
        Dim vysledek = New WsRisre031.SignatureType
        Try
            Dim signatureXml As New XmlDocument()
            signatureXml.LoadXml(XmlString)

            With vysledek
                With .SignedInfo
                    'Získání algoritmů
                    .CanonicalizationMethod.Algorithm = signatureXml.GetElementsByTagName("CanonicalizationMethod").Item(0).Attributes("Algorithm").Value
                    .SignatureMethod.Algorithm = signatureXml.GetElementsByTagName("SignatureMethod").Item(0).Attributes("Algorithm").Value

                    'Reference na podepsané tělo zprávy
                    Dim references(0) As WsRisre031.ReferenceType
                    references(0) = New WsRisre031.ReferenceType
                    With references(0)
                        ' The URI is fixed rather than copied from the signature, so it must stay
                        ' equal to the reference URI used in PodepsatTeloZpravy.
                        .URI = "#EnvelopeBody"
                        .DigestMethod.Algorithm = signatureXml.GetElementsByTagName("DigestMethod").Item(0).Attributes("Algorithm").Value
                        ' DigestValue and SignatureValue are Base64 text in the XML and are
                        ' decoded here into the byte arrays the generated type holds.
                        .DigestValue = Convert.FromBase64String(signatureXml.GetElementsByTagName("DigestValue").Item(0).InnerText)
                        .Transforms = Nothing
                        Dim transforms(0) As WsRisre031.TransformType
                        transforms(0) = New WsRisre031.TransformType
                        ' Only the enveloped transform is listed, matching the single transform
                        ' that PodepsatTeloZpravy adds.
                        transforms(0).Algorithm = EnvelopedSignTrans
                        .Transforms = transforms
                        .Id = Nothing
                    End With
                    .Reference = references
                End With
                .SignatureValue.Value = Convert.FromBase64String(signatureXml.GetElementsByTagName("SignatureValue").Item(0).InnerText)

                'Získání certifikátu a podpisu
                Dim b64CertfikateString() As Byte = Convert.FromBase64String(signatureXml.GetElementsByTagName("X509Certificate").Item(0).InnerText)
                Dim certificateFriendlyName As String = signatureXml.GetElementsByTagName("X509SubjectName").Item(0).InnerText

                Dim KeyInfo = New WsRisre031.KeyInfoType
                Dim X509Data = New WsRisre031.X509DataType
                ' Items and ItemsElementName are parallel arrays: position 0 holds the subject
                ' name and position 1 the certificate bytes. New ItemsChoiceType(1) {...} has
                ' upper bound 1, meaning two entries, so both arrays keep the same length.
                Dim Items = New Object() {certificateFriendlyName, b64CertfikateString}
                X509Data.Items = Items
                Dim ItemsElementName(-1) As WsRisre031.ItemsChoiceType
                ItemsElementName = New WsRisre031.ItemsChoiceType(1) {WsRisre031.ItemsChoiceType.X509SubjectName, WsRisre031.ItemsChoiceType.X509Certificate}
                X509Data.ItemsElementName = ItemsElementName
                If (_vcetneKeyValue = True) Then

                    Dim ItemsElementNameKEY(-1) As WsRisre031.ItemsChoiceType2
                    ' In this branch KeyValue comes first and X509Data second, and ItemsKey
                    ' follows the same order.
                    ItemsElementNameKEY = New WsRisre031.ItemsChoiceType2(1) {WsRisre031.ItemsChoiceType2.KeyValue, WsRisre031.ItemsChoiceType2.X509Data}
                    KeyInfo.ItemsElementName = ItemsElementNameKEY
                    Dim ItemsKey = New Object() {New WsRisre031.KeyValueType, X509Data}

                    Dim key = New WsRisre031.KeyValueType
                    ' The raw RSAKeyValue node is stored as it is. If the signature XML has no
                    ' such node, Item(0) is Nothing and so is key.Item.
                    key.Item = signatureXml.GetElementsByTagName("RSAKeyValue").Item(0)
                    ItemsKey(0) = key

                    KeyInfo.Items = ItemsKey
                Else
                    Dim Itemsx509 = New Object() {X509Data}
                    Dim ItemsElementNameX509(-1) As WsRisre031.ItemsChoiceType2
                    ' Single-entry variant: upper bound 0 gives one X509Data entry.
                    ItemsElementNameX509 = New WsRisre031.ItemsChoiceType2(0) {WsRisre031.ItemsChoiceType2.X509Data}
                    KeyInfo.ItemsElementName = ItemsElementNameX509
                    KeyInfo.Items = Itemsx509

                End If

                .KeyInfo = KeyInfo

                .Object = Nothing
            End With
        Catch ex As Exception
            Throw New System.Exception("Nastala chyba při deserializaci:", ex)
        End Try
        Return vysledek


    End Function


    ''' <summary>
    ''' Shows a processing report in a modal dialog. The heading maps the TypMaximum codes I, W and
    ''' E to information, warning and error labels, and any other code leaves only the prefix. For
    ''' example, W with items A and B gives "Typ hlášení:Varování", then A and B, each on its own
    ''' line. A TypMaximum or Polozka of Nothing raises NullReferenceException.
    ''' </summary>
    Friend Shared Sub logovatHlaseni(ByVal hlaseni As WsRisre031.ZpracovaniHlaseniType, Optional ByVal xmlZprava As String = "")

        Dim s As String = "Typ hlášení:"
        Select Case hlaseni.TypMaximum.Value
            Case "I"
                s = s & "Informace"
            Case "W"
                s = s & "Varování"
            Case "E"
                s = s & "Chyba"
        End Select

        ' The loop runs from 0 to Length - 1, so an empty Polozka array adds nothing and only the
        ' heading is shown.
        For p = 0 To hlaseni.Polozka.Length - 1
            Dim item = hlaseni.Polozka(p)

            s = s & vbCrLf & item.Text.Value
        Next

        Dim frm = New frmHlaseniZpracovani(s, xmlZprava)
        ' ShowDialog blocks the caller until the user closes the form, so every report pauses the
        ' send flow at that point.
        frm.ShowDialog()

    End Sub


    ''' <summary>
    ''' Configures a generated SOAP proxy: a new cookie container, the target URL, a timeout of
    ''' TimeoutCSUIS seconds converted to milliseconds (30 gives 30000), the client certificate when
    ''' one is returned, and the configured proxy. It returns the same instance typed as the base
    ''' class, and callers assign it back to a specific service variable, which relies on implicit
    ''' narrowing.
    ''' </summary>
    Private Function PripravitSluzbu(ByVal ws As SoapHttpClientProtocol, ByVal url As String) As SoapHttpClientProtocol
        Dim certRisre = dejCertifikatRisre()
        With ws
            .CookieContainer = New CookieContainer()
            .Url = url
            .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
            If Not (certRisre Is Nothing) Then
                .ClientCertificates.Add(certRisre)
            End If

            If (Nastaveni.Globalni.Proxy.UseProxy = True) Then
                .Proxy = WsConnector.DejNastavenouProxy
            End If
        End With


        Return ws
    End Function

    ''' <summary>
    ''' Envelope for a new budget measure. The body has no ID and the footer is built unsigned.
    ''' </summary>
    Private Function SestavitObalkuRisreRop(ByVal rop As WsRisre031.RozpoctoveOpatreniType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        With vysledek.EnvelopeBody
            .ID = Nothing
            .Item = dejZpravaRisre(rop)
        End With
        vysledek.EnvelopeFooter = dejEnvelopeFooter()

        Return vysledek
    End Function

    ''' <summary>
    ''' Envelope for a budget measure query. It is built the same way as SestavitObalkuRisreRop but
    ''' carries the identification item.
    ''' </summary>
    Private Function SestavitObalkuRisreRopInfo(ByVal ropi As WsRisre031.RozpoctoveOpatreniIdentifikaceType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        With vysledek.EnvelopeBody
            .ID = Nothing
            .Item = dejZpravaRisre(ropi)
        End With
        vysledek.EnvelopeFooter = dejEnvelopeFooter()

        Return vysledek
    End Function

    ''' <summary>
    ''' Signed reservation envelope. The body ID EnvelopeBody is the target of the #EnvelopeBody
    ''' reference in PodepsatTeloZpravy.
    ''' </summary>
    Private Function SestavitObalkuRezervace(ByVal rez As WsRisre031.RezervaceType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByVal cert As X509Certificate2) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        With vysledek.EnvelopeBody
            .ID = "EnvelopeBody"
            .Item = dejZpravaRisre(rez)
        End With
        vysledek.EnvelopeFooter.Signature = Nothing
        ' The footer is built last because dejEnvelopeFooter serializes the whole envelope to sign
        ' it.
        vysledek.EnvelopeFooter = dejEnvelopeFooter(vysledek, cert)

        Return vysledek
    End Function

    Private Function SestavitObalkuRezervaceZmena(ByVal rezZmena As RezervaceZmenaType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByVal cert As X509Certificate2) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        With vysledek.EnvelopeBody
            .ID = "EnvelopeBody"
            .Item = dejZpravaRisre(rezZmena)
        End With
        vysledek.EnvelopeFooter = dejEnvelopeFooter(vysledek, cert)

        Return vysledek
    End Function

    ''' <summary>
    ''' Builds a reservation lookup. The query carries the original document number and the
    ''' financial place of the first item, or an empty string when the reservation has no items, and
    ''' the footer is unsigned.
    ''' </summary>
    Private Function SestavitObalkuRezervaceNacteni(ByVal rez As WsRisre031.RezervaceType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        vysledek.EnvelopeBody.ID = "EnvelopeBody"


        ' vytvoření zprávy
        Dim zprava = New WsRisre031.RisreZpravaType
        Dim dotaz = New WsRisre031.RezervaceDotazType
        ' Upper bound 1, so there are two slots: the document number goes first and the financial
        ' place second.
        Dim items(1) As WsRisre031.TextType
        Dim RezCislo = New WsRisre031.DokladPuvodniCislo1Type
        Dim MistoOdpovednostiName = New WsRisre031.MistoFinancniType
        RezCislo.Value = rez.DokladPuvodniCislo.Value

        ' A reservation whose Polozka is Nothing throws here instead of taking the empty branch.
        If rez.Polozka.Length > 0 Then
            MistoOdpovednostiName.Value = rez.Polozka(0).MistoFinancni.Value
        Else
            MistoOdpovednostiName.Value = ""
        End If


        items(0) = RezCislo
        items(1) = MistoOdpovednostiName

        dotaz.Items = items
        zprava.Item = dotaz


        zprava.ItemElementName = WsRisre031.ItemChoiceType.RezervaceDotaz
        vysledek.EnvelopeBody.Item = zprava
        vysledek.EnvelopeFooter = dejEnvelopeFooter()

        Return vysledek

    End Function

    ''' <summary>
    ''' Budget state request. The request object is set directly as the message item, and the footer
    ''' is unsigned.
    ''' </summary>
    Private Function SestavitObalkuNacteniRozpoctu(ByVal rozpocetPozadavek As WsRisre031.RozpocetStavPozadavekType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        vysledek.EnvelopeBody.ID = "EnvelopeBody"

        Dim zprava = New WsRisre031.RisreZpravaType
        zprava.Item = rozpocetPozadavek
        vysledek.EnvelopeBody.Item = zprava
        vysledek.EnvelopeFooter = dejEnvelopeFooter()

        Return vysledek

    End Function


    ''' <summary>
    ''' Transfer envelope with body ID EnvelopeBody, which OdeslatDokladPreuctovani passes to
    ''' SignEnvelope as #EnvelopeBody. The footer is unsigned here, and any signature is appended to
    ''' the serialized text later.
    ''' </summary>
    Private Function SestavitObalkuPreuctovani(ByVal preuctovaniSkutecnosti As WsRisre031.PreuctovaniSkutecnostiType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        vysledek.EnvelopeBody.ID = "EnvelopeBody"
        vysledek.EnvelopeBody.Item = dejZpravaRisre(preuctovaniSkutecnosti)
        vysledek.EnvelopeFooter = dejEnvelopeFooter()

        Return vysledek

    End Function

    ''' <summary>
    ''' Envelope for any item. An InboxType goes into the body as it is, while anything else is
    ''' wrapped in RisreZpravaType without setting ItemElementName. NacistInboxRisre uses this for
    ''' both the batch query and the inbox requests.
    ''' </summary>
    Private Function SestavitObalkuObecnou(ByVal zpravaPolozka As Object, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        With vysledek
            .EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
            .EnvelopeBody = New WsRisre031.EnvelopeBodyType()
            .EnvelopeBody.ID = "EnvelopeBody"

            If TypeOf (zpravaPolozka) Is WsRisre031.InboxType Then
                .EnvelopeBody.Item = zpravaPolozka
            Else
                Dim zprava = New WsRisre031.RisreZpravaType
                zprava.Item = zpravaPolozka
                .EnvelopeBody.Item = zprava
            End If

            .EnvelopeFooter = dejEnvelopeFooter()
        End With
        Return vysledek
    End Function

    ''' <summary>
    ''' Budget drawing state request, built the same way as SestavitObalkuNacteniRozpoctu.
    ''' </summary>
    Private Function SestavitObalkuNacteniCerpaniRozpoctu(ByVal rozpocetPozadavek As WsRisre031.RozpocetCerpaniStavPozadavekType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.EnvelopeType
        Dim vysledek = New WsRisre031.EnvelopeType
        vysledek.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        vysledek.EnvelopeBody = New WsRisre031.EnvelopeBodyType()
        vysledek.EnvelopeBody.ID = "EnvelopeBody"

        Dim zprava = New WsRisre031.RisreZpravaType
        zprava.Item = rozpocetPozadavek
        vysledek.EnvelopeBody.Item = zprava

        vysledek.EnvelopeFooter = dejEnvelopeFooter()

        Return vysledek

    End Function

    <Obsolete("Nahrazeno metodou ExecuteSoapRequest", True)>
    Private Shared Sub ExecuteSoapRequest_OLD(ByVal xmlString As String)

        Dim request As HttpWebRequest = CreateWebRequest(Nastaveni.Risre.UrlRezer)
        Dim soapEnvelopeXml = New System.Xml.XmlDocument()
        Dim soapEnvelopeString = "<?xml version=""1.0"" encoding=""utf-8""?>" + vbNewLine + "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" + vbNewLine + "<soap:Body>" + vbNewLine
        soapEnvelopeString = soapEnvelopeString + Replace(xmlString, "<?xml version=""1.0"" encoding=""UTF-8""?>", "")
        soapEnvelopeString = soapEnvelopeString + vbNewLine + "</soap:Body>" + vbNewLine + "</soap:Envelope>"

        Dim message As XmlDocument = New XmlDocument()
        message.PreserveWhitespace = False
        message.LoadXml(xmlString)


        Dim signedXml As SignedXml = New SignedXml(message)


        MsgBox("Ověření podpisu před posláním requestu: " & signedXml.CheckSignature)

        Try


            Dim tempFoldersAllUsers = System.IO.Path.GetTempPath() + "USP_CSUIS\"
            System.IO.Directory.CreateDirectory(tempFoldersAllUsers)

            Using writer As New StreamWriter(tempFoldersAllUsers + "Risre.xml", False, New System.Text.UTF8Encoding())
                writer.Write(soapEnvelopeString)
            End Using

            Using stream As Stream = request.GetRequestStream()
                soapEnvelopeXml.Save(stream)
            End Using

            Using response As WebResponse = request.GetResponse()
                Using rd As StreamReader = New StreamReader(response.GetResponseStream())
                    Console.WriteLine(rd.ReadToEnd())
                End Using
            End Using
        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na založení rezervace nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Posts an XML envelope as a SOAP 1.1 request. It returns the outer XML of the first reply
    ''' element found among RezervaceOdpoved, RezervaceZmenaOdpoved, ZpracovaniChyba and
    ''' PreuctovaniSkutecnostiOdpoved, checked in that order. A reply containing none of them yields
    ''' an empty string, and the dejOdpoved readers then fail in LoadXml.
    ''' </summary>
    Private Shared Function ExecuteSoapRequest(ByVal xmlString As String, ByVal url As String) As String
        ' The wait cursor is set back here only in the Catch branch.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim vysledek As String

        ' The request is created outside the Try, and creating it calls dejCertifikatRisre for the
        ' client certificate.
        Dim request As HttpWebRequest = CreateWebRequest(url)
        Dim soapEnvelopeXml = New System.Xml.XmlDocument()
        Dim soapEnvelopeString = "<?xml version=""1.0"" encoding=""utf-8""?>" + vbNewLine + "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" + vbNewLine + "<soap:Body>" + vbNewLine
        ' The declaration is removed case-insensitively, first in the form without a space before
        ' ?>. If a declaration still remains, the spaced form is removed from the original string
        ' instead. A declaration left inside soap:Body would make the envelope invalid XML.
        Dim bezHlavicky = Replace(xmlString, "<?xml version=""1.0"" encoding=""utf-8""?>", "", , , CompareMethod.Text)
        If InStr(bezHlavicky, "<?xml version=""1.0") > 0 Then
            bezHlavicky = Replace(xmlString, "<?xml version=""1.0"" encoding=""utf-8"" ?>", "", , , CompareMethod.Text)
        End If
        soapEnvelopeString = soapEnvelopeString + bezHlavicky
        soapEnvelopeString = soapEnvelopeString + vbNewLine + "</soap:Body>" + vbNewLine + "</soap:Envelope>"
        Dim message As XmlDocument = New XmlDocument()
        message.PreserveWhitespace = False
        ' Parsing runs outside the Try, so malformed input throws XmlException unwrapped, before
        ' any data is sent.
        message.LoadXml(xmlString)

        Dim signedXml As SignedXml = New SignedXml(message)
        ' Only a Signature element with the "sig" prefix is found by this lookup. Otherwise the
        ' unprefixed Signature is loaded. If the envelope has neither, nothing is loaded and
        ' the message is sent unsigned.
        Dim signatureTest = message.GetElementsByTagName("sig:Signature").Item(0)

        ' Pokud není načteno obsahuje deserialiyované signature
        ' TEST PODPISU
        If signatureTest Is Nothing AndAlso message.GetElementsByTagName(SignElementName).Count > 0 Then
            'test podpisu
            signedXml.LoadXml(message.GetElementsByTagName(SignElementName).Item(0))
        End If

        Try


            Dim responseString As String = ""

            Dim postStream As Stream = Nothing
            postStream = request.GetRequestStream()
            ' The envelope is sent as bytes from Encoding.UTF8.GetBytes, which writes no
            ' byte-order mark, matching the charset=utf-8 set in CreateWebRequest. The Finally
            ' closes the stream even when Write fails, and the stream must be closed before
            ' GetResponse.
            Try
                ' Convert the string into a byte array.
                Dim byteArray() As Byte = Encoding.UTF8.GetBytes(soapEnvelopeString)

                ' Write the byte array to the stream and close.
                postStream.Write(byteArray, 0, byteArray.Length)
                postStream.Flush()
            Finally
                postStream.Close()
            End Try

            ' GetResponse throws WebException for HTTP error statuses, so a fault returned with an
            ' error status arrives through the Catch, not as reply text.
            Using response As WebResponse = request.GetResponse()
                Using rd As StreamReader = New StreamReader(response.GetResponseStream())
                    Dim srcXml = rd.ReadToEnd()
                    Dim odpovedXmlDoc = New XmlDocument
                    ' The whole reply is parsed, and a non-XML body throws here. Tags are matched
                    ' by qualified name, so the reply must use the risre prefix.
                    odpovedXmlDoc.LoadXml(srcXml)
                    If odpovedXmlDoc.GetElementsByTagName("risre:RezervaceOdpoved").Count > 0 Then
                        responseString = odpovedXmlDoc.GetElementsByTagName("risre:RezervaceOdpoved").Item(0).OuterXml
                    ElseIf odpovedXmlDoc.GetElementsByTagName("risre:RezervaceZmenaOdpoved").Count > 0 Then
                        responseString = odpovedXmlDoc.GetElementsByTagName("risre:RezervaceZmenaOdpoved").Item(0).OuterXml
                    ElseIf odpovedXmlDoc.GetElementsByTagName("risre:ZpracovaniChyba").Count > 0 Then
                        responseString = odpovedXmlDoc.GetElementsByTagName("risre:ZpracovaniChyba").Item(0).OuterXml
                    ElseIf odpovedXmlDoc.GetElementsByTagName("risre:PreuctovaniSkutecnostiOdpoved").Count > 0 Then
                        responseString = odpovedXmlDoc.GetElementsByTagName("risre:PreuctovaniSkutecnostiOdpoved").Item(0).OuterXml
                    End If
                End Using
            End Using
            vysledek = responseString
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New System.Exception("Při odesílání požadavku na založení rezervace nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek
    End Function


    ''' <summary>
    ''' Reads a reservation change reply by tag name: the updated flag, the maximum message type and
    ''' every message item. A missing TypMaximum throws because Item(0) is Nothing, while an empty
    ''' TypMaximum leaves the property Nothing.
    ''' </summary>
    Private Shared Function dejOdpovedRezervaceAkt(ByVal odpovedString As String) As WsRisre031.RezervaceZmenaOdpovedType
        Dim vysledek = New WsRisre031.RezervaceZmenaOdpovedType

        Try
            With vysledek
                .ZpracovaniVysledek = New WsRisre031.ZpracovaniHlaseniType
                .ZpracovaniVysledek.Polozka = New WsRisre031.ZpracovaniHlaseniTypePolozka() {}

                ' načtení odpovědi pomocí xml dokumentu
                Dim temp = New XmlDocument
                temp.LoadXml(odpovedString)

                ' Načtení RezervaceAktualizovanaPriznak
                If temp.GetElementsByTagName("risre:RezervaceAktualizovanaPriznak").Count > 0 Then
                    .RezervaceAktualizovanaPriznak = New WsRisre031.PriznakType
                    ' Only the exact text "true" counts as True, so "1" or "True" give False.
                    .RezervaceAktualizovanaPriznak.Value = IIf(temp.GetElementsByTagName("risre:RezervaceAktualizovanaPriznak").Item(0).InnerText = "true", True, False)
                End If

                ' TypMaximum
                Dim typVysledku = temp.GetElementsByTagName("risre:TypMaximum").Item(0).InnerText
                If typVysledku.Length > 0 Then
                    .ZpracovaniVysledek.TypMaximum = New WsRisre031.ZpracovaniVysledekTypType
                    .ZpracovaniVysledek.TypMaximum.Value = typVysledku
                End If

                Dim polozkyList = temp.GetElementsByTagName("risre:Polozka")
                ' Sized from the count of all risre:Polozka elements anywhere in the reply. With
                ' none, upper bound -1 gives an empty array.
                Dim itemspolozky = New WsRisre031.ZpracovaniHlaseniTypePolozka(polozkyList.Count - 1) {}
                Dim j = 0

                Dim tempPolozka = New XmlDocument
                For Each polozka As XmlNode In polozkyList
                    itemspolozky(j) = New WsRisre031.ZpracovaniHlaseniTypePolozka
                    ' Each item is loaded into its own document so that the ID, Typ and Text
                    ' lookups see only that item and not the whole reply. The same document object
                    ' is reused and replaced on every pass.
                    tempPolozka.LoadXml(polozka.OuterXml)
                    With itemspolozky(j)
                        .ID = New WsRisre031.ZpracovaniVysledekIDType
                        ' A missing child element leaves an empty value object rather than
                        ' Nothing.
                        If tempPolozka.GetElementsByTagName("risre:ID").Count > 0 Then
                            .ID.Value = tempPolozka.GetElementsByTagName("risre:ID").Item(0).InnerText
                        End If

                        .Typ = New WsRisre031.ZpracovaniVysledekTypType
                        If tempPolozka.GetElementsByTagName("risre:Typ").Count > 0 Then
                            .Typ.Value = tempPolozka.GetElementsByTagName("risre:Typ").Item(0).InnerText
                        End If


                        .Text = New WsRisre031.ZpracovaniVysledekTextType
                        If tempPolozka.GetElementsByTagName("risre:Text").Count > 0 Then
                            .Text.Value = tempPolozka.GetElementsByTagName("risre:Text").Item(0).InnerText
                        End If
                    End With
                    j += 1
                Next
                .ZpracovaniVysledek.Polozka = itemspolozky
            End With
        Catch ex As Exception
            Throw New System.Exception("Při deserializaci odpovědi Risre nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek

    End Function

    ''' <summary>
    ''' Uses the same reading scheme as dejOdpovedRezervaceAkt but takes the reservation
    ''' identification instead of the updated flag.
    ''' </summary>
    Private Shared Function dejOdpovedRezervace(ByVal odpovedString As String) As WsRisre031.RezervaceOdpovedType
        Dim vysledek = New WsRisre031.RezervaceOdpovedType

        Try
            With vysledek
                .ZpracovaniVysledek = New WsRisre031.ZpracovaniHlaseniType
                .ZpracovaniVysledek.Polozka = New WsRisre031.ZpracovaniHlaseniTypePolozka() {}

                ' načtení odpovědi pomocí xml dokumentu
                Dim temp = New XmlDocument
                temp.LoadXml(odpovedString)

                ' Načtení RezervaceIdentifikace
                If temp.GetElementsByTagName("risre:RezervaceIdentifikace").Count > 0 Then
                    .RezervaceIdentifikace = New WsRisre031.RezervaceIdentifikaceType
                    .RezervaceIdentifikace.RezervaceCislo = New WsRisre031.RezervaceCislo1Type
                    ' InnerText joins all text below RezervaceIdentifikace. With a single child
                    ' element it is that child's value; several children would be concatenated.
                    .RezervaceIdentifikace.RezervaceCislo.Value = temp.GetElementsByTagName("risre:RezervaceIdentifikace").Item(0).InnerText
                End If

                ' TypMaximum
                Dim typVysledku = temp.GetElementsByTagName("risre:TypMaximum").Item(0).InnerText
                If typVysledku.Length > 0 Then
                    .ZpracovaniVysledek.TypMaximum = New WsRisre031.ZpracovaniVysledekTypType
                    .ZpracovaniVysledek.TypMaximum.Value = typVysledku
                End If

                Dim polozkyList = temp.GetElementsByTagName("risre:Polozka")
                Dim itemspolozky = New WsRisre031.ZpracovaniHlaseniTypePolozka(polozkyList.Count - 1) {}
                Dim j = 0

                Dim tempPolozka = New XmlDocument
                For Each polozka As XmlNode In polozkyList
                    itemspolozky(j) = New WsRisre031.ZpracovaniHlaseniTypePolozka
                    tempPolozka.LoadXml(polozka.OuterXml)
                    With itemspolozky(j)
                        .ID = New WsRisre031.ZpracovaniVysledekIDType
                        If tempPolozka.GetElementsByTagName("risre:ID").Count > 0 Then
                            .ID.Value = tempPolozka.GetElementsByTagName("risre:ID").Item(0).InnerText
                        End If

                        .Typ = New WsRisre031.ZpracovaniVysledekTypType
                        If tempPolozka.GetElementsByTagName("risre:Typ").Count > 0 Then
                            .Typ.Value = tempPolozka.GetElementsByTagName("risre:Typ").Item(0).InnerText
                        End If


                        .Text = New WsRisre031.ZpracovaniVysledekTextType
                        If tempPolozka.GetElementsByTagName("risre:Text").Count > 0 Then
                            .Text.Value = tempPolozka.GetElementsByTagName("risre:Text").Item(0).InnerText
                        End If
                    End With
                    j += 1
                Next
                .ZpracovaniVysledek.Polozka = itemspolozky
            End With
        Catch ex As Exception
            Throw New System.Exception("Při deserializaci odpovědi Risre nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek
    End Function

    ''' <summary>
    ''' Deserializes a reservation reply with XmlSerializer, with DTD processing prohibited. The
    ''' object prepared above is replaced by whatever Deserialize returns, so its defaults do not
    ''' survive. Any error is wrapped together with the full exception text.
    ''' </summary>
    Private Shared Function DeserializeOdpoved(ByVal odpovedString As String) As WsRisre031.RezervaceOdpovedType
        Dim vysledek = New WsRisre031.RezervaceOdpovedType
        Try
            Dim serializer As XmlSerializer = New XmlSerializer(vysledek.GetType())

            Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces
            ns.Add("Risre", "urn:cz:mfcr:iissp:schemas:Risre:v1")


            Dim stringreader As StringReader = New StringReader(odpovedString)
            Dim xmlreader As XmlReader = New XmlTextReader(stringreader) With {.DtdProcessing = DtdProcessing.Prohibit}

            With vysledek
                .RezervaceIdentifikace = New WsRisre031.RezervaceIdentifikaceType
                .RezervaceIdentifikace.RezervaceCislo = New WsRisre031.RezervaceCislo1Type

                .ZpracovaniVysledek = New WsRisre031.ZpracovaniHlaseniType
                .ZpracovaniVysledek.TypMaximum = New WsRisre031.ZpracovaniVysledekTypType
                .ZpracovaniVysledek.Polozka = New WsRisre031.ZpracovaniHlaseniTypePolozka() {}
            End With

            vysledek = serializer.Deserialize(xmlreader)

        Catch ex As Exception
            Throw New System.Exception("Při deserializaci odpovědi Risre nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek
    End Function

    ''' <summary>
    ''' Deserializes a RisreZpravaType from text. The StringReader is disposed in the Finally even
    ''' when deserialization fails, and failures propagate unwrapped.
    ''' </summary>
    Private Shared Function DeserializeRisreZprava(ByVal xml As String) As WsRisre031.RisreZpravaType
        Dim ro As WsRisre031.RisreZpravaType

        Dim stringReader As StringReader = Nothing
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(WsRisre031.RisreZpravaType))
        Try
            stringReader = New StringReader(xml)
            ro = CType(serializer.Deserialize(XmlReader.Create(stringReader)), WsRisre031.RisreZpravaType)
        Finally
            If (stringReader IsNot Nothing) Then
                CType(stringReader, IDisposable).Dispose()
            End If
        End Try

        Return ro
    End Function

    ''' <summary>
    ''' Deserializes a transfer reply with DTD processing prohibited. Errors are wrapped with the
    ''' inner message only, and the readers are closed only on success.
    ''' </summary>
    Private Function DeserializeOdpovedPreuctovani(ByVal XmlString As String) As WsRisre031.PreuctovaniSkutecnostiOdpovedType
        Dim vysledek = New WsRisre031.PreuctovaniSkutecnostiOdpovedType

        Dim typ As Type
        typ = vysledek.GetType
        vysledek = Nothing
        Try
            If Not typ Is Nothing Then
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(WsRisre031.PreuctovaniSkutecnostiOdpovedType))

                Dim stringreader As StringReader = New System.IO.StringReader(XmlString)
                Dim xmlreader As XmlReader = New System.Xml.XmlTextReader(stringreader) With {.DtdProcessing = DtdProcessing.Prohibit}

                vysledek = CType(serializer.Deserialize(xmlreader), WsRisre031.PreuctovaniSkutecnostiOdpovedType)

                xmlreader.Close()
                stringreader.Close()
            End If
        Catch e As Exception
            Throw New Exception("Nastala chyba při deserializaci odpovědi Přeúčtování: " + e.Message, e)
        End Try
        Return vysledek

    End Function

    ''' <summary>
    ''' Reads a transfer reply using the same scheme as dejOdpovedRezervace. The identification text
    ''' becomes the new document number that OdeslatDokladPreuctovani stores.
    ''' </summary>
    Private Shared Function dejOdpovedPreuctovaniSkut(ByVal odpovedString As String) As WsRisre031.PreuctovaniSkutecnostiOdpovedType
        Dim vysledek = New WsRisre031.PreuctovaniSkutecnostiOdpovedType

        Try
            With vysledek
                .ZpracovaniVysledek = New WsRisre031.ZpracovaniHlaseniType
                .ZpracovaniVysledek.Polozka = New WsRisre031.ZpracovaniHlaseniTypePolozka() {}

                ' načtení odpovědi pomocí xml dokumentu
                Dim temp = New XmlDocument
                temp.LoadXml(odpovedString)

                ' Načtení PreuctovaniSkutecnostiIdentifikace
                If temp.GetElementsByTagName("risre:PreuctovaniSkutecnostiIdentifikace").Count > 0 Then
                    .PreuctovaniSkutecnostiIdentifikace = New WsRisre031.PreuctovaniSkutecnostiIdentifikaceType
                    .PreuctovaniSkutecnostiIdentifikace.DokladCislo = New WsRisre031.PreuctovaniSkutecnostiDokladCisloType
                    .PreuctovaniSkutecnostiIdentifikace.DokladCislo.Value = temp.GetElementsByTagName("risre:PreuctovaniSkutecnostiIdentifikace").Item(0).InnerText
                End If

                ' TypMaximum
                Dim typVysledku = temp.GetElementsByTagName("risre:TypMaximum").Item(0).InnerText
                If typVysledku.Length > 0 Then
                    .ZpracovaniVysledek.TypMaximum = New WsRisre031.ZpracovaniVysledekTypType
                    .ZpracovaniVysledek.TypMaximum.Value = typVysledku
                End If

                Dim polozkyList = temp.GetElementsByTagName("risre:Polozka")
                Dim itemspolozky = New WsRisre031.ZpracovaniHlaseniTypePolozka(polozkyList.Count - 1) {}
                Dim j = 0

                Dim tempPolozka = New XmlDocument
                For Each polozka As XmlNode In polozkyList
                    itemspolozky(j) = New WsRisre031.ZpracovaniHlaseniTypePolozka
                    tempPolozka.LoadXml(polozka.OuterXml)
                    With itemspolozky(j)
                        .ID = New WsRisre031.ZpracovaniVysledekIDType
                        If tempPolozka.GetElementsByTagName("risre:ID").Count > 0 Then
                            .ID.Value = tempPolozka.GetElementsByTagName("risre:ID").Item(0).InnerText
                        End If

                        .Typ = New WsRisre031.ZpracovaniVysledekTypType
                        If tempPolozka.GetElementsByTagName("risre:Typ").Count > 0 Then
                            .Typ.Value = tempPolozka.GetElementsByTagName("risre:Typ").Item(0).InnerText
                        End If


                        .Text = New WsRisre031.ZpracovaniVysledekTextType
                        If tempPolozka.GetElementsByTagName("risre:Text").Count > 0 Then
                            .Text.Value = tempPolozka.GetElementsByTagName("risre:Text").Item(0).InnerText
                        End If
                    End With
                    j += 1
                Next
                .ZpracovaniVysledek.Polozka = itemspolozky
            End With
        Catch ex As Exception
            Throw New System.Exception("Při deserializaci odpovědi Risre nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek
    End Function

    Private Shared Function encodeToUtf8(ByVal str As String) As String

        Dim utf8 = New UTF8Encoding(True)
        Dim unicodeEncodedBytes = utf8.GetBytes(str)
        Return utf8.GetString(unicodeEncodedBytes)

    End Function

    ''' <summary>
    ''' Creates the POST that ExecuteSoapRequest sends: text/xml in UTF-8, a quoted SOAPAction
    ''' header, a timeout of TimeoutCSUIS seconds in milliseconds, the configured proxy, and the
    ''' client certificate from dejCertifikatRisre when one is returned.
    ''' </summary>
    Private Shared Function CreateWebRequest(ByVal url As String) As HttpWebRequest
        Dim request = CType(HttpWebRequest.Create(url), HttpWebRequest)

        With request
            ' The header value includes the double quotes, because SOAP 1.1 carries the action as
            ' a quoted URI.
            .Headers.Add("SOAPAction", """http://sap.com/xi/WebService/soap1.1""")
            .ContentType = "text/xml; charset=utf-8"
            .UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; MS Web Services Client Protocol 4.0.30319.296)"
            .Method = "POST"
            .Accept = "text/xml"
            .CookieContainer = New CookieContainer
            .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS

            If (Nastaveni.Globalni.Proxy.UseProxy = True) Then
                .Proxy = WsConnector.DejNastavenouProxy
            End If

            Dim certRisre = dejCertifikatRisre()
            If Not (certRisre Is Nothing) Then
                .ClientCertificates.Add(certRisre)
            End If
        End With




        Return request
    End Function

    ''' <summary>
    ''' Sends a new budget measure through the generated proxy. The request XML is captured before
    ''' the call for use in the report dialog, and the reply is read back from poster's body. A
    ''' processing report is shown and gives Nothing, a RozpoctoveOpatreniOdpovedType is returned,
    ''' and any other item also gives Nothing.
    ''' </summary>
    Friend Function OdeslatPozadavekROP(ByVal rop As WsRisre031.RozpoctoveOpatreniType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.RozpoctoveOpatreniOdpovedType
        Dim vysledek As WsRisre031.RozpoctoveOpatreniOdpovedType = Nothing
        Dim ws = New WsRisre031.SI_B23_ROPData_OUTSyncService()

        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlRop)

        Dim poster = SestavitObalkuRisreRop(rop, ZO, UJ)
        Try
            With ws
                Dim xmlZprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, "")
                .SI_B23_ROPData_OUTSync(poster)
                ' A body item that is not a RisreZpravaType fails this implicit conversion with
                ' InvalidCastException, which the Catch wraps.
                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim odpovedItem = zprava.Item
                If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(odpovedItem, xmlZprava)
                ElseIf TypeOf (odpovedItem) Is WsRisre031.RozpoctoveOpatreniOdpovedType Then
                    vysledek = zprava.Item
                End If

            End With
        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na založení ROP nastala chyba: " + ex.Message, ex)
        End Try

        Return vysledek
    End Function

    ''' <summary>
    ''' Looks up an existing budget measure by chapter, year and original document number copied
    ''' from rop. The reply is handled the same way as in OdeslatPozadavekROP.
    ''' </summary>
    Friend Function NacistROP(ByVal rop As WsRisre031.RozpoctoveOpatreniType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.RozpoctoveOpatreniVypisType
        Dim vysledek As WsRisre031.RozpoctoveOpatreniVypisType = Nothing
        Dim ws = New WsRisre031.SI_B14_ROPData_OUTSyncService()

        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlRopInfo)

        Dim rop_Id = New WsRisre031.RozpoctoveOpatreniIdentifikaceType
        rop_Id.Kapitola = New WsRisre031.KapitolaType
        With rop_Id
            .Kapitola.Value = rop.Kapitola.Value
            .Rok = New WsRisre031.RokType
            .Rok.Value = rop.Rok.Value

            'Číslo dokladu
            Dim cdoklad = New WsRisre031.DokladPuvodniCislo1Type
            cdoklad.Value = rop.DokladPuvodniCislo.Value
            .Item = cdoklad
        End With


        Dim poster = SestavitObalkuRisreRopInfo(rop_Id, ZO, UJ)
        Try
            With ws
                Dim xmlzprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, "")
                .SI_B14_ROPData_OUTSync(poster)
                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim odpovedItem = zprava.Item
                If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(odpovedItem, xmlzprava)
                ElseIf TypeOf (odpovedItem) Is WsRisre031.RozpoctoveOpatreniVypisType Then
                    vysledek = zprava.Item
                End If

            End With
        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na získání informace o ROP nastala chyba: " + ex.Message, ex)
        End Try

        Return vysledek
    End Function

    <Obsolete("Metoda nahrazena metodou OdeslatZalozeniRezervaceDirect()", True)>
    Friend Function OdeslatZalozeniRezervace(rez As WsRisre031.RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, ByVal cert As X509Certificate2) As WsRisre031.RezervaceOdpovedType
        Dim vysledek As WsRisre031.RezervaceOdpovedType = Nothing
        Dim ws = New WsRisre031.SI_B21_REZData_OUTSyncService()
        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlRezer)
        Dim poster = SestavitObalkuRezervace(rez, ZO, UJ, cert)

        Try

            With ws
                Dim xmlZprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                .SI_B21_REZData_OUTSync(poster)
                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim item = zprava.Item
                Dim wxml = TvurceXML.SerializujObjekt(item, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                If TypeOf (item) Is WsRisre031.ZpracovaniHlaseniType Then


                    logovatHlaseni(item, xmlZprava)

                ElseIf TypeOf (item) Is WsRisre031.RezervaceOdpovedType Then

                    vysledek = poster.EnvelopeBody.Item
                End If


            End With

        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na založení rezervace nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try

        Return vysledek
    End Function

    ''' <summary>
    ''' Creates a reservation by posting the envelope directly. The envelope is serialized in
    ''' AsObject mode, signed over #EnvelopeBody when a certificate is given, sent to UrlRezer and
    ''' parsed by dejOdpovedRezervace. The report dialog appears after every reply.
    ''' </summary>
    Friend Function OdeslatZalozeniRezervaceDirect(rez As WsRisre031.RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As WsRisre031.RezervaceOdpovedType
        Dim vysledek As WsRisre031.RezervaceOdpovedType = Nothing

        Dim body = New WsRisre031.EnvelopeType
        body.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)

        body.EnvelopeBody = New WsRisre031.EnvelopeBodyType

        With body
            .EnvelopeBody.ID = "EnvelopeBody"
            .EnvelopeBody.Item = dejZpravaRisre(rez)

            ' An empty footer object is created so that the serialized envelope has a footer
            ' element for SignEnvelope to append the signature to.
            .EnvelopeFooter = New WsRisre031.EnvelopeFooterType
            .EnvelopeFooter.Signature = Nothing
            .EnvelopeFooter.Processing = Nothing
        End With


        Try
            '' Zde musí být serializace podepisovaného těla
            Dim xmlString = TvurceXML.SerializujObjekt(body, TvurceXML.ETypKSerializaci.AsObject, "")

            If Not cert Is Nothing Then
                ' The reference is built from the body ID, so "EnvelopeBody" becomes
                ' "#EnvelopeBody". The ID assigned above and this reference must stay equal.
                xmlString = SignEnvelope(xmlString, "#" + body.EnvelopeBody.ID, cert)
            End If


            ' The text passed in is the first known reply element that ExecuteSoapRequest found. A
            ' reply element without RezervaceIdentifikace leads to Nothing below.
            vysledek = dejOdpovedRezervace(ExecuteSoapRequest(xmlString, Nastaveni.Risre.UrlRezer))

            logovatHlaseni(vysledek.ZpracovaniVysledek, xmlString)


            ' Without a reservation identification the caller receives Nothing, after the report
            ' dialog has already been shown.
            If vysledek.RezervaceIdentifikace Is Nothing Then vysledek = Nothing

        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na založení rezervace nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try

        Return vysledek
    End Function

    <Obsolete("Metoda nahrazena metodou OdeslatZalozeniRezervaceDirect()", True)>
    Friend Function OdeslatAktualizaciRezervace(rezZmena As RezervaceZmenaType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, ByVal cert As X509Certificate2) As WsRisre031.RezervaceZmenaOdpovedType
        Dim vysledek As WsRisre031.RezervaceZmenaOdpovedType = Nothing
        Dim ws = New WsRisre031.SI_B24_REZAKTData_OUTSyncService()
        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlRezerAkt)
        Dim poster = SestavitObalkuRezervaceZmena(rezZmena, ZO, UJ, cert)

        Try

            With ws
                Dim xmlZprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                .SI_B24_REZAKTData_OUTSync(poster)
                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim item = zprava.Item
                If TypeOf (item) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(item, xmlZprava)
                ElseIf TypeOf (item) Is WsRisre031.RezervaceZmenaOdpovedType Then
                    vysledek = poster.EnvelopeBody.Item
                End If
            End With

        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na aktualizaci rezervace nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek

    End Function


    ''' <summary>
    ''' Updates a reservation the same way OdeslatZalozeniRezervaceDirect creates one, sending to
    ''' UrlRezerAkt and parsing with dejOdpovedRezervaceAkt. The report dialog appears only when the
    ''' updated flag is missing or False, so a flag of True returns without a dialog. The parsed
    ''' reply is returned in every case.
    ''' </summary>
    Friend Function OdeslatAktualizaciRezervaceDirect(rezZmena As WsRisre031.RezervaceZmenaType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka, cert As X509Certificate2) As WsRisre031.RezervaceZmenaOdpovedType
        Dim vysledek As WsRisre031.RezervaceZmenaOdpovedType = Nothing

        Dim body = New WsRisre031.EnvelopeType
        body.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)

        body.EnvelopeBody = New WsRisre031.EnvelopeBodyType

        With body
            .EnvelopeBody.ID = "EnvelopeBody"
            .EnvelopeBody.Item = dejZpravaRisre(rezZmena)

            .EnvelopeFooter = New WsRisre031.EnvelopeFooterType
            .EnvelopeFooter.Signature = Nothing
            .EnvelopeFooter.Processing = Nothing
        End With

        Try
            '' Zde musí být serializace podepisovaného těla
            Dim xmlString = TvurceXML.SerializujObjekt(body, TvurceXML.ETypKSerializaci.AsObject, "")
            If Not cert Is Nothing Then
                xmlString = SignEnvelope(xmlString, "#" + body.EnvelopeBody.ID, cert)
            End If


            vysledek = dejOdpovedRezervaceAkt(ExecuteSoapRequest(xmlString, Nastaveni.Risre.UrlRezerAkt))

            If Not (vysledek.RezervaceAktualizovanaPriznak Is Nothing) Then
                If Not vysledek.RezervaceAktualizovanaPriznak.Value Then
                    logovatHlaseni(vysledek.ZpracovaniVysledek, xmlString)
                End If
            Else
                logovatHlaseni(vysledek.ZpracovaniVysledek, xmlString)
            End If

        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na aktualizaci rezervace nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek

    End Function

    ''' <summary>
    ''' Reservation lookup through the generated proxy at UrlBase plus WS_REZ_INFO. The query comes
    ''' from SestavitObalkuRezervaceNacteni, and only a RezervaceVypisType reply is returned.
    ''' </summary>
    Friend Function NacistRezervaci(rez As WsRisre031.RezervaceType, ZO As ZodpovednaOsoba, UJ As UcetniJednotka) As WsRisre031.RezervaceVypisType
        Dim vysledek As WsRisre031.RezervaceVypisType = Nothing
        Dim ws = New WsRisre031.SI_B15_REZData_OUTSyncService()

        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlBase + WS_REZ_INFO)

        Dim poster = SestavitObalkuRezervaceNacteni(rez, ZO, UJ)

        Try

            With ws
                Dim xmlzprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                .SI_B15_REZData_OUTSync(poster)


                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim odpovedItem = zprava.Item
                If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(odpovedItem, xmlzprava)
                ElseIf TypeOf (odpovedItem) Is WsRisre031.RezervaceVypisType Then

                    vysledek = zprava.Item
                End If

            End With
        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na info o rezervaci nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try

        Return vysledek
    End Function


    ''' <summary>
    ''' Requests the budget state through the B_SP_EKIS_STRO service. A DavkaOdpovedType reply is
    ''' returned and its processing report is shown as well. A plain report is shown and gives
    ''' Nothing.
    ''' </summary>
    Friend Function NacistRozpocetHlavicka(ByVal rozpocetPozadavek As WsRisre031.RozpocetStavPozadavekType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.DavkaOdpovedType
        Dim vysledek As WsRisre031.DavkaOdpovedType = Nothing
        Dim ws = New WsRisre031.SI_B16_STRORqst_OUTSyncService()

        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlBase + "B_SP_EKIS_STRO")

        Dim poster = SestavitObalkuNacteniRozpoctu(rozpocetPozadavek, ZO, UJ)

        Try

            With ws
                Dim xmlzprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                .SI_B16_STRORqst_OUTSync(poster)

                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim odpovedItem = zprava.Item
                If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(odpovedItem, xmlzprava)

                ElseIf TypeOf (odpovedItem) Is WsRisre031.DavkaOdpovedType Then


                    vysledek = odpovedItem

                    logovatHlaseni(CType(odpovedItem, WsRisre031.DavkaOdpovedType).ZpracovaniVysledek, xmlzprava)
                Else

                End If

            End With
        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na rozpočet nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek

    End Function

    ''' <summary>
    ''' Follows the same flow as NacistRozpocetHlavicka, for budget drawing through B_SP_EKIS_CERO.
    ''' </summary>
    Friend Function NacistCerpaniRozpoctuHlavicka(ByVal rozpocetCerpaniPozadavek As WsRisre031.RozpocetCerpaniStavPozadavekType, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.DavkaOdpovedType
        Dim vysledek As WsRisre031.DavkaOdpovedType = Nothing
        Dim ws = New WsRisre031.SI_B17_CERORqst_OUTSyncService()

        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlBase + "B_SP_EKIS_CERO")

        Dim poster = SestavitObalkuNacteniCerpaniRozpoctu(rozpocetCerpaniPozadavek, ZO, UJ)

        Try

            With ws
                Dim xmlzprava = TvurceXML.SerializujObjekt(poster, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                .SI_B17_CERORqst_OUTSync(poster)

                Dim zprava As WsRisre031.RisreZpravaType = poster.EnvelopeBody.Item
                Dim odpovedItem = zprava.Item
                If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(odpovedItem, xmlzprava)
                ElseIf TypeOf (odpovedItem) Is WsRisre031.DavkaOdpovedType Then


                    vysledek = odpovedItem
                    logovatHlaseni(CType(odpovedItem, WsRisre031.DavkaOdpovedType).ZpracovaniVysledek, xmlzprava)
                Else

                End If

            End With
        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na čerpání rozpočetu nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try
        Return vysledek
    End Function

    ''' <summary>
    ''' Signs the element named by coPodepsat, which is a #id reference, and returns the whole
    ''' document with the Signature appended to the first msg:EnvelopeFooter element. A certificate
    ''' whose FriendlyName is sha256RSA selects the SHA-256 digest with RSA-SHA256; anything else
    ''' selects SHA-1 with RSA-SHA1.
    ''' </summary>
    Public Shared Function SignEnvelope(ByVal xmlDoc As String, ByVal coPodepsat As String, ByVal cert As X509Certificate2) As String

        ' This tests how the certificate itself was signed. A certificate issued with sha1RSA
        ' therefore leads to SHA-1 even if its key could sign with SHA-256.
        Dim signSha2 = cert.SignatureAlgorithm.FriendlyName = Sha256RSA

        Dim doc = New XmlDocument()
        doc.LoadXml(xmlDoc)

        Dim signedXml = New SignedXml(doc)


        Dim reference As Reference = New Reference(coPodepsat)

        reference.DigestMethod = If(signSha2, SHA2DigestMethod, SHA1DigestMethod)

        ' Specify a canonicalization method.
        reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        ' Transforms apply in the order they are added: the enveloped step first, then exclusive
        ' canonicalization of the referenced element.
        reference.AddTransform(New XmlDsigExcC14NTransform())

        Dim keyInfo As KeyInfo = New KeyInfo()
        Dim keyInfoData As KeyInfoX509Data = New KeyInfoX509Data(cert, X509IncludeOption.EndCertOnly)
        keyInfoData.AddSubjectName(cert.SubjectName.Name)
        keyInfo.AddClause(keyInfoData)


        ' Must precede ComputeSignature so that CryptoConfig knows the RSA-SHA256 URI.
        registerCryptoApi()

        signedXml.SigningKey = cert.PrivateKey
        signedXml.KeyInfo = keyInfo
        signedXml.AddReference(reference)
        signedXml.SignedInfo.SignatureMethod = If(signSha2, SHA2SignatureMethod, SHA1SignatureMethod)
        ' SignedInfo itself is canonicalized with inclusive C14N, unlike the exclusive transform
        ' on the reference.
        signedXml.SignedInfo.CanonicalizationMethod = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"
        ' The signature is computed before it is inserted, so the digest covers the body without
        ' the Signature element.
        signedXml.ComputeSignature()

        ' GetXml returns an element owned by a different XmlDocument, which is why ImportNode is
        ' needed before AppendChild. The footer lookup matches the qualified name, so without an
        ' msg:EnvelopeFooter element Item(0) is Nothing and the append throws
        ' NullReferenceException.
        Dim dataPodpisu = signedXml.GetXml()

        ' OverwriteMethod
        doc.GetElementsByTagName("msg:EnvelopeFooter").Item(0).AppendChild(doc.ImportNode(dataPodpisu, True))

        Return (doc.OuterXml)
    End Function

    ''' <summary>
    ''' Registers two mappings process-wide: RSAPKCS1SHA256SignatureDescription for the RSA-SHA256
    ''' URI and XmlDsigEnvelopedSignatureTransformEx for the enveloped transform URI. Each is
    ''' registered only if CryptoConfig does not already create that exact type, so repeated calls
    ''' add nothing. A failure shows a message box and returns, so signing may fail later on an
    ''' unknown algorithm.
    ''' </summary>
    Private Shared Sub registerCryptoApi()
        Try
            Dim signatureDescription = CryptoConfig.CreateFromName(SHA2SignatureMethod)
            If signatureDescription Is Nothing OrElse Not TypeOf signatureDescription Is RSAPKCS1SHA256SignatureDescription Then
                CryptoConfig.AddAlgorithm(GetType(RSAPKCS1SHA256SignatureDescription), SHA2SignatureMethod)
            End If

            Dim envelopedTransform = CryptoConfig.CreateFromName(EnvelopedSignTrans)
            If envelopedTransform Is Nothing OrElse Not TypeOf envelopedTransform Is XmlDsigEnvelopedSignatureTransformEx Then
                CryptoConfig.AddAlgorithm(GetType(XmlDsigEnvelopedSignatureTransformEx), EnvelopedSignTrans)
            End If
        Catch ex As Exception
            MsgBox("XmlSign_RegisterCryptError")
        End Try
    End Sub

    ''' <summary>
    ''' SignatureDescription that binds the RSA-SHA256 URI to RSA keys, SHA-256 hashing and PKCS#1
    ''' formatters, which CryptoConfig resolves through the type names set in the constructor.
    ''' </summary>
    Public Class RSAPKCS1SHA256SignatureDescription
        Inherits SignatureDescription
        Public Sub New()
            Me.KeyAlgorithm = "System.Security.Cryptography.RSACryptoServiceProvider"
            Me.DigestAlgorithm = "System.Security.Cryptography.SHA256Managed"
            Me.FormatterAlgorithm = "System.Security.Cryptography.RSAPKCS1SignatureFormatter"
            Me.DeformatterAlgorithm = "System.Security.Cryptography.RSAPKCS1SignatureDeformatter"
        End Sub
        ''' <summary>
        ''' Creates the verifier used for signature checks, attaching the key and then setting the
        ''' hash algorithm to SHA256 explicitly.
        ''' </summary>
        Public Overrides Function CreateDeformatter(ByVal key As AsymmetricAlgorithm) As AsymmetricSignatureDeformatter
            Dim asymmetricSignatureDeformatter As AsymmetricSignatureDeformatter = CType(CryptoConfig.CreateFromName(Me.DeformatterAlgorithm), AsymmetricSignatureDeformatter)
            asymmetricSignatureDeformatter.SetKey(key)
            asymmetricSignatureDeformatter.SetHashAlgorithm("SHA256")
            Return asymmetricSignatureDeformatter
        End Function
    End Class

    ''' <summary>
    ''' Enveloped-signature transform that works on the shared m_currentDoc when it is handed no
    ''' input.
    ''' </summary>
    Public Class XmlDsigEnvelopedSignatureTransformEx
        Inherits XmlDsigEnvelopedSignatureTransform

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Sub LoadInput(ByVal obj As Object)
            If obj Is Nothing Then
                If m_currentDoc Is Nothing Then Throw New ArgumentNullException("XmlSignUtility.m_currentDoc")
                MyBase.LoadInput(m_currentDoc)
            Else
                MyBase.LoadInput(obj)
            End If
        End Sub
    End Class


    ''' <summary>
    ''' Reads the results of a batch in two steps. First it asks B_SP_EKIS_DSTAV about the batch
    ''' GUID with the immediate message-list flag set, and collects the message ids of a returned
    ''' list. Then it requests each message from B_SP_EKIS_INBOX and stores budget or drawing states
    ''' through RisreHlavickaStavList. Reports found along the way are shown as dialogs.
    ''' </summary>
    Public Function NacistInboxRisre(ByVal IdDavky As Integer, ByVal IdDavkyRisre As String, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As WsRisre031.ZpracovaniVysledekTypType
        Dim vysledek = New WsRisre031.ZpracovaniVysledekTypType
        Dim davkaDotaz = New WsRisre031.DavkaDotazType
        Dim stavDavek = New List(Of String)

        'B_SP_EKIS_INBOX
        With davkaDotaz
            .Item = New WsRisre031.IdentifikatorGUIDType With {.Value = IdDavkyRisre}
            .SeznamZpravPredaniOkamzitePriznak = New WsRisre031.PriznakType With {.Value = True}
        End With

        Dim wsDavky = New WsRisre031.SI_B12_DSTAVRqst_OUTSyncService()
        wsDavky = PripravitSluzbu(wsDavky, Nastaveni.Risre.UrlBase + "B_SP_EKIS_DSTAV")

        Dim posterDavky = SestavitObalkuObecnou(davkaDotaz, ZO, UJ)

        Try

            With wsDavky

                Dim xmlzprava = TvurceXML.SerializujObjekt(posterDavky, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                .SI_B12_DSTAVRqst_OUTSync(posterDavky)

                ' As in the other proxy-based methods, the reply is read back from posterDavky
                ' after the call.
                Dim zprava As WsRisre031.RisreZpravaType = Nothing
                Dim odpovedItem = Nothing

                ' A RisreZpravaType body yields only DavkaOdpovedType or ZpracovaniHlaseniType
                ' items, and a message list is taken only from an InboxType body. Any other body
                ' type makes the CType throw InvalidCastException, which the Catch wraps.
                If TypeOf (posterDavky.EnvelopeBody.Item) Is WsRisre031.RisreZpravaType Then
                    zprava = posterDavky.EnvelopeBody.Item
                    If TypeOf (zprava.Item) Is WsRisre031.DavkaOdpovedType OrElse TypeOf (zprava.Item) Is WsRisre031.ZpracovaniHlaseniType Then
                        odpovedItem = zprava.Item
                    End If
                Else
                    odpovedItem = CType(posterDavky.EnvelopeBody.Item, WsRisre031.InboxType).Item
                End If


                If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                    logovatHlaseni(odpovedItem, xmlzprava)
                ElseIf TypeOf (odpovedItem) Is WsRisre031.SeznamZpravType Then
                    Dim sdavek = CType(odpovedItem, WsRisre031.SeznamZpravType)

                    ' Each message id is queued as text. A list whose Zprava is Nothing throws on
                    ' Length.
                    For index As Integer = 0 To sdavek.Zprava.Length - 1
                        stavDavek.Add(sdavek.Zprava(index).ZpravaId.Value)
                    Next
                ElseIf TypeOf (odpovedItem) Is WsRisre031.DavkaOdpovedType Then




                    logovatHlaseni(CType(odpovedItem, WsRisre031.DavkaOdpovedType).ZpracovaniVysledek, xmlzprava)
                Else

                End If
            End With

        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na dávku z Inboxu nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try

        ' The second step runs only when ids were collected; for example, a list of three messages
        ' gives three inbox requests.
        If stavDavek.Count > 0 Then
            Dim zpPoz = New WsRisre031.ZpravaPozadavekType
            Dim inb = New WsRisre031.InboxType
            zpPoz.ZpravaId = New WsRisre031.MessageIdType

            Dim wsInbox = New WsRisre031.SI_B11_INBOXRqst_OUTSyncService()
            wsInbox = PripravitSluzbu(wsInbox, Nastaveni.Risre.UrlBase + "B_SP_EKIS_INBOX")


            ' zpPoz and inb are reused and overwritten on each pass. Each envelope is sent within
            ' its own iteration, so it must not be kept beyond it. A failure aborts the remaining
            ' messages, while those already stored stay stored.
            For Each s As String In stavDavek
                zpPoz.ZpravaId.Value = s
                inb.Item = zpPoz
                ' A new envelope is built on every pass, so each inbox request gets its own
                ' transaction id from dejEnvelopeHeader.
                Dim posterzp = SestavitObalkuObecnou(inb, ZO, UJ)
                Try
                    Dim xmlZprava = TvurceXML.SerializujObjekt(posterzp, TvurceXML.ETypKSerializaci.Standard, DEFAULT_NAMESPACE)
                    wsInbox.SI_B11_INBOXRqst_OUTSync(posterzp)
                    Dim zprava As WsRisre031.RisreZpravaType = posterzp.EnvelopeBody.Item
                    Dim odpovedItem = zprava.Item
                    If TypeOf (odpovedItem) Is WsRisre031.ZpracovaniHlaseniType Then
                        logovatHlaseni(odpovedItem, xmlZprava) 'vyhození Infa

                    ElseIf TypeOf (odpovedItem) Is WsRisre031.RozpocetStavOdpovedType Then
                        Dim stavOdpoved = CType(odpovedItem, WsRisre031.RozpocetStavOdpovedType)
                        ' Budget state replies are saved under both the local batch number and the
                        ' RISRE batch GUID.
                        RisreHlavickaStavList.UlozStavyRozpoctu(IdDavky, IdDavkyRisre, stavOdpoved)
                    ElseIf TypeOf (odpovedItem) Is WsRisre031.RozpocetCerpaniStavOdpovedType Then
                        Dim stavOdpoved = CType(odpovedItem, WsRisre031.RozpocetCerpaniStavOdpovedType)
                        ' Drawing state replies go to the separate UlozStavyCerpaniRozpoctu store
                        ' with the same two keys.
                        RisreHlavickaStavList.UlozStavyCerpaniRozpoctu(IdDavky, IdDavkyRisre, stavOdpoved)
                    ElseIf TypeOf (odpovedItem) Is WsRisre031.DavkaOdpovedType Then


                        logovatHlaseni(CType(odpovedItem, WsRisre031.DavkaOdpovedType).ZpracovaniVysledek, xmlZprava) 'vyhození Infa
                    Else

                    End If
                Catch ex As Exception
                    Throw New System.Exception("Při odesílání požadavku na zprávu z Inboxu nastala chyba:" + vbNewLine + ex.ToString, ex)
                End Try


            Next
        End If


        Return vysledek

    End Function

    ''' <summary>
    ''' Builds a transfer of actual spending from a DokladRis and its items. It serializes the
    ''' envelope in AsObject mode, signs the body when a certificate is given and posts it directly
    ''' to B_EKIS_SP_PSK. On a W or E result the report is shown. Otherwise a returned document
    ''' number is written back through SetDokladRisValue with "Z", followed by an info box when that
    ''' succeeds and zobrazitInfo is True.
    ''' </summary>
    Public Function OdeslatDokladPreuctovani(ByVal Doklad As DokladRis, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByVal certPodpis As X509Certificate2, ByVal zobrazitInfo As Boolean) As WsRisre031.ZpracovaniVysledekTypType
        Dim vysledek = New WsRisre031.ZpracovaniVysledekTypType
        Dim preuctovaniSkutecnosti = New WsRisre031.PreuctovaniSkutecnostiType

        'Hlavička přeúčtování
        With preuctovaniSkutecnosti
            .Datum = New WsRisre031.DatumType1
            .Datum.Value = Doklad.DatumPreuctovani
            .DatumOd = Nothing
            .Druh = New WsRisre031.PreuctovaniSkutecnostiDruhType
            .Druh.Value = Doklad.DruhPreuct
            .IdentifikatorExterni = New WsRisre031.PreuctovaniSkutecnostiIdentifikatorExterniType
            .IdentifikatorExterni.Value = Doklad.IdentifEkis
            ' Poznamka is sent only when non-empty, and a Poznamka of Nothing throws on Length.
            If Doklad.Poznamka.Length > 0 Then
                .Poznamka = New WsRisre031.Poznamka1Type
                .Poznamka.Value = Doklad.Poznamka
            Else
                .Poznamka = Nothing
            End If


            'Položky přeúčtování
            .Polozka = New WsRisre031.PreuctovaniSkutecnostiPolozkaType(Doklad.Polozky.Count - 1) {}
            Dim j As Integer = 0
            For Each polozka As DokladRisPolozka In Doklad.Polozky
                .Polozka(j) = New WsRisre031.PreuctovaniSkutecnostiPolozkaType
                With .Polozka(j)
                    .Castka = New WsRisre031.CastkaType
                    .Castka.Value = Doklad.Polozky(j).Castka

                    .Cislo = New WsRisre031.PreuctovaniSkutecnostiPolozkaCisloType
                    .Cislo.Value = Doklad.Polozky(j).CisloRadkuRis.ToString

                    ' Optional codes are included only when Val gives a positive number. "0", ""
                    ' or "abc" leave the element out, while "12" or "12A" (Val 12) send the
                    ' original string unchanged.
                    If Val(Doklad.Polozky(j).EdsRis) > 0 Then
                        .EdsSmvsAkce = New WsRisre031.EdsSmvsAkce1Type
                        .EdsSmvsAkce.Value = Doklad.Polozky(j).EdsRis
                    Else
                        .EdsSmvsAkce = Nothing
                    End If

                    If Val(Doklad.Polozky(j).UzemJednotkaRis) > 0 Then
                        .JednotkaUzemni = New WsRisre031.JednotkaUzemni1Type
                        .JednotkaUzemni.Value = Doklad.Polozky(j).UzemJednotkaRis
                    Else
                        .JednotkaUzemni = Nothing
                    End If

                    If Val(Doklad.Polozky(j).ZazpRis) > 0 Then
                        .JednotkaZaznamova = New WsRisre031.JednotkaZaznamova1Type
                        .JednotkaZaznamova.Value = Doklad.Polozky(j).ZazpRis
                    Else
                        .JednotkaZaznamova = Nothing
                    End If
                    .MistoFinancni = New WsRisre031.MistoFinancniType
                    .MistoFinancni.Value = Doklad.Polozky(j).FinMistoRis

                    .Odesilatel = New WsRisre031.PriznakType
                    ' The sender and recipient flags are True only for the value 1; any other
                    ' value, including 2, gives False.
                    .Odesilatel.Value = (Doklad.Polozky(j).Odesilatel = 1)

                    .Paragraf = New WsRisre031.ParagrafType
                    .Paragraf.Value = Doklad.Polozky(j).ParagrafRis

                    .PolozkaRozpoctova = New WsRisre031.PolozkaRozpoctovaType
                    .PolozkaRozpoctova.Value = Doklad.Polozky(j).PolozkaRis

                    .Prijemce = New WsRisre031.PriznakType
                    .Prijemce.Value = (Doklad.Polozky(j).Prijemce = 1)

                    If Doklad.Polozky(j).RezervaceIdentifRis.Length > 0 Then
                        .RezervaceCislo = New WsRisre031.RezervaceCislo1Type
                        .RezervaceCislo.Value = Doklad.Polozky(j).RezervaceIdentifRis
                    Else
                        .RezervaceCislo = Nothing
                    End If

                    ' A reservation row number of 0 or less leaves the row reference out.
                    If Doklad.Polozky(j).IdRadekReezervace > 0 Then
                        .RezervacePolozkaCislo = New WsRisre031.RezervacePolozkaCisloType
                        .RezervacePolozkaCislo.Value = Doklad.Polozky(j).IdRadekReezervace.ToString
                    Else
                        .RezervacePolozkaCislo = Nothing
                    End If

                    .StrukturaPrijmovaVydajova = New WsRisre031.StrukturaPrijmovaVydajovaType
                    .StrukturaPrijmovaVydajova.Value = Doklad.Polozky(j).PvsRis

                    If Doklad.Polozky(j).TextPolozky.Length > 0 Then
                        .Text = New WsRisre031.PreuctovaniSkutecnostiPolozkaTextType
                        .Text.Value = Doklad.Polozky(j).TextPolozky
                    Else
                        .Text = Nothing
                    End If

                    'Volitelné položky
                    If Val(Doklad.Polozky(j).UcelRis) > 0 Then
                        .Ucel = New WsRisre031.Ucel1Type
                        .Ucel.Value = Doklad.Polozky(j).UcelRis
                    Else
                        .Ucel = Nothing
                    End If

                    If Val(Doklad.Polozky(j).ZdrojRis) > 0 Then
                        .Zdroj = New WsRisre031.ZdrojType
                        .Zdroj.Value = Doklad.Polozky(j).ZdrojRis
                    Else
                        .Zdroj = Nothing
                    End If

                    If Val(Doklad.Polozky(j).UzRis) > 0 Then
                        .ZnakUcelovy = New WsRisre031.ZnakUcelovy1Type
                        .ZnakUcelovy.Value = Doklad.Polozky(j).UzRis
                    Else
                        .ZnakUcelovy = Nothing
                    End If
                    If Doklad.Polozky(j).TextPolozky.Length > 0 Then
                        .Text = New WsRisre031.PreuctovaniSkutecnostiPolozkaTextType
                        .Text.Value = Doklad.Polozky(j).TextPolozky
                    Else
                        .Text = Nothing
                    End If
                End With
                j += 1
            Next

        End With

        Dim wsPsk = New WsRisre031.SI_B25_PSKData_OUTSyncService()
        wsPsk = PripravitSluzbu(wsPsk, Nastaveni.Risre.UrlBase + "B_EKIS_SP_PSK")

        Dim posterDavky = SestavitObalkuPreuctovani(preuctovaniSkutecnosti, ZO, UJ)

        Try

            ' Serialized in AsObject mode without a namespace, the same mode the Direct
            ' reservation methods use before SignEnvelope.
            Dim xmlZprava = TvurceXML.SerializujObjekt(posterDavky, TvurceXML.ETypKSerializaci.AsObject, "")

            If Not certPodpis Is Nothing Then
                xmlZprava = SignEnvelope(xmlZprava, "#" + posterDavky.EnvelopeBody.ID, certPodpis)
            End If

            ' The URL is UrlBase plus the service path with no separator added.
            Dim vysledekXML = dejOdpovedPreuctovaniSkut(ExecuteSoapRequest(xmlZprava, Nastaveni.Risre.UrlBase + "B_EKIS_SP_PSK"))

            If vysledekXML.ZpracovaniVysledek.TypMaximum.Value = "E" Or vysledekXML.ZpracovaniVysledek.TypMaximum.Value = "W" Then
                logovatHlaseni(vysledekXML.ZpracovaniVysledek, xmlZprava)
            ElseIf Not vysledekXML.PreuctovaniSkutecnostiIdentifikace Is Nothing Then
                Dim noveCDokladDB = vysledekXML.PreuctovaniSkutecnostiIdentifikace.DokladCislo.Value
                ' The document is updated only when a number came back, and a False result from
                ' SetDokladRisValue suppresses the info box.
                If Doklad.SetDokladRisValue(noveCDokladDB, "Z") Then
                    ' Došlo k přeúitování pomocí RISRE, proto se vypíše o tom informace
                    If zobrazitInfo Then
                        MsgBox(("Přeúčtování bylo přijato do RISRE s číslem " & noveCDokladDB), MsgBoxStyle.Information, "Ok")
                    End If
                End If
            End If


        Catch ex As Exception
            Throw New System.Exception("Při odesílání požadavku na 'Přeúčtování skutečnosti' nastala chyba:" + vbNewLine + ex.ToString, ex)
        End Try

        Return vysledek

    End Function

End Class
