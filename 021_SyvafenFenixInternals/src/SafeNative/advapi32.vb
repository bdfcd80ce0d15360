Imports System.Runtime.InteropServices

Namespace SafeNative
''' <summary>
''' Forwards to UnsafeNative.advapi32. The native status code comes back unchanged, and handles are
''' Int32 values.
''' </summary>
Public Module advapi32
    Public Function regCloseKey(ByVal hkey As Int32) As Int32
        Return UnsafeNative.advapi32.regCloseKey(hkey)
    End Function
    Public Function regCreateKey(ByVal hkey As Int32, ByRef lpsubkey As String, ByRef phkresult As Int32) As Int32
        Return UnsafeNative.advapi32.regCreateKey(hkey, lpsubkey, phkresult)
    End Function
    Public Function regDeleteKey(ByVal hkey As Int32, ByRef lpsubkey As String) As Int32
        Return UnsafeNative.advapi32.regDeleteKey(hkey, lpsubkey)
    End Function
    Public Function regDeleteValue(ByVal hkey As Int32, ByRef lpvaluename As String) As Int32
        Return UnsafeNative.advapi32.regDeleteValue(hkey, lpvaluename)
    End Function
    Public Function regOpenKeyEx(ByVal hkey As Int32, ByRef lpsubkey As String, ByVal uloptions As Int32, ByVal samdesired As Int32, ByRef phkresult As Int32) As Int32
        Return UnsafeNative.advapi32.regOpenKeyEx(hkey, lpsubkey, uloptions, samdesired, phkresult)
    End Function
    Public Function regQueryValueEx(ByVal hkey As Int32, ByRef lpvaluename As String, ByVal lpreserved As Int32, ByRef lptype As Int32, ByVal lpdata As Int32, ByRef lpcbdata As Int32) As Int32
        Dim hGlobal As GCHandle
        Dim ptr As IntPtr
        Dim result As Int32 = 0
        ' The buffer is pinned so the GC cannot move it while the native call uses its address.
        hGlobal = GCHandle.Alloc(lpdata, GCHandleType.Pinned)
        Try
            ptr = hGlobal.AddrOfPinnedObject
            result = UnsafeNative.advapi32.regQueryValueEx(hkey, lpvaluename, _
                                                            lpreserved, lptype, _
                                                            ptr.ToInt32, lpcbdata)
            ' Only the first byte at the pinned address is read back.
            lpdata = Marshal.ReadByte(ptr)
        Finally
            ' The handle is freed in Finally, so it is released even when the call throws.
            hGlobal.Free()

        End Try
        Return result
    End Function
    ''' <summary>
    ''' The native buffer is an ANSI copy of lpdata, so the length of lpdata decides how much space
    ''' the call gets. The result is read back up to the first null character.
    ''' </summary>
    Public Function regQueryValueEx(ByVal hkey As Int32, ByRef lpvaluename As String, _
    ByVal lpreserved As Int32, ByRef lptype As Int32, _
    ByRef lpdata As String, ByRef lpcbdata As Int32) As Int32
        Dim ptr As IntPtr
        Dim result As Int32 = 0
        ptr = Marshal.StringToHGlobalAnsi(lpdata)
        Try
            result = UnsafeNative.advapi32.regQueryValueEx(hkey, lpvaluename, _
                                                            lpreserved, lptype, _
                                                            ptr.ToInt32, lpcbdata)
            lpdata = Marshal.PtrToStringAnsi(ptr)
        Finally
            ' Freed in Finally so the unmanaged copy never outlives the call.
            Marshal.FreeHGlobal(ptr)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' cbdata is passed as given, so it has to describe the ANSI copy of lpdata, not the managed
    ''' string.
    ''' </summary>
    Public Function regSetValueEx(ByVal hkey As Int32, ByRef lpvaluename As String, _
                                    ByVal reserved As Int32, ByVal dwtype As Int32, _
                                    ByRef lpdata As String, ByVal cbdata As Int32) As Int32
        Dim ptr As IntPtr
        Dim result As Int32 = 0
        ptr = Marshal.StringToHGlobalAnsi(lpdata)
        Try
            result = UnsafeNative.advapi32.regSetValueEx(hkey, lpvaluename, _
                                                            reserved, dwtype, _
                                                            ptr.ToInt32, cbdata)
            lpdata = Marshal.PtrToStringAnsi(ptr)
        Finally
            Marshal.FreeHGlobal(ptr)
        End Try
        Return result

    End Function
End Module
End Namespace
