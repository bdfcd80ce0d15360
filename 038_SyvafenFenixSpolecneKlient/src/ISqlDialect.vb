''' <summary>
''' Declares SQL text builders that return expression strings, such as the current-date function,
''' modulo, month, year and substring, from column names or literals passed in.
''' </summary>
Public Interface ISqlDialect

    ReadOnly Property GetDateFunction() As String
    ReadOnly Property SelectGetDate() As String

    Function Modulo(ByVal dividentAsNumericColumnNameOrLiteral As String, ByVal divisorAsNumericColumnNameOrLiteral As String) As String

    Function Month(ByVal dateColumnNameOrLiteral As String) As String
    Function Year(ByVal dateColumnNameOrLiteral As String) As String

    Function Substring(ByVal charColumnNameOrLiteral As String, ByVal start As Int32, ByVal length As Int32) As String

End Interface
