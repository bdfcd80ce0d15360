Imports Syvafen.Fenix.Internals.UnsafeNative
Namespace SafeNative
''' <summary>
''' Forwards to UnsafeNative.shlwapi, with return codes passed through unchanged.
''' </summary>
Public Module shlwapi

    Public Function sHCopyKey(ByVal hkey As Int32, ByRef subkey As String, ByVal newkey As Int32, ByVal rezerva As Int32) As Int32
        Return UnsafeNative.shlwapi.sHCopyKey(hkey, subkey, newkey, rezerva)
    End Function
    Public Function sHDeleteKey(ByVal hkey As Int32, ByRef subkey As String) As Int32
        Return UnsafeNative.shlwapi.sHDeleteKey(hkey, subkey)
    End Function
End Module
End Namespace
