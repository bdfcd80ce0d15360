Option Explicit On

Public Class ArrayRoutines
    Private Const className As String = "Convert"

    ''' <summary>
    ''' Passing a ParamArray on to another ParamArray wraps it as the first element. The loop
    ''' unwraps while that element is itself Object(). An empty array at any level makes GetValue(0)
    ''' throw.
    ''' </summary>
    Public Function ExtractLastLevelArrayFromNestedParamarrays(ByVal ParamArray source() As Object) As Object()
        Dim result As Object
        result = source

        'projít postupně celou hierarchii, tato hierarchie vzniká sama od sebe
        'hierarchii je nutno "rozbalit", přičemž jsou vždy rozbalovány pole vždy na úrovni prvního prvku
        Do While VarType(result.GetValue(0)) = (VariantType.Array Or VariantType.Object) 'Object()
            result = result.GetValue(0)
        Loop
        Return CType(result, Object())
    End Function

    ''' <summary>
    ''' Returns Rank, so a 2-D array gives 2 and Nothing gives 0.
    ''' </summary>
    Public Function CalculateDimesionCount(ByVal value As Array) As Int32
        Dim result As Int32

        Try
            Do While hasDimension(value, result + 1)
                result += 1
            Loop
        Catch ex As Exception
            ex.Data.Add("aktuální result", Str(result).Trim)
            Throw
        End Try
        Return result
    End Function
    Private Function hasDimension(ByVal value As Array, ByVal dimensionIndex As Int32) As Boolean
        If value IsNot Nothing Then
            Return value.Rank >= dimensionIndex
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only Nothing counts as empty. A zero-length 1-D array has Rank 1 and is reported as not
    ''' empty.
    ''' </summary>
    Public Function IsEmpty(ByVal value As Array) As Boolean
        Return (Not hasDimension(value, 1))
    End Function
    Public Function IsNotEmpty(ByVal value As Array) As Boolean
        Return Not IsEmpty(value)
    End Function
    ''' <summary>
    ''' True only when every expected bit is set. For example, flags 6 with expected 2 gives True,
    ''' and with expected 3 gives False.
    ''' </summary>
    Private Function isFlaggedBy(ByVal flags As Int32, ByVal flagsExpectedToBeSet As Int32) As Boolean
        Return (flags And flagsExpectedToBeSet) = flagsExpectedToBeSet
    End Function

End Class
