' Holds the settings for backing up and restoring one SQL Server database and turns them into
' ready backup or restore objects. InitServerAtrib prepares the stored settings and loads them
' into private fields, the properties let a caller edit them, and SaveData writes them back
' through BackupSettingsPersistor. GetBackupObject and GetRestoreObject first check that each
' required field is filled and that a connection can be opened, then hand this instance to the new
' object. Two events let the caller supply a backup file name and answer confirmation prompts. The
' name for a new backup file is built from the stored path, the current time and the version read
' from the database.
Option Explicit On

Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports Syvafen.Fenix.SpolecneKlient

Friend Class clsAttribute

    ''' <summary>
    ''' Raised to ask the caller a yes/no question; the handler writes its answer into uMsgResult,
    ''' which DelejZmenuUmisteni then reads.
    ''' </summary>
    Public Event Confirm(ByVal sMessage As String, ByVal uMsgType As Microsoft.VisualBasic.MsgBoxStyle, ByRef uMsgResult As Microsoft.VisualBasic.MsgBoxResult)
    ''' <summary>
    ''' Raised to ask for a backup file; the handler writes the chosen path into JmenoSouboru, and
    ''' leaving it empty means none was chosen. JeZalohovani is passed through unchanged from
    ''' DelejZmenuUmisteni.
    ''' </summary>
    Public Event DejZalozniSoubor(ByRef JmenoSouboru As String, ByVal JeZalohovani As Boolean)

    Private _dbName As String
    Private _backupPath As String
    Private _dbTemp As String
    Private _admin As String
    Private _password As String
    Private _serverName As String
    ''' <summary>
    ''' When True, DelejZmenuUmisteni asks for a file through the DejZalozniSoubor event; when False
    ''' it changes nothing.
    ''' </summary>
    Private _zmenaUmisteni As Boolean
    ''' <summary>
    ''' Only set by LoadData and CopyFrom; SaveData does not pass it on.
    ''' </summary>
    Private _preskocitValidaci As Boolean
    Private _useWindowsAccount As Boolean

    Public Sub InitServerAtrib()
        ' createRegistryKeyForSettings() should be called first!
        ' Otherwise LoadData() does not work properly!
        createRegistryKeyForSettings()
        LoadData()
    End Sub

    Private Shared Sub createRegistryKeyForSettings()
        Dim key As String

        ' The returned value is not used; only the call itself matters, which is why
        ' InitServerAtrib makes it before LoadData.
        key = Registr.CtiReg("Backup", "Backup", "", "")
    End Sub

    Public ReadOnly Property PreskocitValidaci() As Boolean
        Get
            Return _preskocitValidaci
        End Get
    End Property

    Public Property ZmenaUmisteni() As Boolean
        Get
            Return _zmenaUmisteni
        End Get
        Set(ByVal Value As Boolean)
            _zmenaUmisteni = Value
        End Set
    End Property

    Public Property DBName() As String
        Get
            Return _dbName
        End Get
        Set(ByVal Value As String)
            ' Whitespace-only names count as empty and throw, while an accepted value is stored
            ' with its surrounding spaces.
            If Trim(Value) <> "" Then
                _dbName = Value
            Else
                Throw New InvalidOperationException("Není uvedeno jméno databáze")
            End If
        End Set
    End Property

    Public Property DBTemp() As String
        Get
            Return _dbTemp
        End Get
        Set(ByVal Value As String)
            _dbTemp = Value
        End Set
    End Property

    Public Property backupPath() As String
        Get
            Return _backupPath
        End Get
        Set(ByVal Value As String)
            ' Values CanCreateFile refuses are dropped without an error, so the previous path
            ' stays; accepted ones go through AppendExtension.
            If CanCreateFile(Value) Then _backupPath = AppendExtension(Value)
        End Set
    End Property

    Public ReadOnly Property BackupFileExtension() As String
        Get
            Return ".bak"
        End Get
    End Property

    Public Property Admin() As String
        Get
            Return _admin
        End Get
        Set(ByVal Value As String)
            _admin = Value
        End Set
    End Property

    Public Property Pwd() As String
        Get
            Return _password
        End Get
        Set(ByVal Value As String)
            _password = Value
        End Set
    End Property

    Public Property UseWindowsAccount As Boolean
        Get
            Return _useWindowsAccount
        End Get
        Set(value As Boolean)
            _useWindowsAccount = value
        End Set
    End Property

    Public ReadOnly Property CurrentWindowsAccount As String
        Get
            Return My.User.CurrentPrincipal.Identity.Name
        End Get
    End Property

    ''' <summary>
    ''' Login used for the server: the current Windows identity when UseWindowsAccount is set,
    ''' otherwise the stored Admin name.
    ''' </summary>
    Public ReadOnly Property ResolvedLogin As String
        Get
            If _useWindowsAccount Then
                Return CurrentWindowsAccount
            Else
                Return _admin
            End If
        End Get
    End Property

    Public Property ServerName() As String
        Get
            Return _serverName
        End Get
        Set(ByVal Value As String)
            ' Only an empty string (or Nothing, which VB compares equal to "") is refused; unlike
            ' DBName, a value made of spaces is accepted.
            If (Value <> "") Then
                _serverName = Value
            Else
                Throw New InvalidOperationException("Zadaný soubor databáze neexistuje")
            End If
        End Set
    End Property

    Public ReadOnly Property BackupFileFilter() As String
        Get
            ' Uses the dialog filter form "description|pattern".
            Return "Nekomprimovaná záloha MSDE (*.bak)|*.bak"
        End Get
    End Property

    ''' <summary>
    ''' Replaces whatever follows the last dot with .bak and expands to a full path, so
    ''' "zal\fenix.old" becomes the full path of "zal\fenix.bak". A value with no dot is returned as
    ''' given, with neither extension nor path expansion.
    ''' </summary>
    Private Function AppendExtension(ByVal sFile As String) As String
        Dim nBodPos As Integer

        nBodPos = InStrRev(sFile, ".")
        If nBodPos > 0 Then
            sFile = Left(sFile, nBodPos - 1)
            sFile = IO.Path.GetFullPath(sFile & BackupFileExtension)
        End If

        Return sFile
    End Function

    ''' <summary>
    ''' Throws InvalidOperationException for the first required field that is empty; because VB
    ''' treats a Nothing string as equal to "", unset fields fail here too. Only after all four pass
    ''' is a test connection opened.
    ''' </summary>
    Private Sub CanStart(ByVal AutoRun As Boolean, ByVal HideWithinProcess As Boolean, ByVal LogID As String)
        Dim connection As ServerConnection

        If _dbName = "" Then
            Throw New InvalidOperationException("Není vyplněn databázový soubor")
        End If

        If _backupPath = "" Then
            Throw New InvalidOperationException("Není vyplněna cesta, kam umístit zálohu databáze")
        End If

        If _dbTemp = "" Then
            Throw New InvalidOperationException("Není nastavena systémová proměnná TEMP")
        End If

        If _serverName = "" Then
            Throw New InvalidOperationException("Není vyplněn název serveru")
        End If

        ' zkusíme, jestli se dá připojit
        connection = ConnectionTester.BuildConnectedConnectionOrThrow(Me, AutoRun, HideWithinProcess, LogID)
        ' The connection only proves the server can be reached and is closed at once; a failure
        ' from ConnectionTester propagates out of CanStart.
        connection.Disconnect()
        connection = Nothing
    End Sub

    ''' <summary>
    ''' Validation runs before the object is created, so no backup object is returned for incomplete
    ''' settings or an unreachable server. The new object gets this instance and the three run
    ''' options.
    ''' </summary>
    Public Function GetBackupObject(ByVal AutoRun As Boolean, ByVal HideWithinProcess As Boolean, ByVal LogID As String) As clsBackUp
        CanStart(AutoRun, HideWithinProcess, LogID)
        Dim objBackup As New clsBackUp

        objBackup.Atribute = Me
        objBackup.AutoRun = AutoRun
        objBackup.HideWithinProcess = HideWithinProcess
        objBackup.LogID = LogID

        Return objBackup
    End Function

    ''' <summary>
    ''' Same checks and hand-over as GetBackupObject, for a restore object.
    ''' </summary>
    Public Function GetRestoreObject(ByVal AutoRun As Boolean, ByVal HideWithinProcess As Boolean, ByVal LogID As String) As clsRestore
        CanStart(AutoRun, HideWithinProcess, LogID)
        Dim objRestore As New clsRestore

        objRestore.Atribute = Me
        objRestore.AutoRun = AutoRun
        objRestore.HideWithinProcess = HideWithinProcess
        objRestore.LogID = LogID

        Return objRestore
    End Function

    Public Sub LoadData()
        Dim sServer As String
        Dim sDatabase As String
        Dim sBackupPath As String
        Dim sAdmin As String
        Dim sPassword As String
        Dim bZmenaUmisteni As Boolean
        Dim bPreskocitValidaci As Boolean

        ' Each string starts empty, so anything the persistor does not fill ends up as "" in the
        ' fields.
        sDatabase = ""
        sBackupPath = ""
        sAdmin = ""
        sPassword = ""
        sServer = ""

        ' The temp folder is a FENIX subfolder of the user temp directory, created if missing; it
        ' is set before the persistor call because _dbTemp is passed to it.
        _dbTemp = My.Computer.FileSystem.SpecialDirectories.Temp()
        _dbTemp = IO.Path.Combine(_dbTemp, "FENIX")
        If Not IO.Directory.Exists(_dbTemp) Then
            IO.Directory.CreateDirectory(_dbTemp)
        End If

        BackupSettingsPersistor.NaplnHodnotyZRegistruMSDE(sAdmin, sPassword, sBackupPath, sDatabase, sServer, _
            bZmenaUmisteni, bPreskocitValidaci, _useWindowsAccount, _dbTemp)

        ' Fields are set directly, bypassing the DBName, ServerName and backupPath checks, so
        ' blank stored values load without an exception and are caught later by CanStart.
        _admin = sAdmin
        _password = sPassword
        _serverName = sServer
        _backupPath = sBackupPath
        _dbName = sDatabase
        _zmenaUmisteni = bZmenaUmisteni
        _preskocitValidaci = bPreskocitValidaci
    End Sub

    Public Sub SaveData()
        Dim sPassword As String
        Dim sAdmin As String
        Dim sServer As String
        Dim sBackupPath As String
        Dim sDatabase As String
        Dim bZmenaUmisteni As Boolean

        sAdmin = _admin
        sPassword = _password
        sServer = _serverName
        sBackupPath = _backupPath
        sDatabase = _dbName
        bZmenaUmisteni = _zmenaUmisteni

        ' PreskocitValidaci is not among the values passed for saving.
        BackupSettingsPersistor.UlozHodnotyDoRegistru(sAdmin, sPassword, sBackupPath, _
            sDatabase, sServer, bZmenaUmisteni, _useWindowsAccount, _dbTemp)
    End Sub

    ''' <summary>
    ''' Takes every stored value over from source, field by field like LoadData, so values the
    ''' setters would refuse are copied too. Event handlers stay with their own objects.
    ''' </summary>
    Public Sub CopyFrom(ByVal source As clsAttribute)
        _dbName = source._dbName
        _backupPath = source._backupPath
        _dbTemp = source._dbTemp
        _admin = source._admin
        _password = source._password
        _serverName = source._serverName
        _zmenaUmisteni = source._zmenaUmisteni
        _preskocitValidaci = source._preskocitValidaci
        _useWindowsAccount = source._useWindowsAccount
    End Sub

    ''' <summary>
    ''' Only when ZmenaUmisteni is set, keeps raising DejZalozniSoubor until the handler supplies a
    ''' name or the Confirm handler answers Yes to aborting; any other answer asks again. Returns
    ''' True and stores the name only when one was given, otherwise False with the path unchanged.
    ''' </summary>
    Public Function DelejZmenuUmisteni(ByVal JeZalohovani As Boolean) As Boolean
        Dim Jmeno As String = String.Empty
        DelejZmenuUmisteni = False
        Dim uRes As MsgBoxResult
        If _zmenaUmisteni Then
            Do
                ' Cleared each round so the handler starts empty and an earlier answer is not
                ' reused.
                Jmeno = ""
                RaiseEvent DejZalozniSoubor(Jmeno, JeZalohovani)
                If Jmeno = "" Then
                    RaiseEvent Confirm("Dokud neurčíte soubor, program nemůže pokračovat." + vbCrLf + vbCrLf + _
                                       "Opravdu přerušit program?", _
                                       MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, _
                                       uRes)

                    If uRes = MsgBoxResult.Yes Then
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            Loop
        End If
        If Jmeno <> "" Then
            ' Assigned to the field, not through backupPath, so neither CanCreateFile nor
            ' AppendExtension is applied to the chosen name.
            _backupPath = Jmeno
            DelejZmenuUmisteni = True
        End If
    End Function

    ''' <summary>
    ''' For a backup the name is directory + base name + " (yyyy-MM-dd HH-mm)" + " (verze-DB-N)" +
    ''' ".bak", so base "fenix" with version 123456 gives "fenix (&lt;time stamp&gt;)
    ''' (verze-DB-123456).bak"; otherwise it is directory + base name + ".bak", with no database
    ''' access.
    ''' </summary>
    Public Function BuildNewBackupFileName(ByVal jeZaloha As Boolean, ByVal AutoRun As Boolean, ByVal HideWithinProcess As Boolean, ByVal LogID As String) As String
        Dim verze As String
        Dim extractedBaseName As String
        Dim name As String

        verze = String.Empty
        If jeZaloha Then
            verze = getDbVersion(AutoRun, HideWithinProcess, LogID)
            verze = " (verze-DB-" + verze + ")"
        End If
        ' Stripping an earlier time and version suffix keeps names from growing when the stored
        ' path is itself a previous dated backup.
        extractedBaseName = extractBaseName(backupPath)

        ' The time uses 24-hour form with hyphens instead of colons, which are not allowed in file
        ' names.
        name = IO.Path.Combine(IO.Path.GetDirectoryName(backupPath), extractedBaseName + IIf(jeZaloha, " (" + Now.ToString("yyyy-MM-dd HH-mm") + ")", "").ToString + verze + BackupFileExtension)

        Return name
    End Function

    Private Function extractBaseName(ByVal backupPath As String) As String
        Dim name As String

        name = IO.Path.GetFileNameWithoutExtension(backupPath)

        ' bude-li to končit ve formě konkrétní verze, oseknu to
        If name Like "* (####-##-## ##-##) (verze-DB-######)" Then
            name = Trim(StringRoutines.Instance.RemoveEnclosedText(name, "(", ")"))
        End If

        Return name
    End Function

    ''' <summary>
    ''' Returns the highest verze in fenix.sau_verzedb as text, "0" when the table is empty, or a
    ''' fixed message when the table does not exist; a missing database throws.
    ''' </summary>
    Private Function getDbVersion(ByVal AutoRun As Boolean, ByVal HideWithinProcess As Boolean, ByVal LogID As String) As String
        Dim connection As ServerConnection
        Dim fenixServer As Server
        Dim fenixDb As Database
        Dim sauVerzeDbTable As Table
        Dim ds As DataSet
        Dim dt As DataTable
        Dim result As String
        Dim q As String

        connection = Nothing
        result = String.Empty
        Try
            connection = ConnectionTester.BuildConnectedConnectionOrThrow(Me, AutoRun, HideWithinProcess, LogID)
            fenixServer = New Server(connection)
            fenixDb = fenixServer.Databases(_dbName)
            If fenixDb Is Nothing Then
                Throw New InvalidOperationException(String.Format("Nenalezena databáze ""{0}"".", _dbName))
            End If
            ' SMO returns Nothing for an absent table, which becomes a message instead of an
            ' error, so a backup can still be named.
            sauVerzeDbTable = fenixDb.Tables("sau_verzedb", "fenix")
            If sauVerzeDbTable Is Nothing Then
                result = "neobsahuje tabulku verzi"
            Else
                q = "select isnull(max(verze),0) from fenix.sau_verzedb"
                ds = fenixDb.ExecuteWithResults(q)
                dt = ds.Tables(0)
                ' Str puts a leading space before non-negative numbers, so 123456 becomes "
                ' 123456", hence the Trim.
                result = Trim(Str(dt.Rows(0)(0)))
            End If
        Finally
            ' Runs on success and on every exception, so an opened connection is always closed;
            ' connection stays Nothing if opening failed.
            If Not connection Is Nothing Then
                connection.Disconnect()
                connection = Nothing
            End If
        End Try
        Return result
    End Function

End Class
