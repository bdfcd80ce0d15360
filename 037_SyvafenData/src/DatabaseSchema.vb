' Exposes a database's schema collections through the reader chosen for its type. Tables and
' Columns are read on first access and cached for the life of the object, while Restrictions and
' MetaDataCollections are read from the server on every access.
Imports System.Data

Public Class DatabaseSchema
	Private _database As Database
	Private _reader As DatabaseSchemaReader

	Private _tables As DataTable
	Private _columns As DataTable

	Public ReadOnly Property Tables() As DataTable
		Get
			If Me._tables Is Nothing Then
				Me._tables = _reader.ReadTables(_database)
			End If
			Return Me._tables
		End Get
	End Property
	Public ReadOnly Property Columns() As DataTable
		Get
			If Me._columns Is Nothing Then
				Me._columns = _reader.ReadColumns(_database)
			End If
			Return Me._columns
		End Get
	End Property
	Public ReadOnly Property Restrictions() As DataTable
		Get
			Return _reader.ReadRestrictions(_database)
		End Get
	End Property
	Public ReadOnly Property MetaDataCollections() As DataTable
		Get
			Return _reader.ReadMetaDataCollections(_database)
		End Get
	End Property

	Public Sub New(ByVal database As Database)
		If database Is Nothing Then
			Throw New ArgumentNullException("database")
		End If

		_database = database
		' Throws here, through the factory, for database types other than MicrosoftSql and Oracle.
		_reader = DatabaseFactory.CreateSchemaReader(database.DatabaseType)
	End Sub
End Class
