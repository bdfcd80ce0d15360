' Moves a ZIP of personal access codes between the user's temp folder and the
' usp_zo_personal_codes table, where rows are keyed by responsible-person id. The save path runs
' in order: unpack a source ZIP into a fixed temp folder, zip the chosen files into
' PersonalCodesStorage.zip, read those bytes on a BackgroundWorker, then update or insert the row.
' The load path writes the stored bytes back into a second fixed temp folder, and the delete
' overloads remove the row. DecryptFilesTempDirNames is filled when the ZIP is built and read by
' CleanUpDecryptTempSpace, so cleanup only knows the folders of the most recent build.
' mPersonalStorageDataResult carries the bytes from the worker's completed event to the waiting
' loop.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms

Public Class ZOPersonalCodesStorage
    ''' <summary>
    ''' Fixed subfolder of the user's temp directory for the unpacked source ZIP. MakeTempDir
    ''' deletes an existing folder of this name, so each extraction starts empty, and
    ''' CleanUpDecryptTempSpace removes the folder by this name.
    ''' </summary>
    Const SourceZipExtractTempDirName As String = "FenUSP_ZaIS"
    ''' <summary>
    ''' Fixed temp subfolder for the ZIP written back from the database. Const members are
    ''' implicitly Shared, so the Shared cleanup method can use it too.
    ''' </summary>
    Const LoadZipFromDbTempDirName As String = "FenUSP_pcsDB"
    ''' <summary>
    ''' Holds the distinct folders of the files last passed to MakePersonalCodesStorageZipFile. It
    ''' stays Nothing until that call, and then the first cleanup loop throws into its empty Catch.
    ''' </summary>
    Dim DecryptFilesTempDirNames As List(Of String)

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to each new worker assigned to this field.
    ''' </summary>
    Private WithEvents bwSafeOpenFile As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Set by RunWorkerCompleted to a Byte() or Nothing, and read by GetPersonalStorageData after
    ''' each wait.
    ''' </summary>
    Dim mPersonalStorageDataResult As Object

    ''' <summary>
    ''' Returns the temp folder holding the unpacked files, or an empty string on any failure. When
    ''' Extract fails, errorMessage keeps the empty value that MakeTempDir left, so callers must
    ''' test the returned string.
    ''' </summary>
    Public Function ExtractSourceZipZaISFileToTempDir(ByVal SourceZipZaISFilePath As String, ByRef errorMessage As String) As String
        Dim strCheckedSourceZipZaISFilePath As String
        Dim strTempDirPath As String

        strCheckedSourceZipZaISFilePath = Trim(SourceZipZaISFilePath)
        ' Strips one surrounding double quote at each end, and the second Trim then removes spaces
        ' that sat inside the quotes. For example, ` " C:\a b.zip " ` becomes `C:\a b.zip`.
        If Left(strCheckedSourceZipZaISFilePath, 1) = """" Then strCheckedSourceZipZaISFilePath = Mid(strCheckedSourceZipZaISFilePath, 2)
        If Right(strCheckedSourceZipZaISFilePath, 1) = """" Then strCheckedSourceZipZaISFilePath = Left(strCheckedSourceZipZaISFilePath, Len(strCheckedSourceZipZaISFilePath) - 1)
        strCheckedSourceZipZaISFilePath = Trim(strCheckedSourceZipZaISFilePath)

        ' Covers a path that was empty, only spaces, or just a pair of quotes.
        If String.IsNullOrEmpty(strCheckedSourceZipZaISFilePath) Then
            errorMessage = "Nebyla vybrána cesta k ZIP souboru od statutárního zástupce účetní jednotky."
            ExtractSourceZipZaISFileToTempDir = String.Empty
            Return ExtractSourceZipZaISFileToTempDir
        End If

        Try
            If Not File.Exists(strCheckedSourceZipZaISFilePath) Then
                ' Chr(160) is a non-breaking space, so the "!" stays joined to the preceding word
                ' when the message wraps.
                errorMessage = "Soubor """ & strCheckedSourceZipZaISFilePath & """ nebyl nalezen" & Chr(160) & "!"
                ExtractSourceZipZaISFileToTempDir = String.Empty
                Return ExtractSourceZipZaISFileToTempDir
            End If
        Catch ex As Exception
            errorMessage = "Neplatná cesta k souboru """ & strCheckedSourceZipZaISFilePath & """. Chyba: " & ex.Message
            ExtractSourceZipZaISFileToTempDir = String.Empty
            Return ExtractSourceZipZaISFileToTempDir
        End Try

        strTempDirPath = MakeTempDir(SourceZipExtractTempDirName, "Nepodařilo se vytvořit dočasný adresář pro rozbalení ZIP souboru s osobními přístupovými údaji", errorMessage)
        If strTempDirPath = String.Empty Then
            ExtractSourceZipZaISFileToTempDir = String.Empty
            Return ExtractSourceZipZaISFileToTempDir
        End If

        ' The empty string is passed as the password. On failure the whole temp folder is deleted,
        ' so nothing half-extracted is left behind.
        If CompressUtility.Extract(strCheckedSourceZipZaISFilePath, strTempDirPath, "") Then
            ExtractSourceZipZaISFileToTempDir = strTempDirPath
        Else
            Directory.Delete(strTempDirPath, True)
            ExtractSourceZipZaISFileToTempDir = String.Empty
        End If
    End Function

    ''' <summary>
    ''' Builds PersonalCodesStorage.zip in CompressDestinationPath from the given files, passing
    ''' ArchivePassword to CompressUtility. It returns the first path CompressUtility reports, or an
    ''' empty string when none is reported or an exception occurs. The source folders are recorded
    ''' before compressing, so cleanup can find them even if compression fails.
    ''' </summary>
    Public Function MakePersonalCodesStorageZipFile(ByVal FilesToAddToZip As List(Of String), ByVal CompressDestinationPath As String, ByVal ArchivePassword As String) As String
        Dim Result As List(Of String)
        Dim CompressFilePath As String

        RecordDecryptFilesTempDirNames(FilesToAddToZip)

        Try
            Result = CompressUtility.CompressFilesAndReturnPaths(FilesToAddToZip, False, Path.Combine(CompressDestinationPath, "PersonalCodesStorage.zip"), ArchivePassword)

            If Result.Count = 0 Then
                Return String.Empty
            End If

            CompressFilePath = Result(0)
            ' Polls up to 51 times at 200 ms, about 10.2 s in all, for the file to appear. The
            ' path is returned whether or not it appeared, which is why
            ' SavePersonalCodesStorageZipToDB checks File.Exists again.
            For i As Integer = 0 To 50
                Threading.Thread.Sleep(200)
                If File.Exists(CompressFilePath) Then Exit For
            Next

            MakePersonalCodesStorageZipFile = CompressFilePath
        Catch ex As Exception
            MakePersonalCodesStorageZipFile = String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the list on each call and skips duplicates with a linear, case-sensitive
    ''' comparison. For example, files a\x.txt, a\y.txt and b\z.txt give the list [a, b].
    ''' </summary>
    Private Sub RecordDecryptFilesTempDirNames(ByVal FilesToAddToZip As List(Of String))
        Dim Current As String
        Dim DirExistsInList As Boolean

        DecryptFilesTempDirNames = New List(Of String)

        For Each FileToAddToZip As String In FilesToAddToZip
            Current = Path.GetDirectoryName(FileToAddToZip)
            DirExistsInList = False

            For Each Folder As String In DecryptFilesTempDirNames
                If Folder = Current Then
                    DirExistsInList = True
                    Exit For
                End If
            Next
            If Not DirExistsInList Then DecryptFilesTempDirNames.Add(Current)
        Next

    End Sub

    ''' <summary>
    ''' Deletes the recorded folders and their parent chains, and then the FenUSP_ZaIS folder. Each
    ''' of the two blocks swallows its own exceptions.
    ''' </summary>
    Public Sub CleanUpDecryptTempSpace()
        Dim DirInfo As System.IO.DirectoryInfo
        Dim NextDirInfoName As String

        DirInfo = Nothing

        Threading.Thread.Sleep(500)

        'zahazujeme konkretni adresare
        Try
            ' Because one Try wraps the whole loop, the first failing folder stops the folders
            ' after it.
            For Each Folder As String In DecryptFilesTempDirNames

                'clean to previous folder (SourceZipExtractTempDirName)
                DirInfo = New DirectoryInfo(Folder)
                ' A folder named PersonalCodesStorage is removed along with its parent. For
                ' example, Temp\FenUSP_ZaIS\PersonalCodesStorage deletes Temp\FenUSP_ZaIS,
                ' including anything else inside it.
                If DirInfo.Name = "PersonalCodesStorage" Then
                    DirInfo = Directory.GetParent(Folder)
                    DirInfo.Delete(True) 'cleanup via DirInfo parent
                Else

                    ' Deletes the folder, then each parent in turn, until the next folder to
                    ' delete would be named TEMP (any case). For example, Temp\FenUSP_ZaIS\A\B
                    ' deletes B, A and FenUSP_ZaIS, then stops at Temp.
                    Do
                        NextDirInfoName = Directory.GetParent(DirInfo.FullName).FullName
                        DirInfo.Delete(True) 'delete actual from DirInfo
                        DirInfo = New DirectoryInfo(NextDirInfoName)
                    Loop Until UCase(DirInfo.Name) = "TEMP"
                End If
            Next
        Catch ex As Exception
        End Try

        ' zbavujeme se nadbytecneho adresare FenUSP_ZaIS ktery se nevyprazdnil, protoze obsahoval jeste zabezpeceni soubor
        Try
            ' Runs even when the first block failed. If the folder is already gone, the exception
            ' is ignored.
            Dim strTempFolder = My.Computer.FileSystem.SpecialDirectories.Temp
            DirInfo = New DirectoryInfo(Path.Combine(strTempFolder, SourceZipExtractTempDirName))
            DirInfo.Delete(True)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shared, so callers can remove FenUSP_pcsDB and the ZIP loaded from the database without an
    ''' instance. Errors, including a missing folder, are ignored.
    ''' </summary>
    Public Shared Sub CleanUpDbPersonalCodesTempSpace()
        Dim DirInfo As System.IO.DirectoryInfo

        Try
            Dim strTempFolder = My.Computer.FileSystem.SpecialDirectories.Temp
            DirInfo = New DirectoryInfo(Path.Combine(strTempFolder, LoadZipFromDbTempDirName))
            DirInfo.Delete(True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the ZIP bytes to the person's row, updating when at least one row exists and
    ''' inserting otherwise. It returns False with errorMessage set for a missing file or a database
    ''' error. When the bytes cannot be read, it returns False with errorMessage empty, because
    ''' GetPersonalStorageData has already shown a message box.
    ''' </summary>
    Public Function SavePersonalCodesStorageZipToDB(ByVal FileDestinationPath As String, idZodpovednaOsoba As Integer, ByRef errorMessage As String) As Boolean
        Dim bytesBinaryZipFile As Byte()
        errorMessage = String.Empty

        If File.Exists(FileDestinationPath) = False Then
            errorMessage = "Soubor """ & FileDestinationPath & """ nebyl nalezen" & Chr(160) & "!"
            Return False
        End If

        Try
            Dim Result = GetPersonalStorageData(FileDestinationPath)
            If Result Is Nothing Then Return False

            bytesBinaryZipFile = CType(Result, Byte())

            Dim strSqlSelect = "SELECT COUNT(id_zodpovedna_osoba) FROM usp_zo_personal_codes WHERE id_zodpovedna_osoba = ?"
            Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
                Conn.Open()
                Using myCommand As New OleDbCommand(strSqlSelect, Conn)
                    myCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = idZodpovednaOsoba
                    Dim PcsCount = myCommand.ExecuteScalar()
                    ' OLE DB placeholders are positional, so the reused command is cleared and
                    ' each Add must match the order of the ? marks. UPDATE binds the data first,
                    ' while INSERT binds the id first.
                    myCommand.Parameters.Clear()

                    If PcsCount > 0 Then
                        myCommand.CommandText = "UPDATE usp_zo_personal_codes SET personal_storage = ? WHERE id_zodpovedna_osoba = ?"
                        myCommand.Parameters.Add(New OleDbParameter("personal_storage", OleDbType.Binary)).Value = bytesBinaryZipFile
                        myCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = idZodpovednaOsoba
                    Else
                        myCommand.CommandText = "INSERT INTO usp_zo_personal_codes (id_zodpovedna_osoba,personal_storage)"
                        myCommand.CommandText += " VALUES(?, ?)"
                        myCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = idZodpovednaOsoba
                        myCommand.Parameters.Add(New OleDbParameter("personal_storage", OleDbType.Binary)).Value = bytesBinaryZipFile
                    End If
                    myCommand.ExecuteNonQuery()
                End Using
                Conn.Close()
            End Using

            SavePersonalCodesStorageZipToDB = True
        Catch ex As Exception
            errorMessage = "Při pokusu o uložení souboru """ & FileDestinationPath & """ došlo k chybě:" & vbCrLf & ex.Message
            SavePersonalCodesStorageZipToDB = False
        End Try

    End Function

    ''' <summary>
    ''' Runs up to 10 rounds, and each round tries the original file and then a fresh _copy of it.
    ''' In the worst case that is 20 background reads before the message box and the Nothing result.
    ''' </summary>
    Private Function GetPersonalStorageData(ByVal FileDestinationPath As String) As Byte()
        Application.DoEvents()
        Threading.Thread.Sleep(500)

        Dim MaxIterationsCount As Integer = 0
        Do
            doSafeReadPersonalStorageDataOnBackground(FileDestinationPath)
            If mPersonalStorageDataResult IsNot Nothing Then Return mPersonalStorageDataResult

            ' If copying fails, ensureFileCopy returns an empty path, the read of that path fails,
            ' and the round goes on. A successful copy is left next to the original.
            Dim fileName As String = ensureFileCopy(FileDestinationPath)
            doSafeReadPersonalStorageDataOnBackground(fileName)
            If mPersonalStorageDataResult IsNot Nothing Then Return mPersonalStorageDataResult

            MaxIterationsCount += 1
        Loop Until MaxIterationsCount > 9
        MsgBox("Nepodařilo se získat data z pomocného souboru pro uložení do databáze!", vbExclamation)
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the file into the same folder with _copy before the extension, replacing any earlier
    ''' copy. For example, C:\t\PersonalCodesStorage.zip becomes C:\t\PersonalCodesStorage_copy.zip.
    ''' It returns an empty string if the source is missing or the copy throws.
    ''' </summary>
    Private Function ensureFileCopy(ByVal FileDestinationPath As String) As String
        Try
            If File.Exists(FileDestinationPath) Then
                Dim result = Path.GetFileNameWithoutExtension(FileDestinationPath)
                Dim extension = Path.GetExtension(FileDestinationPath)
                Dim DirPath = Path.GetDirectoryName(FileDestinationPath)
                result += "_copy" & extension
                Dim fileName = Path.Combine(DirPath, result)
                If File.Exists(fileName) Then File.Delete(fileName)
                File.Copy(FileDestinationPath, fileName)
                Return fileName

            Else
                Return String.Empty
            End If

        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Starts a new worker for each read and blocks the caller until IsBusy turns false. DoEvents
    ''' keeps messages flowing while it waits, including queued worker events.
    ''' </summary>
    Private Sub doSafeReadPersonalStorageDataOnBackground(ByVal FileDestinationPath As String)
        bwSafeOpenFile = New System.ComponentModel.BackgroundWorker()
        bwSafeOpenFile.RunWorkerAsync(FileDestinationPath)

        Do
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        Loop Until Not bwSafeOpenFile.IsBusy
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. readPersonalStorageData catches its own exceptions, so a failed
    ''' read arrives as e.Result = Nothing rather than as e.Error.
    ''' </summary>
    Private Sub bwSafeOpenFile_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSafeOpenFile.DoWork
        e.Result = readPersonalStorageData(e.Argument)
    End Sub

    Private Sub bwSafeOpenFile_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSafeOpenFile.RunWorkerCompleted
        mPersonalStorageDataResult = e.Result
    End Sub

    ''' <summary>
    ''' Reads the whole file into an array sized from FileInfo.Length. Any exception, for example
    ''' opening a file that another process has locked with FileMode.Open, yields Nothing.
    ''' </summary>
    Private Function readPersonalStorageData(ByVal FileDestinationPath As String) As Byte()
        Dim result As Byte()
        Try
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
            Threading.Thread.Sleep(200)
            Dim myFileInfo = New FileInfo(FileDestinationPath)

            ' For a 1,024-byte file, New Byte(1023) gives 1,024 elements, and an empty file gives
            ' New Byte(-1), a zero-length array.
            Dim length = CType(myFileInfo.Length, Integer)

            Application.DoEvents()
            Threading.Thread.Sleep(200)
            Dim fileStream = New FileStream(FileDestinationPath, FileMode.Open)

            Application.DoEvents()
            Threading.Thread.Sleep(200)
            Dim myByte As Byte() = New Byte(length - 1) {}
            fileStream.Read(myByte, 0, length)

            Application.DoEvents()
            Threading.Thread.Sleep(200)
            fileStream.Close()

            Cursor.Current = Cursors.Default
            result = myByte
        Catch exc As Exception
            result = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' With a transaction, this overload runs the DELETE on that transaction's connection and
    ''' leaves commit, rollback and closing to the caller. With Nothing, it opens its own connection
    ''' and a ReadCommitted transaction, commits on success and rolls back on error. It returns True
    ''' once the statement runs, even if no row matched.
    ''' </summary>
    Public Function DeletePersonalCodesStorageZipFromDB(idZodpovednaOsoba As Integer, nazevZodpovednaOsoba As String, ByVal Transaction As OleDbTransaction, ByRef errorMessage As String) As Boolean
        Dim bInline As Boolean = (Not Transaction Is Nothing)
        Dim conn As OleDbConnection
        DeletePersonalCodesStorageZipFromDB = False

        ' jestli transakce je, tak pouzijeme connectin z transakce.
        If bInline Then
            conn = Transaction.Connection
        Else
            ' jestli ne, pak vytvorime vlastni spojeni a transakci
            conn = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted)
        End If

        Try
            Dim sql = "DELETE FROM usp_zo_personal_codes WHERE id_zodpovedna_osoba=?"
            Using myCommand As New OleDbCommand(sql, conn, Transaction)
                myCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = idZodpovednaOsoba
                myCommand.ExecuteNonQuery()
            End Using
            If Not bInline AndAlso Not Transaction Is Nothing Then Transaction.Commit()

            DeletePersonalCodesStorageZipFromDB = True
        Catch ex As Exception
            If Not bInline AndAlso Not Transaction Is Nothing Then Transaction.Rollback()

            errorMessage = String.Format("Při pokusu o vymazání osobních přístupových údajů k osobě ""{0}"" došlo k chybě:{1}{2}", nazevZodpovednaOsoba, Environment.NewLine, ex.Message)
            DeletePersonalCodesStorageZipFromDB = False
        End Try

        ' Closes the connection only when this method opened it, so a borrowed connection stays
        ' open for the caller's transaction.
        If Not bInline Then conn.Close()
    End Function

    ''' <summary>
    ''' Runs on its own connection without an explicit transaction. The person's name is looked up
    ''' only for the error text, and that lookup is outside the Try, so its exceptions reach the
    ''' caller.
    ''' </summary>
    Public Function DeletePersonalCodesStorageZipFromDB(idZodpovednaOsoba As Integer, ByRef errorMessage As String) As Boolean
        Dim nazevZodpovednaOsoba As String
        nazevZodpovednaOsoba = (New ZodpovednaOsoba(idZodpovednaOsoba)).NazevSlozeny()

        Try
            Dim sqlDelete = "DELETE FROM usp_zo_personal_codes WHERE id_zodpovedna_osoba=?"
            Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using myCommand As New OleDbCommand(sqlDelete, conn)
                    myCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = idZodpovednaOsoba
                    myCommand.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using
            DeletePersonalCodesStorageZipFromDB = True
        Catch ex As Exception
            errorMessage = String.Format("Při pokusu o vymazání osobních přístupových údajů k osobě ""{0}"" došlo k chybě:{1}{2}", nazevZodpovednaOsoba, Environment.NewLine, ex.Message)
            DeletePersonalCodesStorageZipFromDB = False
        End Try
    End Function

    Public Function LoadPersonalCodesStorageZipFromDBToTempDir(idZodpovednaOsoba As Integer, ByRef errorMessage As String) As String
        Dim TempDirPath As String
        ' The folder is recreated and emptied before the query, so it exists even when no data is
        ' found.
        TempDirPath = MakeTempDir(LoadZipFromDbTempDirName, "Nepodařilo se vytvořit dočasný adresář pro uložení souboru s osobními přístupovými údaji z databáze", errorMessage)
        If TempDirPath = String.Empty Then
            LoadPersonalCodesStorageZipFromDBToTempDir = String.Empty
            Return LoadPersonalCodesStorageZipFromDBToTempDir
        End If

        Dim selectSql As String = "SELECT personal_storage FROM usp_zo_personal_codes WHERE id_zodpovedna_osoba = ?"
        Dim bytesBinaryZipFile As Byte() = Nothing

        Try
            Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using myCommand As New OleDbCommand(selectSql, conn)
                    myCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = idZodpovednaOsoba
                    ' ExecuteScalar gives Nothing when no row matches. A NULL column comes back as
                    ' DBNull, which the cast rejects, so that case ends in the Catch with its
                    ' general message.
                    bytesBinaryZipFile = CType(myCommand.ExecuteScalar(), Byte())
                End Using
                conn.Close()
            End Using

            If bytesBinaryZipFile Is Nothing Then
                errorMessage = String.Format("Soubor s osobními přístupovými údaji z databáze se nepodařilo načíst{0}!", Chr(160))
                LoadPersonalCodesStorageZipFromDBToTempDir = String.Empty
                Return LoadPersonalCodesStorageZipFromDBToTempDir
            End If

            If bytesBinaryZipFile.Length = 0 Then
                errorMessage = String.Format("Soubor s osobními přístupovými údaji z databáze se nepodařilo načíst{0}!", Chr(160))
                LoadPersonalCodesStorageZipFromDBToTempDir = String.Empty
                Return LoadPersonalCodesStorageZipFromDBToTempDir
            End If

            ' Written under a fixed file name, so a later load replaces the previous file.
            Dim tempZipPath As String = Path.Combine(TempDirPath, "PersonalCodesStorage.zip")
            File.WriteAllBytes(tempZipPath, bytesBinaryZipFile)

            LoadPersonalCodesStorageZipFromDBToTempDir = tempZipPath

        Catch ex As Exception
            errorMessage = String.Format("Při stahování souboru s osobními přístupovými údaji z databáze do dočasného adresáře došlo k chybě:{0}{1}", Environment.NewLine, ex.Message)
            LoadPersonalCodesStorageZipFromDBToTempDir = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Recreates a named subfolder of the user's temp directory, deleting any existing one and its
    ''' contents first. On success it returns the full path and clears errorMessage. Otherwise it
    ''' returns an empty string, with errorMessageText plus either the folder path or the exception
    ''' text in errorMessage.
    ''' </summary>
    Private Function MakeTempDir(ByVal tempDirFolderName As String, ByVal errorMessageText As String, ByRef errorMessage As String) As String
        Try
            Dim strTempFolder = My.Computer.FileSystem.SpecialDirectories.Temp
            Dim DirInfo As DirectoryInfo = New DirectoryInfo(strTempFolder)
            Dim TempDirPath As String
            TempDirPath = Path.Combine(DirInfo.FullName, tempDirFolderName)
            If Directory.Exists(TempDirPath) Then Directory.Delete(TempDirPath, True)

            Dim SubDirInfo As DirectoryInfo = DirInfo.CreateSubdirectory(tempDirFolderName)
            If Not Directory.Exists(SubDirInfo.FullName) Then
                errorMessage = errorMessageText & vbCrLf & "(" & SubDirInfo.FullName & ")"
                Return String.Empty
            End If

            errorMessage = String.Empty
            MakeTempDir = SubDirInfo.FullName

        Catch ex As Exception
            errorMessage = errorMessageText & vbCrLf & "Chyba: " & vbCrLf & ex.Message
            MakeTempDir = String.Empty
        End Try
    End Function

End Class
