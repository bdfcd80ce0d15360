' Maps a provider type to its schema reader or its SQL dialect, and supports only the MSSQL and
' Oracle OLE DB providers. Any other value throws InvalidOperationException naming the provider,
' so neither method returns Nothing.
Namespace Data
	Public NotInheritable Class DatabaseFactory
		<CLSCompliant(False)>
		Public Shared Function CreateSchemaReader(ByVal type As SpojeniDb.ESupportedProviders) As DatabaseSchemaReader
			Dim returnValue As DatabaseSchemaReader = Nothing
			With type
				Select Case type
					Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB
						returnValue = New SqlDatabaseSchemaReader
					Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
						returnValue = New OracleDatabaseSchemaReader
					' Other providers throw here, so the Return below is reached only with a
					' reader set.
					Case Else : throwInvalidDatabaseException(type)
				End Select
			End With
			Return returnValue
		End Function

		<CLSCompliant(False)> _
		Public Shared Function CreateSqlDialect(ByVal type As SpojeniDb.ESupportedProviders) As ISqlDialect
			Dim returnValue As ISqlDialect = Nothing
			With type
				Select Case type
					Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB
						returnValue = New SqlSqlDialect
					Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
						returnValue = New OracleSqlDialect
					Case Else : throwInvalidDatabaseException(type)
				End Select
			End With
			Return returnValue
		End Function

		Private Shared Sub throwInvalidDatabaseException(ByVal databaseType As SpojeniDb.ESupportedProviders)
			Throw New InvalidOperationException("Nepodporovaný typ databáze: " & databaseType.ToString)
		End Sub

		''' <summary>
		''' The private constructor keeps this shared-only factory from being instantiated.
		''' </summary>
		Private Sub New()
		End Sub
	End Class
End Namespace
