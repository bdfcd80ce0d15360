Imports System.Text

''' <summary>
''' Converts text to and from hex, two uppercase digits per character, so "Hi" becomes "4869".
''' </summary>
Public Class CConvert
  Const className As String = "cConvert"
  Const hexaCodeLength As Integer = 2

  ''' <remarks>Převede jeden znak na jeho dvoumístný hexadecimální kód.</remarks>
  Public Function CharToHexa(ByVal oneCharacter As String) As String
    If oneCharacter.Length <> 1 Then Throw New ArgumentException("Invalid parameter length.", "oneCharacter")

    CharToHexa = String.Empty
    ' Asc gives the code in the system ANSI code page; a code needing more than two digits throws
    ' below.
    CharToHexa = Asc(oneCharacter(0)).ToString("X")
    Dim len As Integer = CharToHexa.Length
    If len > hexaCodeLength Then Throw New Exception("Conversion failed.")
    ' Left-pads to two digits: a line feed gives "A", which is stored as "0A".
    CharToHexa = New String("0"c, hexaCodeLength - len) & CharToHexa

  End Function

  ''' <param name="hexaasciicode">Jako parametr lze zadat pouze hexadecimální kód o jednom byte</param>
  Public Function HexaToChar(ByVal hexaasciicode As String) As String
    hexaasciicode = hexaasciicode.Trim
    If hexaasciicode.Length > hexaCodeLength Then Throw New ArgumentException("""hexaAsciiCode"" has invalid length")
    ' Val reads the "&H" prefix as hexadecimal, and Chr maps the code back through the same code
    ' page that Asc used.
    HexaToChar = Chr(CInt(Val("&H" & hexaasciicode))).ToString
  End Function

  Public Function TextToHexa(ByVal text As String) As String
    Dim oneCharAsHexa As String
    Dim oneChar As String
    Dim rtn As New StringBuilder
    For cnt As Integer = 1 To text.Length
      oneChar = Mid(text, cnt, 1)
      oneCharAsHexa = CharToHexa(oneChar)
      rtn.Append(oneCharAsHexa)
    Next
    Return rtn.ToString
  End Function

  Public Function HexaToText(ByVal hexatext As String) As String
    Dim ol As Integer
    Dim oneCharAsHexa As String
    Dim oneChar As String
    Dim rtn As New StringBuilder

    ol = hexatext.Length
    ' Each character takes exactly two digits, so an odd length cannot be decoded.
    If ol Mod 2 > 0 Then Throw New ArgumentException("""hexaText"" has invalid length")

    ' Step 2 reads one pair per character: "4869" yields "48" and "69".
    For cnt As Integer = 1 To ol Step 2
      oneCharAsHexa = Mid(hexatext, cnt, 2)
      oneChar = HexaToChar(oneCharAsHexa)
      rtn.Append(oneChar)
    Next

    Return rtn.ToString
  End Function

End Class

''' <summary>Šifrování textu klíčem.</summary>
Public Class CEncryption

  ''' <remarks>Zašifruje data klíčem.</remarks>
  Public Function Encrypt(ByVal key As String, ByVal data As String) As String
    ' Encrypt and Decrypt make the identical Sifruj call, text first and key second, which is the
    ' opposite of their own parameter order.
    Return New CTools().Sifruj(data, key)
  End Function

  ''' <remarks>Dešifruje text zašifrovaný metodou Encrypt().</remarks>
  Public Function Decrypt(ByVal key As String, ByVal encryptedtext As String) As String
    Return New CTools().Sifruj(encryptedtext, key)
  End Function

End Class
