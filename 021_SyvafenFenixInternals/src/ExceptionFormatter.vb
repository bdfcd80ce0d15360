' Turns an exception into its ToString text. When Data has entries, it adds an "Exception.Data:"
' block with one "key : value" line per entry. Nothing gives String.Empty.
Imports Syvafen.Fenix.Utilities.Text

Public Class ExceptionFormatter
  Public Shared Function Format(ByVal ex As Exception) As String
    Dim result As String

    If (ex Is Nothing) Then
      result = String.Empty
    Else
      Dim builder As New TextBuilder

      With builder
        .AppendLine(ex.ToString)

        If (ex.Data.Count > 0) Then
          .AppendLine(formatExceptionData(ex))
        End If
      End With

      result = builder.ToString
    End If

    Return result
  End Function

  Private Shared Function formatExceptionData(ByVal ex As Exception) As String
    Dim formatedData As New TextBuilder

    If (ex.Data.Count > 0) Then
      formatedData.Append("Exception.Data:")
      formatedData.AppendParagraph(formatExceptionDataPairs(ex.Data), 1)
    End If

    Return formatedData.ToString
  End Function

  Private Shared Function formatExceptionDataPairs(ByVal data As IDictionary) As String
    Dim formatedPairs As New TextBuilder

    With formatedPairs
      Dim pair As DictionaryEntry

      ' Pairs come out in the dictionary's enumeration order. Values go through MakeNotNull, and
      ' keys are converted with ToString.
      For Each pair In data
        .AppendIfMeContainsText(vbNewLine)
        .AppendNameValue(pair.Key.ToString, StringRoutines.MakeNotNull(pair.Value), " : ")
      Next
    End With

    Return formatedPairs.ToString
  End Function
End Class
