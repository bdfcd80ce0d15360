' Stores files as binary rows in a configurable table, links them to records of other tables, and
' exposes all of this to COM as FileStore. A caller either creates the object with the
' parameterless constructor and then calls Initialize, or uses the three-argument constructor.
' Both set the main connection string, build the store connection string in
' BuildAndVerifyFileStoreConstr and set _Initialized, which many public members check through
' IsNotInitialized before using the database. Files go in as content bytes or as a bare path with
' NULL content, and come out through SaveFileFromDbToFolder, ShowFileFromDb and Document objects.
' Log rows go to sau_logfenix over the main connection, while file rows use the store connection,
' which may point to a separate SQL Server or Oracle database.
Imports System.Data.Oledb
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb
Imports Syvafen.Fenix.SpolecneKlient.SauUzivNastaveni

''' <summary>
''' ComClass uses the three GUID constants below as the COM class, interface and events identifiers,
''' so changing any of them changes the identity that COM clients register against.
''' </summary>
<ComClass(FileStore.ClassId, FileStore.InterfaceId, FileStore.EventsId)>
Public NotInheritable Class FileStore

#Region "COM IDs"
    Public Const ClassId As String = "71e848d5-e212-4122-94f2-478c31c4a8a3"
    Public Const InterfaceId As String = "3cda9eb9-6bc7-4e07-9a9e-b1b4e2f91c4b"
    Public Const EventsId As String = "4d510215-023b-4052-9a77-96e24d99732d"
#End Region

#Region "klíče konfigurace"
    ''' <summary>
    ''' Names of global settings read by BuildAndVerifyFileStoreConstr through GetGlobal on the main
    ''' connection; they decide whether files live in the main database or in an external one.
    ''' </summary>
    Friend Const KEY_EXTERN = "SAU_SouboryExtern"
    Friend Const KEY_PROVIDER = "SAU_SouboryProvider"
    Friend Const KEY_SERVER = "SAU_SouboryServer"
    Friend Const KEY_DATABASE = "SAU_SouboryDatabase"
    Friend Const KEY_TABLE = "SAU_SouboryTable"
    ''' <summary>
    ''' Text that GetTableDataSize returns when the size cannot be determined, including for Oracle
    ''' connection strings.
    ''' </summary>
    Friend Const UNKNOWN = "N/A"
