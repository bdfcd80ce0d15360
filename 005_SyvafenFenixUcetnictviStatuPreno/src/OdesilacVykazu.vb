Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.NahravacXML
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.AkceVykazu
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni

''' <summary>
''' Wraps a stored report message into a communication envelope, protects it, sends it through
''' WsConnector and logs each send attempt as a PrenosZaznam. There are two send paths. The older
''' one is for instances built with user name, password and AES key: it encrypts the whole envelope
''' with AES-256-CBC and sends it via OdeslatZpravuWS_N. The newer one is for instances built with a
''' certificate: it deserializes the envelope into a csuis_v2 object and sends it via
''' OdeslatZpravuWS_C. After a successful send, the envelope state and report action history are
''' updated, and a PRI report also updates the GAR and PAR reports it contains.
''' </summary>
Public Class OdesilacVykazu

    Private Const ClassName As String = "OdesilacVykazu"
    ''' <summary>
    ''' Uid and Pwd are filled only by the credential constructor and are passed to
    ''' OdeslatZpravuWS_N by ZasifrovatAOdeslatObalku.
    ''' </summary>
    Private ReadOnly Property Uid As String
    Private ReadOnly Property Pwd As String
    ''' <summary>
    ''' Used by DejSifrujObalku as the AES-256 key. It must hold at least 32 bytes, otherwise
    ''' encryption returns an empty array.
    ''' </summary>
    Private ReadOnly Property AESKey As Byte()

    ''' <summary>
    ''' Set only by the certificate constructor and used by OdeslatObalku. Instances made by the
    ''' other constructors leave it Nothing.
    ''' </summary>
    Private _cert As X509Certificate2
    Private ReadOnly Property CsuisCertifikat As X509Certificate2
        Get
            Return _cert
        End Get
    End Property


    ''' <summary>
    ''' Prepares an instance for the older encrypted path. CsuisCertifikat stays Nothing, so
    ''' OdeslatObalku would pass no certificate.
    ''' </summary>
    Public Sub New(Uid As String, Pwd As String, AESKey As Byte())
        Me.Uid = Uid
        Me.Pwd = Pwd
        Me.AESKey = AESKey
    End Sub

    ''' <summary>
    ''' Marked as an error, so any call to this constructor fails to compile. If it ran, AESKey
    ''' would be Nothing and DejSifrujObalku would return an empty array.
    ''' </summary>
    <Obsolete("Pravděpodobně nebude použit; nahrazuje ho ctor s třemi parametry", True)>
    Public Sub New(Uid As String, Pwd As String)

        Me.New(Uid, Pwd, Nothing)

    End Sub


    ''' <summary>
    ''' Prepares an instance for the certificate path. Uid, Pwd and AESKey stay Nothing, so the
    ''' older path cannot encrypt.
    ''' </summary>
    Public Sub New(cert As X509Certificate2)
        Me._cert = cert
    End Sub


    ''' <summary>
    ''' Builds the message for the older path. Value carries the AES-encrypted envelope bytes, which
    ''' are empty when the key is missing or too short.
    ''' </summary>
    Private Function VytvoritEncryptedMessage_N(IdObalka As Integer) As Csuis.csuis.EncryptedMessageType
        Dim returnType As New Csuis.csuis.EncryptedMessageType

        returnType.dataFormat = ""
        returnType.encoding = ""
        returnType.characterSet = ""
        returnType.keyId = ""

        returnType.kodMIME = ""
        returnType.objektID = ""
        returnType.souborJmeno = ""

        returnType.Value = DejSifrujObalku(IdObalka)

        Return returnType
    End Function
    ''' <summary>
    ''' Returns the stored envelope XML deserialized as a csuis_v2 envelope. On failure it returns
    ''' Nothing and puts the reason in retErrorMessage, which OdeslatObalku then logs.
    ''' </summary>
    Private Function VytvoritMessage_C(IdObalka As Integer, ByRef retErrorMessage As String) As Csuis.csuis_v2.EnvelopeType
        Dim ProcName As String = ".VytvoritMessage_C"
        Dim ObalkaXML As String = (New Obalka(IdObalka)).XmlObalka
        Dim objEnvelope As Csuis.csuis_v2.EnvelopeType = Nothing


        retErrorMessage = String.Empty
        Try
            Dim objObalka As Object = DeserializujObalku(ObalkaXML, GetType(Csuis.csuis_v2.EnvelopeType))
            If objObalka IsNot Nothing Then
                objEnvelope = CType(objObalka, Csuis.csuis_v2.EnvelopeType)
            Else
                retErrorMessage = ClassName & ProcName & ": " & "ObjEnvelope Is Nothing"
            End If
        Catch ex As Exception
            retErrorMessage = ClassName & ProcName & "; " & "Error: " & ex.Message
            ' Keeps exception text within 255 characters, for example a 300-character message is
            ' cut to its first 255.
            If retErrorMessage.Length > 255 Then
                retErrorMessage = Mid(retErrorMessage, 1, 255)
            End If
        End Try

        Return objEnvelope

    End Function


    ''' <summary>
    ''' Adds an HMAC-SHA256 enveloped XML signature, identified as "identifikator-celistvosti", into
    ''' the envelope footer and returns the resulting XML text.
    ''' </summary>
    Private Function VlozIdentifCelistvosti(ObalkaXML As String) As String

        'bez konce řádku nepodepíše
        ObalkaXML = ObalkaXML & vbCrLf

        Dim xDoc = New XmlDocument
        ' Whitespace is kept so that the digest covers the text exactly as it will be stored and
        ' sent.
        xDoc.PreserveWhitespace = True
        xDoc.Load(New IO.StringReader(ObalkaXML))

        Dim pom_stream As IO.StreamWriter
        Dim AdrImport As String
        ' While a debugger is attached, the unsigned envelope is written to the USP_CSUIS folder
        ' under the temp path for inspection.
        If System.Diagnostics.Debugger.IsAttached Then
            AdrImport = IO.Path.GetTempPath & "USP_CSUIS\"
            IO.Directory.CreateDirectory(AdrImport)

            pom_stream = New IO.StreamWriter(AdrImport & "ObalkaPredVlozenimIC.xml", False)
            If Not pom_stream Is Nothing Then
                pom_stream.Write(ObalkaXML)
                pom_stream.Close()
                pom_stream = Nothing
            End If
        End If

        Dim hmacKeyNumbers(31) As Byte
        For i As Int16 = 0 To 31
            hmacKeyNumbers(i) = 0
        Next

        Dim hmacKey As Security.Cryptography.HMACSHA256 = New Security.Cryptography.HMACSHA256(hmacKeyNumbers)
        Dim signedXml As New SignedXml(xDoc)

        signedXml.Signature.Id = "identifikator-celistvosti"


        With signedXml.SignedInfo
            .CanonicalizationMethod = "http://www.w3.org/2001/10/xml-exc-c14n#WithComments"
            .SignatureMethod = "http://www.w3.org/2001/04/xmldsig-more#hmac-sha256"
            .SignatureLength = "256"
        End With

        Dim reference As New Reference
        ' An empty URI references the whole document. The enveloped-signature transform then
        ' leaves out the Signature element itself, so the signature can live inside the document
        ' it signs.
        reference.Uri = ""

        reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        reference.AddTransform(New XmlDsigExcC14NWithCommentsTransform())

        reference.DigestMethod = "http://www.w3.org/2001/04/xmlenc#sha256"

        signedXml.SignedInfo.AddReference(reference)


        Dim keyInfo As New KeyInfo
        Dim keyInfoName As New KeyInfoName

        keyInfoName.Value = "KVS HMAC"
        keyInfo.AddClause(keyInfoName)


        signedXml.KeyInfo = keyInfo
        ' The signature is computed before the element is inserted into the footer. Verification
        ' strips it again through the enveloped transform, so inserting it afterwards keeps the
        ' digest valid.
        signedXml.ComputeSignature(hmacKey)

        ' The footer is looked up first with the msg prefix and then without one. If neither
        ' exists, footerTag stays Nothing and AppendChild throws.
        Dim footerTag As XmlElement = xDoc.GetElementsByTagName("msg:EnvelopeFooter").Item(0)
        If footerTag Is Nothing Then
            footerTag = xDoc.GetElementsByTagName("EnvelopeFooter").Item(0)
        End If

        Dim SignatureElement As XmlElement = signedXml.GetXml
        footerTag.AppendChild(xDoc.ImportNode(SignatureElement, True))


        ' Test
        If System.Diagnostics.Debugger.IsAttached Then
            AdrImport = IO.Path.GetTempPath & "USP_CSUIS\"
            IO.Directory.CreateDirectory(AdrImport)

            Dim Debug As IO.StreamWriter = New IO.StreamWriter(AdrImport & "ObalkaPoVlozeniIC.xml", False)
            If Not Debug Is Nothing Then
                Debug.Write(xDoc.OuterXml)
                Debug.Close()
                Debug = Nothing
            End If

            ' Under a debugger, the freshly inserted signature is checked against the same key and
            ' a message box reports a mismatch.
            If Not OvereniIdentifikatoruCelistvosti(xDoc, hmacKey) Then
                MsgBox("IC není OK")
            End If

        End If

        Return xDoc.OuterXml

    End Function

    ''' <summary>
    ''' Verifies the last element named Signature in document order, which is the one just appended
    ''' into the footer, using the given keyed hash.
    ''' </summary>
    Private Function OvereniIdentifikatoruCelistvosti(DokumentSIdentifikatorem As XmlDocument, klic As Security.Cryptography.KeyedHashAlgorithm) As Boolean


        Dim xmlSignature As New SignedXml(DokumentSIdentifikatorem)

        Dim signatureNode As XmlNodeList = DokumentSIdentifikatorem.GetElementsByTagName("Signature")
        xmlSignature.LoadXml(signatureNode(signatureNode.Count - 1))

        Return xmlSignature.CheckSignature(klic)


    End Function

    ''' <summary>
    ''' Builds a new envelope around message IdZpravy with a fresh transaction id, signs it when no
    ''' CSÚIS certificate is active, and stores it through ObalkaList.UlozitNovouObalku, whose
    ''' result it returns.
    ''' </summary>
    Public Function VlozZpravuDoKomunikacniObalky(IdZpravy As Integer, ZO As ZodpovednaOsoba) As Integer
        Dim z = New Zprava(IdZpravy)

        Dim TranId As String

        TranId = System.Guid.NewGuid.ToString
        ' The GUID without hyphens gives a 32-character hexadecimal transaction id, which is both
        ' placed in the envelope and stored with it.
        TranId = Replace(TranId, "-", "")

        ' The serialized template contains an empty self-closing EnvelopeBody element, which is
        ' replaced below by the real message text.
        Dim sObalka As String = TvurceXML.SerializujObjekt(TvurceXML.DejKomunikacniObalku_Inbox54("~#@&~", ZO, TranId, New UcetniJednotka(CDec(z.Ico))), TvurceXML.ETypKSerializaci.Envelope, "")
        Dim sZprava = z.Xml

        Dim sHeader As String = vbCrLf & "<!-- Fenix-USP verze " & My.Application.Info.Version.ToString & ", XML vlozeno do komunikacni obalky " & Format(Now, "") & " -->"

        Dim xmldoc As New XmlDocument
        xmldoc.PreserveWhitespace = True

        xmldoc.LoadXml(sZprava)

        ' An XML declaration cannot appear inside another document, so it is dropped before the
        ' message is embedded. Only the first child is checked.
        Dim declaration = TryCast(xmldoc.FirstChild, XmlDeclaration)
        If (declaration IsNot Nothing) Then
            xmldoc.RemoveChild(xmldoc.FirstChild)
        End If

        sZprava = sHeader & xmldoc.OuterXml

        sZprava = "<msg:EnvelopeBody>" & sZprava & vbCrLf & "</msg:EnvelopeBody>"
        ' This is a plain text replacement, so it depends on the serializer writing exactly
        ' "<msg:EnvelopeBody />". Any other form leaves the body empty.
        sObalka = Replace(sObalka, "<msg:EnvelopeBody />", sZprava)

        ' With an active certificate no HMAC identifier is inserted, and the envelope is stored as
        ' built.
        If Not ZO.CertifikatCsuisAktivni Then
            sObalka = VlozIdentifCelistvosti(sObalka)
        End If

        Return ObalkaList.UlozitNovouObalku(IdZpravy, TranId, sObalka, ZO)
    End Function


    ''' <summary>
    ''' Returns the envelope encrypted with AES-256-CBC, or an empty array when AESKey is Nothing or
    ''' shorter than 32 bytes.
    ''' </summary>
    Public Function DejSifrujObalku(IdObalka As Integer) As Byte()
        Dim InvalidData As Byte() = {}


        Dim Obalka As Obalka = New Obalka(IdObalka)
        Dim XmlObalka As String = Obalka.XmlObalka

        Dim pom_stream As IO.StreamWriter
        Dim AdrImport As String
        If System.Diagnostics.Debugger.IsAttached Then
            AdrImport = IO.Path.GetTempPath & "USP_CSUIS\"
            IO.Directory.CreateDirectory(AdrImport)

            pom_stream = New IO.StreamWriter(AdrImport & "XmlPredSifrovanim.xml", False)
            If Not pom_stream Is Nothing Then
                pom_stream.Write(XmlObalka)
                pom_stream.Close()
                pom_stream = Nothing
            End If
        End If


        Dim HashTisk As String
        Dim UvodniBlok As Byte()

        HashTisk = "0123456789012345"
        ' A 16-character block is prefixed to the XML and a line end is appended before length
        ' alignment.
        XmlObalka = HashTisk & XmlObalka & vbCrLf
        UvodniBlok = Text.Encoding.UTF8.GetBytes(XmlObalka)

        Dim Zbytek As Integer = UvodniBlok.GetLength(0) Mod 16
        ' Pads the text to a whole number of 16-byte blocks using leading characters of HashTisk.
        ' For example, 1000 UTF-8 bytes leaves a remainder of 8, so "01234567" is appended, giving
        ' 1008 bytes. A remainder of 0 appends a full 16 characters. The added characters are
        ' ASCII, so each one adds exactly one byte.
        XmlObalka = XmlObalka & Left(HashTisk, 16 - Zbytek)

        UvodniBlok = Text.Encoding.UTF8.GetBytes(XmlObalka)


        Dim Algoritmus As New Security.Cryptography.RijndaelManaged
        Algoritmus.Mode = Security.Cryptography.CipherMode.CBC

        Dim InitVector As Byte() = New Byte() {0, 0, 0, 0, 0, 0, 0, 0, _
                                               0, 0, 0, 0, 0, 0, 0, 0}

        Algoritmus.IV = InitVector

        Algoritmus.BlockSize = 128
        Algoritmus.Padding = Security.Cryptography.PaddingMode.Zeros
        Algoritmus.KeySize = 256

        Dim SkutecnyKlic(31) As Byte


        If AESKey Is Nothing Then
            Return InvalidData
        Else
            SkutecnyKlic = AESKey
        End If

        ' A key longer than 32 bytes passes this check and reaches the Key setter unchanged.
        If SkutecnyKlic.Length < 32 Then
            Return InvalidData
        End If

        Algoritmus.Key = SkutecnyKlic


        Dim Zasifrovat As Security.Cryptography.ICryptoTransform = Algoritmus.CreateEncryptor(SkutecnyKlic, InitVector)

        Dim Data As IO.MemoryStream
        Data = New IO.MemoryStream

        ' Encryption is serialized per instance, so concurrent calls on one sender do not
        ' interleave their streams.
        SyncLock Me
            Dim ZasifrovanyProud As New Security.Cryptography.CryptoStream(Data, Zasifrovat, Security.Cryptography.CryptoStreamMode.Write)

            ZasifrovanyProud.Write(UvodniBlok, 0, UvodniBlok.Length)
            ' The final block must be flushed before the buffer is read, or the last cipher block
            ' would be missing from vystupData.
            ZasifrovanyProud.FlushFinalBlock()

            Dim vystupData As Byte() = Data.ToArray
            Data.Close()
            ZasifrovanyProud.Close()


            Dim pom_obalka As String
            pom_obalka = Convert.ToBase64String(vystupData)


            If System.Diagnostics.Debugger.IsAttached Then
                AdrImport = IO.Path.GetTempPath & "USP_CSUIS\"
                IO.Directory.CreateDirectory(AdrImport)

                pom_stream = New IO.StreamWriter(AdrImport & "XmlPoSifrovani.xm6", False)
                If Not pom_stream Is Nothing Then
                    pom_stream.Write(pom_obalka)
                    pom_stream.Close()
                    pom_stream = Nothing
                End If

                Dim pom_ob As String
                ' Under a debugger, the Base64 result is decrypted again with
                ' PrijimacVykazu.Desifruj so that the round trip can be compared on disk.
                pom_ob = PrijimacVykazu.Desifruj(pom_obalka, SkutecnyKlic)
                pom_stream = New IO.StreamWriter(AdrImport & "DesifrovanaZprava.xml", False)
                If Not pom_stream Is Nothing Then
                    pom_stream.Write(pom_ob)
                    pom_stream.Close()
                    pom_stream = Nothing
                End If

            End If

            Return vystupData

        End SyncLock

    End Function


    ' obsolatní, zůstává pro podporu starých VZ
    Public Function ZasifrovatAOdeslatObalku(IdObalka As Integer) As Boolean

        Dim AktualniObalka As Obalka = New Obalka(IdObalka)

        Return ZasifrovatAOdeslatObalku(AktualniObalka)
    End Function

    ' obsolatní, zůstává pro podporu starých VZ
    Public Function ZasifrovatAOdeslatObalku(Obalka As Obalka) As Boolean

        ' The time is captured before the one-second pause and is used as the timestamp of the
        ' report actions.
        Dim AktualniCas As DateTime = Now
        System.Threading.Thread.Sleep(1000)

        Dim UspechOdeslani As Boolean = True
        Dim WSKomunikator As New WsConnector
        Dim cislo_obalky As Integer

        cislo_obalky = Obalka.Id
        Dim EncryptedMessage As Csuis.csuis.EncryptedMessageType = VytvoritEncryptedMessage_N(cislo_obalky)
        Dim zaznam As New PrenosZaznam

        With zaznam
            .Ico = Obalka.Ico
            .KodZO = PrihlasenaOsobaUSP.ZodpovednaOsoba.IdKod
            .Obdobi = Obalka.Zprava.Obdobi
            .Rok = Obalka.Zprava.Rok
            .ZkratkaTypu = Obalka.Zprava.TypVykazu.ToString

            ' The URL chosen here is only recorded in the transfer log. The connector call itself
            ' receives credentials, not this URL.
            If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
                .URL = Globalni.UrlCsuisCert
            Else
                .URL = Globalni.UrlCsuis
            End If


            .IdObalka = cislo_obalky
            .TranId = Obalka.TranId.ToString

        End With

        Dim ErrorMessage As String = ""
        ' The record stores HttpKod as it stands after the connector call. It starts at 200.
        Dim HttpKod As Int16 = 200

        If WSKomunikator.OdeslatZpravuWS_N(EncryptedMessage, Me.Uid, Me.Pwd, ErrorMessage, HttpKod) Then

            Obalka.PridatAkciObalky(AkceObalky.ETypAkce.OdesláníDoCsuis, "")
            Obalka.SetStavObalky(Obalka.EStavObalky.OdeslanaDoCsuis)

            Dim vykaz As UcetniVykaz = Obalka.Zprava.DejVykazZpravy()
            If vykaz IsNot Nothing Then
                vykaz.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdesláníCsúis, vykaz.InterniCisloTypu, AktualniCas)
            End If


            ' A PRI report may embed GAR or PAR content. When it does, those reports for the same
            ' year, period and company number also get the send action with the same timestamp.
            If vykaz IsNot Nothing AndAlso vykaz.InterniCisloTypu = TypVykazu.EOznaceniTypu.PRI Then

                ' pokud je obsazen xml deklarovaným obsahem GAR/PAR, tak aktualizovat ekvivalentní GAR/PAR pod stejnou zprávou

                Dim vykaz_gar_v_pri As Boolean
                Dim vykaz_par_v_pri As Boolean

                TestVykaz_PRI_GAR_PAR(Obalka.XmlObalka, vykaz_gar_v_pri, vykaz_par_v_pri)

                With vykaz
                    If vykaz_gar_v_pri Then
                        Dim VykazGar As New UcetniVykaz(.Rok, .Obdobi, .Ico, TypVykazu.EOznaceniTypu.GAR)
                        If VykazGar IsNot Nothing Then
                            VykazGar.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdesláníCsúis, VykazGar.InterniCisloTypu, AktualniCas)
                        End If
                    End If

                    If vykaz_par_v_pri Then
                        Dim VykazPar As New UcetniVykaz(.Rok, .Obdobi, .Ico, TypVykazu.EOznaceniTypu.PAR)
                        If VykazPar IsNot Nothing Then
                            VykazPar.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdesláníCsúis, VykazPar.InterniCisloTypu, AktualniCas)
                        End If
                    End If

                End With
            End If

            zaznam.Uspech = True
        Else
            ' On failure the envelope gets an error action and error state, and the connector
            ' message is kept in the log record.
            Obalka.PridatAkciObalky(AkceObalky.ETypAkce.NeuspesneOdeslani, ErrorMessage)
            Obalka.SetStavObalky(Obalka.EStavObalky.ChybaOdeslaniDoCsuis)
            UspechOdeslani = False
            zaznam.Uspech = False
            zaznam.PopisChyby = ErrorMessage
        End If

        zaznam.HttpKod = HttpKod
        zaznam.DatumCas = Now
        ' A transfer record is written on both success and failure.
        PrenosZaznamList.ZapisZaznamOPrenosu(zaznam)

        Return UspechOdeslani

    End Function


    Public Function OdeslatObalku(IdObalka As Integer) As Boolean
        Dim Obalka As New Obalka(IdObalka)

        Return OdeslatObalku(Obalka)

    End Function

    ''' <summary>
    ''' Certificate-based send: builds the csuis_v2 envelope, sends it with CsuisCertifikat, updates
    ''' envelope and report state, and always writes a transfer record.
    ''' </summary>
    Public Function OdeslatObalku(Obalka As Obalka) As Boolean

        Dim AktualniCas As DateTime = Now
        System.Threading.Thread.Sleep(1000)

        Dim UspechOdeslani As Boolean = True
        Dim WSKomunikator As New WsConnector

        Dim cislo_obalky As Integer = Obalka.Id

        Dim ErrorMessage As String = ""
        Dim HttpKod As Int16 = 200

        Dim zaznam As New PrenosZaznam

        With zaznam
            .Ico = Obalka.Ico
            .KodZO = PrihlasenaOsobaUSP.ZodpovednaOsoba.IdKod
            .Obdobi = Obalka.Zprava.Obdobi
            .Rok = Obalka.Zprava.Rok
            .ZkratkaTypu = Obalka.Zprava.TypVykazu.ToString

            If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
                .URL = Globalni.UrlCsuisCert
            Else
                .URL = Globalni.UrlCsuis
            End If


            .IdObalka = cislo_obalky
            .TranId = Obalka.TranId.ToString

        End With


        Dim EncryptedMessage As Csuis.csuis_v2.EnvelopeType = VytvoritMessage_C(cislo_obalky, ErrorMessage)

        ' When the envelope cannot be deserialized, the service is never contacted. The attempt is
        ' logged with code 404 and the deserialization error, and False is returned.
        If EncryptedMessage Is Nothing Then
            Obalka.PridatAkciObalky(AkceObalky.ETypAkce.NeuspesneOdeslani, ErrorMessage)
            Obalka.SetStavObalky(Obalka.EStavObalky.ChybaOdeslaniDoCsuis)
            zaznam.Uspech = False
            zaznam.PopisChyby = ErrorMessage
            zaznam.HttpKod = 404


            zaznam.DatumCas = Now
            PrenosZaznamList.ZapisZaznamOPrenosu(zaznam)

            Return False

        End If

        ' ErrorMessage still holds the empty string left by VytvoritMessage_C when this call
        ' starts.
        If WSKomunikator.OdeslatZpravuWS_C(EncryptedMessage, Me.CsuisCertifikat, ErrorMessage, HttpKod) Then

            Obalka.PridatAkciObalky(AkceObalky.ETypAkce.OdesláníDoCsuis, "")
            Obalka.SetStavObalky(Obalka.EStavObalky.OdeslanaDoCsuis)

            Dim vykaz As UcetniVykaz = Obalka.Zprava.DejVykazZpravy()
            If vykaz IsNot Nothing Then
                vykaz.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdesláníCsúis, vykaz.InterniCisloTypu, AktualniCas)
            End If


            If vykaz IsNot Nothing AndAlso vykaz.InterniCisloTypu = TypVykazu.EOznaceniTypu.PRI Then

                ' pokud je obsazen xml deklarovaným obsahem GAR/PAR, tak aktualizovat ekvivalentní GAR/PAR pod stejnou zprávou

                Dim vykaz_gar_v_pri As Boolean
                Dim vykaz_par_v_pri As Boolean

                TestVykaz_PRI_GAR_PAR(Obalka.XmlObalka, vykaz_gar_v_pri, vykaz_par_v_pri)

                With vykaz
                    If vykaz_gar_v_pri Then
                        Dim VykazGar As New UcetniVykaz(.Rok, .Obdobi, .Ico, TypVykazu.EOznaceniTypu.GAR)
                        If VykazGar IsNot Nothing Then
                            VykazGar.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdesláníCsúis, VykazGar.InterniCisloTypu, AktualniCas)
                        End If
                    End If

                    If vykaz_par_v_pri Then
                        Dim VykazPar As New UcetniVykaz(.Rok, .Obdobi, .Ico, TypVykazu.EOznaceniTypu.PAR)
                        If VykazPar IsNot Nothing Then
                            VykazPar.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdesláníCsúis, VykazPar.InterniCisloTypu, AktualniCas)
                        End If
                    End If

                End With
            End If

            zaznam.Uspech = True
        Else
            Obalka.PridatAkciObalky(AkceObalky.ETypAkce.NeuspesneOdeslani, ErrorMessage)
            Obalka.SetStavObalky(Obalka.EStavObalky.ChybaOdeslaniDoCsuis)
            UspechOdeslani = False
            zaznam.Uspech = False
            zaznam.PopisChyby = ErrorMessage
        End If

        zaznam.HttpKod = HttpKod
        zaznam.DatumCas = Now
        PrenosZaznamList.ZapisZaznamOPrenosu(zaznam)

        Return UspechOdeslani


    End Function


    ''' <summary>
    ''' Detects GAR and PAR sections by deserializing the envelope as an Inbox40 envelope whose
    ''' message body is a UcetniZaverkaPriloha.
    ''' </summary>
    Private Shared Sub TestVykaz_PRI_GAR_PAR(ByVal xmlObalka As String, ByRef OutVykazGAR As Boolean, ByRef OutVykazPAR As Boolean)

        OutVykazGAR = False
        OutVykazPAR = False

        Try
            Dim objObalka As Object = DeserializujObalku(xmlObalka, GetType(Csuis.Inbox40.EnvelopeType))

            If objObalka IsNot Nothing Then
                ' Any other body type or a missing item makes a cast or member access throw. The
                ' catch below then leaves both flags False.
                Dim vykaz As Csuis.Inbox40.UcetniZaverkaPriloha = CType(CType(CType(objObalka, Csuis.Inbox40.EnvelopeType).EnvelopeBody.Item, Csuis.Inbox40.MessageType).MessageBody.Item, Csuis.Inbox40.UcetniZaverkaPriloha)

                If vykaz.GarancePoskytnute IsNot Nothing Then OutVykazGAR = True
                If vykaz.ProjektyPartnerstvi IsNot Nothing Then OutVykazPAR = True
            End If


        Catch ex As Exception
            ' bez reakce
        End Try
    End Sub

    ''' <summary>
    ''' Element-based variant: it searches all descendants by tag name, and only the presence of a
    ''' matching element sets a flag. A Nothing element throws inside the Try, so both flags stay
    ''' False.
    ''' </summary>
    Public Shared Sub TestVykaz_PRI_GAR_PAR(ByVal VnitrniXMLVykazu As XmlElement, ByRef OutVykazGAR As Boolean, ByRef OutVykazPAR As Boolean)

        OutVykazGAR = False
        OutVykazPAR = False

        Try
            If VnitrniXMLVykazu.GetElementsByTagName("GarancePoskytnute").Item(0) IsNot Nothing Then
                OutVykazGAR = True
            End If

            If VnitrniXMLVykazu.GetElementsByTagName("ProjektyPartnerstvi").Item(0) IsNot Nothing Then
                OutVykazPAR = True
            End If

        Catch ex As Exception
            ' bez reakce
        End Try
    End Sub

End Class
