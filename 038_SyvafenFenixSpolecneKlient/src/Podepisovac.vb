''' <summary>
''' Produces enveloped XML digital signatures with an X.509 certificate chosen by the user.
''' VyberCertifikatProPodepsani shows a modal picker and returns the chosen certificate.
''' PodepsatZpravu parses a string and hands it to PodepsatDokument, which signs the element
''' referenced by an Id and appends the Signature element. PodepsatInvoice signs the whole document
''' instead and identifies the key by issuer and serial number. Both signing methods change the
''' passed document in place and return that same instance.
''' </summary>
Public Class Podepisovac
    ''' <summary>
    ''' Pokud je vybrán certifikát
    ''' </summary>
    Public Shared Function VyberCertifikatProPodepsani(Optional ByVal nadpis As String = "Vyberte certifikát:") As System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim vc As New frmVyberCert
        vc.lblNadpis.Text = nadpis
        vc.ShowDialog()

        VyberCertifikatProPodepsani = Nothing
        ' The result stays Nothing unless the dialog was closed with OK, so cancelling yields no
        ' certificate.
        If vc.DialogResult = DialogResult.OK Then VyberCertifikatProPodepsani = vc.Cert

    End Function
    ''' <summary>
    ''' Vloží XML string a vrací XML string
    ''' </summary>
    ''' <param name="ZpravaXML"></param>
    ''' <param name="Certifikat"></param>
    ''' <returns></returns>
    Public Shared Function PodepsatZpravu(ByVal ZpravaXML As String, ByVal Certifikat As System.Security.Cryptography.X509Certificates.X509Certificate2, Optional ByVal VlozitDoElementu As String = "") As String
        Dim doc As New System.Xml.XmlDocument
        ' Whitespace is kept so canonicalization sees the original text nodes; dropping them would
        ' change the digest.
        doc.PreserveWhitespace = True
        doc.LoadXml(ZpravaXML)
        Return PodepsatDokument(doc, Certifikat, VlozitDoElementu).OuterXml
    End Function
    ''' <summary>
    ''' Do dokumentu vloží podpis. 
    ''' </summary>
    ''' <param name="DocXML">Vstupní object</param>
    ''' <param name="Certifikat"></param>
    ''' <returns></returns>
    Public Shared Function PodepsatDokument(ByVal DocXML As System.Xml.XmlDocument, ByVal Certifikat As System.Security.Cryptography.X509Certificates.X509Certificate2, Optional ByVal VlozitDoElementu As String = "") As System.Xml.XmlDocument
        ' Without a certificate the document comes back unsigned and untouched.
        If Certifikat Is Nothing Then Return DocXML

        If TypeOf DocXML.FirstChild Is System.Xml.XmlDeclaration Then
            'POZOR kvŧli podpisu pro ID1, ORGN, nesmí být deklarace
            DocXML.RemoveChild(DocXML.FirstChild)
        End If

        Dim signed As New System.Security.Cryptography.Xml.SignedXml(DocXML)
        signed.SigningKey = Certifikat.PrivateKey
        signed.SignedInfo.SignatureMethod = "http://www.w3.org/2000/09/xmldsig#rsa-sha1"

        Dim keyinfo As New System.Security.Cryptography.Xml.KeyInfo()
        Dim keyData As New System.Security.Cryptography.Xml.KeyInfoX509Data(Certifikat)
        ' KeyInfo carries the certificate itself plus its subject name, so a verifier can read the
        ' signing key from the Signature element.
        keyData.AddSubjectName(Certifikat.SubjectName.Name)
        keyinfo.AddClause(keyData)
        signed.KeyInfo = keyinfo

        signed.SignedInfo.CanonicalizationMethod = "http://www.w3.org/2001/10/xml-exc-c14n#WithComments"


        Dim signReference As New System.Security.Cryptography.Xml.Reference()
        ' The reference points to the element whose Id attribute is elementToSign, so the document
        ' must contain such an element for the reference to resolve.
        signReference.Uri = "#elementToSign"


        ' The enveloped-signature transform excludes the Signature element from the digest, which
        ' lets it be appended inside the signed content afterwards.
        signReference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform())
        signed.AddReference(signReference)
        'Podpis požadavku FIN pøi pøihlášení
        signed.ComputeSignature()

        Dim xmlDigitalSignature As System.Xml.XmlElement = signed.GetXml()

        Dim xeReplace As System.Xml.XmlElement

        If Trim(VlozitDoElementu) <> "" Then
            ' Target choice starts with the first element that has the given tag name. If there is
            ' none, a name containing MessageFooter (for example a prefixed ns:MessageFooter)
            ' falls back to the first plain MessageFooter element, and any other name falls back
            ' to the root element.
            xeReplace = DocXML.GetElementsByTagName(VlozitDoElementu)(0)
            If xeReplace Is Nothing Then
                If InStr(VlozitDoElementu, "MessageFooter") > 0 Then
                    xeReplace = DocXML.GetElementsByTagName("MessageFooter")(0)
                    If xeReplace Is Nothing Then
                        xeReplace = DocXML.DocumentElement
                    End If
                Else
                    xeReplace = DocXML.DocumentElement
                End If
            End If
        Else
            xeReplace = DocXML.DocumentElement
        End If
        ' GetXml returns an element owned by another document, so it is imported before being
        ' appended.
        xeReplace.AppendChild(DocXML.ImportNode(xmlDigitalSignature, True))

        Return DocXML

    End Function
    ''' <summary>
    ''' Variant that keeps any XML declaration, leaves the signature method at the SignedXml default
    ''' and signs the whole document.
    ''' </summary>
    Public Shared Function PodepsatInvoice(ByVal DocXML As System.Xml.XmlDocument, ByVal Certifikat As System.Security.Cryptography.X509Certificates.X509Certificate2, Optional ByVal VlozitDoElementu As String = "") As System.Xml.XmlDocument
        If Certifikat Is Nothing Then Return DocXML

        Dim signed As New System.Security.Cryptography.Xml.SignedXml(DocXML)
        signed.SigningKey = Certifikat.PrivateKey

        Dim keyinfo As New System.Security.Cryptography.Xml.KeyInfo()
        Dim keyData As New System.Security.Cryptography.Xml.KeyInfoX509Data(Certifikat)
        ' Here the certificate is identified by issuer name and serial number next to the
        ' certificate data.
        keyData.AddIssuerSerial(Certifikat.Issuer, Certifikat.GetSerialNumberString)
        keyinfo.AddClause(keyData)
        signed.KeyInfo = keyinfo

        signed.SignedInfo.CanonicalizationMethod = "http://www.w3.org/2001/10/xml-exc-c14n#WithComments"

        Dim signReference As New System.Security.Cryptography.Xml.Reference()
        ' An empty Uri references the whole document, so no Id attribute is needed.
        signReference.Uri = ""
        signReference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform())
        ' Transforms run in order: the Signature is removed first, then the rest is canonicalized
        ' exclusively with comments.
        signReference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigExcC14NWithCommentsTransform())

        signed.AddReference(signReference)
        signed.ComputeSignature() 've FIN toto! použito pro podepis odpovědi na Invoice

        Dim xmlDigitalSignature As System.Xml.XmlElement = signed.GetXml()

        Dim xeReplace As System.Xml.XmlElement

        ' Same insertion rules as in PodepsatDokument.
        If Trim(VlozitDoElementu) <> "" Then
            xeReplace = DocXML.GetElementsByTagName(VlozitDoElementu)(0)
            If xeReplace Is Nothing Then
                If InStr(VlozitDoElementu, "MessageFooter") > 0 Then
                    xeReplace = DocXML.GetElementsByTagName("MessageFooter")(0)
                    If xeReplace Is Nothing Then
                        xeReplace = DocXML.DocumentElement
                    End If
                Else
                    xeReplace = DocXML.DocumentElement
                End If
            End If
        Else
            xeReplace = DocXML.DocumentElement
        End If
        xeReplace.AppendChild(DocXML.ImportNode(xmlDigitalSignature, True))

        Return DocXML

    End Function

End Class
