Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Friend NotInheritable Class Sifrator

    ''' <summary>
    ''' Shared field initializers run in textual order, so this provider exists before _Sifrator's
    ''' constructor sets its Key and IV.
    ''' </summary>
    Private Shared TripleDes As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' The instance is kept only so that its private constructor runs once and configures the
    ''' shared provider that the Shared methods use.
    ''' </summary>
    Private Shared _Sifrator As New Sifrator("ENCRYPTION_KEY_PLACEHOLDER")

    Private Sub New(ByVal key As String)
        ' With the default 192-bit key size, 192 \ 8 = 24 bytes are needed, but SHA-1 gives only
        ' 20.
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        ' The IV comes from a fixed input, so every run gets the same IV.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub


    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As [Byte]()

        Dim sha1 As New SHA1CryptoServiceProvider()

        ' Očekávaný zdroj dat je složen z unicode (UTF16LE) bytů.
        Dim keyBytes As [Byte]() = System.Text.Encoding.Unicode.GetBytes(key)

        Dim hash As [Byte]() = sha1.ComputeHash(keyBytes)

        ' Nasadíme vygenerovaný hash na potřebnou délku.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Shared Function EncryptData(ByVal plaintext As String) As String

        ' Po šifrování se vrací zašifrovaný text
        Dim plaintextBytes As [Byte]() = Encoding.Unicode.GetBytes(plaintext)

        Dim ms As New MemoryStream

        Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)

        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        ' Without this, the padded last block never reaches ms and the ciphertext comes out short.
        encStream.FlushFinalBlock()
        Return Convert.ToBase64String(ms.ToArray)
    End Function
    Friend Shared Function DecryptData(ByVal encryptedtext As String) As String

        Dim decryptedtext As String = ""
        If encryptedtext = "" Or encryptedtext Is Nothing Then
            Return decryptedtext
        End If

        Try
            ' Po dešifrování, vrací plaintext
            Dim encryptedBytes As [Byte]() = Convert.FromBase64String(encryptedtext)

            Dim ms As New MemoryStream
            Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            decStream.FlushFinalBlock()
            decryptedtext = Encoding.Unicode.GetString(ms.ToArray)
        Catch ex As Exception

        End Try
        Return decryptedtext
    End Function

End Class
