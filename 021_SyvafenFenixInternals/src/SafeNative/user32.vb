Imports Syvafen.Fenix.Internals.UnsafeNative
Namespace SafeNative
Public Module user32
    ''' <summary>
    ''' The high bit (a negative result) means the key is down. The low bit is the toggle state.
    ''' </summary>
    Public Function GetKeyState(ByVal nvirtkey As Int32) As Int32
        Return UnsafeNative.user32.GetKeyState(nvirtkey)
    End Function
End Module
End Namespace
