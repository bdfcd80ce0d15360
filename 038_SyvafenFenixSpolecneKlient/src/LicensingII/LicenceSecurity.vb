Imports Syvafen.Fenix.Security.Core.Helpers
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.IO
Imports System.Xml

Namespace LicensingII
    ''' <summary>
    ''' Turns an encrypted licence string into XML using an AES-256 key derived from the IČO, and
    ''' separately checks an XML signature against an RSA public key held in the resources; the two
    ''' public methods share no state.
    ''' </summary>
    Public Class LicenceSecurity

#Region "Konstanty"
        ' Konstanty pro šifrování licence (generuje se klíč pro šifrování na základě hodnoty IČ a vybraných znaků)
        Private Const KPA As String = "acg-gDaDH-aB"
        Private Const KPB As String = "aiH-aeBB-aiD"
        Private Const KPC As String = "a-FB-B-iFBDF"
        Private Const KPD As String = "-FHBBcBDc-gg"
        Private Const KPE As String = "acD-BHaeB-DB"
        Private Const KPF As String = "aFFBaB-BFa-F"
        Private Const KPG As String = "Be--ecaa-Bca"
        Private Const KPH As String = "aHB-FgagH-aH"
        Private Const KPI As String = "aei-eHaFa-cc"
        Private Const KPJ As String = "B---Ba-HaBci"
        Private Const KSA As String = "ceaHBDFg"
        Private Const KSB As String = "gHDecBaF"
        Private Const KSC As String = "FgcDBaHe"
        Private Const KSD As String = "gcBaHDeF"
        Private Const KSE As String = "DFeBacHg"
        Private Const KSF As String = "acgDHBFe"
        Private Const KSG As String = "BgeaFHcD"
        Private Const KSH As String = "eaFcHDBg"
        Private Const KSI As String = "HBcgaFDe"
        Private Const KSJ As String = "BaegDHFc"
#End Region

#Region "Zabezpečení licenčního řetězce a vlastní licence"
        ''' <summary>
        ''' Generování 256 bit (32 byte) klíče pro klienta
        ''' </summary>
        Private Function GetAESKey(Ico As String) As Byte()
            ' The 32 bytes are filled four at a time over eight rounds.
            Dim ret(31) As Byte 'může obsahovat 256 bitový AES klíč (32 byte)
            ' Dekódování klíče pro různá IČO
            Dim i As Integer
            Dim a As Integer
            ' This sums the digit values of the IČO, and Val turns any non-digit character into 0.
            For a = 1 To Ico.Length
                i += Val(GetChar(Ico, a))
            Next
            Dim b As Integer
            Dim c As Integer
            Dim d As Integer
            Dim keystr As String = ""
            ' Only the last decimal digit of the sum is kept, giving 0 to 9, and Chr(65 + i) turns
            ' it into a letter from A to J; for example "12345678" sums to 36, the kept digit is
            ' 6, and Chr(71) selects KSG.
            i = Val(Right(i.ToString, 1))
            keystr = Me.GetType().GetField("KS" & Chr(65 + i), System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.FlattenHierarchy).GetValue(Nothing).ToString
            keystr = TransformKeyString(keystr)
            ' Shorter IČOs are left-padded with zeros to eight characters so that positions taken
            ' from the key string can index into them; longer ones are not truncated, and padding
            ' after the digit sum does not change that sum.
            If Len(Ico) < 8 Then
                Ico = Right("00000000" & Ico, 8)
            End If

            Dim offset As Integer = 0
            Dim sK As String = ""
            ' In each round, a digit of the transformed KS string gives a 1-based position in the
            ' IČO, and the IČO digit at that position picks a KP constant.
            For i = 1 To 8
                b = Val(GetChar(keystr, i))
                c = Val(GetChar(Ico, b))
                sK = Me.GetType().GetField("KP" & Chr(65 + c), System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.FlattenHierarchy).GetValue(Nothing).ToString
                sK = TransformKeyString(sK)
                For d = 0 To 3
                    ' For d = 0 to 3, Mid takes characters 1–3, 4–6, 7–9 and 10–12 of the
                    ' transformed 12-character string, and Val turns each group into one key byte.
                    ret(d + offset) = Val(Mid(sK, (d * 3) + 1, 3))
                Next
                offset += 4
            Next
            Return ret
        End Function

        Private Function TransformKeyString(SourceKey As String) As String
            Dim tmp As String = ""
            For c As Integer = 1 To SourceKey.Length
                Dim f As Char = UCase(GetChar(SourceKey, c))
                Dim g As Integer = Asc(f)
                If g = 45 Then
                    tmp &= "0"
                Else
                    tmp &= Chr(Asc(f) - 16)
                End If
            Next
            Return tmp
        End Function

        ''' <summary>
        ''' Dešifrování AKTUÁLNÍHO formátu licenčního řetězce
        ''' </summary>
        ''' <param name="EncryptedText">Aktuální licenční XML řetězec v binárně W64 formátu</param>
        ''' <returns>Dešifrovaný XML řetězec</returns>
        Public Function DecryptXmlLicenceRecord(EncryptedText As String, ICO As String) As String
            Try
                ' An IČO whose numeric value is zero, including one without leading digits,
                ' returns empty before any key is derived.
                If Val(ICO) = 0 Then Return String.Empty

                Dim aeskey() As Byte = GetAESKey(ICO)
                If aeskey.Length <> 32 Then Return String.Empty
                EncryptedText = Routines.StringRoutines.FixBase64(EncryptedText) 'doladění stringu naformátovaného W64 
                Dim encryptedBytes() As Byte = Convert.FromBase64String(EncryptedText)

                Dim rmg As New RijndaelManaged
                rmg.Mode = CipherMode.CBC
                rmg.BlockSize = 128
                ' Zero padding means the decryptor strips no trailing bytes, so any trailing zero
                ' bytes stay in the output until the CRLF cut below removes them.
                rmg.Padding = PaddingMode.Zeros       'z důvodu interoperability s C++

                Dim ivbytes(15) As Byte           'inicializační vektor sestavený ze samých nul
                For i As Short = 0 To 15
                    ivbytes(i) = 0
                Next
                rmg.IV = ivbytes

                rmg.Key = aeskey 'klíč pro dešifraci
                Dim dcr As ICryptoTransform = rmg.CreateDecryptor(rmg.Key, ivbytes)
                Dim ms As New MemoryStream(encryptedBytes)
                Dim cs As New CryptoStream(ms, dcr, CryptoStreamMode.Read)

                ' The buffer is one byte longer than the ciphertext, and leng records how many
                ' bytes the single Read actually returned.
                Dim srctext(encryptedBytes.Length) As Byte
                Dim leng As Integer = cs.Read(srctext, 0, srctext.Length)
                ms.Close()
                cs.Close()

                'Vrácení stringu, odřízne se náhodný úvodní salt a čísla řádků jsou odstraněna
                Dim ret As String = System.Text.Encoding.UTF8.GetString(srctext, 16, leng - 16)
                ' Everything from the last CRLF onward is dropped, and text with no CRLF is kept
                ' whole.
                Dim k As Integer = InStrRev(ret, vbCrLf)
                If k > 0 Then
                    ret = Left(ret, k - 1)
                End If
                Return ret
            Catch ex As Exception
                'Pokud nastane chyba při dešifraci, pak se vrací prázdný řetězec.
                'Ošetřováno v místě volání (přesměrována vstupní data do dialogového okna pro manuální zadávání licence)
                Return String.Empty
            End Try
        End Function

        Public Function VerifyXmlSignature(XmlText As String) As Boolean
            Try
                Dim pdoc As New XmlDocument
                ' With the resolver set to Nothing, loading the document does not fetch external
                ' resources.
                pdoc.XmlResolver = Nothing
                pdoc.Load(New StringReader(XmlText))
                Dim signatureList As XmlNodeList = pdoc.GetElementsByTagName("Signature")
                Dim xSigned As New SignedXml(pdoc)
                ' Only the first Signature element is checked; if there is none, sign is Nothing,
                ' LoadXml throws, and the Catch returns False.
                Dim sign As XmlElement = signatureList(0)
                xSigned.LoadXml(sign)
                Dim Key As AsymmetricAlgorithm = Nothing
                Dim dok As New XmlDocument
                ' The public key is read as RSA key XML from the PublicLicenceKey resource, parsed
                ' into a document, and its InnerXml is passed to FromXmlString.
                Dim strkey As String = CStr(My.Resources.ResourceManager.GetObject("PublicLicenceKey"))
                dok.Load(New StringReader(strkey))
                Key = New RSACryptoServiceProvider
                Key.FromXmlString(dok.InnerXml)
                ' The result is True only when the loaded signature validates against this key.
                Return xSigned.CheckSignature(Key)
            Catch
                Return False
            End Try
        End Function

#End Region

    End Class
End Namespace
