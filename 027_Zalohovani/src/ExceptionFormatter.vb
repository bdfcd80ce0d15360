''' <summary>
''' Turns an exception into log text: first its ToString output, then, when Exception.Data holds
''' entries, an "Exception.Data:" heading with one "key : value" pair per entry. A Nothing exception
''' gives an empty string.
''' </summary>
Public Class ExceptionFormatter

    Public Shared Function Format(ex As Exception) As String
        Dim textBuilder As TextBuilder

        If ex Is Nothing Then Return String.Empty

        textBuilder = New TextBuilder

        With textBuilder
            .AppendLine(ex.ToString)

            If ex.Data.Count > 0 Then
                .AppendLine(formatExceptionData(ex))
            End If
        End With

        Return textBuilder.ToString
    End Function

    Private Shared Function formatExceptionData(ex As Exception) As String
        Dim textBuilder As New TextBuilder

        If ex.Data.Count > 0 Then
            With textBuilder
                .Append("Exception.Data:")
                .AppendParagraph(formatExceptionDataPairs(ex.Data))
            End With
        End If

        Return textBuilder.ToString
    End Function

    Private Shared Function formatExceptionDataPairs(data As IDictionary) As String
        Dim textBuilder As New TextBuilder

        With textBuilder
            For Each element As DictionaryEntry In data
                .AppendIfMeContainsText(vbNewLine)
                .AppendNameValue(element.Key.ToString, MakeNotNull(element.Value), " : ")
            Next
        End With

        Return textBuilder.ToString
    End Function

    Private Shared Function MakeNotNull(ByVal value As Object) As String
        ' IIf evaluates both branches, and a Nothing value becomes an empty string before
        ' ToString, so a key with no value prints as "key : ".
        Return IIf(value Is Nothing, String.Empty, value).ToString
    End Function

End Class
