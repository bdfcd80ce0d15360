Imports System.Data.OleDb

''' <summary>
''' The application row looked up by its own short name, as mdiMain asks for it (DejAplikaci() looks up "USP").
''' </summary>
Partial Public Class Aplikace

    Private Shared _aplikacePodleZkratky As New Dictionary(Of String, Aplikace)(StringComparer.OrdinalIgnoreCase)

    Private Sub New(ByVal zkratka As String)
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            Using Prikaz As New OleDbCommand("SELECT id_apl, prefix_apl, nazev_apl FROM aplikace WHERE prefix_apl=?", Spojeni)
                Prikaz.Parameters.Add(New OleDbParameter("prefix_apl", OleDbType.VarChar)).Value = zkratka
                Using rdr As OleDbDataReader = Prikaz.ExecuteReader
                    While rdr.Read
                        Me._Id = rdr.Item(0)
                        Me._Zkratka = Trim(rdr.Item(1))
                        Me._Nazev = Trim(rdr.Item(2))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Public Shared Function DejAplikaci(ByVal zkratka As String) As Aplikace
        If Not _aplikacePodleZkratky.ContainsKey(zkratka) Then _aplikacePodleZkratky(zkratka) = New Aplikace(zkratka)
        Return _aplikacePodleZkratky(zkratka)
    End Function

End Class
