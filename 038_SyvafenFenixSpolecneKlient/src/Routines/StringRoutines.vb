Imports System.String
Imports System.Text

Namespace Routines
''' <summary>
''' Static string helpers for blank checks, quote stripping, placeholder text and Base64 cleanup;
''' the private constructor prevents instances.
''' </summary>
Public NotInheritable Class StringRoutines
	Private Sub New()
	End Sub

	Private Shared _blank As Char = " "c

	Public Shared Function IsBlank(value As String) As Boolean
		If value Is Nothing Then
			Return True
		End If

		' Only space characters are trimmed, so a string made of tabs is not blank.
		Return IsNullOrEmpty(value.Trim(_blank))
	End Function

	Public Shared Function IsNotBlank(value As String) As Boolean
		Return Not IsBlank(value)
	End Function

	Public Shared Function RemoveQuotationEnclosing(value As String) As String
		Dim result As String = value
		If Not IsNullOrEmpty(result) Then
			With result
				' Quotes are stripped only when both ends carry one and the length exceeds 1. So
				' "abc" in quotes gives abc, while a lone quote character stays as it is.
				If .Length > 1 AndAlso .StartsWith("""", StringComparison.CurrentCultureIgnoreCase) AndAlso .EndsWith("""", StringComparison.CurrentCultureIgnoreCase) Then
					result = .Substring(1, .Length - 2)
				End If
			End With
		End If

		Return result
	End Function

	Public Shared Function EncloseValueForText(value As String) As String
		Dim builder As New StringBuilder()
		With builder
			.Append("<")

			' A value of Nothing yields just the angle brackets, <>.
			If value IsNot Nothing Then
				.Append(value)
			End If

			.Append(">")
		End With

		Return builder.ToString()
	End Function

	Public Shared Function EmptyValuePlaceholder() As String
		Return EncloseValueForText("Neudáno")
	End Function

	Public Shared Function NullValuePlaceholder() As String
		Return EncloseValueForText("Null")
	End Function

    ''' <summary>
    ''' Vyčistí base64 stringy a doplní jim =
    ''' </summary>
    Friend Shared Function FixBase64(input As String) As String
        Dim conv As String = input.Trim() 'Jsou tam mezery
        conv = conv.Replace(ChrW(0), "").Trim() 'NULL jsou tam čas od času
        conv = conv.Replace(vbCr, "").Replace(vbLf, "")

        ' Pads with = up to a multiple of 4; for example, length 10 gets two and ends at 12.
        ' Spaces inside the string are left in place.
        While (conv.Length Mod 4 <> 0)
            conv += "="
        End While

        Return conv

    End Function
End Class
End Namespace
