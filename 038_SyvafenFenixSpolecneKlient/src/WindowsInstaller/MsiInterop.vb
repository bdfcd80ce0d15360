Imports System.Runtime.InteropServices

Namespace WindowsInstaller
    ''' <summary>
    ''' Calls into the Windows Installer (msi.dll) that InstallationTools makes. The buffers are
    ''' pre-filled strings that msi.dll writes into; the length goes in as the buffer size and comes
    ''' back as the length written.
    ''' </summary>
    Friend NotInheritable Class MsiInterop

        Private Sub New()
        End Sub

        Friend Declare Unicode Function MsiGetComponentPath Lib "msi.dll" Alias "MsiGetComponentPathW" _
            (ByVal szProduct As String, ByVal szComponent As String, ByVal lpPathBuf As String, ByRef pcchBuf As UInteger) As MsiInstallState

        Friend Declare Unicode Function MsiGetProductInfo Lib "msi.dll" Alias "MsiGetProductInfoW" _
            (ByVal szProduct As String, ByVal szProperty As String, ByVal lpValueBuf As String, ByRef pcchValueBuf As UInteger) As MsiError

    End Class

    ''' <summary>Result codes of the msi.dll calls.</summary>
    Friend Enum MsiError As UInteger
        Success = 0
    End Enum
End Namespace
