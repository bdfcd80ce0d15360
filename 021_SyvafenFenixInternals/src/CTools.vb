Imports System.Diagnostics

Public Class CTools

  Private Const className As String = "cTools"

  Public Sub New()
  End Sub

  ''' <summary>
  ''' Zašifruje text klíčem (XOR); stejnou funkcí lze text i dešifrovat.
  ''' </summary>
  Public Function Sifruj(ByVal sifrovanytext As String, ByVal sifrovaciklic As String) As String

    Sp_crypt(sifrovanytext, sifrovaciklic)
    Return sifrovanytext
  End Function

  ''' <remarks>Spustí program s argumenty, počká na jeho ukončení a vrátí jeho návratový kód.
  ''' </remarks>
  Public Function SpustACekej(ByVal programFile As String, ByVal arguments As String) As Integer
    Dim startInfo As New ProcessStartInfo

    With startInfo
      .FileName = programFile
      .Arguments = arguments
      .WindowStyle = ProcessWindowStyle.Normal
    End With
    Using proc As Process = Process.Start(startInfo)
      proc.WaitForExit()

      Return proc.ExitCode
    End Using
  End Function

End Class
