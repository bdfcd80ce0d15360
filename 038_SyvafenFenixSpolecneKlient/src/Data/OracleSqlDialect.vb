' Builds Oracle SQL fragments for the current date, month, year, modulo and substring. The column
' names or literals passed in are formatted into the text verbatim, without quoting. The results
' are plain strings meant to be spliced into larger statements.
Namespace Data
Public Class OracleSqlDialect
    Implements ISqlDialect

    ''' <summary>
    ''' {0} is the date expression and {1} is the TO_CHAR mask. For example, Year("d") gives
    ''' TO_NUMBER(TO_CHAR(d, 'YYYY')), a number rather than text.
    ''' </summary>
    Private Const _datePartSql As String = "TO_NUMBER(TO_CHAR({0}, '{1}'))"

    Public ReadOnly Property GetDateFunction As String Implements ISqlDialect.GetDateFunction
        Get
            Return "SYSDATE"
        End Get
    End Property

    Public ReadOnly Property SelectGetDate As String Implements ISqlDialect.SelectGetDate
        Get
            ' Oracle requires a FROM clause, so the query selects from the one-row DUAL table.
            Return String.Format("SELECT {0} FROM DUAL", GetDateFunction)
        End Get
    End Property

    Public Function Month(ByVal dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Month
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "MM")
    End Function

    Public Function Year(ByVal dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Year
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "YYYY")
    End Function

    Public Function Modulo(ByVal dividentAsNumericColumnNameOrLiteral As String, ByVal divisorAsNumericColumnNameOrLiteral As String) As String Implements ISqlDialect.Modulo
        Return String.Format("MOD({0}, {1})", dividentAsNumericColumnNameOrLiteral, divisorAsNumericColumnNameOrLiteral)
    End Function

    Public Function Substring(ByVal charColumnNameOrLiteral As String, ByVal start As Integer, ByVal length As Integer) As String Implements ISqlDialect.Substring
        Return String.Format("SUBSTR({0}, {1}, {2})", charColumnNameOrLiteral, start, length)
    End Function

End Class
End Namespace
