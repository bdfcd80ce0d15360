' Declares how the code calls into Win32 and Windows Installer, and holds one small enum. The
' registry, sleep, shell-key and keyboard functions are plain Declare imports of the ANSI ("A")
' entry points, passing handles and buffer addresses as 32-bit Integers. The Installer interface
' is an IDispatch COM declaration, so each call is dispatched by its DispId rather than by vtable
' position. MsiUILevel supplies the values for its UILevel property.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Internals
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.Windows.Forms
Imports Syvafen.Fenix.Utilities


''' <summary>
''' Administration is the only member and, being first, has the value 0.
''' </summary>
Public Enum KnownApplication
    Administration
End Enum

Namespace UnsafeNative

    ''' <summary>
    ''' SuppressUnmanagedCodeSecurity skips the unmanaged-code permission stack walk on each call.
    ''' Each function returns a Win32 status code, where 0 means success.
    ''' </summary>
    <Security.SuppressUnmanagedCodeSecurity()> Public Module advapi32
        Public Declare Function regCloseKey Lib "advapi32.dll" Alias "RegCloseKey" (ByVal hkey As Integer) As Integer
        Public Declare Function regCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hkey As Integer, ByVal lpsubkey As String, ByRef phkresult As Integer) As Integer
        Public Declare Function regDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hkey As Integer, ByVal lpsubkey As String) As Integer
        Public Declare Function regDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hkey As Integer, ByVal lpvaluename As String) As Integer
        Public Declare Function regOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hkey As Integer, ByVal lpsubkey As String, ByVal uloptions As Integer, ByVal samdesired As Integer, ByRef phkresult As Integer) As Integer
        ''' <summary>
        ''' lpdata is passed ByVal as an Integer, so the caller supplies its buffer's address.
        ''' lpcbdata goes in as the buffer size and comes back as the number of bytes stored.
        ''' </summary>
        Public Declare Function regQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hkey As Integer, ByVal lpvaluename As String, ByVal lpreserved As Integer, ByRef lptype As Integer, ByVal lpdata As Integer, ByRef lpcbdata As Integer) As Integer
        ''' <summary>
        ''' cbdata must give the byte count at address lpdata, including the terminating null for
        ''' string types.
        ''' </summary>
        Public Declare Function regSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hkey As Integer, ByVal lpvaluename As String, ByVal reserved As Integer, ByVal dwtype As Integer, ByVal lpdata As Integer, ByVal cbdata As Integer) As Integer
    End Module

    <Security.SuppressUnmanagedCodeSecurity()> Public Module kernel32
        ''' <summary>
        ''' Blocks the calling thread for dwmilliseconds milliseconds.
        ''' </summary>
        Public Declare Sub Sleep Lib "kernel32.dll" Alias "Sleep" (ByVal dwmilliseconds As Integer)
    End Module

    <Security.SuppressUnmanagedCodeSecurity()> Public Module shlwapi
        ''' <summary>
        ''' Copies the subkey's values and subkeys recursively into the already-open key newkey.
        ''' rezerva is the reserved argument, which the API requires to be 0.
        ''' </summary>
        Public Declare Function sHCopyKey Lib "shlwapi.dll" Alias "SHCopyKeyA" (ByVal hkey As Integer, ByVal subkey As String, ByVal newkey As Integer, ByVal rezerva As Integer) As Integer
        ''' <summary>
        ''' Unlike regDeleteKey, this removes the subkey together with all its subkeys and values.
        ''' </summary>
        Public Declare Function sHDeleteKey Lib "shlwapi.dll" Alias "SHDeleteKeyA" (ByVal hkey As Integer, ByVal subkey As String) As Integer
    End Module

    <Security.SuppressUnmanagedCodeSecurity()> Public Module user32
        ''' <summary>
        ''' A negative result (high bit set) means the key is down, and the low bit set means a
        ''' toggle key such as Caps Lock is on.
        ''' </summary>
        Public Declare Function GetKeyState Lib "user32.dll" Alias "GetKeyState" (ByVal nvirtkey As Integer) As Short
    End Module

End Namespace

Namespace Global.WindowsInstaller

    ''' <summary>
    ''' The DispId values are the dispatch ids calls are routed by, so they must match the server's
    ''' ids; declaration order does not matter.
    ''' </summary>
    <ComImport(), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("000C1090-0000-0000-C000-000000000046")> Public Interface Installer
        <DispId(6)> Property UILevel() As MsiUILevel
        ''' <summary>
        ''' As the default indexed property, installer(product, attribute) reads a product
        ''' attribute. Strings cross as BSTRs in both directions.
        ''' </summary>
        <DispId(18)> Default ReadOnly Property ProductInfo(<[In]()> <MarshalAs(UnmanagedType.BStr)> ByVal Product As String, <[In]()> <MarshalAs(UnmanagedType.BStr)> ByVal Attribute As String) As <MarshalAs(UnmanagedType.BStr)> String
        <DispId(31)> ReadOnly Property ComponentPath(<[In]()> <MarshalAs(UnmanagedType.BStr)> ByVal Product As String, <[In]()> <MarshalAs(UnmanagedType.BStr)> ByVal Component As String) As <MarshalAs(UnmanagedType.BStr)> String
    End Interface

    ''' <summary>
    ''' Values 0 to 5 select a base level, and 32 to 256 are single-bit flags Or-ed onto it, for
    ''' example msiUILevelBasic Or msiUILevelProgressOnly = 3 Or 64 = 67.
    ''' </summary>
    Public Enum MsiUILevel As Integer
        msiUILevelNoChange = 0
        msiUILevelDefault = 1
        msiUILevelNone = 2
        msiUILevelBasic = 3
        msiUILevelReduced = 4
        msiUILevelFull = 5
        msiUILevelHideCancel = 32
        msiUILevelProgressOnly = 64
        msiUILevelEndDialog = 128
        msiUILevelSourceResOnly = 256
    End Enum

End Namespace
