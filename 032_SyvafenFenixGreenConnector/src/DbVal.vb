' Converts raw database values into .NET types, turning Nothing and DBNull into fixed defaults
' (False, 0, empty string, 1/1/1990). It offers shared helpers for one-off reads and an instance
' wrapper around a single value. The wrapper's Value setter rejects Nothing, so an instance always
' holds an object, and only DBNull counts as null; the parameterless constructor and Empty both
' start from DBNull. ExistujeSloupecVTabulce checks whether a column exists by running a query on
' an open connection that the caller supplies.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Friend Class DbVal

#Region "Shared methods"
    Friend Shared Function ToBool(ByVal value As Object) As Boolean
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return False
        Else
            Return CBool(value)
        End If
    End Function
    Friend Shared Function ToInt(ByVal value As Object) As Integer
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return 0
        Else
            ' CInt rounds fractions to the nearest even integer, so 2.5 becomes 2 and 3.5 becomes
            ' 4; a non-numeric string throws.
            Return CInt(value)
        End If
    End Function

    Friend Shared Function ToDbl(ByVal value As Object) As Double
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return 0
        Else
            Return CDbl(value)
        End If
    End Function
    Friend Shared Function ToDec(ByVal value As Object) As Decimal
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return 0D
        Else
            Return CDec(value)
        End If
    End Function
    Friend Shared Function ToStr(ByVal value As Object) As String
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return ""
        Else
            Return value.ToString()
        End If
    End Function
    Friend Shared Function ToDate(ByVal value As Object) As DateTime
        If value Is Nothing OrElse value Is DBNull.Value Then
            ' A missing date comes back as 1/1/1990, so callers cannot tell a stored date of that
            ' day from null.
            Return #1/1/1990#
        Else
            Return CDate(value)
        End If
    End Function
    Friend Shared Function ExistujeSloupecVTabulce(ByVal Tabulka As String, ByVal Sloupec As String, ByVal con As OleDbConnection) As Boolean
        ' The names are concatenated into SQL, so only word characters, dots and brackets are
        ' allowed: "dbo.[tab]" passes, while "a b" or an empty name returns False without running
        ' a query.
        If Not Regex.IsMatch(If(Tabulka, ""), "^[\w\.\[\]]+$") OrElse Not Regex.IsMatch(If(Sloupec, ""), "^[\w\.\[\]]+$") Then
            Return False
        End If
        ' WHERE 0=1 returns no rows, so only the statement's validity is tested; any execution
        ' error, not just a missing column, yields False.
        Using Com As New OleDbCommand("SELECT " & Sloupec & " FROM " & Tabulka & " WHERE 0=1", con)
            Try
                Com.ExecuteReader().Close()
                Return True
            Catch ex As Exception
                Return False
                'sloupec nejspíš neexistuje
            End Try
        End Using
    End Function

#End Region

#Region "Articles"
    Friend Shared ReadOnly Property Empty() As DbVal
        Get
            Return _empty
        End Get
    End Property
    Friend Property Value() As Object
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
#End Region

#Region "Public members"
    Public Overrides Function ToString() As String
        If Me.IsNull Then
            Return String.Empty
        End If

        Return System.Convert.ToString(_value)
    End Function

    Friend Function ToInt32() As Integer

        If Me.IsNull Then
            Return 0
        End If

        Return System.Convert.ToInt32(_value)
    End Function

    Friend Function ToDecimal() As Decimal

        If Me.IsNull Then
            Return 0D
        End If

        Return System.Convert.ToDecimal(_value)
    End Function

    Friend Function IsNull() As Boolean
        ' Only DBNull counts as null here, because the Value setter already rejects Nothing.
        Return DBNull.Value.Equals(_value)
    End Function

#End Region

#Region "Private/protected members"
    Private Shared _empty As DbVal = New DbVal
    Private _value As Object
#End Region

#Region "Lifecycle"
    Friend Sub New()
        Me.New(DBNull.Value)
    End Sub

    Friend Sub New(ByVal value As Object)
        Me.Value = value
    End Sub
#End Region

End Class