#End Region

    ''' <summary>
    ''' Written into the vazba_typ column of every log row produced by LogFenixEvent.
    ''' </summary>
    Friend Const SUB_KEY As String = "File2Db"      'název vazby při zápise do logu

    ''' <summary>
    ''' Connection string of the main database, used for logging and for the vazba_soubor link table
    ''' in GetBoundDocuments.
    ''' </summary>
    Private _ConStrFenix As String = ""
    ''' <summary>
    ''' Connection string of the database that holds the file table; it equals _ConStrFenix when the
    ''' external store is not enabled.
    ''' </summary>
    Private _ConStrSoubory As String = ""
    ''' <summary>
    ''' Default file table name, replaced only when the external store is enabled and KEY_TABLE
    ''' holds a non-blank value.
    ''' </summary>
    Private _TableName As String = "soubory"
    Private _Initialized As Boolean = False
    Private _AppName As String = ""
    Private _UserName As String = ""

    ''' <summary>
    ''' Filled by BuildAndVerifyFileStoreConstr, either from the KEY_SERVER and KEY_DATABASE
    ''' settings or parsed from the main connection string; used only for display through the public
    ''' properties.
    ''' </summary>
    Private _StoreServer As String = ""
    Private _StoreDatabase As String = ""

    ''' <summary>
    ''' Passed unchanged to frmSpravaSouboru by ShowFormWithBoundedDocuments to set what the user
    ''' may do with bound documents.
    ''' </summary>
    Public Enum ERightFilesForm
        Prohlížení
        Přidání_dokumentu
        Všechny_operace
    End Enum

    ''' <summary>
    ''' Chooses which direction frmExportImportSoubory works in when it is opened by
    ''' ImportExportedFilesToDb or ExportFilesFromDb.
    ''' </summary>
    Friend Enum ETypOperace
        ImportToDb
        ExportFromDb
    End Enum

    ''' <summary>
    ''' Descriptions are cut to this many characters on both insert and update, so a longer
    ''' description is stored truncated and may no longer match when searched by
    ''' GetIdSouborDlePopisu.
    ''' </summary>
    Private Const MAX_DESCRIPTION_LENGTH As Integer = 80

    ''' <summary>
    ''' Parameterless constructor needed for COM creation; the object stays uninitialized until
    ''' Initialize is called, so guarded members refuse to work until then.
    ''' </summary>
    Public Sub New()

    End Sub

#Region "Konstruktory"
    Public Sub New(ByVal conString As String, ByVal vAppName As String, ByVal vUserName As String)
        _AppName = vAppName
        _UserName = vUserName
        _ConStrFenix = conString
        Dim ErrorMessage As String = ""
        ' And, not AndAlso, evaluates both sides, so the store connection string is built and
        ' checked even when the main connection string fails verification. The object counts as
        ' initialized only when both checks pass.
        _Initialized = VerifyConnString(_ConStrFenix, ErrorMessage, True) And BuildAndVerifyFileStoreConstr()
        ' The log row is written whether or not initialization succeeded; a logging failure throws
        ' out of the constructor.
        LogFenixEvent("Připojena knihovna <File2Db> z počítače " & Environment.MachineName)
    End Sub
#End Region


    'vrací zda je knihovna inicializována (byla volána proměnná _Initialized=true)
    Public ReadOnly Property Initialized() As Boolean
        Get
            Return _Initialized
        End Get
    End Property

    Friend ReadOnly Property TableName() As String
        Get
            Return _TableName
        End Get
    End Property

    'vrací připojovací řetězec k databázi, ve které jsou uloženy soubory
    Friend Property ConStrSoubory() As String
        Get
            Return _ConStrSoubory
        End Get
        Set(ByVal Value As String)
            _ConStrSoubory = Value
        End Set
    End Property

    'vrací připojovací řetězec k databázi Fenix
    Public ReadOnly Property ConStrFenix() As String
        Get
            Return _ConStrFenix
        End Get
    End Property

    'vrací název aplikace, která ovládá tuto knihovnu
    Public ReadOnly Property AppName() As String
        Get
            Return _AppName
        End Get
    End Property

    'vrací login uzivatele, který ovládá tuto knihovnu
    Public ReadOnly Property UserName() As String
        Get
            Return _UserName
        End Get
    End Property


    'vrací name serveru, na kterém je uloženo úložiště souborové
    Public ReadOnly Property StoreServer() As String
        Get
            Return _StoreServer
        End Get
    End Property

    'vrací name databáze, na které je uloženo úložiště souborové
    Public ReadOnly Property StoreDatabase() As String
        Get
            Return _StoreDatabase
        End Get
    End Property


    ''' <summary>
    ''' When KEY_EXTERN parses to 1 through Val, a new OLE DB connection string is built for the
    ''' external server. It uses SQLOLEDB with Initial Catalog, or OraOLEDB when KEY_PROVIDER is
    ''' exactly "Oracle" (case-sensitive), and reuses User Id and Password parsed from the main
    ''' connection string. Otherwise the main connection string is reused, and the server and
    ''' database names are parsed out of it. The result is whatever VerifyConnString reports for the
    ''' final store connection string.
    ''' </summary>
    Friend Function BuildAndVerifyFileStoreConstr() As Boolean
        If Val(GetGlobal(_ConStrFenix, KEY_EXTERN, "")) = 1 Then    '<gbl.sau_souboryextern>="1" -> datovy soubor je ulozen v alternativní db  (jinak je v databázi aplikace)
            _StoreServer = GetGlobal(_ConStrFenix, KEY_SERVER, "")
            _StoreDatabase = GetGlobal(_ConStrFenix, KEY_DATABASE, "")

            ' The comparison is exact, so a value such as "oracle" or "ORACLE" selects the
            ' SQLOLEDB branch.
            Dim makeConStrORA As Boolean = IIf(GetGlobal(_ConStrFenix, KEY_PROVIDER, "") = "Oracle", True, False)
            Dim TableNameFromRegistry As String = GetGlobal(_ConStrFenix, KEY_TABLE, "")
            ' A blank setting keeps the default table name "soubory" set on the field.
            If Not Trim(TableNameFromRegistry) = "" Then _TableName = TableNameFromRegistry
            _ConStrSoubory = "Provider="
            If Not makeConStrORA Then
                _ConStrSoubory &= "SQLOLEDB;Data Source=" & _StoreServer & ";Initial Catalog=" & _StoreDatabase & ";User Id =" & GetParsedValue(_ConStrFenix, "User Id") & ";Password=" & GetParsedValue(_ConStrFenix, "Password") & ";"
            Else
                ' The Oracle form carries no Initial Catalog; the Data Source alone selects the
                ' target, and _StoreDatabase is read but not used here.
                _ConStrSoubory &= "OraOLEDB.Oracle;Data Source=" & _StoreServer & ";User ID=" & GetParsedValue(_ConStrFenix, "User Id") & ";Password=" & GetParsedValue(_ConStrFenix, "Password")
            End If
        Else             'grp.soubory v hlavni databazi
            _ConStrSoubory = _ConStrFenix
            _StoreServer = GetParsedValue(_ConStrFenix, "Data Source")
            _StoreDatabase = GetParsedValue(_ConStrFenix, "Initial Catalog")
        End If

        Dim ErrorMessage As String = ""
        Return VerifyConnString(_ConStrSoubory, ErrorMessage, True)
    End Function

#Region "Helper metody"
    ''' <summary>
    ''' Runs two scalar queries on one open connection: first the stored name, returned through
    ''' fileName, then the content. A NULL content returns Nothing, which callers treat as a row
    ''' that holds only a path reference in jmenosoub. The early return still disposes the
    ''' connection through Using.
    ''' </summary>
    Private Function GetFileAsByteArrayFromDb(ByVal idSoubor As Integer, ByRef fileName As String) As Byte()
        Dim fileContent As Byte() = Nothing
        Using Connect As New OleDbConnection(_ConStrSoubory)
            Connect.Open()
            Using Comm As New OleDbCommand("SELECT jmenosoub FROM " & TableName & " WHERE id_soubor=?", Connect)
                Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                fileName = Comm.ExecuteScalar.ToString
            End Using
            Using Comm As New OleDbCommand("SELECT obsah FROM " & TableName & " WHERE id_soubor=?", Connect)
                Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                Dim result As Object = Comm.ExecuteScalar
                If result Is DBNull.Value Then Return Nothing
                fileContent = DirectCast(result, Byte())
            End Using
            Connect.Close()
        End Using
        Return fileContent
    End Function

    Private Function GetFileAsStringFromDb(ByVal idSoubor As Integer, ByRef fileName As String) As String
        Dim fileContent As String

        Using Connect As New OleDbConnection(_ConStrSoubory)
            Connect.Open()
            Using Comm As New OleDbCommand("SELECT jmenosoub FROM " & TableName & " WHERE id_soubor=?", Connect)
                Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                fileName = Comm.ExecuteScalar.ToString
            End Using

            Using Comm As New OleDbCommand("SELECT obsah FROM " & TableName & " WHERE id_soubor=?", Connect)
                Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                Dim arrByte As Byte() = Comm.ExecuteScalar
                fileContent = New UTF8Encoding().GetString(arrByte)
            End Using
            Connect.Close()
        End Using

        Return fileContent
    End Function

    ''' <summary>
    ''' A Nothing array writes no file at all, so the target keeps whatever it held before;
    ''' FileMode.Create overwrites an existing file without asking.
    ''' </summary>
    Private Sub SaveByteArrayToFile(ByVal arrByte As Byte(), ByVal fullFileName As String)
        If arrByte Is Nothing Then Return

        Using fs As New FileStream(fullFileName, FileMode.Create)
            fs.Write(arrByte, 0, arrByte.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Shared guard for public entry points: it shows a message box and returns True when the
    ''' object is not initialized, so the caller exits with its default result.
    ''' </summary>
    Private Function IsNotInitialized() As Boolean
        If Not Me.Initialized Then
            MsgBox("Knihovna nebyla správně inicilizována" & vbCrLf & "(Nebyla volána metoda Initialize() nebo tato metoda skončila neúspěšně", MsgBoxStyle.Critical, "Pozor")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Errors are swallowed on purpose, as the file may still be open in its viewer; a failed
    ''' delete leaves the temporary file in place.
    ''' </summary>
    Private Sub deleteFileSafely(ByVal fullFileName As String)
        Try
            If File.Exists(fullFileName) Then File.Delete(fullFileName)
        Catch ex As Exception
            'nic - slouží jen k čištění za potu - čištění v hlavním programu při zabíjení adresáře
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Returns the table's data size as text by calling the SQL Server procedure sp_spaceused and
    ''' reading its "data" column. Val takes the leading number of that text, which the procedure
    ''' reports in kilobytes. Example: a value of "2048 KB" gives 2048, which is over 1000, so 2048
    ''' / 1024 = 2.0 and the result is "2.0 MB". Oracle connection strings, detected by a
    ''' case-sensitive match on "msdaora;" or "Oracle", return UNKNOWN at once.
    ''' </summary>
    Friend Function GetTableDataSize(ByVal TableName As String, ByVal conStr As String) As String
        Dim TableSize As String = UNKNOWN
        ' A negative value means no row was read, which ends as UNKNOWN in the branch below.
        Dim bytes As Single = -1        '=nezjištěno

        If InStr(conStr, "msdaora;", CompareMethod.Binary) > 0 Or InStr(conStr, "Oracle", CompareMethod.Binary) > 0 Then
            Return TableSize
        Else
            Try
                Using ddl As New OleDbConnection(conStr)
                    ddl.Open()

                    Using readSizeCmd As New OleDbCommand("sp_spaceused", ddl)
                        readSizeCmd.CommandType = CommandType.StoredProcedure
                        readSizeCmd.Parameters.Add(New OleDbParameter("@objname", OleDbType.VarChar)).Value = TableName
                        Using reader As OleDbDataReader = readSizeCmd.ExecuteReader
                            With reader
                                While .Read
                                    bytes = Val(.Item("data"))
                                End While
                            End With
                        End Using
                    End Using
                End Using

                ' bytes holds kilobytes at this point, so dividing by 1024 twice gives gigabytes,
                ' and the thresholds 10000000 and 1000 are in KB.
                If bytes > 10000000 Then            '10 000 MB, tzn.... 10 GB
                    TableSize = Format(bytes / 1024 / 1024, "# ### ##0.0 ") & "GB"
                ElseIf bytes > 1000 Then
                    TableSize = Format(bytes / 1024, "# ### ##0.0 ") & "MB"
                ElseIf bytes < 0 Then
                    TableSize = UNKNOWN
                Else
                    TableSize = Format(bytes, "# ### ##0.0 ") & "KB"
                End If

            Catch ex As Exception
                ' A wrong table name only shows a message and returns UNKNOWN; any other error is
                ' wrapped and rethrown to the caller.
                If InStr(ex.Message, "Invalid object name") > 0 Then
                    MsgBox("Chybné jméno tabulky: " & TableName, MsgBoxStyle.Critical, "Pozor")
                Else
                    Throw New Exception("Nastala chyba zjišťování velikosti tabulky <" & TableName & ">", ex)
                End If
            End Try
            ' Trim removes the padding that the literal spaces in the format pattern can leave
            ' around the number.
            Return Trim(TableSize)
        End If
    End Function

    ''' <summary>
    ''' Opens the file through the shell with its associated program and blocks until that process
    ''' exits. This matters because ShowFileFromDb deletes its temporary copy as soon as this method
    ''' returns. The pauses before and after are fixed delays.
    ''' </summary>
    Friend Sub ShowFile(ByVal fullFileName As String)
        If IsNotInitialized() Then Exit Sub

        Threading.Thread.Sleep(1000)

        If IO.File.Exists(fullFileName) Then
            Try
                Dim pStartInfo As New ProcessStartInfo(fullFileName)
                pStartInfo.UseShellExecute = True

                Using pr As New Process
                    pr.StartInfo = pStartInfo
                    pr.Start()
                    pr.WaitForExit()

                    Threading.Thread.Sleep(100)
                End Using

            Catch ex As Exception
                ' Matches the start of a localized exception text. In that case the user is asked
                ' to press OK only after closing the viewer, and the message box keeps the method
                ' blocked until then.
                If ex.Message.StartsWith("K tomuto objektu") Then
                    MsgBox("Pokračujte klepnutím na OK po zavření zobrazeného souboru", MsgBoxStyle.Information, "Upozornění")
                Else
                    MsgBox("Soubor " & Path.GetFileName(fullFileName) & " se nepodařilo zobrazit" & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "Pozor")
                End If
            End Try
        Else
            MsgBox("Soubor " & Path.GetFileName(fullFileName) & " neexistuje", MsgBoxStyle.Exclamation, "Pozor")
        End If
    End Sub

    'conversions
    Friend Shared Function convertCharToUnload(ByRef charValue As String) As String
        Dim result As String = ""
        Dim newChar As String = ""

        For i As Integer = 1 To Len(charValue)
            newChar = Mid(charValue, i, 1)
            Select Case Asc(newChar)
                ' The "|" character is escaped along with control characters, so the output never
                ' contains a raw "|" and that character can separate fields.
                Case Is < 32, Is = 124
                    newChar = "\" & Format(Asc(newChar), "000")
                Case Is = 92
                    newChar = "\\"
            End Select
            result = result & newChar
        Next

        Return result

    End Function

    ''' <summary>
    ''' Reverses convertCharToUnload by reading the string left to right. "\\" gives one backslash
    ''' and "\" followed by three digits gives Chr of that number, with i advanced past the consumed
    ''' characters (VB allows changing the For variable). A backslash matching neither pattern is
    ''' copied as is. Example: "x\\123" gives "x\123", because the doubled backslash is consumed
    ''' first and "123" then stays literal.
    ''' </summary>
    Friend Shared Function convertCharFromUnload(ByRef charValue As String) As String
        Dim result As String = ""
        Dim newChar As String = ""
        Dim isTelo As Boolean

        For i As Integer = 1 To Len(charValue)
            newChar = Mid(charValue, i, 1)
            If Asc(newChar) = 92 Then     '\
                isTelo = False
                ' The bounds checks keep Mid from reading past the end when a backslash is the
                ' last character, or when fewer than three characters follow it.
                If Not (i + 1 > Len(charValue)) Then
                    If Asc(Mid(charValue, i + 1, 1)) = 92 Then          '\\
                        newChar = "\"
                        i = i + 1
                        isTelo = True
                    End If
                End If
                If Not (isTelo) Then
                    If Not (i + 3 > Len(charValue)) Then
                        If IsNumeric(Mid(charValue, i + 1, 1)) And IsNumeric(Mid(charValue, i + 2, 1)) And IsNumeric(Mid(charValue, i + 3, 1)) Then     '1=tabulator
                            newChar = Chr(CInt(Mid(charValue, i + 1, 3)))
                            i = i + 3
                            isTelo = True
                        End If
                    End If
                End If
            End If
            result = result & newChar
        Next
        Return result
    End Function

    ''' <summary>
    ''' Formats a byte count. The thresholds are decimal (10^9, 10^6, 10^3), but the divisions are
    ''' by powers of 1024. Example: 1 500 000 bytes passes the 1 000 000 test and gives 1500000 /
    ''' 1048576, about 1.4 MB. A negative count returns the "&lt;Nezjištěno&gt;" placeholder.
    ''' </summary>
    Friend Shared Function GetFormatedSize(ByVal bytes As Long) As String
        Dim size As String = "<Nezjištěno>"
        If bytes >= 0 Then
            If bytes > 1000000000 Then
                size = Format(bytes / 1024 / 1024 / 1024, "# ##0.0 ") & "GB"
            ElseIf bytes > 1000000 Then
                size = Format(bytes / 1024 / 1024, "# ##0.0 ") & "MB"
            ElseIf bytes > 1000 Then
                size = Format(bytes / 1024, "# ##0.0 ") & "KB"
            Else
                size = Format(bytes, "# ##0.0 ") & "B"
            End If
        End If
        Return size
    End Function

    ''' <summary>
    ''' Inserts one row into sau_logfenix over the main connection, inside a ReadCommitted
    ''' transaction. The key comes from GetNextID in the same transaction, so taking the key and
    ''' inserting the row commit together. Text fields are cut to their column widths: 250, 8 and 20
    ''' characters. The date column gets the full timestamp, and cas gets the time as text. On any
    ''' error the transaction is rolled back if it was started, and a wrapped exception is thrown.
    ''' Callers that must not fail on logging wrap this call in their own empty Try.
    ''' </summary>
    Friend Sub LogFenixEvent(ByVal Description As String)
        Dim trans As OleDbTransaction = Nothing     'používá se z obou částí "try - catch"
        Using verifyConnection As New OleDbConnection(_ConStrFenix)
            Try
                verifyConnection.Open()
                trans = verifyConnection.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim IdSauLogFenix As Integer = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetNextID("sau_logfenix", "klic", verifyConnection, trans)
                'vytvoření záznamu
                Using cmdIns As New OleDbCommand("INSERT INTO sau_logfenix (klic ,popis ,uloha ,login_uziv ,info ,datum ,cas, vazba_typ)" & _
                                                "VALUES (?,?,?, ?,?,?, ?, ?)", _
                                                  verifyConnection, trans)
                    cmdIns.Parameters.Add(New OleDbParameter("@klic", OleDbType.Integer)).Value = IdSauLogFenix
                    cmdIns.Parameters.Add(New OleDbParameter("@popis", OleDbType.VarChar)).Value = Left(Description, 250)
                    cmdIns.Parameters.Add(New OleDbParameter("@uloha", OleDbType.Char)).Value = Left(Me.AppName, 8)
                    ' A space is appended before Left so that an empty user name still stores one
                    ' character.
                    cmdIns.Parameters.Add(New OleDbParameter("@login_uziv", OleDbType.VarChar)).Value = Left(Me.UserName & " ", 20)
                    cmdIns.Parameters.Add(New OleDbParameter("@info", OleDbType.Char)).Value = "I"
                    cmdIns.Parameters.Add(New OleDbParameter("@datum", OleDbType.Date)).Value = Now
                    cmdIns.Parameters.Add(New OleDbParameter("@cas", OleDbType.Char)).Value = Now.ToString("HH:mm:ss")
                    cmdIns.Parameters.Add(New OleDbParameter("@vazba_typ", OleDbType.VarChar)).Value = SUB_KEY
                    cmdIns.ExecuteNonQuery()
                    trans.Commit()
                End Using
                verifyConnection.Close()
            Catch ex As Exception
                Try
                    If Not trans Is Nothing Then trans.Rollback()
                Catch
                End Try
                Throw New Exception("Nastala chyba zaznamenávání události" & vbCrLf & ex.Message, ex)
            End Try
        End Using
    End Sub

#Region "public sub, function"
    'pripravime si connection stringy
    Public Function Initialize(gConnect As String, vAppName As String, vUserName As String) As Boolean
        _AppName = vAppName
        _UserName = vUserName
        _ConStrFenix = GetNetConstrFromDsnConnect(gConnect)

        Dim ErrorMessage As String = ""
        _Initialized = VerifyConnString(_ConStrFenix, ErrorMessage, False) And BuildAndVerifyFileStoreConstr()

        If _Initialized Then
            LogFenixEvent("Připojena knihovna <File2Db> z počítače " & Environment.MachineName)
        Else
            ' Left with the position of ";Password=" keeps the text up to and including the
            ' semicolon before the password, so the password does not appear in the message. If
            ' that marker is missing, InStr gives 0 and no connection text is shown.
            Throw New Exception("Nastala chyba při připojování knihovny:" & ErrorMessage & vbCrLf & vbCrLf & "připojovaný constring:" & vbCrLf & Left(_ConStrFenix, InStr(_ConStrFenix, ";Password=")) & " (heslo skryté)")
        End If

        Return Me.Initialized
    End Function

    'ziskame soubor a ulozime jej do cesty folderToSave
    'vraci: bFileSaved=true, pokud se podarilo soubor ulozit
    'vraci: savedFullFileName = kompletni nazev souboru po ulozeni
    Public Function SaveFileFromDbToFolder(ByVal idSoubor As Integer, ByVal folderToSave As String, ByVal openAfterSaving As Boolean, ByRef savedFullFileName As String) As Boolean       'string s cestou ke ke složce bez zpětného lomítka na konci, kam se má soubor uložit; nastavi bSaved na true, pokud se podarilo soubor ulozit 
        Dim bSaved As Boolean = False       'výchozí hodnota

        If IsNotInitialized() Then Return bSaved
        If Not Directory.Exists(folderToSave) Then
            MsgBox("Složka " & folderToSave & " neexistuje", MsgBoxStyle.Exclamation, "Pozor")
            Return bSaved
        End If

        '1/získáme soubor, jméno souboru vy vyplní externí proměnnou <fileName> 
        Dim fileName As String = ""
        Dim fileContent As Byte() = GetFileAsByteArrayFromDb(idSoubor, fileName)

        'pokud je obsah prázdný, zjistit, zda se nejedná o soubor uložený pouze jako odkaz (a soubor as one existuje)
        Dim fullFileName As String = folderToSave & IIf(Not Right(folderToSave, 1) = "\", "\", "").ToString & Path.GetFileName(fileName)
        If fileContent Is Nothing Then
            If Not File.Exists(fileName) Then
                MsgBox("Soubor s ID=" & idSoubor & " nemá obraz uložen v databázi a soubor " & fileName & " nebyl nalezen", MsgBoxStyle.Exclamation, "Pozor")
                Return bSaved
            Else        'soubor existuje, mám na něj odkaz, ale obraz není uložen v databázi -> hodím soubor do požadované cesty
                ' Both confirmation dialogs default to No, and answering No at either one returns
                ' False without copying.
                If MsgBox("Soubor není uložen v databázi, ale pouze ve souborovém systému v " & fileName & vbCrLf & vbCrLf & "Chcete ho přesunout do složky " & folderToSave & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.Yes Then
                    If File.Exists(fullFileName) Then
                        If MsgBox("Soubor <" & fullFileName & "> již existuje" & vbCrLf & "Přepsat?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then Return bSaved
                    End If
                    File.Copy(fileName, fullFileName, True)
                    LogFenixEvent("Soubor " & fileName & " byl zkopírován do složky " & folderToSave & " na počítači " & Environment.MachineName)
                    bSaved = True
                Else
                    Return bSaved
                End If
            End If
        Else
            '3/uložíme soubor
            SaveByteArrayToFile(arrByte:=fileContent, fullFileName:=fullFileName)
        End If

        '4/zobrazíme soubor, pokud je požadavek
        If openAfterSaving Then ShowFile(fullFileName)

        '5/Vrátíme výsledek
        bSaved = File.Exists(fullFileName)
        ' savedFullFileName is left untouched when the target file does not exist.
        If bSaved Then savedFullFileName = fullFileName
        ' This log call is not wrapped in Try, so a logging failure propagates after the file is
        ' already saved; the copy branch also logs once more above.
        LogFenixEvent("Soubor s ID " & idSoubor.ToString & "(" & fileName & ") byl uložen do složky " & folderToSave & " na počítači " & Environment.MachineName)
        Return bSaved
    End Function

    ''' <summary>
    ''' Stored content is written to the temp folder under its bare name, opened, and then deleted
    ''' once ShowFile returns. A path-only row opens the referenced file directly if it exists on
    ''' this computer. A successful display is logged, and a logging error propagates to the caller.
    ''' </summary>
    Public Sub ShowFileFromDb(ByVal idSoubor As Integer)
        If IsNotInitialized() Then Exit Sub

        Dim doc As New Document(idSoubor, Me)

        If Not doc Is Nothing Then
            If Not doc.Obsah Is Nothing Then        'máme obraz souboru uložen v databázi -> uložíme to na HDD, otevřeme to a smažeme z HDD
                ' Path.GetTempPath ends with a directory separator, so concatenating the file name
                ' gives a valid path; an existing temp file with the same name is overwritten.
                Dim tmpFullFileName As String = Path.GetTempPath & Path.GetFileName(doc.Jmeno)
                SaveByteArrayToFile(arrByte:=doc.Obsah, fullFileName:=tmpFullFileName)
                ShowFile(tmpFullFileName)

                If File.Exists(tmpFullFileName) Then deleteFileSafely(tmpFullFileName)

            ElseIf File.Exists(doc.Jmeno) Then           'máme uložený pouze odkaz na soubor -> pokud soubor existuje, tak ho ukážeme
                ShowFile(doc.Jmeno)
            Else
                MsgBox("V databázi je uložen pouze odkaz na soubor <" & doc.Jmeno & "> a ten nelze z tohoto počítače otevřít", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
        Else
            MsgBox("Nepodařilo se vytvořit dokument s ID = " & idSoubor.ToString, MsgBoxStyle.Exclamation, "Pozor")
            Exit Sub
        End If
        LogFenixEvent("Zobrazen soubor s ID = " & idSoubor.ToString & " na počítači " & Environment.MachineName)
    End Sub

    'ulozi soubor do databaze a vrati jeho ID
    Public Function SaveFileAsByteArrayToDb(ByVal arrByte As Byte(), ByVal fullFileName As String, ByVal fileDescription As String, ByRef errorMessage As String, Optional saveContent As Boolean = True) As Integer
        Dim idSoubor As Integer = 0

        Dim trans As OleDbTransaction = Nothing     'používá se z obou částí "try - catch"
        Using verifyConnection As New OleDbConnection(_ConStrSoubory)
            Try
                verifyConnection.Open()
                trans = verifyConnection.BeginTransaction(IsolationLevel.ReadCommitted)

                idSoubor = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetNextID(TableName, "id_soubor", verifyConnection, trans)

                'vytvoření záznamu
                Using Comm As New OleDbCommand("INSERT INTO " & TableName & " (id_soubor,jmenosoub,popis,obsah) " & _
                                                "VALUES (?,?,?,?)", _
                                                  verifyConnection, trans)
                    Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                    Comm.Parameters.Add(New OleDbParameter("jmenosoub", OleDbType.VarChar)).Value = IIf(saveContent, Path.GetFileName(fullFileName), fullFileName)
                    Comm.Parameters.Add(New OleDbParameter("popis", OleDbType.VarChar)).Value = Left(fileDescription, MAX_DESCRIPTION_LENGTH)
                    ' IIf is a function and evaluates both arguments, so arrByte may be Nothing
                    ' when saveContent is False without changing the stored value.
                    Comm.Parameters.Add(New OleDbParameter("obsah", OleDbType.LongVarBinary)).Value = IIf(saveContent, arrByte, DBNull.Value)       'false => uloží se pouze název souboru
                    Comm.ExecuteNonQuery()
                    trans.Commit()
                End Using
                verifyConnection.Close()
                Try
                    LogFenixEvent("Soubor <" & fullFileName & "> z počítače " & Environment.MachineName & " byl uložen do databáze s ID=" & idSoubor.ToString)
                Catch
                End Try
            Catch ex As Exception
                Try
                    If Not trans Is Nothing Then trans.Rollback()
                Catch
                End Try
                errorMessage = ex.Message
                Throw New Exception("Nastala chyba při ukládání souboru" & vbCrLf & ex.ToString, ex)
            End Try
        End Using
        Return idSoubor
    End Function

    ''' <summary>
    ''' Returns -1 when the object is not initialized or the file is missing; in the missing-file
    ''' case errorMessage explains why. Content is read only when saveContent is True, so path-only
    ''' rows never open the file.
    ''' </summary>
    Public Function SaveFileToDb(ByVal fullFileName As String, ByVal fileDescription As String, ByRef errorMessage As String, Optional saveContent As Boolean = True) As Integer
        Dim idSouboru As Integer = -1           'výchozí hodnota
        errorMessage = ""

        If IsNotInitialized() Then Return idSouboru

        'načtu daný soubor jako pole bytů "arrByte"
        If File.Exists(fullFileName) Then
            Dim arrByte As Byte() = Nothing
            If saveContent Then
                ' FileShare.ReadWrite allows reading a file that another process still has open
                ' for writing.
                Using reader As New FileStream(fullFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim finfo As New FileInfo(fullFileName)
                    ' Convert.ToInt32 throws OverflowException for files of 2 GB or more, so such
                    ' files cannot be stored.
                    Dim num As Int32 = Convert.ToInt32(finfo.Length)
                    arrByte = New Byte(num - 1) {}
                    reader.Read(arrByte, 0, num)
                End Using
            End If

            idSouboru = SaveFileAsByteArrayToDb(arrByte:=arrByte, fullFileName:=fullFileName, fileDescription:=fileDescription, errorMessage:=errorMessage, saveContent:=saveContent)
        Else
            errorMessage = "Soubor <" & fullFileName & "> neexistuje!"
        End If
        Return idSouboru
    End Function


    'exportuje vyexportované soubory do fromatu (jmenosoub, byte array)
    Public Sub ImportExportedFilesToDb()
        If IsNotInitialized() Then Exit Sub

        Dim importForm As New frmExportImportSoubory(Me, ETypOperace.ImportToDb)
        importForm.ShowDialog()
    End Sub

    Public Sub ExportFilesFromDb()
        If IsNotInitialized() Then Exit Sub

        Dim exportForm As New frmExportImportSoubory(Me, ETypOperace.ExportFromDb)
        exportForm.ShowDialog()
    End Sub

    Public Sub ShowSettings()
        If IsNotInitialized() Then Exit Sub

        Dim ShowUlozisteForm As New frmNastaveniUloziste(Me)
        ShowUlozisteForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns -1 when not initialized or when the table name is wrong; the wrong-name case also
    ''' shows a message, while other errors are wrapped and rethrown.
    ''' </summary>
    Public Function GetNumberOfFilesInDb() As Integer
        Dim ncount As Integer = -1      'výchozí hodnota
        If IsNotInitialized() Then Return ncount

        Try
            Using Connect As New OleDbConnection(_ConStrSoubory)
                Connect.Open()
                Using Comm As New OleDbCommand("SELECT count(*) FROM " & TableName & "", Connect)
                    ncount = Comm.ExecuteScalar
                End Using
            End Using
        Catch ex As Exception
            If InStr(ex.Message, "Invalid object name") > 0 Then
                MsgBox("Chybné jméno tabulky: " & TableName, MsgBoxStyle.Critical, "Pozor")
            Else
                Throw New Exception("Nastala chyba zjišťování počtu záznamů v <" & TableName & ">", ex)
            End If
        End Try
        Return ncount
    End Function

    ''' <summary>
    ''' The optional confirmation defaults to No. The row is counted first and deleted only if
    ''' present, and the result is True whenever no error occurs, even if no row existed. Errors are
    ''' shown in a message box and give False instead of being thrown.
    ''' </summary>
    Public Function DeleteFileFromDb(ByVal idSoubor As Integer, Optional ConfirmRequired As Boolean = True) As Boolean
        Dim bDeleted As Boolean = False     'výchozí hodnota
        If ConfirmRequired AndAlso MsgBox("Opravdu chcete nevratně odstranit z databáze soubor s ID = " & idSoubor.ToString & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then Return bDeleted

        Try
            Using Connect As New OleDbConnection(_ConStrSoubory)
                Connect.Open()
                Dim ncount As Integer = 0
                ' idSoubor is an Integer, so its text can only be digits and a sign.
                Dim queryEnd As String = " WHERE id_soubor = " & idSoubor.ToString
                Using Comm As New OleDbCommand("SELECT count(*) FROM " & TableName & queryEnd, Connect)
                    ncount = Comm.ExecuteScalar
                End Using
                If ncount > 0 Then
                    Using Comm As New OleDbCommand("DELETE FROM " & TableName & queryEnd, Connect)
                        Comm.ExecuteNonQuery()
                    End Using
                    Try
                        LogFenixEvent("Z databáze byl odstraněn soubor s ID=" & idSoubor.ToString & " (z počítače " & Environment.MachineName & ")")
                    Catch
                    End Try
                End If
                Connect.Close()
            End Using
            bDeleted = True
        Catch ex As Exception
            MsgBox("Při odstraňování souboru nastala chyba:" & vbCrLf & ex.Message)
        End Try

        Return bDeleted
    End Function

    ''' <summary>
    ''' Rewrites name, description and content of an existing row using the same rules as
    ''' SaveFileAsByteArrayToDb. With saveContent False the content becomes NULL, which turns the
    ''' row into a path reference. The row count from ExecuteNonQuery is not checked, so True means
    ''' only that the statement ran. A missing file shows a message and gives False.
    ''' </summary>
    Public Function UpdateFileContentInDb(ByVal idSoubor As Integer, ByVal fullFileName As String, ByVal description As String, ByRef errorMessage As String, Optional saveContent As Boolean = True) As Boolean
        Dim bUpdated As Boolean = False     'výchozí hodnota

        If IsNotInitialized() Then Return bUpdated

        If File.Exists(fullFileName) Then
            Dim arrByte As Byte() = Nothing
            If saveContent Then
                Using reader As New FileStream(fullFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim finfo As FileInfo = New FileInfo(fullFileName)
                    Dim num As Int32 = Convert.ToInt32(finfo.Length)
                    arrByte = New Byte(num - 1) {}
                    reader.Read(arrByte, 0, num)
                End Using
            End If

            Using Connect As New OleDbConnection(_ConStrSoubory)
                Connect.Open()
                ' OleDb binds "?" placeholders by position, so the parameters must be added in the
                ' order of the markers; their names have no effect.
                Using Comm As New OleDbCommand("UPDATE " & TableName & " SET jmenosoub=?, popis=?, obsah=? WHERE id_soubor=?", Connect)
                    Comm.Parameters.Add(New OleDbParameter("jmenosoub", OleDbType.VarChar)).Value = IIf(saveContent, Path.GetFileName(fullFileName), fullFileName)
                    Comm.Parameters.Add(New OleDbParameter("popis", OleDbType.VarChar)).Value = Left(description, MAX_DESCRIPTION_LENGTH)
                    Comm.Parameters.Add(New OleDbParameter("obsah", OleDbType.LongVarBinary)).Value = IIf(saveContent, arrByte, DBNull.Value)     'false=>nemění se obsah souboru (pouze název souboru), případně se smaže
                    Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = idSoubor
                    Comm.ExecuteNonQuery()
                End Using
                Connect.Close()
                bUpdated = True
                Try
                    LogFenixEvent("Soubor s ID=" & idSoubor & " byl nahrazen souborem <" & fullFileName & "> z počítače " & Environment.MachineName & IIf(saveContent, "", " - uložen pouze odkaz").ToString)
                Catch
                End Try

            End Using
        Else
            MsgBox("Soubor <" & fullFileName & "> neexistuje!", MsgBoxStyle.Exclamation, "Pozor")
        End If

        Return bUpdated
    End Function

    ''' <summary>
    ''' Returns an empty list rather than Nothing when not initialized; otherwise DocumentList
    ''' builds the list from the store connection.
    ''' </summary>
    Public Function GetListOfFilesFromDb() As List(Of Document)
        Dim lstDocuments As New List(Of Document)
        If IsNotInitialized() Then Return lstDocuments

        lstDocuments = DocumentList.GetListOfFilesFromDb(_ConStrSoubory, Me)
        Return lstDocuments
    End Function

    ''' <summary>
    ''' Opens the management form modally, centred on its parent, for the records of tableName whose
    ''' key is IdXKey.
    ''' </summary>
    Public Sub ShowFormWithBoundedDocuments(ByVal tableName As String, ByVal IdXKey As Integer, ByVal userRights As ERightFilesForm, ByVal saveToDb As Boolean)
        Dim frm As New frmSpravaSouboru(tableName, IdXKey, userRights, saveToDb, Me)
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the file ids linked to one record from vazba_soubor on the main connection, newest id
    ''' first, and wraps each in a Document. The array grows by one element per row. If no links
    ''' exist the result is Nothing, not an empty array.
    ''' </summary>
    Public Function GetBoundDocuments(ByVal agendaTableName As String, ByVal IdXKey As Integer) As Document()
        Dim bDocuments() As Document = Nothing
        Dim newDoc As Document = Nothing

        '1. nalezení odkazu v GRP.vazba_soubor pro požadovaný soubor - zde najdu odkaz + podle
        Using verifyConnection As New OleDbConnection(_ConStrFenix)
            verifyConnection.Open()

            Using fenixComm As New OleDbCommand("SELECT id_soubor FROM vazba_soubor WHERE jm_tabulky=? AND id_x=? ORDER BY id_soubor DESC", verifyConnection)
                fenixComm.Parameters.Add(New OleDbParameter("jm_tabulky", OleDbType.VarChar)).Value = agendaTableName
                fenixComm.Parameters.Add(New OleDbParameter("id_x", OleDbType.Integer)).Value = IdXKey

                Using readerFenix As OleDbDataReader = fenixComm.ExecuteReader
                    With readerFenix
                        While .Read
                            newDoc = New Document(CInt(.Item(0)), Me)
                            If Not newDoc Is Nothing Then
                                If bDocuments Is Nothing Then
                                    ReDim bDocuments(0)
                                Else
                                    ' The array is sized to Length, which adds one slot because
                                    ' the upper bound is one less than the length; the new
                                    ' document goes into that last slot.
                                    ReDim Preserve bDocuments(bDocuments.Length)
                                End If
                                bDocuments(bDocuments.Length - 1) = newDoc
                            End If
                        End While
                    End With
                End Using
            End Using
            verifyConnection.Close()
        End Using
        Return bDocuments

    End Function

    'Pokud v uložišti existuje záznam se stejným popisem (resp. první ze záznamů se stejným popisem), tak se provede update obsahu, jinak insert
    Public Function InsertOrUpdateFileToDb(ByVal fullFileName As String, ByVal fileDescription As String, ByRef errorMessage As String, Optional saveContent As Boolean = True) As Integer
        Dim idSoubor As Integer = GetIdSouborDlePopisu(fileDescription)
        If idSoubor >= 0 Then
            If idSoubor = 0 Then
                idSoubor = SaveFileToDb(fullFileName, fileDescription, errorMessage, saveContent)
            Else
                UpdateFileContentInDb(idSoubor, fullFileName, fileDescription, errorMessage, saveContent)
            End If
        Else
            errorMessage = "Pro daný popis bylo nalezeno " & (-idSoubor).ToString & " souborů"
            idSoubor = 0
        End If
        Return idSoubor
    End Function

    ''' <summary>
    ''' Reads every row with the exact description, keeping the last id seen and counting the rows.
    ''' It returns 0 for none, the id for one, and minus the count for several, so -2 means two
    ''' matches.
    ''' </summary>
    Public Function GetIdSouborDlePopisu(ByVal description As String) As Integer
        Dim idSoubor As Integer = 0
        Dim idCount As Integer = 0
        Using Connect As New OleDbConnection(_ConStrSoubory)
            Connect.Open()
            Using Comm As New OleDbCommand("SELECT id_soubor FROM " & TableName & " WHERE popis=?", Connect)
                ' The parameter name is irrelevant because OleDb binds by position; this value
                ' fills the single popis placeholder.
                Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.VarChar)).Value = description
                Using reader As OleDbDataReader = Comm.ExecuteReader
                    With reader
                        While .Read
                            idSoubor = CInt(.Item(0))
                            idCount += 1
                        End While
                    End With
                End Using
            End Using
            Connect.Close()
        End Using
        If idCount > 1 Then idSoubor = -idCount     'nalezeno více souborů s daným popisem
        Return idSoubor
    End Function

    'vrací byte[] souboru z databáze
    Public Function GetContentAsByteArray(ByVal idSoubor As Integer) As Byte()
        Dim bArray() As Byte = Nothing      'implicitně nastaveno, že soubor není obsazen
        If IsNotInitialized() Then Return bArray
        Dim doc As New Document(idSoubor, Me)
        If Not doc Is Nothing AndAlso Not doc.Obsah Is Nothing Then
            bArray = doc.Obsah
        End If
        Return bArray
    End Function

    ''' <summary>
    ''' Does not check Initialized; the Document is built directly from this instance.
    ''' </summary>
    Public Function GetDocument(ByVal IdDokument As Integer) As Document
        Return New Document(IdDokument, Me)
    End Function

    ''' <summary>
    ''' Runs one scalar query on the store connection through the ConStrSoubory property.
    ''' </summary>
    Public Function GetDocumentName(ByVal IdDokument As Integer) As String
        Dim documentName As String = ""

        Using Connect As New OleDbConnection(ConStrSoubory)
            Connect.Open()

            Using Comm As New OleDbCommand("SELECT jmenosoub FROM " & TableName & " WHERE id_soubor=?", Connect)
                Comm.Parameters.Add(New OleDbParameter("id_soubor", OleDbType.Integer)).Value = IdDokument
                documentName = Comm.ExecuteScalar.ToString
            End Using
            Connect.Close()
        End Using
        Return documentName
    End Function


    'pro dany vstup vyhodi exception
    Public Shared Sub chyba()
        Throw New Exception("Toto je testovací chyba")
    End Sub

#End Region

End Class
