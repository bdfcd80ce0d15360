''' <summary>
''' Lists the supported database products by name, each with a fixed numeric value.
''' </summary>
Public Enum SupportedDatabases
    MicrosoftSql = 0
    Oracle = 1
    MySql = 2
End Enum
