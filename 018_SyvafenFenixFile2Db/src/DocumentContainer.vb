Imports System.Data.OleDb

''' <summary>
''' Links between the documents of the store and the records of an agenda (table vazba_soubor in
''' the Fenix database), read by FileStore.GetBoundDocuments.
''' </summary>
Friend Class DocumentContainer

    Friend Shared Function AddDocument(ByVal idSoubor As Integer, ByVal tableName As String, ByVal IdXKey As Integer, ByVal conStrFenix As String) As Boolean
        Return ExecuteLink("INSERT INTO vazba_soubor (id_soubor, jm_tabulky, id_x) VALUES (?,?,?)", idSoubor, tableName, IdXKey, conStrFenix)
    End Function

    Friend Shared Function RemoveDocument(ByVal idSoubor As Integer, ByVal tableName As String, ByVal IdXKey As Integer, ByVal conStrFenix As String) As Boolean
        Return ExecuteLink("DELETE FROM vazba_soubor WHERE id_soubor=? AND jm_tabulky=? AND id_x=?", idSoubor, tableName, IdXKey, conStrFenix)
    End Function

    Private Shared Function ExecuteLink(ByVal sql As String, ByVal idSoubor As Integer, ByVal tableName As String, ByVal IdXKey As Integer, ByVal conStrFenix As String) As Boolean
        Try
            Using Connect As New OleDbConnection(conStrFenix)
                Connect.Open()
                Using Comm As New OleDbCommand(sql, Connect)
                    Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                    Comm.Parameters.Add(New OleDbParameter("jm_tabulky", OleDbType.VarChar)).Value = tableName
                    Comm.Parameters.Add(New OleDbParameter("id_x", OleDbType.Integer)).Value = IdXKey
                    Comm.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MsgBox("Nastala chyba při práci s vazbou dokumentu s ID=" & idSoubor.ToString & ":" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Pozor")
            Return False
        End Try
    End Function

End Class
