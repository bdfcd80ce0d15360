''' <summary>
''' Describes the SQL text one database product needs. This covers the current-date expression and
''' select, the last-identity select, and modulo, month, year and substring expressions. It also
''' covers queries for a user's default schema and for counting tables with a given name.
''' Implementations only build SQL strings; callers run them.
''' </summary>
Public Interface ISqlDialect
    ReadOnly Property GetDateFunction As String
    ReadOnly Property SelectGetDate As String
    ReadOnly Property SelectIdentity As String
    Function Modulo(dividentAsNumericColumnNameOrLiteral As String, divisorAsNumericColumnNameOrLiteral As String) As String
    Function Month(dateColumnNameOrLiteral As String) As String
    Function Year(dateColumnNameOrLiteral As String) As String
    Function Substring(charColumnNameOrLiteral As String, start As Integer, length As Integer) As String
    Function SelectUsersDefaultSchemaSql(userName As String) As String
    Function SelectCountOfTableWithNameSql(schema As String, tableName As String) As String
End Interface
