' Shared, process-wide channel settings. LastCheck and LastUpdate are nullable so that "not yet"
' can be held as Nothing.
Namespace Fenix.InfoChannel
Class GlobalSettings

    Public Shared Property ChannelId As Integer
    Public Shared Property URI As String
    Public Shared Property FileName As String
    Public Shared Property Periodicity As Short
    Public Shared Property LastCheck As Date?
    Public Shared Property LastUpdate As Date?
    Public Shared Property Saved As Boolean

End Class
End Namespace
