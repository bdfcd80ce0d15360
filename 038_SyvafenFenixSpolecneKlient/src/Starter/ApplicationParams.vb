Imports System.IO

Namespace Starter
    ''' <summary>
    ''' Only one instance exists per process, created lazily by Instance. Its private constructor
    ''' works out all registry paths and launcher flags once from the executable name, so every
    ''' later caller sees the same values.
    ''' </summary>
    Class ApplicationParams
        Private Sub New()
            readApplicationParams()
        End Sub

        Private Const _registryOdbcSubkey As String = "SOFTWARE\ODBC\ODBC.INI"
        Private Const _registryWow6432OdbcSubkey As String = "SOFTWARE\WOW6432Node\ODBC\ODBC.INI"
        Private Const _HKLMRegKeyInstalace32 As String = "SOFTWARE\VELTETRA\Fenix\INSTALACE"
        Private Const _HKLMRegKeyInstalace64 As String = "SOFTWARE\WOW6432Node\VELTETRA\Fenix\INSTALACE"

        Private _registryCurrentUserOdbcSubkey As String
        Private _registryLocalMachineOdbcSubkey As String
        Private _HKLMRegKeyInstalace As String

        ''' <summary>
        ''' This is set to True only in the shared-launcher branch of readApplicationParams.
        ''' Otherwise it keeps the Boolean default of False.
        ''' </summary>
        Private _needProfileWithOdbc As Boolean


        Private Shared _applicationParams As ApplicationParams

        Private _executableFileName As String

        Private _spolecnySpoustec As Boolean ' TRUE, pokud jde o SpolecnySpoustec


        Public ReadOnly Property RegistryCurrentUserOdbcSubkey As String
            Get
                Return _registryCurrentUserOdbcSubkey
            End Get
        End Property

        Public ReadOnly Property RegistryLocalMachineOdbcSubkey As String
            Get
                Return _registryLocalMachineOdbcSubkey
            End Get
        End Property

        Public ReadOnly Property HKLMRegKeyInstalace As String
            Get
                Return _HKLMRegKeyInstalace
            End Get
        End Property

        ''' <summary>
        ''' Opens the install key chosen by readApplicationParams under HKLM, optionally a subkey
        ''' beneath it, and returns the named value as text. The keys are typed Object, so the calls
        ''' are late-bound. A missing key makes OpenSubKey return Nothing, the next call on it
        ''' throws, and the Catch turns that into defaultValue. A missing value yields defaultValue
        ''' from GetValue itself.
        ''' </summary>
        Public Function GetLocalMachineInstallSettingValue(ByVal name As String, Optional ByVal subKeyName As String = "", Optional ByVal defaultValue As String = "") As String
            Dim retVal As String

            Try
                Using HKLMRegKeyInstalace As Object = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(_HKLMRegKeyInstalace)
                    ' The default "" means the value is read directly from the install key rather
                    ' than from a subkey.
                    If Not Object.Equals(subKeyName, String.Empty) Then
                        Using regKey As Object = HKLMRegKeyInstalace.OpenSubKey(subKeyName)
                            retVal = regKey.GetValue(name, defaultValue).ToString()
                        End Using
                    Else
                        retVal = HKLMRegKeyInstalace.GetValue(name, defaultValue).ToString()
                    End If
                End Using
            Catch
                retVal = defaultValue
            End Try

            Return retVal
        End Function

        Public ReadOnly Property NeedProfileWithOdbc() As Boolean
            Get
                Return _needProfileWithOdbc
            End Get
        End Property

        Public ReadOnly Property ExecutableFileName() As String
            Get
                Return _executableFileName
            End Get
        End Property

        Public ReadOnly Property SpolecnySpoustec() As Boolean
            Get
                Return _spolecnySpoustec
            End Get
        End Property

        Private Sub readApplicationParams()
            ' The current-user ODBC path is always the plain ODBC.INI subkey, whatever the OS
            ' bitness. Only the LocalMachine ODBC path and the install key vary below.
            _registryCurrentUserOdbcSubkey = _registryOdbcSubkey
            ' Načtení informací o spouštěném exe souboru
            _executableFileName = String.Empty
            _spolecnySpoustec = False
            ' If ExecutablePath cannot be read, the name stays empty, the prefix test below fails,
            ' and the non-WOW6432Node paths are used.
            Try
                _executableFileName = Path.GetFileName(System.Windows.Forms.Application.ExecutablePath)
            Catch ex As Exception
            End Try

            ' Only executables whose lowercased file name begins with this prefix count as the
            ' shared launcher. They require a profile with ODBC, and on a 64-bit OS they read
            ' machine DSNs and install settings from the WOW6432Node paths. Every other executable
            ' uses the plain paths on any bitness.
            If _executableFileName.ToLower().StartsWith("syvafen.fenix.spolecnyspoustec") Then
                _spolecnySpoustec = True
                _needProfileWithOdbc = True
                If Environment.Is64BitOperatingSystem Then
                    _registryLocalMachineOdbcSubkey = _registryWow6432OdbcSubkey
                    _HKLMRegKeyInstalace = _HKLMRegKeyInstalace64
                Else
                    _registryLocalMachineOdbcSubkey = _registryOdbcSubkey
                    _HKLMRegKeyInstalace = _HKLMRegKeyInstalace32
                End If
            Else
                _registryLocalMachineOdbcSubkey = _registryOdbcSubkey
                _HKLMRegKeyInstalace = _HKLMRegKeyInstalace32
            End If
        End Sub

        ''' <summary>
        ''' The first call builds the instance and runs readApplicationParams. Later calls return
        ''' the cached object without reading again.
        ''' </summary>
        Public Shared Function Instance() As ApplicationParams
            If _applicationParams Is Nothing Then
                _applicationParams = New ApplicationParams
            End If
            Return _applicationParams
        End Function

    End Class
End Namespace
