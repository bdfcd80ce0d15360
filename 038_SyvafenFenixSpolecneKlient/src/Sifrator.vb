Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Nesummu sifrovací proces. Jen ho používám
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class Sifrator
    Private Shared TripleDes As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()

    Private Shared _Sifrator As New Sifrator("fenix")

    Private Sub New(key As String)
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(key As String, length As Integer) As Byte()
        Dim sha1 As New SHA1CryptoServiceProvider()
        ' Hash the key 
        Dim keyBytes As Byte() = Encoding.Unicode.GetBytes(key)
        Dim hash As Byte() = sha1.ComputeHash(keyBytes)
        ' Truncate or pad the hash 
        ReDim Preserve hash(length - 1)
        Return hash
    End Function
    Public Shared Function EncryptData(plaintext As String) As String
        ' Convert the plaintext string to a byte array. 
        Dim plaintextBytes As Byte() = Encoding.Unicode.GetBytes(plaintext)

        ' Create the stream. 
        Dim ms As New System.IO.MemoryStream()
        ' Create the encoder to write to the stream. 
        Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        encStream.FlushFinalBlock()

        ' Convert the encrypted stream to a printable string. 
        Return Convert.ToBase64String(ms.ToArray)
    End Function

    Friend Shared Function DecryptData(encryptedtext As String) As String
        Dim Vysledek As String = ""

        If encryptedtext = "" Or (encryptedtext Is Nothing) Then Return Vysledek
        Try
            ' Convert the encrypted text string to a byte array. 
            Dim encryptedBytes As Byte() = Convert.FromBase64String(encryptedtext)

            ' Create the stream. 
            Dim ms As New MemoryStream()
            ' Create the decoder to write to the stream.
            Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            decStream.FlushFinalBlock()

            ' Convert the plaintext stream to a string.
            Vysledek = Encoding.Unicode.GetString(ms.ToArray)

        Catch ex As Exception

        End Try
        Return Vysledek
    End Function

End Class
