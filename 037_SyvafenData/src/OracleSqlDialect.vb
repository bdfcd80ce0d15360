''' <summary>
''' Produces Oracle SQL text for the dialect contract; every member only builds strings and runs
''' nothing. Month and Year share one format pattern, so Month("d") yields TO_NUMBER(TO_CHAR(d,
''' 'MM')) and Year yields the same with 'YYYY', giving numbers rather than text. The date and
''' identity selects read from DUAL, and the identity comes from calling UTILS.get_identity.
''' </summary>
Public Class OracleSqlDialect
    Implements ISqlDialect

    Private Const _datePartSql As String = "TO_NUMBER(TO_CHAR({0}, '{1}'))"

    Public ReadOnly Property GetDateFunction As String Implements ISqlDialect.GetDateFunction
        Get
            Return "SYSDATE"
        End Get
    End Property

    Public ReadOnly Property SelectGetDate As String Implements ISqlDialect.SelectGetDate
        Get
            Return String.Format("SELECT {0} FROM DUAL", GetDateFunction)
        End Get
    End Property

    Public ReadOnly Property SelectIdentity As String Implements ISqlDialect.SelectIdentity
        Get
            Return "SELECT UTILS.get_identity FROM DUAL"
        End Get
    End Property

    Public Function Month(dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Month
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "MM")
    End Function

    Public Function Year(dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Year
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "YYYY")
    End Function

    Public Function Modulo(dividentAsNumericColumnNameOrLiteral As String, divisorAsNumericColumnNameOrLiteral As String) As String Implements ISqlDialect.Modulo
        Return String.Format("MOD({0}, {1})",
                             dividentAsNumericColumnNameOrLiteral,
                             divisorAsNumericColumnNameOrLiteral)
    End Function

    Public Function Substring(charColumnNameOrLiteral As String, start As Integer, length As Integer) As String Implements ISqlDialect.Substring
        ' start and length are passed through unchanged, so callers supply the 1-based position
        ' that SUBSTR expects.
        Return String.Format("SUBSTR({0}, {1}, {2})", charColumnNameOrLiteral, start, length)
    End Function

    Public Function SelectUsersDefaultSchemaSql(userName As String) As String Implements ISqlDialect.SelectUsersDefaultSchemaSql
        ' Returns the user name itself as a one-row, one-column result; single quotes are doubled
        ' so a name containing a quote stays one literal.
        Return String.Format("SELECT '{0}' FROM DUAL", Replace(userName, "'", "''"))
    End Function

    Public Function SelectCountOfTableWithNameSql(schema As String, tableName As String) As String Implements ISqlDialect.SelectCountOfTableWithNameSql
        ' Both names are upper-cased before comparison, and OWNER is also upper-cased in SQL.
        ' TABLE_NAME is compared as stored, so only tables whose stored name is upper case match.
        Return String.Format("select COUNT(*) from all_tables where upper(OWNER) = '{0}' AND TABLE_NAME = '{1}'", Replace(schema.ToUpper, "'", "''"), Replace(tableName.ToUpper, "'", "''"))
    End Function
End Class
