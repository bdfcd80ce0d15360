' Wraps the CtiReg and PisReg registry helpers under the fixed application name "Backup", so every
' read and write goes to that application's key, optionally below a subkey. The Msde variants fix
' the subkey to "MSDE", and every write stores a string value.
Imports Microsoft.Win32

Public Class ApplicationRegistry
    Private Const appName As String = "Backup"
    Private Const msdeSubKeyName As String = "MSDE"
    Private Const settingFormSubKeyName As String = "Setting"

    ''' <summary>
    ''' An empty subKey is passed to CtiReg unchanged, and CtiReg decides what it selects.
    ''' </summary>
    Public Shared Function ReadValue(ByVal name As String, Optional ByVal defaultValue As String = "",
                                     Optional ByVal subKey As String = "") As String
        Return Syvafen.Fenix.SpolecneKlient.Registr.CtiReg(appName, name, defaultValue, subKey)
    End Function

    Public Shared Sub WriteValue(ByVal name As String, ByVal value As String, Optional ByVal subKey As String = "")
        Syvafen.Fenix.SpolecneKlient.Registr.PisReg(appName, name, value, RegistryValueKind.String, subKey)
    End Sub

    Public Shared Function ReadMsdeValue(ByVal name As String, Optional ByVal defaultValue As String = "") As String
        Return Syvafen.Fenix.SpolecneKlient.Registr.CtiReg(appName, name, defaultValue, msdeSubKeyName)
    End Function

    Public Shared Sub WriteMsdeValue(ByVal name As String, ByVal value As String)
        Syvafen.Fenix.SpolecneKlient.Registr.PisReg(appName, name, value, RegistryValueKind.String, msdeSubKeyName)
    End Sub

End Class
