Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Data must be decrypted by an instance built with the same key string it was encrypted with. The
''' IV is the same for every instance.
''' </summary>
Friend NotInheritable Class Sifrator
    ' Pro šifrování použit Triple DES klíč 24 bytů 
    ' Nastavuje se konstruktorem

    ''' <summary>Šifrovací třída</summary>
    Private TripleDes As New TripleDESCryptoServiceProvider

    ''' <summary>Šifrátor je nastaven příslušným klíčem</summary>
    ''' <param name="key"></param>
    Public Sub New(ByVal key As String)

        ' Nastavení klíče a inicializačního vektoru
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        ' The IV does not depend on the key argument, so it is identical for every Sifrator.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)

    End Sub

    ''' <summary>Úprava klíče na předepsanou délku</summary>
    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider

        ' Hash klíče
        Dim keyBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(key)
        ' With the default TripleDES sizes, KeySize 192 \ 8 = 24, so the 20-byte SHA-1 hash gains
        ' four zero bytes. BlockSize 64 \ 8 = 8 keeps the first 8 bytes for the IV.
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Oříznutí nebo doplnění na správnou délku
        ReDim Preserve hash(length - 1)

        Return hash

    End Function

    ''' <summary>Zašifrování textu</summary>
    ''' <param name="plaintext">Text k zašifrování</param>
    Friend Function EncryptData(ByVal plaintext As String) As String

        'Překlad textu na pole bytů 
        Dim plaintextBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' Vytvoření streamu pro zápis šifrovaného textu 
        Dim ms As New MemoryStream
        Dim encStream As New CryptoStream( _
            ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)

        ' Pis do streamu 
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        ' Writes the final padded block. Without it, ms lacks the last block. Example: 5
        ' characters are 10 UTF-16 bytes, padded to 16, giving 24 Base64 characters.
        encStream.FlushFinalBlock()

        ' Převod na string base64 pro lepší uchovávání 
        Return Convert.ToBase64String(ms.ToArray)

    End Function

    ''' <summary>Rozšifrování textu</summary>
    ''' <param name="encryptedtext">Šifrovaný text zakodovaný v base64</param>
    Friend Function DecryptData(ByVal encryptedtext As String) As String

        'Pokud je prázdný vrat prázdný řetezec
        If encryptedtext = "" Or encryptedtext Is Nothing Then Return ""

        ' Throws FormatException when the stored text is not Base64.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

        ' Create a buffer to hold the output            
        Dim ms As New MemoryStream
        Dim decStream As New CryptoStream( _
            ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)

        ' Write the decrypted data to the output stream    
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        ' Removes the padding. A wrong key or damaged data can throw CryptographicException here.
        decStream.FlushFinalBlock()

        ' Convert the plaintext output to a string  
        Return System.Text.Encoding.Unicode.GetString(ms.ToArray)

    End Function

End Class
