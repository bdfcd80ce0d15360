' Deletes every file in a directory tree but leaves the directories themselves in place. The
' string entry point wraps the path in a DirectoryInfo and hands it to a private recursive walk,
' which reuses DeleteFilesFrom at each level.
Imports System.IO

Namespace FileSystem
    Public NotInheritable Class FileDeleter
        Private Sub New()
        End Sub

        Public Shared Sub DeleteFilesRecursivelyFrom(directoryName As String)
            ' A null or empty name does nothing, and a path that does not exist ends quietly in
            ' the private overload.
            If String.IsNullOrEmpty(directoryName) Then
                Exit Sub
            End If

            DeleteFilesRecursivelyFrom(New DirectoryInfo(directoryName))
        End Sub

        Public Shared Sub DeleteFilesFrom(directory As DirectoryInfo)
            If directory Is Nothing OrElse Not directory.Exists Then
                Exit Sub
            End If

            Dim filesToDelete() As FileInfo = directory.GetFiles()

            For i As Integer = 0 To filesToDelete.Length - 1
                filesToDelete(i).Delete()
            Next
        End Sub

        Private Shared Sub DeleteFilesRecursivelyFrom(target As DirectoryInfo)
            If target Is Nothing OrElse Not target.Exists Then
                Exit Sub
            End If

            Dim directories() As DirectoryInfo = target.GetDirectories()

            ' Depth first: subdirectories are emptied before the target's own files. An exception
            ' from any Delete stops the walk, and the files not yet reached stay behind.
            For i As Integer = 0 To directories.Length - 1
                DeleteFilesRecursivelyFrom(directories(i))
            Next

            DeleteFilesFrom(target)
        End Sub
    End Class
End Namespace
