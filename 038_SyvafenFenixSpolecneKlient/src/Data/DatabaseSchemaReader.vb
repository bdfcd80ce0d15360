' Reads ADO.NET schema collections from a Database's connection: the collection list, restriction
' lists, tables and columns. Subclasses supply the catalog and schema restriction values. Each
' read opens the connection only if it was closed and closes it again in Finally, so a caller's
' open connection stays open. Table and column reads share one four-slot restriction array of
' catalog, schema, name and type.
Namespace Data
Public MustInherit Class DatabaseSchemaReader
    Private Const _restrictionsCollectionName As String = "Restrictions"

    ''' <summary>
    ''' Returns the value for the first restriction slot. Returning Nothing leaves that slot
    ''' unrestricted.
    ''' </summary>
    Protected Friend MustOverride Function PickCatalogRestriction(ByVal database As Database) As String

    Protected Friend MustOverride Function PickSchemaRestriction(ByVal database As Database) As String

    Public Function ReadMetaDataCollections(ByVal database As Database) As DataTable
        Return readMetadata(database, "MetaDataCollections")
    End Function

    Public Function ReadRestrictions(ByVal database As Database) As DataTable
        Return readMetadata(database, _restrictionsCollectionName)
    End Function

    ''' <summary>
    ''' The connection is opened and closed only when it is closed on entry; an already open
    ''' connection is used as is and left open. Unlike ReadTables, this does not check for a null database.
    ''' </summary>
    Private Shared Function readMetadata(ByVal database As Database, ByVal collectionName As String) As DataTable
        With database
            Dim wasClosed As Boolean = (.Connection.State = ConnectionState.Closed)
            Try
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
            ' Any state other than Closed counts as usable. Such a connection is neither opened
            ' nor closed here.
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

    ''' <summary>
    ''' Reuses the column restrictions and fills the fourth slot, after catalog, schema and name,
    ''' with "TABLE". This asks GetSchema for rows of that table type only.
    ''' </summary>
    Private Function buildTablesRestrictions(ByVal database As Database) As String()
        Dim restrictions As String() = buildColumnsRestrictions(database)

        restrictions(3) = "TABLE"

        Return restrictions
    End Function

    ''' <summary>
    ''' The slot order is catalog, schema, name, type. The Nothing entries leave name and type
    ''' unrestricted, so every table in the picked catalog and schema is included.
    ''' </summary>
    Private Function buildColumnsRestrictions(ByVal database As Database) As String()
        Return {PickCatalogRestriction(database), PickSchemaRestriction(database), Nothing, Nothing}
    End Function
End Class
End Namespace
