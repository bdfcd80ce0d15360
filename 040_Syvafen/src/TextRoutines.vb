''' <summary>
''' Text helpers of the InfoChannel: the feed's UTF-8 HTML and the names of the log files.
''' </summary>
Friend Class TextRoutines

    Friend Shared Function UTF8BytesToString(ByVal bytes As Byte()) As String
        If bytes Is Nothing Then Return ""
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function

    ''' <summary>
    ''' e.g. "InfoChannel_Error_20261214_153012.log"
    ''' </summary>
    Friend Shared Function LogFileName(ByVal kind As String) As String
        Return "InfoChannel_" & kind & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".log"
    End Function

End Class
