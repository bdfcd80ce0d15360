Imports Syvafen.Fenix.Internals.UnsafeNative
Namespace SafeNative
Public Module kernel32
    ''' <summary>
    ''' Blocks the calling thread for the given milliseconds. On the UI thread the window stops
    ''' responding meanwhile.
    ''' </summary>
    Public Sub Sleep(ByVal dwmilliseconds As Int32)
        UnsafeNative.kernel32.Sleep(dwmilliseconds)
    End Sub
End Module
End Namespace
