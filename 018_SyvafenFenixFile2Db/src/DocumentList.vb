' Lists every file record in the FileStore's table, reading only the id, name and description so
' that content is never loaded. Each entry is a Document without content; the content is fetched
' later through the Document database constructor by id.
Imports Syvafen.Fenix.File2Db.FileStore

Friend Class DocumentList

    Friend Shared Function GetListOfFilesFromDb(ByVal ConnString As String, ByVal vFileStore As FileStore) As List(Of Document)
        Dim RetVal As List(Of Document) = New List(Of Document)()

        Using connection As OleDb.OleDbConnection = New OleDb.OleDbConnection(ConnString)
            connection.Open()

            ' Without WHERE or ORDER BY, every row is returned in whatever order the provider
            ' yields.
            Dim sqlSelect As String = "SELECT id_soubor, jmenosoub, popis FROM " & vFileStore.TableName
            Using command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlSelect, connection)
                Using reader As OleDb.OleDbDataReader = command.ExecuteReader()
                    With reader
                        While .Read
                            ' Names are trimmed here, but an empty name is kept rather than
                            ' replaced with "UNKNOWN".
                            RetVal.Add(New Document(.Item(0), Trim(.Item(1).ToString), Trim(.Item(2).ToString), Nothing))
                        End While
                    End With
                End Using
            End Using

            connection.Close()
        End Using

        Return RetVal
    End Function

End Class
