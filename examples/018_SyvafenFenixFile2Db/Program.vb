Imports System
Imports Microsoft.VisualBasic

' Does the host's part: creates the store by its ProgId, initializes it with the host's ODBC connect
' string and runs one job.
' Usage: File2DbHost.exe "<DSN=...;DATABASE=...;UID=...;PWD=...>" <job> [arguments]
'   save <file> <description> | content <id> | list | bound <table> <id_x> | folder <id> <folder>
'   show <id> | delete <id> | settings | export | import | manager <table> <id_x> <rights 0-2>
Module Program
    <STAThread>
    Function Main(args As String()) As Integer
        Dim store As Object = CreateObject("Syvafen.Fenix.File2Db.FileStore")
        Try
            store.Initialize(args(0), "USP", Environment.UserName)
            Dim errorMessage As String = ""
            Select Case args(1)
                Case "save" : Console.WriteLine("id_soubor=" & store.SaveFileToDb(args(2), args(3), errorMessage) & " " & errorMessage)
                Case "content" : Console.WriteLine(CType(store.GetContentAsByteArray(CInt(args(2))), Byte()).Length & " bytes")
                Case "list"
                    For Each doc In store.GetListOfFilesFromDb() : Console.WriteLine(doc.Id & vbTab & doc.Jmeno & vbTab & doc.Popis) : Next
                Case "bound"
                    Dim docs As Object = store.GetBoundDocuments(args(2), CInt(args(3)))
                    If docs IsNot Nothing Then
                        For Each doc In docs : Console.WriteLine(doc.Id & vbTab & doc.Jmeno) : Next
                    End If
                Case "folder"
                    Dim saved As String = ""
                    Console.WriteLine(store.SaveFileFromDbToFolder(CInt(args(2)), args(3), False, saved) & " " & saved)
                Case "show" : store.ShowFileFromDb(CInt(args(2)))
                Case "delete" : Console.WriteLine(store.DeleteFileFromDb(CInt(args(2))))
                Case "settings" : store.ShowSettings()
                Case "export" : store.ExportFilesFromDb()
                Case "import" : store.ImportExportedFilesToDb()
                Case "manager" : store.ShowFormWithBoundedDocuments(args(2), CInt(args(3)), CInt(args(4)), True)
            End Select
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.GetType().Name & ": " & ex.Message)
            Return 1
        End Try
    End Function
End Module
