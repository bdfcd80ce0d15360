' Shared, process-wide user settings. InfoChannelItemListGUI reads UserLogin when it loads the
' user's channel items.
Namespace Fenix.InfoChannel
Class UserSettings

    Public Shared Property UserLogin As String
    Public Shared Property UserPassword As String
    Public Shared Property Activated As Boolean
    Public Shared Property Watch As Boolean
    Public Shared Property NumSetting1 As Integer
    Public Shared Property NumSetting2 As Integer
    Public Shared Property TxtSetting As String
    Public Shared Property Saved As Boolean

End Class
End Namespace
