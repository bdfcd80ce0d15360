' Works out the folder that holds the program's executable once, when the object is built, and
' exposes it through a read-only property. readSettings reads a switch value under a local-machine
' registry key. The switch picks either a "Path" value from that same key or a Windows Installer
' lookup through MsiGetComponentPath. Any failure is logged and leaves the path empty, so callers
' should read an empty string as unknown.
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Namespace Fenix.InfoChannel
Public Class FenixFolders

    Private Const FenixProductCode As String = "AE81B074-5F28-11D5-BC42-005004693E0C"
    Private Const FenixExeComponentId As String = "402034D7-6DE1-11D4-81FE-0050042E75FF"

    Private Const FenixRegKeyInstalace As String = "SOFTWARE\VELTETRA\Fenix\INSTALACE"
    Private installPathFromRegistry As Boolean = False

    Private _fenixExeInstallPath As String = ""

    ''' <summary>
    ''' Values follow the Windows Installer INSTALLSTATE codes that MsiGetComponentPath returns, so
    ''' Advertised and Removed share 1. Only Local, Source and Default count as installed here.
    ''' </summary>
    Public Enum InstallState
        NotUsed = -7
        BadConfig = -6
        Incomplete = -5
        SourceAbsent = -4
        MoreData = -3
        InvalidArg = -2
        Unknown = -1
        Broken = 0
        Advertised = 1
        Removed = 1
        Absent = 2
        Local = 3
        Source = 4
        [Default] = 5
    End Enum

    Public ReadOnly Property FenixExeInstallPath() As String
        Get
            Return _fenixExeInstallPath
        End Get
    End Property


    Public Sub New()
        readSettings()
    End Sub


    Private Function GetFenixExeComponentInstallPath() As String

        Dim buffer As String
        ' bufSize goes in as the buffer capacity and comes back holding the length of the returned
        ' path.
        Dim bufSize As Integer = 260
        Dim ret As InstallState

        ' ziskat cestu k exe-programu
        buffer = New String(" "c, 260)
        Dim path_to_fenix_exec_builder As New StringBuilder(buffer)
        Try
            ' The GUID constants are stored without braces, and the braces are added here for the
            ' call.
            ret = MsiGetComponentPath("{" & FenixProductCode & "}", "{" & FenixExeComponentId & "}", path_to_fenix_exec_builder, bufSize)
            Select Case ret
                Case InstallState.Local, InstallState.Source, InstallState.Default
                    ' For a 40-character path, bufSize comes back as 40, so Substring drops the
                    ' padding spaces after character 40.
                    If bufSize <> 0 Then
                        buffer = path_to_fenix_exec_builder.ToString()
                        'vraci pouze cestu, nikoliv cestu vcetne jmena exe-programu, proto navazuju 'Path.GetDirectoryName'
                        Return Path.GetDirectoryName(buffer.Substring(0, bufSize))
                    Else
                        Return String.Empty
                    End If
                Case Else
                    Return String.Empty
            End Select
        Catch ex As Exception
            Call LogWriter.WriteErrorLog("FenixFolders.GetFenixExeComponentInstallPath", ex.ToString())
            Return String.Empty
        End Try

    End Function

    Private Sub readSettings()
        Try
            ' If the key is missing, the GetValue call below ends in the catch block, which leaves
            ' the path empty.
            Using veltetraKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(FenixRegKeyInstalace)

                'vyber metody pro zjisteni cesty k exe-programum 
                Dim obj As Object = veltetraKey.GetValue("PouzitCestyZRegistru", "0")
                ' Matching ignores case and surrounding spaces, so a stored "y " becomes "Y" and
                ' selects the registry path.
                Select Case obj.ToString.Trim.ToUpper

                    Case "1", "-1", "A", "Y"
                        installPathFromRegistry = True

                    Case Else
                        installPathFromRegistry = False

                End Select

                Dim InstallPath As String
                If installPathFromRegistry Then
                    'cesty k exe-programum se berou z registru

                    obj = veltetraKey.GetValue("Path", "C:\Program Files (x86)\VELTETRA\Fenix")
                    InstallPath = obj.ToString()
                    _fenixExeInstallPath = InstallPath
                Else
                    'cesty k exe-programum se ziskaji z instalace programu v systemu

                    _fenixExeInstallPath = GetFenixExeComponentInstallPath()

                End If
            End Using

        Catch ex As Exception
            Call LogWriter.WriteErrorLog("FenixFolders.readSettings", ex.ToString())
            _fenixExeInstallPath = ""
        End Try
    End Sub

    ' Funkce ziska jakykoliv soubor instalovany msiexec.
    ' Z teto funkce si muzeme vzit cestu.
    '
    <DllImport("msi.dll", EntryPoint:="MsiGetComponentPath", CharSet:=CharSet.Auto)>
    Private Shared Function MsiGetComponentPath(productCode As String, componentCode As String, componentPath As StringBuilder,
                                                ByRef componentPathBufferSize As Integer) As InstallState
    End Function

End Class
End Namespace
