' Filters the DBTemp folder's files by the database name without extension, e.g. "data.fdb" gives
' "data*.*", and hands them to QuietDelete.
Imports Syvafen.Fenix.Internals
Public Class TempFilesDeleter
    Friend Shared Sub Delete(attributes As clsAttribute)
        Dim coll As New Syvafen.Fenix.Internals.FileCollection
        coll.AddFromFolder(attributes.DBTemp)

        Dim deleteFiles As FileCollection
        deleteFiles = coll.Filter(System.IO.Path.GetFileNameWithoutExtension(attributes.DBName) & "*.*")

        deleteFiles.QuietDelete(New ErrorLogWriter)
    End Sub

End Class
