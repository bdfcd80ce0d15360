Public Class CRandom
  ''' <summary>Generate string of random characters.</summary>
  Public Function GetRandomString(Optional ByVal minLength As Integer = 0, Optional ByVal maxLength As Integer = 400) As String
    Dim sb As New Text.StringBuilder
    For cnt As Integer = 1 To GetRandomNumber(minLength, maxLength)
      sb.Append(GetRandomChar)
    Next
    Return sb.ToString
  End Function

  ''' <remarks>Vrací náhodný znak s Asc(znak) z rozsahu 1..255</remarks>
  Public Function GetRandomChar() As String
    Return Chr(GetRandomNumber(1, 255)).ToString
  End Function

  ''' <remarks>Vrací náhodné číslo s mezemi včetně 'lowerbound' a 'upperbound'</remarks>
  Public Function GetRandomNumber(ByVal lowerbound As Integer, ByVal upperbound As Integer) As Integer
    Return CInt(Int((upperbound - lowerbound + 1) * Rnd() + lowerbound))
  End Function

  ''' <remarks>Randomize zajistí inicializaci generátoru náhodných čísel.</remarks>
  Public Sub New()
    Randomize()
  End Sub

End Class
