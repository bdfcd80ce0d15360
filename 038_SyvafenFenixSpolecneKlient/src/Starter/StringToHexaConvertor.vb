Imports System.Text

Namespace Starter
    ''' <summary>
    ''' The private constructor means the class is used only through its shared members. Each
    ''' character is encoded as a two-digit hex code.
    ''' </summary>
    Public NotInheritable Class StringToHexaConvertor
        Private Sub New()
        End Sub
        Private Const _hexaCodeLength As Short = 2
        Public Shared ReadOnly Property HexaCodeLength() As Integer
            Get
                Return _hexaCodeLength
            End Get
        End Property

        Public Shared Function CharToHexa(ByVal value As Char) As String
            ' For example, 'A' gives Asc 65, which formats as "41". A newline gives "A", padded to
            ' "0A". A code above 255 gives more than two digits, because PadLeft never truncates.
            Return String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0:X}", Asc(value)).PadLeft(_hexaCodeLength, "0"c)
        End Function

        Public Shared Function HexaToChar(ByVal hexaAsciiCode As String) As Char
            ' More than two non-space characters are rejected. For example, "41" becomes
            ' Val("&H41") = 65, and Chr turns that into 'A'.
            If hexaAsciiCode.Trim().Length > _hexaCodeLength Then
                Throw New ArgumentException("Invalid argument length", "hexaAsciiCode")
            End If
            Return Chr(CShort(Val("&H" + hexaAsciiCode)))
        End Function

        Public Shared Function TextToHexa(ByVal text As String) As String
            Dim hexaBuilder As New StringBuilder
            Dim i As Integer
            Dim hexaCode As String
            ' Mid is 1-based, so each character is taken in order and converted. For example, "AB"
            ' becomes "4142".
            For i = 1 To Len(text)
                hexaCode = CharToHexa(CChar(Mid(text, i, 1)))
                hexaBuilder.Append(hexaCode)
            Next
            Return hexaBuilder.ToString()
        End Function

        Public Shared Function HexaToText(ByVal hexaText As String) As String
            Dim textBuilder As New StringBuilder
            Dim length As Integer = Len(hexaText)
            ' The length must be a multiple of two, so "414" throws while "4142" decodes back to
            ' "AB". A round trip holds only for characters whose code fits in two digits.
            If length Mod _hexaCodeLength > 0 Then
                Throw New ArgumentException(Constants.StringToHexaConvertorHexaToTextException, "hexaText")
            End If
            For i As Integer = 1 To length Step _hexaCodeLength
                Dim character As String = HexaToChar(Mid(hexaText, i, _hexaCodeLength))
                textBuilder.Append(character)
            Next
            Return textBuilder.ToString()
        End Function
    End Class
End Namespace
