' Windows Forms dialog that copies stored files between a database table and a working folder, in
' one direction chosen when the form is built. Export reads every id_soubor, writes each
' document's content into the folder and appends an "ID|name|description|" line per document to
' soubory.unl. Import reads that soubory.unl back line by line and, for each line, replaces the
' table row with the same ID, taking the content from a file named by the bare ID. Both runs log
' to a timestamped file in the working folder and to the on-screen log, and both run on the UI
' thread. Application.DoEvents in each loop keeps the Stop button responsive.
Imports System.IO
Friend Class frmExportImportSoubory

    ''' <summary>
    ''' One parsed line of soubory.unl; Name and Description stay in their unload form until the
    ''' insert converts them back.
    ''' </summary>
    Private Class fileRadek
        Public ID As Integer
        Public Name As String
        Public Description As String
        Public Sub New()
            ID = 0
            Name = ""
            Description = ""
        End Sub
    End Class

    Dim _ConnString As String = ""
    ''' <summary>
    ''' Set by the Stop button and polled once per record in both loops; reset to False when the
    ''' user declines to stop, so a later click can ask again.
    ''' </summary>
    Dim _StopRequested As Boolean = False
    ''' <summary>
    ''' Always ends with a backslash because txtWorkingFolder_TextChanged appends one, so file names
    ''' can be concatenated straight onto it.
    ''' </summary>
    Dim _workingFolder As String = ""
    ''' <summary>
    ''' Set at the start of each run, before the first LogActionMessage call, which appends to this
    ''' path.
    ''' </summary>
    Dim _LogFile As String = ""
    Dim _fileStore As Syvafen.Fenix.File2Db.FileStore
    Dim _TypOperace As Syvafen.Fenix.File2Db.FileStore.ETypOperace = FileStore.ETypOperace.ImportToDb
    ''' <summary>
    ''' "N/A" is the marker for an unknown size; the disk-space label only mentions the data size
    ''' when this differs from it.
    ''' </summary>
    Dim _dataSize As String = "N/A"

    Public Sub New(ByVal fileStore As FileStore, ByVal TypOperace As FileStore.ETypOperace)
        InitializeComponent()
        _fileStore = fileStore
        _TypOperace = TypOperace
        ' Every OleDb connection this form opens uses this string, so import and export always
        ' work on the store's own database.
        _ConnString = fileStore.ConStrSoubory
        With Me
            Select Case TypOperace
                Case Syvafen.Fenix.File2Db.FileStore.ETypOperace.ImportToDb
                    .picLogo.Image = .imlObrazky.Images.Item("Import.png")
                    .lblOperace.Text = "Import souborů ze složky do databáze"
                Case Syvafen.Fenix.File2Db.FileStore.ETypOperace.ExportFromDb
                    .picLogo.Image = .imlObrazky.Images.Item("Export.png")
                    .lblOperace.Text = "Export souborů z databáze do složky"
            End Select
            .Text = .lblOperace.Text
        End With
    End Sub

    Private Sub ImportovatSoubory()
        If Not Directory.Exists(_workingFolder) Then
            MsgBox("Není zadána platná složka - " & _workingFolder & " neexistuje", MsgBoxStyle.Exclamation, "Pozor")
            Return
        End If

        ' soubory.unl is the list written by export, so an import folder is expected to be the
        ' output of an earlier export.
        Dim unlFile As String = _workingFolder & "soubory.unl"
        _LogFile = _workingFolder & "Import_" & Format(Now(), "yyyy-MM-dd_HH-mm-ss") & ".log"
        Dim numfiles As Integer = 0

        If Not File.Exists(unlFile) Then
            MsgBox("Ve složce " & _workingFolder & " nebyl nalezen soubor 'soubory.unl' - import nelze provést", MsgBoxStyle.Exclamation, "Pozor")
            Return
        End If

        ' This count is taken before any confirmation, so an empty list stops the import without
        ' asking anything.
        numfiles = GetNumberOfFilesToImport(unlFile)
        If numfiles = 0 Then
            MsgBox("Soubor " & unlFile & " neobsahuje žádné záznamy o souborech k importu", MsgBoxStyle.Exclamation, "Pozor")
            Return
        End If

        Dim dbFileCount As Integer = _fileStore.GetNumberOfFilesInDb()
        If dbFileCount = -1 Then
            MsgBox("")
        End If
        ' The warning is put in front of both confirmations, and DefaultButton2 makes No the
        ' default answer, so pressing Enter cancels.
        Dim section1 As String = "Před spuštěním prosím vytvořte použitelnou zálohu databáze a zakažte přístup do databáze z aplikací." & vbCrLf & vbCrLf
        If dbFileCount > 0 Then
            If MsgBox(section1 &
                      "V tabulce '" & _fileStore.TableName & "' je již uloženo" & Format(dbFileCount, "### ### ##0") & " souborů." & vbCrLf &
                      "Opravdu přepsat data soubory ze složky " & _workingFolder & " ?",
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                Return
            End If
        Else
            If MsgBox(section1 & "Opravdu chcete provést import souborů ze složky: " & _workingFolder & " ?",
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                Return
            End If
        End If

        ' Stop is enabled only while processing runs; DoEvents inside the loop is what lets its
        ' click be handled.
        btnStop.Enabled = True
        ProcessImport(_workingFolder, unlFile, numfiles)
        btnStop.Enabled = False

    End Sub

    Private Sub ExportovatSoubory()
        If Not Directory.Exists(_workingFolder) Then
            MsgBox("Není zadána platná složka - " & _workingFolder & " neexistuje", MsgBoxStyle.Exclamation, "Pozor")
            Return
        End If

        _LogFile = _workingFolder & "Export_" & Format(Now(), "yyyy-MM-dd_HH-mm-ss") & ".log"
        ' Only top-level files are counted here, while the clearing below also deletes files in
        ' subfolders.
        Dim filesInWorkingFolder As Integer = Directory.GetFiles(_workingFolder).Length
        If filesInWorkingFolder > 0 Then
            If MsgBox("Složka " & _workingFolder & " obsahuje " & filesInWorkingFolder.ToString & " souborů" & vbCrLf &
                      "Tyto soubory budou vymazány!" + vbCrLf + vbCrLf + "Opravdu chcete pokračovat?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2,
                      "Pozor") = MsgBoxResult.Cancel Then
                Return
            End If
            ' An error stops the clearing part way, and the export is then not run.
            Try
                For Each s As String In My.Computer.FileSystem.GetFiles(_workingFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(s, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next
            Catch ex As Exception
                MsgBox("Při čištění složky nastala chyba:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Pozor")
                Return
            End Try
        End If

        ' A zero or negative count ends the export, so a -1 from GetNumberOfFilesInDb is treated
        ' like an empty table.
        Dim numdocs As Integer = _fileStore.GetNumberOfFilesInDb()
        If numdocs <= 0 Then
            MsgBox("V databázi nebyly nalezeny žádné soubory", MsgBoxStyle.Exclamation, "Info")
            Return
        End If

        btnStop.Enabled = True
        ProcessExport(_workingFolder, numdocs)
        btnStop.Enabled = False

    End Sub

    ''' <summary>
    ''' numFilesInDb is used only for the zero check and the progress bar; the loop itself walks
    ''' whatever rows the SELECT returns.
    ''' </summary>
    Private Sub ProcessExport(ByVal workingFolder As String, ByVal numFilesInDb As Integer)
        If numFilesInDb = 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        lblStatus.Visible = True
        Dim zpracovano As Integer = 0
        Dim procento As Integer = 0

        LogActionMessage("Export zahájen", False)

        Dim doc As Document = Nothing
        Dim docID As Integer = 0
        Dim unf As StreamWriter

        Using oleDBcon As New OleDb.OleDbConnection(_ConnString)
            oleDBcon.Open()
            ' Only the IDs are read here; each document's name, description and content are loaded
            ' separately through Document.
            Using oleDBcmd As New OleDb.OleDbCommand("SELECT id_soubor FROM " & _fileStore.TableName & " ORDER BY id_soubor", oleDBcon)
                Using rdr As OleDb.OleDbDataReader = oleDBcmd.ExecuteReader
                    While rdr.Read
                        doc = Nothing
                        zpracovano += 1
                        ' Progress is scaled to the bar's Maximum; with Maximum 100, 12 counted
                        ' files and the 3rd row, 100*3/12 = 25. If the table gained rows since
                        ' counting, the result passes Maximum and is clamped on the next line.
                        procento = CInt(pgbPrubeh.Maximum * zpracovano / numFilesInDb)
                        pgbPrubeh.Value = CInt(IIf(procento <= pgbPrubeh.Maximum, procento, pgbPrubeh.Maximum))
                        docID = CInt(rdr.GetValue(0))
                        doc = New Document(docID, _fileStore)
                        If Not doc Is Nothing Then
                            With doc
                                Me.lblStatus.Text = "Zpracovává se: " & .Id.ToString & " (" & .Jmeno & ")"
                                If Not doc.Obsah Is Nothing Then
                                    .SaveToFileSystem(True, workingFolder)
                                    LogActionMessage("Uložen soubor '" & .Id.ToString & "' <" & .Jmeno & ">")
                                Else
                                    LogActionMessage("Soubor s ID = " & .Id.ToString & " <" & .Jmeno & "> NEMÁ v databázi uložen svůj obraz", True)
                                End If
                                ' soubory.unl is opened in append mode for each row. Import parses
                                ' these lines with GetFileRadek, which needs at least three
                                ' pipe-separated fields; the trailing pipe adds an empty fourth
                                ' field.
                                Using fs As New FileStream(workingFolder & "soubory.unl", FileMode.Append, FileAccess.Write)
                                    unf = New StreamWriter(fs, System.Text.Encoding.Default)
                                    ' Name and description are written in unload form; the import
                                    ' turns them back with convertCharFromUnload only when it
                                    ' inserts the row.
                                    unf.WriteLine(.Id.ToString & "|" & FileStore.convertCharToUnload(.Jmeno) & "|" & FileStore.convertCharToUnload(.Popis) & "|")
                                    unf.Close()
                                End Using
                            End With
                        Else
                            LogActionMessage("!!! soubor s ID = " & docID.ToString & "' NEBYL uložen !!!", True)
                        End If

                        ' Lets queued clicks, including Stop, be handled between rows, because the
                        ' whole export runs on the UI thread.
                        Application.DoEvents()
                        If _StopRequested Then
                            If MsgBox("Přerušit export souborů?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.Yes Then
                                LogActionMessage("Export přerušen uživatelem")
                                Exit While
                            Else
                                _StopRequested = False
                            End If
                        End If
                        Me.Refresh()
                    End While
                End Using
            End Using
            oleDBcon.Close()
        End Using
        pgbPrubeh.Value = 0
        lblStatus.Visible = False

        LogActionMessage("Export ukončen")
        Me.Cursor = Cursors.Default
        If chkOpenLogWhenFinished.Checked Then
            _fileStore.ShowFile(_LogFile)
        Else
            MsgBox("Export ukončen", MsgBoxStyle.Information, "Ok")
        End If

    End Sub

    ''' <summary>
    ''' Reads exactly fileCount lines from the top of the list; fileCount comes from
    ''' GetNumberOfFilesToImport.
    ''' </summary>
    Private Sub ProcessImport(ByVal workingFolder As String, ByVal unlFile As String, ByVal fileCount As Integer)
        If fileCount = 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        lblStatus.Visible = True

        LogActionMessage("Import zahájen", False)
        Dim data As fileRadek = Nothing
        Using sr As New StreamReader(unlFile, System.Text.Encoding.Default)
            For i As Integer = 0 To fileCount - 1
                ' The bar is set before the row is processed, so with 4 lines and Maximum 100 it
                ' shows 0, 25, 50 and 75, then returns to 0 at the end.
                pgbPrubeh.Value = CInt(pgbPrubeh.Maximum * i / fileCount)
                Dim radek As String = sr.ReadLine
                If radek Is Nothing Then
                    LogActionMessage("Na řádku č." & i.ToString & " nebyla nalezena identfikace souboru")
                End If
                ' Lines with fewer than three fields give Nothing and are skipped, but they still
                ' count toward the progress.
                data = GetFileRadek(radek)
                If Not data Is Nothing Then
                    With data
                        lblStatus.Text = "Zpracovává se: " & .ID.ToString & " (" & .Name & ")"
                        Me.Refresh()
                        ' The existing row is deleted in SaveFileToDbWithID, after the content file
                        ' is read, because the insert supplies id_soubor explicitly.
                        ' The import expects each content file to be named by the bare ID in the
                        ' working folder.
                        SaveFileToDbWithID(.ID, workingFolder & .ID.ToString, .Name, .Description)
                        Application.DoEvents()
                        If _StopRequested Then
                            If MsgBox("Přerušit import souborů?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.Yes Then
                                LogActionMessage("Import přerušen uživatelem")
                                Exit For
                            Else
                                _StopRequested = False
                            End If
                        End If
                    End With
                End If
            Next
        End Using

        pgbPrubeh.Value = 0
        lblStatus.Visible = False

        LogActionMessage("Import ukončen")
        Me.Cursor = Cursors.Default
        If chkOpenLogWhenFinished.Checked Then
            _fileStore.ShowFile(_LogFile)
        Else
            MsgBox("Import ukončen", MsgBoxStyle.Information, "Ok")
        End If


    End Sub

    ''' <summary>
    ''' Returns True only when the insert succeeded. Errors are logged, not thrown. The old row is
    ''' deleted only after the content file has been read.
    ''' </summary>
    Private Function SaveFileToDbWithID(ByVal ID As Integer, ByVal fullFileName As String, ByVal fileNameToStore As String, Optional ByVal fileDescription As String = "") As Boolean
        SaveFileToDbWithID = False

        Dim binaryDataFromFile() As Byte = Nothing
        Try

            ' A missing content file does not stop the row; the metadata is still inserted, with
            ' NULL content.
            If File.Exists(fullFileName) Then
                Dim tmpFileStream As System.IO.FileStream = Nothing
                Try
                    tmpFileStream = New System.IO.FileStream(fullFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Dim filinfo As New System.IO.FileInfo(fullFileName)
                    ' A file of 2 GB or more overflows Int32 here. The outer Catch logs it and
                    ' returns False before DeleteRowIfExists runs, so the existing row stays.
                    Dim fileSize As Integer = Convert.ToInt32(filinfo.Length)
                    ' For a zero-byte file this gives an empty array, not Nothing, so an empty
                    ' blob is stored instead of NULL.
                    ReDim binaryDataFromFile(fileSize - 1)
                    tmpFileStream.Read(binaryDataFromFile, 0, fileSize)
                Finally
                    If tmpFileStream IsNot Nothing Then tmpFileStream.Close()
                End Try
            Else
                LogActionMessage("Blob souboru " & ID.ToString & " (" & fileNameToStore & ") nebyl nalezen - budou ukládána pouze metadata", True)
            End If

            DeleteRowIfExists(ID)


            Using oleDBcon As New OleDb.OleDbConnection(_ConnString)
                oleDBcon.Open()
                ' OleDb binds ? placeholders by position, so the four Parameters.Add calls must
                ' stay in the column order listed here; the parameter names are not used for
                ' binding.
                Using oleDBcmd As New OleDb.OleDbCommand("INSERT INTO " & _fileStore.TableName & " (id_soubor,jmenosoub,popis,obsah) VALUES (?,?,?,?)", oleDBcon)
                    oleDBcmd.Parameters.Add(New OleDb.OleDbParameter("id_soubor", OleDb.OleDbType.Integer)).Value = ID
                    oleDBcmd.Parameters.Add(New OleDb.OleDbParameter("jmenosoub", OleDb.OleDbType.VarChar)).Value = FileStore.convertCharFromUnload(fileNameToStore)
                    oleDBcmd.Parameters.Add(New OleDb.OleDbParameter("popis", OleDb.OleDbType.VarChar)).Value = FileStore.convertCharFromUnload(fileDescription)
                    oleDBcmd.Parameters.Add(New OleDb.OleDbParameter("obsah", OleDb.OleDbType.LongVarBinary)).Value = IIf(binaryDataFromFile Is Nothing, DBNull.Value, binaryDataFromFile)
                    oleDBcmd.ExecuteNonQuery()
                End Using
                oleDBcon.Close()
            End Using
            ' " BEZ DAT!" marks rows inserted without content.
            LogActionMessage("Uložen soubor " & ID.ToString & IIf(binaryDataFromFile Is Nothing, " BEZ DAT!", "").ToString & " (" & fileNameToStore & ")", True)
            SaveFileToDbWithID = True
        Catch ex As Exception
            LogActionMessage("!!! Při ukládání souboru s ID = " & CStr(ID) & " došlo k chybě: " + ex.Message & " !!!!", True)
        End Try
    End Function

    ''' <summary>
    ''' Counts matching rows first and deletes only when there are any, so the log line appears only
    ''' for IDs that really existed. It uses its own connection, separate from the insert.
    ''' </summary>
    Private Sub DeleteRowIfExists(ByVal idSoubor As Long)
        Using oleDBcon As New OleDb.OleDbConnection(_ConnString)
            oleDBcon.Open()
            Dim pocet As Integer = 0
            Dim where As String = " WHERE id_soubor = " & idSoubor.ToString
            Using oleDBcmd As New OleDb.OleDbCommand("SELECT count(*) FROM " & _fileStore.TableName & where, oleDBcon)
                pocet = CInt(oleDBcmd.ExecuteScalar)
            End Using
            If pocet > 0 Then
                Using oleDBcmd As New OleDb.OleDbCommand("DELETE FROM " & _fileStore.TableName & where, oleDBcon)
                    oleDBcmd.ExecuteNonQuery()
                End Using
                LogActionMessage("---> Nalezen a odstraněn z DB soubor s ID = " & idSoubor.ToString, True)
            End If

            oleDBcon.Close()
        End Using

    End Sub

    Private Function GetNumberOfFilesToImport(ByVal unlFile As String) As Integer
        ' Every line is counted, blank or malformed ones included, so the total can be higher than
        ' the number of records actually imported.
        GetNumberOfFilesToImport = 0
        Using sr As New StreamReader(unlFile)
            While sr.ReadLine IsNot Nothing
                GetNumberOfFilesToImport += 1
            End While
        End Using
    End Function

    ''' <summary>
    ''' With NaNovyRadek True, the file gets the line break before the message and the on-screen log
    ''' gets it after. The start messages pass False so the log file does not begin with an empty
    ''' line.
    ''' </summary>
    Private Sub LogActionMessage(ByVal message As String, Optional ByVal NaNovyRadek As Boolean = True)
        message = Format(Now(), "HH:mm:ss") & " - " & message
        ' The log file is opened and closed on each call, so it is complete on disk even if a run
        ' is stopped part way.
        Using sw As StreamWriter = File.AppendText(_LogFile)
            With sw
                If NaNovyRadek Then
                    .WriteLine()
                End If
                .Write(message)
                .Close()
            End With
        End Using
        rtxLog.AppendText(message & IIf(NaNovyRadek, vbCrLf, "").ToString)
    End Sub

    Private Function GetDefaultFolder() As String
        ' The folder is created as a side effect, and the form load calls this even when the
        ' registry already holds a folder, because the default argument is evaluated first.
        GetDefaultFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Fenix\SAU\Export uložených souborů\"
        If Not Directory.Exists(GetDefaultFolder) Then
            Directory.CreateDirectory(GetDefaultFolder)
        End If
    End Function

    Private Function GetFileRadek(ByVal radek As String) As fileRadek
        GetFileRadek = Nothing
        Dim polozky() As String
        ' Split always returns an array for a string, so the field count check below is what
        ' rejects short lines.
        polozky = Split(radek, "|")
        If Not polozky Is Nothing Then
            If polozky.Length >= 3 Then
                GetFileRadek = New fileRadek()
                With GetFileRadek
                    ' Val reads the leading number and yields 0 when there is none; "12abc" gives
                    ' 12 and "abc" gives 0.
                    .ID = CInt(Val(polozky(0)))
                    .Name = polozky(1)
                    .Description = polozky(2)
                End With
            End If
        Else
            LogActionMessage("!!! Řádek " & radek & " nemá očekávanou strukturu", True)
        End If
    End Function

    Private Sub frmExportImportSoubory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The folder is read from the registry but written back only when a folder is picked
        ' through Browse, not when it is typed.
        txtWorkingFolder.Text = Syvafen.Fenix.SpolecneKlient.Registr.CtiReg("SAU", "WorkingFolder", GetDefaultFolder(), "ExportUlozenychSouboru")
        lblDestination.Text = "Akuální úložiště: " & _fileStore.StoreServer & IIf(_fileStore.StoreDatabase <> "", ", " & _fileStore.StoreDatabase, "").ToString
        If _TypOperace = Syvafen.Fenix.File2Db.FileStore.ETypOperace.ExportFromDb Then
            _dataSize = _fileStore.GetTableDataSize(_fileStore.TableName, _ConnString)
        End If
        ' Setting the text above can raise TextChanged before _dataSize is known, and raises
        ' nothing if the text is unchanged, so it is called again here to fill the disk-space
        ' label with the size.
        txtWorkingFolder_TextChanged(sender, e)
    End Sub


    Private Sub frmExportImportSoubory_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Closing with Escape, like btnCancel, is blocked while the progress bar is away from
        ' zero.
        If e.KeyChar = ChrW(Keys.Escape) And pgbPrubeh.Value = 0 Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub txtWorkingFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWorkingFolder.TextChanged
        ' Appends a trailing backslash when missing, so "C:\Data" becomes "C:\Data\"; the file
        ' paths built elsewhere rely on it.
        Me._workingFolder = Me.txtWorkingFolder.Text & IIf(Microsoft.VisualBasic.Right(Me.txtWorkingFolder.Text, 1) <> "\", "\", "").ToString

        If _TypOperace = Syvafen.Fenix.File2Db.FileStore.ETypOperace.ExportFromDb And Directory.Exists(Me._workingFolder) Then
            Try
                Dim disk As New System.IO.DriveInfo(Me._workingFolder)
                Dim volume As Long = disk.AvailableFreeSpace
                Dim freeSpace As String = ""
                ' Above 10^10 bytes the free space is shown in GB, otherwise in MB; 5,000,000,000
                ' bytes is below the limit and gives 5e9/1024/1024 ≈ 4768.4 MB.
                freeSpace = Trim(Format(IIf(volume > 10 ^ 10, volume / 1024 / 1024 / 1024, volume / 1024 / 1024), "# ### ##0.0")) & IIf(volume > 10 ^ 10, " GB", " MB").ToString
                lblInfoDisk.Text = "(dostupné místo na disku " & System.IO.Path.GetPathRoot(_workingFolder) & " je " & freeSpace & IIf(_dataSize <> "N/A", ", velikost dat v databázi je cca: " & _dataSize, "").ToString & ")"
            Catch ex As Exception
                lblInfoDisk.Text = "(dostupné místo se nepodařilo zjistit)"
            End Try
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fbr As New FolderBrowserDialog
        fbr.Description = "Vyberte adresář " & IIf(Me._TypOperace = FileStore.ETypOperace.ImportToDb, "odkud se budou importovat", "kam se budou exportovat").ToString & " soubory"
        ' The new-folder button is offered only for export, the direction that writes into the
        ' folder.
        fbr.ShowNewFolderButton = Me._TypOperace = FileStore.ETypOperace.ExportFromDb
        fbr.RootFolder = System.Environment.SpecialFolder.Desktop
        fbr.SelectedPath = IIf(Directory.Exists(Me.txtWorkingFolder.Text), Me.txtWorkingFolder.Text, GetDefaultFolder()).ToString
        If fbr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtWorkingFolder.Text = fbr.SelectedPath
            Syvafen.Fenix.SpolecneKlient.Registr.PisReg("SAU", "WorkingFolder", fbr.SelectedPath, Microsoft.Win32.RegistryValueKind.String, "ExportUlozenychSouboru")
        End If
        fbr = Nothing
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Me.rtxLog.Clear()
        Select Case _TypOperace
            Case FileStore.ETypOperace.ImportToDb
                ImportovatSoubory()
            Case FileStore.ETypOperace.ExportFromDb
                ExportovatSoubory()
            Case Else
                MsgBox("Není definován požadovaný typ operace", MsgBoxStyle.Exclamation, "Pozor")
        End Select
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        _StopRequested = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If pgbPrubeh.Value = 0 Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub btnOpenFolder_Click(sender As Object, e As EventArgs) Handles btnOpenFolder.Click
        If Directory.Exists(Me.txtWorkingFolder.Text) Then
            ' The path is wrapped in quotes so folders with spaces open correctly.
            Shell("Explorer.exe """ & Me.txtWorkingFolder.Text & """", AppWinStyle.NormalFocus)
        End If
    End Sub

End Class
