' Exposes a Database's schema information through a provider-specific reader chosen at
' construction, so an unsupported provider fails as soon as the schema object is created.
Imports System.Data.OleDb

Namespace Data
	Public Class DatabaseSchema

        Public ReadOnly Property Tables() As DataTable
            Get
                ' Tables and Columns are read once and cached for the life of this object, so
                ' later schema changes are not seen.
                If (_tables Is Nothing) Then _tables = _reader.ReadTables(_database)
                Return _tables
            End Get
        End Property
        Public ReadOnly Property Columns() As DataTable
            Get
                If (_columns Is Nothing) Then _columns = _reader.ReadColumns(_database)
                Return _columns
            End Get
        End Property
        Public ReadOnly Property Restrictions() As DataTable
            Get
                ' Restrictions and MetaDataCollections are not cached, and each access queries the
                ' reader again.
                Return _reader.ReadRestrictions(_database)
            End Get
        End Property
        Public ReadOnly Property MetaDataCollections() As DataTable
            Get
                Return _reader.ReadMetaDataCollections(_database)
            End Get
        End Property

        Public Sub New(ByVal database As Database)
            If (database Is Nothing) Then Throw New ArgumentNullException("database")
            _database = database
            _reader = DatabaseFactory.CreateSchemaReader(database.DatabaseType)
        End Sub

		Private _database As Database
		Private _reader As DatabaseSchemaReader

		Private _tables As DataTable
		Private _columns As DataTable
	End Class
End Namespace
