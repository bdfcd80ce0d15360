''' <summary>
''' Leaves the catalog unrestricted and filters schema collections by the user name in upper case,
''' e.g. scott becomes SCOTT, which matches how Oracle stores unquoted names.
''' </summary>
Public Class OracleDatabaseSchemaReader
	Inherits DatabaseSchemaReader

    Protected Friend Overrides Function PickCatalogRestriction(ByVal database As Database) As String
        Return Nothing
    End Function
	Protected Friend Overrides Function PickSchemaRestriction(ByVal database As Database) As String
        Return database.DBUser.ToUpper()
    End Function
End Class
