' Shared, process-wide storage for user credentials and a connection string.
Namespace Fenix.InfoChannel
Public Class DbConnectionSettings
    Public Shared Property UserLogin As String
    Public Shared Property UserPassword As String
    Public Shared Property ConStrFenix As String
End Class
End Namespace
