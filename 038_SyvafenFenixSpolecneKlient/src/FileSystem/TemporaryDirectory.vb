' Provides the application's scratch folder, the "Fenix" subfolder of the user temp path. The
' folder is created on each lookup and removed with its files on request.
Imports System.IO

Namespace FileSystem
    Public NotInheritable Class TemporaryDirectory
        Private Const _subdirectoryName As String = "Fenix"

        Public Shared ReadOnly Property SubdirectoryName As String
            Get
                Return _subdirectoryName
            End Get
        End Property

        Public Shared Function Name() As String
            Dim result As String = Path.Combine(Path.GetTempPath(), SubdirectoryName)

            Directory.CreateDirectory(result)

            Return result
        End Function

        Public Shared Sub Delete()
            ' Name() creates the folder on every call, so this check always passes and the folder
            ' is briefly recreated before it is removed.
            If Directory.Exists(Name()) Then
                FileDeleter.DeleteFilesRecursivelyFrom(Name())
                Directory.Delete(Name())
            End If
        End Sub

        Private Sub New()
        End Sub
    End Class
End Namespace
