' Finds ico values that occur in more than one kdf_ekosub row and returns each with its row count,
' sorted by ico.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
Public Class DuplicitniIco
    Public ReadOnly Property Ico As String
    Public ReadOnly Property PocetVyskytu As Short

    Friend Sub New(ico As String, pocetVyskytu As Short)
        _Ico = ico
        _PocetVyskytu = pocetVyskytu
    End Sub

End Class

Public Class DuplicitniIcoList

    Public Shared Function DejSeznamDuplicitnichIc() As List(Of DuplicitniIco)
        Dim retVal As New List(Of DuplicitniIco)
        ' Rows whose ico is zero, negative or NULL are skipped; an ico found in three rows gives
        ' one result with count 3.
        Dim strSQL As String = "SELECT ico, COUNT(*) FROM kdf_ekosub WHERE ico > 0 GROUP BY ico HAVING COUNT(*) > 1 ORDER BY ico"
        Try
            Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(strSQL, conn)
                    Using rd As OleDbDataReader = cmd.ExecuteReader()
                        With rd
                            While .Read
                                ' The count is converted to Short, so a count above 32767 makes
                                ' the conversion throw.
                                retVal.Add(New DuplicitniIco(.Item(0).ToString(), CType(.Item(1), Int16)))
                            End While
                        End With
                    End Using
                End Using
                conn.Close()
            End Using

        Catch ex As Exception
            Throw ex
        End Try
        ' The list is empty when no ico repeats.
        Return retVal
    End Function

End Class
