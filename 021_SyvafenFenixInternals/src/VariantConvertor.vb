' Converts loosely typed values to nullable numbers and dates and to descriptive text.
' ToNullableLong and ToNullableDate let DBNull through and convert valid input. Otherwise they
' throw an ArgumentException carrying the value's ConvertToString text in Data. ConvertToString
' gives the CStr text for strings, numbers, dates, booleans and bytes, and a fixed label such as
' "Nothing", "Null" or "Array" for other types.
Imports System.Globalization

Public Class VariantConvertor

    Const className = "VariantConvertor"

    ''' <summary>
    ''' DBNull passes through unchanged. Otherwise the result is the Double parsed in the current
    ''' culture, so "12,5" gives 12.5 under cs-CZ. Nothing, or text that is not a number in the
    ''' current culture, throws ArgumentException.
    ''' </summary>
    Public Function ToNullableLong(value As Object) As Object
        If IsDBNull(value) Then
            Return value
        Else
            Dim parsedDouble As Double
            If Double.TryParse(CStr(value), NumberStyles.Number, CultureInfo.CurrentCulture.NumberFormat, parsedDouble) Then
                Return parsedDouble
            Else
                Dim valueError As New ArgumentException("Očekáváno číslo nebo Null", "value")
                valueError.Data.Add("value", Me.ConvertToString(value))
                Throw valueError
            End If
        End If
    End Function

    Public Function ToNullableDate(value As Object) As Object
        ' DBNull is returned unchanged through this default. Nothing fails both IsDate and
        ' IsDBNull and so throws.
        ToNullableDate = value
        If IsDate(value) Then
            ToNullableDate = CDate(value)
        ElseIf Not IsDBNull(value) Then
            Dim valueError As New ArgumentException("Očekáváno datum nebo Null.", "value")
            valueError.Data.Add("value", Me.ConvertToString(value))
            Throw valueError
        End If
    End Function

    Public Function ConvertToString(value As Object) As String
        Dim aResult As String = ""
        ' VarType marks arrays with the vbArray flag bit, so any array is labelled "Array"
        ' whatever its element type.
        If VarType(value) And vbArray Then
            aResult = "Array"
        Else
            Select Case VarType(value)
                Case vbDataObject : aResult = "DataObject"
                Case vbVariant : aResult = "Array of Variants"
                Case vbError : aResult = "Error"
                Case vbNull : aResult = "Null"
                Case vbShort, vbInteger, vbLong, vbSingle, vbDouble, vbDate
                    ' CStr formats numbers and dates in the current culture, e.g. 12.5 as "12,5"
                    ' under cs-CZ.
                    aResult = CStr(value)
                Case vbString, VariantType.Char : aResult = CStr(value)
                Case vbBoolean : aResult = CStr(value)
                Case vbDecimal : aResult = CStr(value)
                Case vbByte : aResult = CStr(value)
                Case vbUserDefinedType : aResult = "UserDefinedType"
                Case vbObject
                    If value Is Nothing Then
                        aResult = "Nothing"
                    Else
                        aResult = "Object"
                    End If
                Case vbArray : aResult = "Array"
                Case Else
                    With New UnexpectedValueError()
                        ' Any other VarType throws InvalidOperationException via
                        ' UnexpectedValueError.
                        .RaiseUnexpectedValueError("VarType(value)", VarType(value), "")
                    End With
            End Select
        End If
        Return aResult
    End Function

End Class
