Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient.Routines.StringRoutines

Namespace Starter

    ''' <summary>
    ''' Holds one DSN's settings read from the registry. Until ReadSettings is called, every field
    ''' is an empty string, so comparisons against String.Empty and IsEmpty work on a fresh
    ''' instance.
    ''' </summary>
    Public Class OdbcSettingsReader

        Private _sourceName As String
        Private _server As String
        Private _databaseName As String
        Private _userID As String
        Private _driver As String

        Sub New()
            _sourceName = String.Empty
            _server = String.Empty
            _databaseName = String.Empty
            _userID = String.Empty
            _driver = String.Empty
        End Sub

        Friend ReadOnly Property SourceName() As String
            Get
                Return _sourceName
            End Get
        End Property

        Public ReadOnly Property Server() As String
            Get
                Return _server
            End Get
        End Property

        Public ReadOnly Property DatabaseName() As String
            Get
                Return _databaseName
            End Get
        End Property

        Public ReadOnly Property UserID() As String
            Get
                Return _userID
            End Get
        End Property

        Public ReadOnly Property Driver() As String
            Get
                Return _driver
            End Get
        End Property

        ''' <summary>
        ''' Builds a full path starting with the hive's Name (for example HKEY_LOCAL_MACHINE),
        ''' because readRegistryValue uses Registry.GetValue, which takes a full key path rather
        ''' than an open RegistryKey.
        ''' </summary>
        Public Shared ReadOnly Property SystemOdbcRootKey() As String
            Get
                Return composeKeyPath(Registry.LocalMachine, ApplicationParams.Instance().RegistryLocalMachineOdbcSubkey)
            End Get
        End Property

        Public Shared ReadOnly Property UserOdbcRootKey() As String
            Get
                Return composeKeyPath(Registry.CurrentUser, ApplicationParams.Instance().RegistryCurrentUserOdbcSubkey)
            End Get
        End Property

        Public ReadOnly Property IsEmpty() As Boolean
            Get
                ' Uses non-short-circuit And, so the result is True only when server, database and
                ' driver are all blank. UserID does not count.
                Return IsBlank(_server) And _
                       IsBlank(_databaseName) And _
                       IsBlank(_driver)
            End Get
        End Property

        Public ReadOnly Property Provider() As SpojeniDb.ESupportedProviders
            Get
                Return convertOdbcDriverToOleDbProvider(_driver)
            End Get
        End Property

        ''' <summary>
        ''' Guesses from the driver file name. For example, "SQLSRV32.DLL" lowercases to
        ''' "sqlsrv32.dll", which matches and maps to MSSQL_OLEDB. Any driver without "sqlsrv32" or
        ''' "sqlncli", including an empty one, maps to Oracle_Ora_OLEDB.
        ''' </summary>
        Private Shared Function convertOdbcDriverToOleDbProvider(ByVal odbcDriverFileName As String) As SpojeniDb.ESupportedProviders
            ' Nutné odhadnout tudíž nejsou zatím ODBC styl na konverzi hodnot
            Dim driverName As String = odbcDriverFileName.ToLower()

            If driverName.Contains("sqlsrv32") OrElse driverName.Contains("sqlncli") Then
                Return SpojeniDb.ESupportedProviders.MSSQL_OLEDB
            Else
                Return SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
            End If

        End Function

        Public Sub ReadSettings(ByVal sourceName As String)
            ' A blank name throws before any field changes. Otherwise the name is recorded, the
            ' user or system key is picked, and its values are loaded.
            If IsBlank(sourceName) Then
                Throw New ArgumentNullException("sourceName")
            End If

            _sourceName = sourceName

            Dim registryKey As String = chooseHiveKey(sourceName)
            readSettingsFrom(registryKey)
        End Sub

        ''' <summary>
        ''' The user DSN wins only when it is complete, meaning it has a Driver value. Otherwise the
        ''' system path is used even if that key is absent, in which case all values read back
        ''' empty.
        ''' </summary>
        Private Function chooseHiveKey(ByVal sourceName As String) As String
            If canPreferUserSource(composeDataSourceSubKey(sourceName)) Then
                Return ComposeUserSourceKey(sourceName)
            Else
                Return ComposeSystemSourceKey(sourceName)
            End If
        End Function

        Private Shared Function composeDataSourceSubKey(ByVal sourceName As String) As String
            Return Registr.Combine(ApplicationParams.Instance().RegistryCurrentUserOdbcSubkey, sourceName)
        End Function

        Private Shared Function canPreferUserSource(ByVal subKey As String) As Boolean
            ' Pokud existuje klíčová složka daného zdroje dat
            ' Pokud existuje klíčová hodnota "Driver", tudíž kompletní zdroj
            If Registr.Exists(Registry.CurrentUser, subKey) Then
                ' The Using block disposes the key even though the Return leaves from inside it.
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(subKey)
                    Return key.GetValue("Driver") IsNot Nothing
                End Using
            Else
                Return False
            End If
        End Function

        Private Sub readSettingsFrom(ByVal fullSourceKey As String)
            ' A non-empty "Server" value marks a SQL-Server-style entry. Otherwise the
            ' Oracle-style "ServerName" and "UserID" values are read, and _userID is assigned only
            ' on that branch. Database and Driver are read in either case, so an Oracle entry can
            ' still fill DatabaseName.
            _server = readRegistryValue(fullSourceKey, "Server")
            If String.IsNullOrEmpty(_server) Then
                ' tudíž jde o Oracle
                _server = readOracleVariant(fullSourceKey)
                _userID = readOracleUserID(fullSourceKey)
            End If

            _databaseName = readRegistryValue(fullSourceKey, "Database")
            _driver = readRegistryValue(fullSourceKey, "Driver")
        End Sub

        Private Shared Function readOracleVariant(ByVal fullSourceKey As String) As String
            Return readRegistryValue(fullSourceKey, "ServerName")
        End Function

        Private Shared Function readOracleUserID(ByVal fullSourceKey As String) As String
            Return readRegistryValue(fullSourceKey, "UserID")
        End Function

        Public Shared Function ComposeSystemSourceKey(ByVal sourceName As String) As String
            Return Registr.Combine(SystemOdbcRootKey, sourceName)
        End Function

        Public Shared Function ComposeUserSourceKey(ByVal sourceName As String) As String
            Return Registr.Combine(UserOdbcRootKey, sourceName)
        End Function

        Private Shared Function composeKeyPath(ByVal root As RegistryKey, ByVal subKey As String) As String
            Return Registr.Combine(root.Name, subKey)
        End Function

        Private Shared Function readRegistryValue(ByVal sourceKey As String, ByVal itemName As String) As String
            ' With Nothing as the default, Registry.GetValue returns Nothing both when the key and
            ' when the value are missing, and both cases become an empty string here. CStr turns
            ' non-string values, such as a DWORD, into text.
            Dim itemValue As String = CStr(Microsoft.Win32.Registry.GetValue(sourceKey, itemName, Nothing))
            If itemValue Is Nothing Then itemValue = String.Empty
            Return itemValue
        End Function

        Public Sub Validate()
            ' Throws InvalidOperationException naming the source when IsEmpty holds, that is, when
            ' server, database and driver are all blank.
            If IsEmpty Then Throw New InvalidOperationException(String.Format(Constants.OdbcSettingsReaderValidationException, _sourceName))
        End Sub

    End Class
End Namespace
