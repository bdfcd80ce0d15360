Public Class CurrentTimeProvider
    Implements ICurrentTimeProvider
   
#Region "Members"
    ''' <summary>
    ''' SetCurrentTimeProvider replaces this shared provider for all callers.
    ''' </summary>
    Private Shared mSharedCurrentTimeProvider As ICurrentTimeProvider

    Public Function GetTime() As Date Implements ICurrentTimeProvider.GetTime
        Return Date.Now
    End Function
    ''' <summary>
    ''' TickCount wraps to negative after about 24.9 days of system uptime. Compare differences, not
    ''' absolute values.
    ''' </summary>
    Public Function GetTicks() As Int32 Implements ICurrentTimeProvider.GetTicks
        Return System.Environment.TickCount
    End Function
    ''' <summary>
    ''' The default is created lazily, so passing Nothing to SetCurrentTimeProvider restores it on
    ''' the next call.
    ''' </summary>
    Public Shared Function GetCurrentTimeProvider() As ICurrentTimeProvider
        Dim result As ICurrentTimeProvider = mSharedCurrentTimeProvider
        If result Is Nothing Then
            SetDefaultCurrentTimeProvider()
            result = mSharedCurrentTimeProvider
        End If
        Return result
    End Function
    Public Shared Sub SetCurrentTimeProvider(ByVal newProvider As ICurrentTimeProvider)
        mSharedCurrentTimeProvider = newProvider
    End Sub
    Public Shared Sub SetDefaultCurrentTimeProvider()
        mSharedCurrentTimeProvider = New CurrentTimeProvider
    End Sub
#End Region

End Class
