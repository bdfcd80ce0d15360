' Builds SQL Server equivalents of the Oracle dialect fragments using GETDATE, DATEPART, the %
' operator and SUBSTRING. Arguments are inserted verbatim, without quoting.
Namespace Data
Public Class SqlSqlDialect
    Implements ISqlDialect

    ''' <summary>
    ''' The placeholders are reversed relative to the Oracle template: {1} is the date part and {0}
    ''' is the expression. For example, Month("d") gives DATEPART(MONTH,d).
    ''' </summary>
    Private Const _datePartSql As String = "DATEPART({1},{0})"

    Public ReadOnly Property GetDateFunction As String Implements ISqlDialect.GetDateFunction
        Get
            Return "GETDATE()"
        End Get
    End Property

    Public ReadOnly Property SelectGetDate As String Implements ISqlDialect.SelectGetDate
        Get
            ' SQL Server accepts SELECT without FROM, so no dummy table is needed.
            Return String.Format("SELECT {0}", GetDateFunction)
        End Get
    End Property

    Public Function Month(ByVal dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Month
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "MONTH")
    End Function

    Public Function Year(ByVal dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Year
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "YEAR")
    End Function

    Public Function Modulo(ByVal dividentAsNumericColumnNameOrLiteral As String, ByVal divisorAsNumericColumnNameOrLiteral As String) As String Implements ISqlDialect.Modulo
        ' The surrounding parentheses keep the modulo grouped when the fragment is spliced into an
        ' expression such as a + (b % c).
        Return String.Format("({0} % {1})", dividentAsNumericColumnNameOrLiteral, divisorAsNumericColumnNameOrLiteral)
    End Function

    Public Function Substring(ByVal charColumnNameOrLiteral As String, ByVal start As Integer, ByVal length As Integer) As String Implements ISqlDialect.Substring
        Return String.Format("SUBSTRING({0}, {1}, {2})", charColumnNameOrLiteral, start, length)
    End Function
End Class
End Namespace
