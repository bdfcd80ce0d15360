' Reads OLE DB schema collections from a Database's connection, opening it only when it is closed
' on entry and closing it again in Finally. Tables and columns are filtered by a catalog and a
' schema that each subclass picks for its database; the other collections are read without
' restrictions.
Imports System.Data
Imports System.Data.OleDb

Public MustInherit Class DatabaseSchemaReader
	Private Const _restrictionsCollectionName As String = "Restrictions"

	Public Function ReadMetaDataCollections(ByVal database As Database) As DataTable
		Return readMetadata(database, "MetaDataCollections")
	End Function

	Public Function ReadRestrictions(ByVal database As Database) As DataTable
		Return readMetadata(database, _restrictionsCollectionName)
	End Function

	''' <summary>
	''' Has no null check, so database must not be Nothing.
	''' </summary>
	Private Shared Function readMetadata(ByVal database As Database, ByVal collectionName As String) As DataTable
		With database
			' Unlike ConnectionOpenerWithPreviousState, which opens on any state other than Open,
			' this opens only when the state is Closed.
			Dim wasClosed As Boolean = (.Connection.State = ConnectionState.Closed)
			Try
				' Opens and closes the connection directly when it is closed on entry; an already
				' open connection is used as is and left open.
				If wasClosed Then .Connection.Open()

				Return .Connection.GetSchema(collectionName)
			Finally
				If wasClosed Then .Connection.Close()
			End Try
		End With
	End Function

	Public Function ReadTables(ByVal database As Database) As DataTable
		If database Is Nothing Then
			Throw New ArgumentNullException("database")
		End If

		With database
			Dim wasClosed As Boolean = (.Connection.State = ConnectionState.Closed)
			Try
				If wasClosed Then .Connection.Open()

				Return .Connection.GetSchema("Tables", buildTablesRestrictions(database))
			Finally
				If wasClosed Then .Connection.Close()
			End Try
		End With
	End Function

	Public Function ReadColumns(ByVal database As Database) As DataTable
		If database Is Nothing Then
			Throw New ArgumentNullException("database")
		End If

		With database
			Dim wasClosed As Boolean = (.Connection.State = ConnectionState.Closed)
			Try
				If wasClosed Then .Connection.Open()

				Return .Connection.GetSchema("Columns", buildColumnsRestrictions(database))
			Finally
				If wasClosed Then .Connection.Close()
			End Try
		End With
	End Function

	Private Function buildTablesRestrictions(ByVal database As Database) As String()
		Dim result As String() = buildColumnsRestrictions(database)
		' For Tables the restriction order is catalog, schema, table name, table type; setting
		' index 3 to TABLE keeps only base tables, leaving out views and system tables.
		result(3) = "TABLE"

		Return result
	End Function

    ''' <summary>
    ''' For Columns the four entries are catalog, schema, table name and column name. Nothing in the
    ''' last two matches every table and column in the chosen catalog and schema.
    ''' </summary>
    Private Function buildColumnsRestrictions(ByVal database As Database) As String()
        Return New String() {PickCatalogRestriction(database), _
                             PickSchemaRestriction(database), _
                             Nothing, _
                             Nothing}
    End Function

	''' <summary>
	''' Returning Nothing leaves the catalog unrestricted.
	''' </summary>
	Protected Friend MustOverride Function PickCatalogRestriction(ByVal database As Database) As String
	Protected Friend MustOverride Function PickSchemaRestriction(ByVal database As Database) As String
End Class
