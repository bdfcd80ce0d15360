Imports System.Security.Cryptography

Public NotInheritable Class Crypto
  '''<summary>Poskytuje šifrovací služby. Encrypt a Decrypt po nastavení klíče.</summary>
  Private _crypt As New AesCryptoServiceProvider
  '''<summary>Šifruje text
  '''<para>Vstup: pro šifrování</para>
  '''<returns>Výstup: Šifrovaný text jako Base64, resp. Nothing, pokud vstup je Nothing</returns>
  Public Function Crypt(stringToCrypt As String) As String
    Dim result As String = Nothing
    If (Not Object.Equals(stringToCrypt, Nothing)) Then
      Dim encryptor As ICryptoTransform

      'aby se zašifrovalo vždy jinak - IV se normálně posílá spolu, zde jsou jako bufer na začátku šifrovaného textu
      _crypt.GenerateIV()
      Using ms = New System.IO.MemoryStream()
        'vložení IV na začátek
        ms.Write(_crypt.IV, 0, _crypt.IV.Length)
        encryptor = _crypt.CreateEncryptor()
        Using cryptoStreamLocal = New CryptoStream(ms, encryptor, CryptoStreamMode.Write)
          Using sw = New System.IO.StreamWriter(cryptoStreamLocal)
            sw.Write(stringToCrypt)
          End Using
        End Using
        result = Convert.ToBase64String(ms.ToArray)
      End Using
    End If
    Return result
  End Function
  '''<summary>Dešifruje text
  '''<para>Vstup: pro dešifrování</para>
  '''<returns>Výstup: Dešifrovaný text, resp. null, pokud vstup je null</returns>
  Public Function Decrypt(stringToDecrypt As String) As String
    Dim result As String = Nothing
    If ( Not Object.Equals(stringToDecrypt, Nothing)) Then
      Dim decryptBytes() As Byte
      Dim decryptor As ICryptoTransform

      decryptBytes = Convert.FromBase64String(stringToDecrypt)
      Using ms As New System.IO.MemoryStream(decryptBytes)
        'vytažení IV
        Dim iv = New Byte(15) {}
        ms.Read(iv, 0, 16)
        _crypt.IV = iv
        decryptor = _crypt.CreateDecryptor()
        Using cryptoStreamLocal = New CryptoStream(ms, decryptor, CryptoStreamMode.Read)
          Using sr = New System.IO.StreamReader(cryptoStreamLocal)
            result = sr.ReadToEnd
          End Using
        End Using
      End Using
    End If
    Return result
  End Function
  '''<summary>Konstruktor. Není zajištěné, že 2 instance dají stejné výsledky.</summary>
  Public Sub New()
    init(getDefaultKey())
  End Sub

  '''<summary>Konstruktor. 2 stejně inicializované instance by měly podávat stejné výsledky.</summary>
  '''<param name="key">Klíč</param>
  Public Sub New(key() As Byte)
    init(key)
  End Sub
  Private Sub init(key() As Byte)
    _crypt.Padding = PaddingMode.PKCS7
    _crypt.Mode = CipherMode.CBC
    _crypt.KeySize = 256
    _crypt.Key = key
  End Sub

  Private Function getDefaultKey() As Byte()
    Return New Byte() {0, 0, 0, 0, 0, 0, 0, 0, _
                                0, 0, 0, 0, 0, 0, 0, 0, _
                                0, 0, 0, 0, 0, 0, 0, 0, _
                                0, 0, 0, 0, 0, 0, 0, 0}
  End Function


End Class
