' Wraps one database value, treating DBNull as null, and converts it to String, Integer or
' Decimal. A null value gives a fixed default for each type. The parameterless constructor and the
' shared Empty instance hold DBNull. The Value setter rejects Nothing, so the wrapped value is
' never Nothing.
Namespace Data
Public Class DatabaseValue
    Private Shared _empty As DatabaseValue = New DatabaseValue

    Public Shared ReadOnly Property Empty As DatabaseValue
        Get
            Return _empty
        End Get
    End Property

    Private _value As Object

    Public Property Value As Object
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            If value Is Nothing Then
                Throw New ArgumentNullException("value")
            End If

            _value = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        If IsNull() Then
            Return String.Empty
        End If

        Return Convert.ToString(_value)
    End Function

    Public Function ToInt32() As Integer
        If IsNull() Then
            Return 0
        End If

        Return Convert.ToInt32(_value)
    End Function

    Public Function ToDecimal() As Decimal
        If IsNull() Then
            ' Nothing for Decimal is 0D, so a null value and a stored zero both return 0.
            Return Nothing
        End If

        Return Convert.ToDecimal(_value)
    End Function

    Public Function IsNull() As Boolean
        Return DBNull.Value.Equals(_value)
    End Function

    Public Sub New()
        Me.New(DBNull.Value)
    End Sub

    Public Sub New(ByVal value As Object)
        Me.Value = value
    End Sub
End Class
End Namespace
