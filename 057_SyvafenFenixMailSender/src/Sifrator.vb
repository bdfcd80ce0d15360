Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Friend NotInheritable Class Sifrator
    Private Shared TripleDes As New TripleDESCryptoServiceProvider
    Private Shared _Sifrator As New Sifrator("fenix")

    Private Sub New(ByVal key As String)
        ' inicializace 3DES algoritmu
        ' - vygenerování klíče
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    'reduces hash¨s length for use as a key
    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim sha1 As New SHA1CryptoServiceProvider
        Dim KeyBytes As Byte()

        ' Převedení řetězce na pole bytů.
        KeyBytes = System.Text.Encoding.Unicode.GetBytes(key)

        ' Vytvoření hashovací řetězec.
        Dim Hash As Byte() = sha1.ComputeHash(KeyBytes)

        ' zkrácení hash na požadovanou délku
        ReDim Preserve Hash(length - 1)
        Return Hash
    End Function

    Public Shared Function EncryptData(ByVal plaintext As String) As String

        ' Přijímá prostý text
        ' Vrací stringovou reprezentaci pole bytů na šifrovaný text, Base64 převod

        ' Převedení řetězce na pole bytů
        Dim plainbuffer As Byte()
        plainbuffer = System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' Příprava proudu paměti pro zapsaní zašifrovaného textu
        Dim ms As New MemoryStream
        Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)

        ' Šifrování a uložení informací do paměti
        encStream.Write(plainbuffer, 0, plainbuffer.Length)
        encStream.FlushFinalBlock()
        ' Při čtení z datového proudu
        Return System.Convert.ToBase64String(ms.ToArray)
    End Function

    Friend Shared Function DecryptData(ByVal encryptedtext As String) As String
        ' Přijímá Base64 řetězec zašifrovaného textu v bajtovém poli

        ' vrací prostý text
        Dim EncryptedData As Byte()
        Dim DecryptedData As Byte()

        Dim Text As String = ""
        If encryptedtext = "" Or encryptedtext Is Nothing Then Return Text

        Try
            'convert from base64 to byte[]
            EncryptedData = System.Convert.FromBase64String(encryptedtext)

            'Create uninitialized mem stream to dešifrovat the text
            Dim ms As New MemoryStream
            Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)

            ' Write encrypted bytes to the stream to dešifrovat them
            decStream.Write(EncryptedData, 0, EncryptedData.Length)
            decStream.FlushFinalBlock()

            'get the plaintext back from the stream
            Text = Encoding.Unicode.GetString(ms.ToArray())

        Catch exc As Exception
        End Try

        Return Text
    End Function

End Class
