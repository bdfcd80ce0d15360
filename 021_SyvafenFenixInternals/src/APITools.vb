''' <summary>
''' Splits the GetKeyState result into flags: the high-order bit set means the key is down, and the
''' low bit means it is toggled on.
''' </summary>
Module APITools

    Public Sub KeyState(ByVal keycode As Int32, _
        Optional ByRef down As Boolean = False, _
        Optional ByRef toggled As Boolean = False)
        Dim ret As Integer = Syvafen.Fenix.Internals.SafeNative.user32.GetKeyState(keycode)
        down = (ret And &HFFFF8000) <> 0
        toggled = (ret And 1) <> 0
    End Sub

End Module
