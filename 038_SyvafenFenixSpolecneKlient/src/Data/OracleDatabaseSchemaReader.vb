' Gives Oracle restrictions: no catalog, and the user name in upper case as schema, to match how
' Oracle stores unquoted identifiers.
Namespace Data
Public Class OracleDatabaseSchemaReader
    Inherits DatabaseSchemaReader

    Protected Friend Overrides Function PickCatalogRestriction(ByVal database As Database) As String
        Return Nothing
    End Function

    Protected Friend Overrides Function PickSchemaRestriction(ByVal database As Database) As String
        Return database.DBUser.ToUpper()
    End Function
End Class
End Namespace
