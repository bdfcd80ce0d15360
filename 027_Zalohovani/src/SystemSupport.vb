Public Class SystemSupport

    ' zajistí existenci a vrací cestu podsložky ve Windowsí složce ProgramData
    ' vhodné pro data aplikací, manuálně editovatelné (předvyplněné šablony, ukázky vyplněných hodnot) 
    ' uživatel do nich pravděpodobně nebude mít gde ani přístup, protože na ni není uživatel zvyklý už od XP
    Public Shared Function EnsureFolderInProgramData(Subfolder As String) As String
        ' Any failure while building the path, such as missing rights, returns an empty string
        ' instead of raising, so callers must check for "".
        Try
            Dim sFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Dim sBase As String = "VELTETRA\Fenix"
            Dim sep() As Char = {"\"c}
            Dim arr() As String = sBase.Split(sep)
            For Each s As String In arr
                sFolder = CheckOrAddFolder(sFolder, s)
            Next s

            ' Subfolder may hold several levels separated by backslashes; each level is created in
            ' turn under the base path.
            arr = Subfolder.Split(sep)
            For Each s As String In arr
                sFolder = CheckOrAddFolder(sFolder, s)
            Next s

            EnsureFolderInProgramData = sFolder
        Catch ex As Exception
            EnsureFolderInProgramData = ""
        End Try
    End Function

    ''' <summary>
    ''' Appends one level to the path and creates it when absent; returns the combined path either
    ''' way.
    ''' </summary>
    Private Shared Function CheckOrAddFolder(sPath As String, sNextFolder As String) As String
        sPath = System.IO.Path.Combine(sPath, sNextFolder)
        If Not System.IO.Directory.Exists(sPath) Then
            System.IO.Directory.CreateDirectory(sPath)
        End If
        CheckOrAddFolder = sPath
    End Function

End Class
