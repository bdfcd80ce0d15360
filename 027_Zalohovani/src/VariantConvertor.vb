''' <summary>
''' Converts loosely typed values for messages and nullable fields. ToString_Renamed turns a value
''' into readable text by its VarType, and the two nullable converters pass DBNull through and
''' reject anything else that is not numeric or a date. Rejections go through UnexpectedValueError
''' with the handler switched off first, so they reach the caller as value errors rather than
''' wrapped ones.
''' </summary>
Friend Class VariantConvertor

    Private Const className As String = "VariantConvertor"

    ''' <summary>
    ''' Numeric values come back as Double in the current culture, as IsNumeric reads them, e.g. "12"
    ''' gives 12 and "12,5" under cs-CZ gives 12.5. DBNull is returned unchanged.
    ''' Anything else raises an unexpected value error, including Nothing, which is neither numeric
    ''' nor DBNull.
    ''' </summary>
    Public Function ToNullableLong(value As Object)
        On Error GoTo Err_

        ToNullableLong = value
        Dim valueError As New UnexpectedValueError
        If IsNumeric(value) Then
            ToNullableLong = CDbl(value)
        ElseIf Not IsDBNull(value) Then
            ' Turning the handler off here keeps Err_ from catching and rewrapping the value error
            ' raised next.
            On Error GoTo 0
            valueError.RaiseUnexpectedValueError("value", ToString_Renamed(value), "VariantConvertor.ToNullableLong", "Očekáváno číslo nebo Null")
        End If

        Exit Function
Err_:
        With New UnexpectedError
            .SaveCurrentError()
            .RaiseSavedErrorAsUnexpected("VariantConvertor.ToNullableLong", ToString_Renamed(value))
        End With
    End Function

    ''' <summary>
    ''' This follows the same pattern as ToNullableLong, for dates: a value IsDate accepts comes
    ''' back as a Date through CDate, DBNull comes back unchanged, and anything else raises.
    ''' </summary>
    Public Function ToNullableDate(value As Object)
        On Error GoTo Err_

        ToNullableDate = value
        Dim valueError As New UnexpectedValueError
        If IsDate(value) Then
            ToNullableDate = CDate(value)
        ElseIf Not IsDBNull(value) Then
            On Error GoTo 0
            valueError.RaiseUnexpectedValueError("value", ToString_Renamed(value), "VariantConvertor.ToNullableDate", "Očekáváno datum nebo Null")
        End If
        Exit Function
Err_:
        With New UnexpectedError
            .SaveCurrentError()
            .RaiseSavedErrorAsUnexpected("VariantConvertor.ToNullableDate", ToString_Renamed(value))
        End With
    End Function

    Public Function ToString_Renamed(value As Object) As String
        On Error GoTo Err_

        ToString_Renamed = String.Empty
        Dim valueError As New UnexpectedValueError
        ' Arrays are checked first because their VarType combines the vbArray flag with the
        ' element type, e.g. a String array gives vbArray Or vbString, which no single Case below
        ' equals.
        If (VarType(value) And vbArray) = vbArray Then
            ToString_Renamed = "Array"
        Else
            Select Case VarType(value)
                Case vbEmpty
                    ToString_Renamed = "Empty"
                Case vbArray
                    ToString_Renamed = "Array"
                Case vbObject
                    ToString_Renamed = "Object"
                Case VariantType.Error
                    ToString_Renamed = "Error"
                Case vbNull
                    ToString_Renamed = "Null"
                Case vbBoolean
                    ToString_Renamed = CStr(value)
                Case vbString, VariantType.Char
                    ToString_Renamed = CStr(value)
                Case vbUserDefinedType
                    ToString_Renamed = "UserDefinedType"
                Case vbInteger, vbLong, vbSingle, vbDouble, vbDate, vbDecimal, vbByte
                    ToString_Renamed = CStr(value)
                Case Else
                    ' Any VarType not listed, such as Short, raises an unexpected value error
                    ' carrying the VarType number.
                    On Error GoTo 0
                    valueError.RaiseUnexpectedValueError("VarType(value)", CStr(VarType(value)), "VariantConvertor.ToString")
            End Select
        End If
        Exit Function
Err_:
        With New UnexpectedError
            .SaveCurrentError()
            .RaiseSavedErrorAsUnexpected("VariantConvertor.ToString")
        End With
    End Function

End Class
