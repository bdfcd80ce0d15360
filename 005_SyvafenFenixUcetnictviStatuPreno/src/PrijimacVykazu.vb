Imports System.IO
Imports System.Security.Cryptography

Public Class PrijimacVykazu

#Region "Položky"
  Private _Uid As String
  Private _Pwd As String
  Private _AESKey As Byte()
#End Region

#Region "Vlastnosti"

  ''' <summary>
  ''' AES klíč
  ''' </summary>
  ''' <remarks></remarks>
  Private ReadOnly Property AESKey() As Byte()
    Get
      Return _AESKey
    End Get
  End Property

#End Region

#Region "Statické metody"

  ''' <summary>
  ''' Dešifrování zprávy
  ''' </summary>
  ''' <param name="SifrovanaZprava">Zašifrovaná zpráva</param>
  ''' <returns>Dešifrovanou zprávu</returns>
  Public Shared Function Desifruj(ByVal SifrovanaZprava As String, ByVal AESKlic As Byte()) As String
    'Naformátování zašifrovaných bajtu
    Dim SifrovanaZpravaBajty As Byte() = Convert.FromBase64String(SifrovanaZprava)

    'Inicializace RijndaelMananged pomoci daneho kodovani
    Dim AESAlgoritmus As RijndaelManaged = New RijndaelManaged
    AESAlgoritmus.Mode = CipherMode.CBC
    AESAlgoritmus.BlockSize = 128
    AESAlgoritmus.Padding = PaddingMode.Zeros

    'Nastavení iniciacniho vektoru na samé nulové bajty
    Dim IV(15) As Byte
    For i As Int16 = 0 To 15
      IV(i) = 0
    Next
    AESAlgoritmus.IV = IV
    AESAlgoritmus.Key = AESKlic

    'Vytvoreni objektu k dešifrování
    Dim AESTransformace As ICryptoTransform = AESAlgoritmus.CreateDecryptor(AESAlgoritmus.Key, IV)

    'Vytvoreni stream a zase ho zabalime do toho Crypto Service
    Dim DesifrovacíStream As MemoryStream = New MemoryStream(SifrovanaZpravaBajty)
    Dim DesifrovacíCryptoStream As CryptoStream = New CryptoStream(DesifrovacíStream, AESTransformace, CryptoStreamMode.Read)

    'Vytvortime prijimací pole, do ktereho se vejdou data a desifrujeme data
    Dim DesifrovenaZpravaBajty(SifrovanaZpravaBajty.Length) As Byte
    Dim DesifrovanaZpravaBajtyCelkem As Integer = DesifrovacíCryptoStream.Read(DesifrovenaZpravaBajty, 0, DesifrovenaZpravaBajty.Length)

    'Uzavreni streamu
    DesifrovacíStream.Close()
    DesifrovacíCryptoStream.Close()

    'Zpackovani dat
    Dim DesifrovanaZprava As String = System.Text.Encoding.UTF8.GetString(DesifrovenaZpravaBajty, 16, DesifrovanaZpravaBajtyCelkem - 16)

    'Oriznuti odriadkovani na konci
    Return Left(DesifrovanaZprava, InStrRev(DesifrovanaZprava, vbCrLf) - 1)
  End Function

#End Region

End Class
