Imports System.ComponentModel
Imports System.Data.OleDb

Namespace Sylania.InfoChannel
    ''' <summary>
    ''' A configurable category of the channel as the user's settings grid shows it: whether the user
    ''' follows it, its name, and (hidden) its reference.
    ''' </summary>
    Public Class CategoryUserConfig
        Public Property Sledovat As Boolean
        Public Property CategoryName As String
        Public Property CategoryRef As String
    End Class

    ''' <summary>
    ''' The user's choice of followed categories, kept in fic_category_user (omit_watch 1 = not followed).
    ''' </summary>
    Public Class CategoryUserConfigList
        Inherits BindingList(Of CategoryUserConfig)

        Public Shared Function GetList(ByVal ConnString As String) As CategoryUserConfigList
            Dim list As New CategoryUserConfigList()
            Using con As New OleDbConnection(ConnString)
                con.Open()
                Using cmd As New OleDbCommand("SELECT c.category_name, c.category_ref, cu.omit_watch FROM fic_category c" &
                                              " LEFT JOIN fic_category_user cu ON (cu.fic_id = c.fic_id AND cu.category_ref = c.category_ref AND cu.user_login = ?)" &
                                              " WHERE c.fic_id = ? AND c.configurable <> 0 ORDER BY c.category_name", con)
                    cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = Fenix.InfoChannel.UserSettings.UserLogin
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = Fenix.InfoChannel.GlobalSettings.ChannelId
                    Using reader As OleDbDataReader = cmd.ExecuteReader()
                        While reader.Read()
                            list.Add(New CategoryUserConfig With {.CategoryName = reader.GetValue(0).ToString(), .CategoryRef = reader.GetValue(1).ToString(),
                                                                  .Sledovat = reader.IsDBNull(2) OrElse Val(reader.GetValue(2)) = 0})
                        End While
                    End Using
                End Using
            End Using
            Return list
        End Function

        Public Shared Sub SaveSettings(ByVal ConnString As String, ByVal list As CategoryUserConfigList)
            Using con As New OleDbConnection(ConnString)
                con.Open()
                Using tran As OleDbTransaction = con.BeginTransaction()
                    For Each config As CategoryUserConfig In list
                        Using cmd As New OleDbCommand("DELETE FROM fic_category_user WHERE fic_id = ? AND category_ref = ? AND user_login = ?", con, tran)
                            cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = Fenix.InfoChannel.GlobalSettings.ChannelId
                            cmd.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = config.CategoryRef
                            cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = Fenix.InfoChannel.UserSettings.UserLogin
                            cmd.ExecuteNonQuery()
                        End Using
                        Using cmd As New OleDbCommand("INSERT INTO fic_category_user (category_ref, omit_watch, user_login, fic_id) VALUES (?, ?, ?, ?)", con, tran)
                            cmd.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = config.CategoryRef
                            cmd.Parameters.Add(New OleDbParameter("omit_watch", OleDbType.SmallInt)).Value = If(config.Sledovat, CShort(0), CShort(1))
                            cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = Fenix.InfoChannel.UserSettings.UserLogin
                            cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = Fenix.InfoChannel.GlobalSettings.ChannelId
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    tran.Commit()
                End Using
            End Using
        End Sub
    End Class
End Namespace
