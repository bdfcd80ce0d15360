''' <summary>
''' Maps a SupportedDatabases value to the matching schema reader, SQL dialect or identity batch,
''' and creates a new object on each call. Only MicrosoftSql and Oracle have cases; any other value,
''' MySql included, reaches throwInvalidDatabaseException, which throws NotImplementedException
''' naming the type. The private constructor means the class is used only through its shared
''' functions.
''' </summary>
Public NotInheritable Class DatabaseFactory
	<CLSCompliant(False)> _
	Public Shared Function CreateSchemaReader(ByVal type As SupportedDatabases) As DatabaseSchemaReader
		Dim result As DatabaseSchemaReader = Nothing
		Select Case type
			Case SupportedDatabases.MicrosoftSql
				result = New SqlDatabaseSchemaReader
			Case SupportedDatabases.Oracle
				result = New OracleDatabaseSchemaReader
			Case Else
				throwInvalidDatabaseException(type)
		End Select

		Return result
	End Function
	<CLSCompliant(False)> _
	Public Shared Function CreateSqlDialect(ByVal type As SupportedDatabases) As ISqlDialect
		Dim result As ISqlDialect = Nothing
		Select Case type
			Case SupportedDatabases.MicrosoftSql
				result = New SqlSqlDialect
			Case SupportedDatabases.Oracle
				result = New OracleSqlDialect
			Case Else
				throwInvalidDatabaseException(type)
		End Select

		Return result
	End Function
	Public Shared Function CreateSelectIdentityBatch(ByVal type As SupportedDatabases) As ISelectIdentityBatch
		Dim result As ISelectIdentityBatch = Nothing
		Select Case type
			Case SupportedDatabases.MicrosoftSql
				result = New SqlSelectIdentityBatch
			Case SupportedDatabases.Oracle
				result = New OracleSelectIdentityBatch
			Case Else
				throwInvalidDatabaseException(type)
		End Select

		Return result
	End Function

	Private Shared Sub throwInvalidDatabaseException(ByVal type As SupportedDatabases)
		' Always throws, so the callers never return the Nothing they assign to result first.
		Throw New NotImplementedException("Nepodporovaný typ databáze: " + type.ToString)
	End Sub

	Private Sub New()
	End Sub
End Class
