' Builds signed-capable SOAP envelopes for the RISRE web services and exchanges them with three
' endpoints: sending a batch of bank accounts and their owners, querying a batch's processing
' state, and fetching individual inbox messages. Each request follows the same path:
' PripravitSluzbu configures the proxy with URL, timeout, client certificate and proxy,
' SestavitObalkuObecnou wraps the payload with a header from dejEnvelopeHeader, and the reply is
' then read back from the same envelope object and dispatched by its runtime type. Replies are
' logged through logovatHlaseni, saved through list classes, or stored in the
' _DavkaBankaUcetVlastnikVysledek field, which NacistInboxRisreDavkaBankaUcetVlastnikVysledek
' resets and then reads around a NacistInboxRisre call.
Imports System.Security.Cryptography.X509Certificates
Imports Syvafen.Fenix.Risre.Bussines.WsRisre028
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.DbFunkce
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.Risre.Bussines.WsRisreConnector

Public Class WsRisreConnector028

    ''' <summary>
    ''' When True, dejSignaturu also puts the RSAKeyValue element into KeyInfo before the X509Data;
    ''' when False only X509Data is written.
    ''' </summary>
    Private _vcetneKeyValue As Boolean = False

    ''' <summary>
    ''' Shared between calls: NacistInboxRisre stores a DavkaBankaUcetVlastnikVysledekType reply
    ''' here during its inbox loop, and NacistInboxRisreDavkaBankaUcetVlastnikVysledek clears it
    ''' first and returns it afterwards.
    ''' </summary>
    Private _DavkaBankaUcetVlastnikVysledek As WsRisre028.DavkaBankaUcetVlastnikVysledekType

    ''' <summary>
    ''' Pads the numeric ICO to eight digits, e.g. "12345" becomes "00012345".
    ''' </summary>
    Private Const ICO_FORMAT As String = "00000000"

    ''' <summary>
    ''' Name space dokumentu ktery se vytvari
    ''' </summary>
    Private Const DEFAULT_NAMESPACE As String = "urn:cz:mfcr:iissp:schemas:Messaging:v1"

    Private Const SHA2SignatureMethod = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
    Private Const EnvelopedSignTrans = "http://www.w3.org/2000/09/xmldsig#enveloped-signature"

    ''' <summary>
    ''' Picks the client certificate either from the database (when the RISRE setting says it is
    ''' stored there) or by asking the user to choose one; the result can be Nothing, which callers
    ''' tolerate.
    ''' </summary>
    Friend Shared Function dejCertifikatRisre() As X509Certificate2
        Dim cert As X509Certificate2
        If Nastaveni.Risre.CertJeVDb Then
            cert = Certifikat.GetCertFromDb("TU_RISRE", 0)
        Else
            cert = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát:")
        End If
        Return cert
    End Function

    ''' <summary>
    ''' Returns the same proxy instance it was given, after setting a fresh cookie container, the
    ''' endpoint URL, timeout, certificate and proxy.
    ''' </summary>
    Private Function PripravitSluzbu(ByVal ws As System.Web.Services.Protocols.SoapHttpClientProtocol, ByVal url As String) As System.Web.Services.Protocols.SoapHttpClientProtocol
        Dim cert As X509Certificate2 = dejCertifikatRisre()

        With ws
            .CookieContainer = New System.Net.CookieContainer
            .Url = url
            ' TimeoutCSUIS is in seconds and Timeout expects milliseconds, so a setting of 60
            ' gives 60000.
            .Timeout = 1000 * Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni.Globalni.TimeoutCSUIS

            ' Without a certificate the request is sent with no client certificate rather than
            ' failing here.
            If cert IsNot Nothing Then .ClientCertificates.Add(cert)
            If Nastaveni.Globalni.Proxy.UseProxy Then .Proxy = WsConnector.DejNastavenouProxy()
        End With

        Return ws
    End Function

    ''' <summary>
    ''' Fills the header's recipient from the fixed CSUIS subject and the sender from the accounting
    ''' unit and the responsible person; a new transaction id is generated on every call, so each
    ''' envelope is unique.
    ''' </summary>
    Private Function dejEnvelopeHeader(ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As EnvelopeHeaderType
        Dim eHeader As New EnvelopeHeaderType

        With eHeader
            .Authentication = Nothing
            ' Local time of creation, taken when the header is built, not when it is sent.
            .DateTimeCreated = New WsRisre028.DatumCasType With {.Value = Now}
            .ReferenceTransactionId = Nothing
            .Recipient = New RecipientSubjectType
            With .Recipient
                .Module = New WsRisre028.ModuleType With {.Value = SubjektCSUIS.VratSubjektCSUIS.ModuleRisre}
                .SubjectName = New WsRisre028.TextType With {.Value = SubjektCSUIS.VratSubjektCSUIS.SubjectName}
                .SubjectUnitId = Nothing
                .ResponsiblePerson = Nothing
                .Item = New WsRisre028.SubjektICOType With {.Value = SubjektCSUIS.VratSubjektCSUIS.IC}
            End With
            .Sender = New SenderSubjectType
            With .Sender
                .Module = Nothing
                .SubjectName = New WsRisre028.TextType With {.Value = UJ.Nazev}
                .SubjectUnitId = Nothing
                ' The ICO string is converted to a decimal and formatted, so a non-numeric ICO
                ' throws here.
                .Item = New WsRisre028.SubjektICOType With {.Value = Format(CDec(UJ.ICO), ICO_FORMAT)}
                .ResponsiblePerson = New PersonType
                With .ResponsiblePerson
                    Dim faxTelefonCisla As New List(Of FaxTelefonCisloType)
                    ' A Nothing or whitespace-only e-mail both leave Email as Nothing; otherwise
                    ' the trimmed address is sent.
                    If ZO.Email IsNot Nothing Then
                        If Trim(ZO.Email) <> "" Then
                            .Email = New WsRisre028.EmailType With {.Value = Trim$(ZO.Email)}
                        Else
                            .Email = Nothing
                        End If
                    Else
                        .Email = Nothing
                    End If
                    .PersonId = New WsRisre028.PersonIdType With {.Value = NaString(ZO.LoginRisre)}
                    ' Both parts are trimmed and the join is trimmed again, so an empty surname
                    ' leaves no trailing space, e.g. "A" and "" give "A".
                    .PersonName = New WsRisre028.TextType With {.Value = Trim$(Trim$(ZO.Jmeno) & " " & Trim$(ZO.Prijmeni))}
                    Dim faxTelefonCislo As New WsRisre028.FaxTelefonCisloType
                    ' Spaces are removed from each number, e.g. "123 456 789" becomes "123456789";
                    ' blank phone and mobile values are skipped, so the array holds zero, one or
                    ' two entries.
                    If Trim(ZO.Telefon) <> "" Then
                        faxTelefonCislo.Value = Replace(ZO.Telefon, " ", "")
                        faxTelefonCisla.Add(faxTelefonCislo)
                    End If
                    If Trim(ZO.Mobil) <> "" Then
                        faxTelefonCislo = New WsRisre028.FaxTelefonCisloType
                        faxTelefonCislo.Value = Replace(ZO.Mobil, " ", "")
                        faxTelefonCisla.Add(faxTelefonCislo)
                    End If
                    If faxTelefonCisla.Count > 0 Then
                        ' PhoneNumber takes an array, so the collected list is copied into one;
                        ' with no numbers it is left Nothing instead of an empty array.
                        Dim aFaxTelefonCisla = New FaxTelefonCisloType(faxTelefonCisla.Count - 1) {}
                        For idx = 0 To faxTelefonCisla.Count - 1
                            aFaxTelefonCisla(idx) = faxTelefonCisla(idx)
                        Next idx
                        .PhoneNumber = aFaxTelefonCisla
                    Else
                        .PhoneNumber = Nothing
                    End If
                    ' Only the first 12 characters of the login are sent; a 15-character login
                    ' loses its last three.
                    .UserName = New WsRisre028.UserNameType With {.Value = Left(ZO.UzivatelFx.Login, 12)}
                End With
            End With
            ' A GUID with its dashes removed, i.e. 32 hexadecimal characters, also returned to
            ' callers as retTransactionId.
            .TransactionId = New WsRisre028.MessageIdType With {.Value = Replace(Guid.NewGuid.ToString, "-", "")}
        End With
        Return eHeader
    End Function

    ''' <summary>
    ''' Produces a footer whose Signature is filled only when signing is enabled in settings and
    ''' both the envelope and a certificate are given; SestavitObalkuObecnou calls it with no
    ''' arguments, so its footers carry no signature.
    ''' </summary>
    Private Function dejEnvelopeFooter(Optional ByVal obalkaZpravy As EnvelopeType = Nothing, Optional ByVal cert As X509Certificate2 = Nothing) As EnvelopeFooterType
        Dim eFooter As New EnvelopeFooterType

        Dim XmlString As String
        Dim txt As String


        With eFooter
            .Processing = Nothing
            ' Signing needs both conditions: the configured algorithm is not Nepodepisovat and a
            ' certificate exists.
            If Nastaveni.Risre.SignCert <> Nastaveni.Risre.ESignAlgor.Nepodepisovat And cert IsNot Nothing Then
                If obalkaZpravy IsNot Nothing Then
                    XmlString = TvurceXML.SerializujObjekt(obalkaZpravy, TvurceXML.ETypKSerializaci.BezXmlns, DEFAULT_NAMESPACE)
                    ' The exact UTF-8 XML declaration is stripped before loading, and the signed
                    ' XML returned is parsed back into the typed SignatureType by dejSignaturu.
                    txt = PodepsatTeloZpravy(Trim(Replace(XmlString, "<?xml version=""1.0"" encoding=""UTF-8"" ?>", "")), cert)
                    .Signature = dejSignaturu(txt, cert)
                Else
                    eFooter.Signature = Nothing
                End If
            Else
                eFooter.Signature = Nothing
            End If
        End With
        Return eFooter
    End Function

    ''' <summary>
    ''' Signs the element with id EnvelopeBody inside the given XML using the certificate's private
    ''' key, RSA-SHA256 for the signature and SHA-1 for the digest, and returns only the resulting
    ''' Signature element as text.
    ''' </summary>
    Private Function PodepsatTeloZpravy(ByVal teloZpravy As String, ByVal cert As X509Certificate2) As String
        Dim XmlDoc As New System.Xml.XmlDocument

        ' Whitespace is dropped on load, so the digest is computed over the document without
        ' insignificant whitespace.
        XmlDoc.PreserveWhitespace = False
        XmlDoc.LoadXml(teloZpravy)

        Dim SignedQueryXml As New System.Security.Cryptography.Xml.SignedXml(XmlDoc)

        SignedQueryXml.SigningKey = cert.PrivateKey

        ' Must match the ID "EnvelopeBody" that SestavitObalkuObecnou puts on the body, otherwise
        ' the reference cannot be resolved when computing the signature.
        Dim Reference As New System.Security.Cryptography.Xml.Reference("#EnvelopeBody")
        Dim clause As New System.Security.Cryptography.Xml.KeyInfoX509Data(cert, System.Security.Cryptography.X509Certificates.X509IncludeOption.EndCertOnly)
        clause.AddSubjectName(cert.SubjectName.Name)

        Dim keyInfo As New System.Security.Cryptography.Xml.KeyInfo()
        keyInfo.AddClause(clause)

        ' Registers the SHA-256 signature description and the enveloped transform with
        ' CryptoConfig before ComputeSignature needs to resolve those URIs.
        registerCryptoApi()

        SignedQueryXml.KeyInfo = keyInfo
        SignedQueryXml.SignedInfo.SignatureMethod = SHA2SignatureMethod

        SignedQueryXml.SignedInfo.CanonicalizationMethod = "http://www.w3.org/TR/2001/REC-xml-c14n-20010315"

        ' The digest algorithm is set separately from the SHA-256 signature method, so the
        ' reference digest stays SHA-1.
        Reference.DigestMethod = "http://www.w3.org/2000/09/xmldsig#sha1"

        Reference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform)

        SignedQueryXml.AddReference(Reference)

        Try
            SignedQueryXml.ComputeSignature()
        Catch ex As Exception
            ' When the original message contains the text "nelze vytvořit popis", an installation
            ' hint is appended; the original message is always included after it.
            Throw New Exception("Při pokusu o podepsání zprávy došlo chybě" & IIf(InStr(ex.Message, "nelze vytvořit popis") > 0, " (pravděpodobně není nainstalována knihovna Security.Cryptography.dll nebo není upraven soubor machine.config)", "").ToString & " :" & vbNewLine & ex.Message)

        End Try
        MsgBox(SignedQueryXml.CheckSignature)

        ' GetXml returns just the Signature element, not the signed document.
        Return SignedQueryXml.GetXml.OuterXml

    End Function

    ''' <summary>
    ''' Rebuilds the typed signature from the signed XML text by taking the first element of each
    ''' tag name; a missing element makes the lookup throw, which is rewrapped as a deserialization
    ''' error.
    ''' </summary>
    Private Function dejSignaturu(ByVal XmlString As String, ByVal cert As X509Certificate2) As SignatureType
        Dim signature As New SignatureType
        Try
            Dim doc As New System.Xml.XmlDocument
            doc.LoadXml(XmlString)
            With signature
                With .SignedInfo
                    ' Algorithms are copied from the parsed XML rather than from constants, so
                    ' they always match what was actually signed.
                    .CanonicalizationMethod.Algorithm = doc.GetElementsByTagName("CanonicalizationMethod").Item(0).Attributes("Algorithm").Value
                    .SignatureMethod.Algorithm = doc.GetElementsByTagName("SignatureMethod").Item(0).Attributes("Algorithm").Value
                    .Reference = New ReferenceType() {New WsRisre028.ReferenceType}
                    With .Reference(0)
                        .URI = "#EnvelopeBody"
                        .DigestMethod.Algorithm = doc.GetElementsByTagName("DigestMethod").Item(0).Attributes("Algorithm").Value
                        ' Digest, signature value and certificate are base64 text in the XML and
                        ' are stored as raw bytes in the typed object.
                        .DigestValue = Convert.FromBase64String(doc.GetElementsByTagName("DigestValue").Item(0).InnerText)
                        .Transforms = Nothing
                        .Transforms = New WsRisre028.TransformType() {New WsRisre028.TransformType()}
                        .Transforms(0).Algorithm = EnvelopedSignTrans
                        .Id = Nothing
                    End With
                End With

                .SignatureValue.Value = Convert.FromBase64String(doc.GetElementsByTagName("SignatureValue").Item(0).InnerText)

                ' Holds the certificate bytes; the subject name and the bytes go into X509Data in
                ' the same order as the ItemsElementName array below, which the serializer pairs
                ' by index.
                Dim sigBytes As Byte() = Convert.FromBase64String(doc.GetElementsByTagName("X509Certificate").Item(0).InnerText)

                Dim sigName As String = doc.GetElementsByTagName("X509SubjectName").Item(0).InnerText

                Dim keyInfo As New KeyInfoType
                Dim x509Data As New X509DataType
                x509Data.Items = New Object() {sigName, sigBytes}
                x509Data.ItemsElementName = New ItemsChoiceType() {ItemsChoiceType.X509SubjectName, ItemsChoiceType.X509Certificate}
                ' The ItemsElementName and Items arrays must have the same length and order, one
                ' name per item.
                If _vcetneKeyValue = True Then
                    keyInfo.ItemsElementName = New ItemsChoiceType2() {ItemsChoiceType2.KeyValue, ItemsChoiceType2.X509Data}
                    keyInfo.Items = New Object() {New WsRisre028.KeyValueType With {.Item = doc.GetElementsByTagName("RSAKeyValue").Item(0)}, x509Data}
                Else
                    keyInfo.ItemsElementName = New ItemsChoiceType2() {ItemsChoiceType2.X509Data}
                    keyInfo.Items = New Object() {x509Data}
                End If
                .KeyInfo = keyInfo
                .Object = Nothing
            End With
        Catch ex As Exception
            ' Any failure in this method, including a missing tag, surfaces as this exception with
            ' the original as inner exception.
            Throw New Exception("Nastala chyba při deserializaci:", ex)
        End Try
        Return signature
    End Function

    ''' <summary>
    ''' Maps the SHA-256 signature URI and the enveloped-signature transform URI to the custom types
    ''' from WsRisreConnector, but only when CryptoConfig does not already create those types, so
    ''' repeated calls add nothing.
    ''' </summary>
    Private Shared Sub registerCryptoApi()
        Try
            Dim sha256 As Object = System.Security.Cryptography.CryptoConfig.CreateFromName(SHA2SignatureMethod)
            ' CreateFromName returns Nothing for an unknown URI, and a different type when another
            ' implementation is already mapped; both cases lead to registration.
            If sha256 Is Nothing OrElse Not TypeOf sha256 Is WsRisreConnector.RSAPKCS1SHA256SignatureDescription Then
                System.Security.Cryptography.CryptoConfig.AddAlgorithm(GetType(WsRisreConnector.RSAPKCS1SHA256SignatureDescription), New String() {SHA2SignatureMethod})
            End If

            Dim envelopedSign As Object = System.Security.Cryptography.CryptoConfig.CreateFromName(EnvelopedSignTrans)
            If envelopedSign Is Nothing OrElse Not TypeOf envelopedSign Is WsRisreConnector.XmlDsigEnvelopedSignatureTransformEx Then
                System.Security.Cryptography.CryptoConfig.AddAlgorithm(GetType(WsRisreConnector.XmlDsigEnvelopedSignatureTransformEx), New String() {EnvelopedSignTrans})
            End If
        Catch e As Exception
            ' Registration errors are only shown to the user and not rethrown, so signing
            ' continues and may fail later in ComputeSignature.
            MsgBox("XmlSign_RegisterCryptError")
        End Try
    End Sub

    ''' <summary>
    ''' Wraps any payload in an envelope with a fresh header, a body with ID EnvelopeBody and an
    ''' unsigned footer.
    ''' </summary>
    Private Function SestavitObalkuObecnou(ByVal zpravaPolozka As Object, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As EnvelopeType
        Dim env As New EnvelopeType

        With env
            .EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
            .EnvelopeBody = New EnvelopeBodyType
            With .EnvelopeBody
                ' The signing reference "#EnvelopeBody" in PodepsatTeloZpravy points at this ID.
                .ID = "EnvelopeBody"

                ' An InboxType is placed directly as the body item; every other payload is wrapped
                ' in a RisreZpravaType.
                If TypeOf (zpravaPolozka) Is WsRisre028.InboxType Then
                    .Item = zpravaPolozka
                Else
                    .Item = New WsRisre028.RisreZpravaType With {.Item = zpravaPolozka}
                End If
            End With
            ' Called without arguments, so the footer's Signature is Nothing.
            .EnvelopeFooter = dejEnvelopeFooter()
        End With
        Return env
    End Function

    ''' <summary>
    ''' Returns Nothing when the list produces no batch; retDavkaID is filled by
    ''' DavkaBankaUcetVlastnikDbuvZprava and passed on to callers.
    ''' </summary>
    Private Function SestavitObalkuSeZpravouDbuv(ByVal BanUcetList As RisreBanUcetList, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByRef retDavkaID As String) As EnvelopeType
        Dim davka As WsRisre028.DavkaBankaUcetVlastnikType = BanUcetList.DavkaBankaUcetVlastnikDbuvZprava(retDavkaID)
        If davka Is Nothing Then
            Return Nothing
        Else
            Return SestavitObalkuObecnou(davka, ZO, UJ)
        End If
    End Function

    ''' <summary>
    ''' Shows a processing report in a modal dialog: the maximum type as a word, then the text of
    ''' every item on its own line, optionally with the XML message.
    ''' </summary>
    Friend Shared Sub logovatHlaseni(ByVal hlaseni As WsRisre028.ZpracovaniHlaseniType, Optional ByVal xmlZprava As String = "")
        Dim m As String = "Typ hlášení:"

        ' An unknown TypMaximum code adds nothing, leaving just the "Typ hlášení:" prefix.
        Select Case hlaseni.TypMaximum.Value
            Case "I"
                m = m & "Informace"
            Case "W"
                m = m & "Varování"
            Case "E"
                m = m & "Chyba"
        End Select

        ' Each item's text is appended after a new line, e.g. two items give three lines in total.
        For Each p As WsRisre028.ZpracovaniHlaseniTypePolozka In hlaseni.Polozka
            m = m & vbNewLine & p.Text.Value
        Next

        Dim frm As New frmHlaseniZpracovani(m, xmlZprava)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the serialized batch envelope without sending it, or an empty string when no batch
    ''' was built.
    ''' </summary>
    Public Function SestavitObalkuSeZpravouDbuvDoXml(ByVal BanUcetList As RisreBanUcetList, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByRef retDavkaID As String) As String
        Dim obalkaSeZpravou As EnvelopeType = SestavitObalkuSeZpravouDbuv(BanUcetList, ZO, UJ, retDavkaID)
        If obalkaSeZpravou IsNot Nothing Then
            Return TvurceXML.SerializujObjekt(obalkaSeZpravou, TvurceXML.ETypKSerializaci.BezEmptyNamespace, DEFAULT_NAMESPACE)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Sends the bank-account batch and returns the DavkaOdpovedType reply only after it has been
    ''' saved; returns Nothing when no batch exists, when a report was shown instead, or when the
    ''' save fails.
    ''' </summary>
    Public Function OdeslatDavkuDBUV(ByVal BanUcetList As RisreBanUcetList, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByRef retDavkaID As String, ByRef retTransactionId As String) As WsRisre028.DavkaOdpovedType
        Dim ws As New SI_B28_DBUVData_OUTSyncService
        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlBase & "B_EKIS_SP_DBUV")

        ' Built after the proxy is prepared, so choosing the certificate happens even when there
        ' turns out to be no batch to send.
        Dim obalkaSeZpravou As EnvelopeType = SestavitObalkuSeZpravouDbuv(BanUcetList, ZO, UJ, retDavkaID)
        If obalkaSeZpravou Is Nothing Then Return Nothing
        ' Set before sending, so callers get the transaction id even if the call throws.
        retTransactionId = obalkaSeZpravou.EnvelopeHeader.TransactionId.Value
        Try
            With ws
                ' Serialized before the call, so xmlZprava is the request that was sent and is
                ' what gets logged and saved.
                Dim xmlZprava As String = TvurceXML.SerializujObjekt(obalkaSeZpravou, TvurceXML.ETypKSerializaci.BezEmptyNamespace, DEFAULT_NAMESPACE)

                .SI_B28_DBUVData_OUTSync(obalkaSeZpravou)

                ' After the call the body item is read for reply types, so the code expects the
                ' call to leave the response in obalkaSeZpravou.
                Dim envZpravaPolozka = CType(obalkaSeZpravou.EnvelopeBody.Item, WsRisre028.RisreZpravaType).Item
                If TypeOf envZpravaPolozka Is WsRisre028.ZpracovaniHlaseniType Then
                    logovatHlaseni(envZpravaPolozka, xmlZprava)
                ElseIf TypeOf envZpravaPolozka Is WsRisre028.DavkaOdpovedType Then
                    With CType(CType(obalkaSeZpravou.EnvelopeBody.Item, WsRisre028.RisreZpravaType).Item, WsRisre028.DavkaOdpovedType)
                        ' Val turns the status text into a number that is cast to the
                        ' processing-state enum, e.g. "3" becomes 3; FinancniMisto is taken from
                        ' the first item of the list.
                        If RisreObalkaBankaUcetVlastnikList.UlozitNovouDavku(retDavkaID, .Stav.DavkaIdZpracovani.Value, retTransactionId, xmlZprava, BanUcetList(0).FinancniMisto, CType(Val(.Stav.DavkaStatus.Value), RisreHlavickaStav.EStavZpracovani), .Stav.ZpracovaniUkonceniPredpokladaneDatumCas.Value, "", ZO, UJ) > 0 Then
                            ' The reply is returned only when the save reports more than
                            ' zero.
                            Return envZpravaPolozka
                        Else
                            Return Nothing
                        End If
                    End With
                End If

            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání dávky bankovních účtů a jejich vlastníků s identifikátorem """ & retDavkaID & """ nastala chyba: " & ex.Message, ex)
        End Try
        ' Reached when the reply is a report or an unrecognised type.
        Return Nothing
    End Function

    ''' <summary>
    ''' Pri spatne cache nastavi retry na True. V tomto pripade by se to melo zkusit znova
    ''' </summary>
    Public Function NacistInboxRisreDavkaBankaUcetVlastnikVysledek(ByVal DavkaIdZpracovani As String, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByRef retry As Boolean) As WsRisre028.DavkaBankaUcetVlastnikVysledekType
        ' Cleared first so a value left over from an earlier call cannot be returned.
        _DavkaBankaUcetVlastnikVysledek = Nothing
        Dim zpracovaniVysledekTypType As WsRisre028.ZpracovaniVysledekTypType = NacistInboxRisre(0, DavkaIdZpracovani, ZO, UJ, False)
        retry = False
        ' Retry is requested only when no result arrived and NacistInboxRisre returned the
        ' "PSM_ESOA|007" code, which happens only with HlasitVysledekZpracovaniOK False as passed
        ' here.
        If _DavkaBankaUcetVlastnikVysledek Is Nothing AndAlso zpracovaniVysledekTypType.Value = "PSM_ESOA|007" Then
            retry = True
        End If
        Return _DavkaBankaUcetVlastnikVysledek
    End Function

    ''' <summary>
    ''' Runs in two stages: it queries the state of batch IdDavkyRisre, then, if the reply lists
    ''' message ids, fetches each message from the inbox and saves or logs it by type; the returned
    ''' value only carries a code in the early-return case.
    ''' </summary>
    Public Function NacistInboxRisre(ByVal IdDavky As Integer, ByVal IdDavkyRisre As String, ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, Optional ByVal HlasitVysledekZpracovaniOK As Boolean = True) As WsRisre028.ZpracovaniVysledekTypType
        Dim zpracovaniVysledekTypType As New WsRisre028.ZpracovaniVysledekTypType

        Dim davkaDotaz As New WsRisre028.DavkaDotazType
        Dim seznam As New List(Of String)

        With davkaDotaz
            Dim dId As New WsRisre028.IdentifikatorGUIDType
            dId.Value = IdDavkyRisre
            .Item = dId
            ' Asks for the message list to be handed over immediately in the state reply, which
            ' feeds the second stage.
            .SeznamZpravPredaniOkamzitePriznak = New WsRisre028.PriznakType()
            .SeznamZpravPredaniOkamzitePriznak.Value = True
        End With

        Dim ws As New SI_B12_DSTAVRqst_OUTSyncService
        ws = PripravitSluzbu(ws, Nastaveni.Risre.UrlBase & "B_SP_EKIS_DSTAV")

        Dim obalkaSeZpravou = SestavitObalkuObecnou(davkaDotaz, ZO, UJ)
        ' The wrapper's element choice is set explicitly so the query is serialized under the
        ' DavkaDotaz element.
        CType(obalkaSeZpravou.EnvelopeBody.Item, WsRisre028.RisreZpravaType).ItemElementName = ItemChoiceType.DavkaDotaz
        Try
            With ws
                ' Serialized before the call so the logged XML is the request.
                Dim xmlZprava As String = TvurceXML.SerializujObjekt(obalkaSeZpravou, TvurceXML.ETypKSerializaci.BezXmlns, DEFAULT_NAMESPACE)

                .SI_B12_DSTAVRqst_OUTSync(obalkaSeZpravou)

                Dim item As Object = Nothing
                ' The reply may come back either wrapped in RisreZpravaType or as an InboxType,
                ' and both are unwrapped to the inner item.
                If TypeOf obalkaSeZpravou.EnvelopeBody.Item Is WsRisre028.RisreZpravaType Then
                    With CType(obalkaSeZpravou.EnvelopeBody.Item, WsRisre028.RisreZpravaType)
                        If TypeOf .Item Is WsRisre028.DavkaOdpovedType Then
                            item = CType(.Item, WsRisre028.DavkaOdpovedType)
                        Else
                            item = .Item
                        End If
                    End With
                Else
                    ' Any body item that is not a RisreZpravaType is assumed to be an InboxType
                    ' here.
                    item = CType(obalkaSeZpravou.EnvelopeBody.Item, WsRisre028.InboxType).Item
                End If

                If TypeOf (item) Is WsRisre028.ZpracovaniHlaseniType Then
                    logovatHlaseni(item, xmlZprava)
                ElseIf TypeOf (item) Is WsRisre028.SeznamZpravType Then
                    With CType(item, WsRisre028.SeznamZpravType)
                        For i As Integer = 0 To .Zprava.Length - 1
                            seznam.Add(.Zprava(i).ZpravaId.Value)
                        Next
                    End With
                ElseIf TypeOf (item) Is WsRisre028.DavkaOdpovedType Then
                    With CType(item, WsRisre028.DavkaOdpovedType)
                        With CType(item, WsRisre028.DavkaOdpovedType).ZpracovaniVysledek
                            ' With reporting turned off and exactly one result item carrying
                            ' "PSM_ESOA|007", the method returns that code at once, without
                            ' showing a report and without the inbox stage.
                            If Not HlasitVysledekZpracovaniOK AndAlso .Polozka.Length = 1 AndAlso .Polozka(0).ID.Value = "PSM_ESOA|007" Then
                                zpracovaniVysledekTypType.Value = "PSM_ESOA|007"
                                Return zpracovaniVysledekTypType
                            End If
                        End With
                    End With
                    ' Every other DavkaOdpovedType result is shown to the user.
                    logovatHlaseni(CType(item, WsRisre028.DavkaOdpovedType).ZpracovaniVysledek, xmlZprava)
                Else
                End If
            End With
        Catch ex As Exception
            Throw New Exception("Při odesílání požadavku na dávku z Inboxu nastala chyba:" & vbNewLine & ex.ToString, ex)
        End Try

        ' The second stage runs only when the state reply listed at least one message id.
        If seznam.Count > 0 Then
            '' ZPRACOVAT SEZNAM ZPRAV Z INBOXU A DOPTAT SE NA JEDNOTLIVE ZPRAVY
            Dim zpravaPozadavekType As New WsRisre028.ZpravaPozadavekType
            ' The same request and inbox objects are reused for every message, with only
            ' ZpravaId.Value changed, while each iteration builds a new envelope with its own
            ' transaction id.
            Dim inboxType As New WsRisre028.InboxType

            zpravaPozadavekType.ZpravaId = New WsRisre028.MessageIdType

            Dim ws2 As New SI_B11_INBOXRqst_OUTSyncService
            ws2 = PripravitSluzbu(ws2, Nastaveni.Risre.UrlBase & "B_SP_EKIS_INBOX")
            ' A failure on any message throws and stops the loop, so later messages in the list
            ' are not fetched.
            For Each zprava In seznam
                zpravaPozadavekType.ZpravaId.Value = zprava
                inboxType.Item = zpravaPozadavekType

                ' Reassigning obalkaSeZpravou is safe because the state reply has already been
                ' fully processed.
                obalkaSeZpravou = SestavitObalkuObecnou(inboxType, ZO, UJ)
                Try
                    Dim xmlZprava As String = TvurceXML.SerializujObjekt(obalkaSeZpravou, TvurceXML.ETypKSerializaci.BezXmlns, DEFAULT_NAMESPACE)

                    ws2.SI_B11_INBOXRqst_OUTSync(obalkaSeZpravou)

                    Dim envZpravaPolozka = CType(obalkaSeZpravou.EnvelopeBody.Item, WsRisre028.RisreZpravaType).Item
                    If TypeOf envZpravaPolozka Is WsRisre028.ZpracovaniHlaseniType Then
                        logovatHlaseni(envZpravaPolozka, xmlZprava)
                    ElseIf TypeOf envZpravaPolozka Is WsRisre028.RozpocetStavOdpovedType Then
                        RisreHlavickaStavList.UlozStavyRozpoctu(IdDavky, IdDavkyRisre, CType(envZpravaPolozka, WsRisre028.RozpocetStavOdpovedType))
                    ElseIf TypeOf envZpravaPolozka Is WsRisre028.RozpocetCerpaniStavOdpovedType Then
                        RisreHlavickaStavList.UlozStavyCerpaniRozpoctu(IdDavky, IdDavkyRisre, CType(envZpravaPolozka, WsRisre028.RozpocetCerpaniStavOdpovedType))
                    ElseIf TypeOf envZpravaPolozka Is WsRisre028.DavkaOdpovedType Then
                        With CType(envZpravaPolozka, WsRisre028.DavkaOdpovedType)
                        End With
                        logovatHlaseni(CType(envZpravaPolozka, WsRisre028.DavkaOdpovedType).ZpracovaniVysledek, xmlZprava)
                    ElseIf TypeOf envZpravaPolozka Is WsRisre028.DavkaBankaUcetVlastnikVysledekType Then
                        ' Stored in the shared field rather than returned;
                        ' NacistInboxRisreDavkaBankaUcetVlastnikVysledek reads it after this
                        ' method finishes, and a later message of this type overwrites an earlier
                        ' one.
                        _DavkaBankaUcetVlastnikVysledek = CType(envZpravaPolozka, WsRisre028.DavkaBankaUcetVlastnikVysledekType)
                    Else
                    End If

                Catch ex As Exception
                    Throw New Exception("Při odesílání požadavku na zprávu z Inboxu nastala chyba:" & vbNewLine & ex.ToString, ex)
                End Try
            Next
        End If
        ' Outside the early-return case, Value is left unset, so callers comparing it to a code
        ' see no match.
        Return zpracovaniVysledekTypType
    End Function

End Class
