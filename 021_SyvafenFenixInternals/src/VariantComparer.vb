''' <summary>
''' Compares loosely typed values, treating DBNull and Nothing alike. Equals_Renamed gives True when
''' both are null, the first value's Equals result when neither is, and its default False when only
''' one is. StringEquals compares text forms after trimming trailing whitespace, with null as "", so
''' "ab " equals "ab" and Nothing equals "". NumberEquals compares text forms with null as "0", so
''' Nothing equals 0, but 1 and "1.0" differ. Nothing counts as null through its VarType, which is
''' vbObject.
''' </summary>
Public Class VariantComparer

    Const className = "VariantComparer"

#Region "NotOverManagement"

    Public Function Equals_Renamed( _
           ByVal valueOne As Object, _
           ByVal valueTwo As Object) As Boolean
        Dim oneIsNullOrNothing As Boolean = isNullOrNothing(valueOne)
        Dim twoIsNullOrNothing As Boolean = isNullOrNothing(valueTwo)
        If oneIsNullOrNothing And twoIsNullOrNothing Then
            Return True
        ElseIf Not (oneIsNullOrNothing Or twoIsNullOrNothing) Then
            Return valueOne.Equals(valueTwo)
        End If
    End Function

    Public Function StringEquals(
           valueOne As Object,
           valueTwo As Object) As Boolean
        Return convertIfNullToEmptyString(valueOne).TrimEnd(New Char() {}) = _
               convertIfNullToEmptyString(valueTwo).TrimEnd(New Char() {})
    End Function

    Public Function NumberEquals(
            valueOne As Object,
            valueTwo As Object) As Boolean
        Return convertIfNullToZero(valueOne) = convertIfNullToZero(valueTwo)
    End Function

    Private Function isNullOrNothing(value As Object) As Boolean
        Dim aResult As Boolean = IsDBNull(value)
        If VarType(value) = vbObject Then
            aResult = aResult Or (value Is Nothing)
        End If
        Return aResult
    End Function

#End Region

    Private Function convertIfNullToEmptyString(value As Object) As String
        Dim aResult As String = ""
        If isNullOrNothing(value) Then
            aResult = String.Empty
        Else
            aResult = CStr(value)
        End If
        Return aResult
    End Function

    Private Function convertIfNullToZero(value As Object) As String
        Dim aResult As String = ""
        If isNullOrNothing(value) Then
            aResult = CStr(0)
        Else
            aResult = CStr(value)
        End If
        Return aResult
    End Function

End Class
