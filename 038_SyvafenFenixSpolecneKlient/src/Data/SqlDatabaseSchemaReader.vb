' Gives SQL Server restrictions: the connection's current database as catalog, and the user name,
' case unchanged, as schema.
Namespace Data
Public Class SqlDatabaseSchemaReader
    Inherits DatabaseSchemaReader

    Protected Friend Overrides Function PickCatalogRestriction(ByVal database As Database) As String
        Return database.Connection.Database
    End Function

    Protected Friend Overrides Function PickSchemaRestriction(ByVal database As Database) As String
        Return database.DBUser
    End Function
End Class
End Namespace
