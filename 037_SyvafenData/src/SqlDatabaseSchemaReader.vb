''' <summary>
''' Supplies SQL Server schema-reading restrictions: the connection's current database as the
''' catalog and the fixed schema dbo.
''' </summary>
Public Class SqlDatabaseSchemaReader
    Inherits DatabaseSchemaReader

    Protected Friend Overrides Function PickCatalogRestriction(database As Database) As String
        Return database.Connection.Database
    End Function

    Protected Friend Overrides Function PickSchemaRestriction(database As Database) As String
        Return "dbo"
    End Function
End Class
