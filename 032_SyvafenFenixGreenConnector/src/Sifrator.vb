Imports System.IO
Imports System.Security.Cryptography
Imports System.Text


Public NotInheritable Class Sifrator
    Private Shared TripleDes As New TripleDESCryptoServiceProvider
    Private Shared _Sifrator As Sifrator = New Sifrator("<encryption-key>")

    Private Sub New(ByVal key As String)
        ' Initialize the crypto provider.
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim sha1 As New SHA1CryptoServiceProvider

        ' Hash the key. 
        Dim keyBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Truncate or pad the hash. 
        ReDim Preserve hash(length - 1)
        Return hash
    End Function 'TruncateHash

    Shared Function EncryptData(ByVal plaintext As String) As String

        ' Convert the plaintext string to a byte array. 
        Dim plaintextBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' Create the stream.
        Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream
        ' Create the encoder to write to the stream.
        Dim encStream As CryptoStream = New CryptoStream(ms, TripleDes.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        encStream.FlushFinalBlock()

        ' Convert the encrypted stream to a printable string. 
        Return Convert.ToBase64String(ms.ToArray)
    End Function 'EncryptData

    Friend Shared Function DecryptData(ByVal encryptedtext As String) As String
        'pokud to neumíte rozšifrovat, nebo to nejde hodte vstupní data zpátky

        Dim mystr As String = ""

        If encryptedtext = "" Or encryptedtext Is Nothing Then Return mystr

        Try
            ' Convert the encrypted text string to a byte array. 
            Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

            ' Create the stream.
            Dim ms As MemoryStream = New MemoryStream()
            ' Create the decoder to write to the stream.
            Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            decStream.FlushFinalBlock()

            ' Convert the plaintext stream to a string. 
            mystr = System.Text.Encoding.Unicode.GetString(ms.ToArray)
        Catch ex As Exception

        End Try

        Return mystr
    End Function 'DecryptData

End Class
