Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public NotInheritable Class Sifrator

#Region "Statické položky"
  Private Shared TripleDes As New TripleDESCryptoServiceProvider
#End Region

#Region "Konstruktory"
  Private Sub New(ByVal key As String)
    ' Initialize the crypto provider.
    TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
    TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
  End Sub
#End Region

#Region "Statické funkce"
  Private Shared _Sifrator As Sifrator = New Sifrator("fenix")

  Private Function TruncateHash(ByVal key As String, _
  ByVal length As Integer) As Byte()
    Dim sha1 As New SHA1CryptoServiceProvider()

    ' Hash the key.
    Dim keyBytes() As Byte = _
        System.Text.Encoding.Unicode.GetBytes(key)
    Dim hash() As Byte = sha1.ComputeHash(keyBytes)

    ' Truncate or pad the hash.
    ReDim Preserve hash(length - 1)
    Return hash
  End Function

  ''' <summary>
  ''' Šifrování hesla
  ''' </summary>
  ''' <param name="plaintext"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared Function EncryptData( _
  ByVal plaintext As String) As String
    ' Convert the plaintext string to a byte array.
    Dim plaintextBytes() As Byte = _
        System.Text.Encoding.Unicode.GetBytes(plaintext)

    ' Create the stream.
    Dim ms As New System.IO.MemoryStream()
    ' Create the encoder to write to the stream.
    Dim encStream As New CryptoStream(ms, _
        TripleDes.CreateEncryptor(), _
        System.Security.Cryptography.CryptoStreamMode.Write)

    ' Use the crypto stream to write the byte array to the stream.
    encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
    encStream.FlushFinalBlock()

    ' Convert the encrypted stream to a printable string.
    Return Convert.ToBase64String(ms.ToArray)
  End Function

  ''' <summary>
  ''' Dešifrování hesla 
  ''' </summary>
  ''' <param name="encryptedtext"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Friend Shared Function DecryptData( _
  ByVal encryptedtext As String) As String
    Dim decryptedData As String = ""

    ' Pokud je heslo v atributu prázdné vracime opět prázdné heslo
    If encryptedtext = "" Or encryptedtext Is Nothing Then
      Return decryptedData
    End If

    ' Convert the encrypted text string to a byte array.
    Try
      Dim encryptedBytes() As Byte = _
          Convert.FromBase64String(encryptedtext)

      ' Create the stream.
      Dim ms As New System.IO.MemoryStream()
      ' Create the decoder to write to the stream.
      Dim decStream As New CryptoStream(ms, _
          TripleDes.CreateDecryptor(), _
          System.Security.Cryptography.CryptoStreamMode.Write)

      ' Use the crypto stream to write the byte array to the stream.
      decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
      decStream.FlushFinalBlock()

      ' Convert the plaintext stream to a string.
      decryptedData = System.Text.Encoding.Unicode.GetString(ms.ToArray)
    Catch ex As Exception
    End Try
    Return decryptedData
  End Function
#End Region

End Class
