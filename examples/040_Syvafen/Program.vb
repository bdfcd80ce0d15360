Imports System
Imports Microsoft.VisualBasic

' Does the host's part: creates the InfoChannel connector by its ProgId, connects it with the host's
' connect string ("ODBC;DSN=..." or an OLE DB string) and the user's login, and runs one job.
' Usage: InfoChannelHost.exe "<connect>" <login> <password> count|watch-on|watch-off|list|settings|connector|close
Module Program
    <STAThread>
    Function Main(args As String()) As Integer
        Dim connect As Object = CreateObject("Syvafen.Fenix.InfoChannel.FenixInfoConnect")
        Try
            connect.Initialize(args(0), args(1), args(2))
            Select Case args(3)
                Case "count" : Console.WriteLine(connect.GetNewMessageCount())
                Case "watch-on" : Console.WriteLine(connect.SetUserWatchOn())
                Case "watch-off" : Console.WriteLine(connect.SetUserWatchOff())
                Case "list" : connect.ShowInfoListAsDialog()
                Case "settings" : connect.ShowDbSettings()
                Case "connector" : connect.ShowInfoListThroughInfoConnector()
                Case "close" : connect.CloseInfoConnectorExeFriendly()
            End Select
            connect.CloseSession()
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.GetType().Name & ": " & ex.Message)
            Return 1
        End Try
    End Function
End Module
