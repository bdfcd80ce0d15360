Public Class SqlSqlDialect
    Implements ISqlDialect

    Private Const _datePartSql As String = "DATEPART({1},{0})"

    Public ReadOnly Property GetDateFunction As String Implements ISqlDialect.GetDateFunction
        Get
            Return "GETDATE()"
        End Get
    End Property

    Public ReadOnly Property SelectGetDate As String Implements ISqlDialect.SelectGetDate
        Get
            Return String.Format("SELECT {0}", GetDateFunction)
        End Get
    End Property

    Public ReadOnly Property SelectIdentity As String Implements ISqlDialect.SelectIdentity
        Get
            Return "SELECT @@IDENTITY"
        End Get
    End Property

    Public Function Month(dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Month
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "MONTH")
    End Function

    Public Function Year(dateColumnNameOrLiteral As String) As String Implements ISqlDialect.Year
        Return String.Format(_datePartSql, dateColumnNameOrLiteral, "YEAR")
    End Function

    Public Function Modulo(dividentAsNumericColumnNameOrLiteral As String, divisorAsNumericColumnNameOrLiteral As String) As String Implements ISqlDialect.Modulo
        ' The parentheses keep the modulo as one unit when it is embedded. For example, "x * " &
        ' Modulo("a", "b") gives x * (a % b), not (x * a) % b.
        Return String.Format("({0} % {1})",
                             dividentAsNumericColumnNameOrLiteral,
                             divisorAsNumericColumnNameOrLiteral)
    End Function

    Public Function Substring(charColumnNameOrLiteral As String, start As Integer, length As Integer) As String Implements ISqlDialect.Substring
        Return String.Format("SUBSTRING({0}, {1}, {2})", charColumnNameOrLiteral, start, length)
    End Function

    Public Function SelectUsersDefaultSchemaSql(userName As String) As String Implements ISqlDialect.SelectUsersDefaultSchemaSql
        ' Returns two columns. When sys.database_principals exists, they hold the user's default
        ' schema and the marker 'principals'; otherwise they hold current_user and 'current', so
        ' callers can tell which branch answered.
        Return String.Format("IF  (OBJECT_ID(N'[sys].[database_principals]') is not null) select p.default_schema_name,'principals' from sys.database_principals p where p.name='{0}' ELSE  select current_user, 'current' ", Replace(userName, "'", "''"))
    End Function

    Public Function SelectCountOfTableWithNameSql(schema As String, tableName As String) As String Implements ISqlDialect.SelectCountOfTableWithNameSql
        ' OBJECT_ID resolves the bracketed schema-qualified name, and type U limits matches to
        ' user tables, so the count in column pocet is 0 or 1.
        Return String.Format("SELECT COUNT(*) AS pocet" &
            " FROM sysobjects WHERE id = OBJECT_ID(N'[{0}].[{1}]') AND type in (N'U')", Replace(schema, "'", "''"), Replace(tableName, "'", "''"))
    End Function
End Class
