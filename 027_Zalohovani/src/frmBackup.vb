' Runs a database backup or restore from a Windows Forms window, either interactively through the
' menu and toolbar or unattended from command-line switches. On load the form fills one
' clsAttribute object, from default server settings when there are no arguments or from the parsed
' switches otherwise. The autorun actions switch the form to a stripped-down layout, and the Shown
' event then starts the job. Backup and Restore get a worker object from the attributes and route
' its events to the progress bar, status panel and console. Finally they reset the form. The
' shared flags akce, _autoRun, _hideWithinProcess and _logID are passed to every worker, file name
' builder and error dialog.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Syvafen.Fenix.Internals
Imports Syvafen.Fenix.SpolecneKlient

Friend Class frmBackup
	Inherits System.Windows.Forms.Form

    'definice proměnných
    Private WithEvents _atributy As clsAttribute
    ''' <summary>
    ''' Set only inside Backup and Restore and cleared in their Finally blocks, so these handlers
    ''' fire only while a job is running.
    ''' </summary>
    Private WithEvents _backup As clsBackUp
    Private WithEvents _restore As clsRestore

    ''' <summary>
    ''' Becomes True only after command-line parsing has produced a backup or restore action; it is
    ''' copied to each worker's RunFromBatch.
    ''' </summary>
    Private _runFromBatch As Boolean

    ''' <summary>
    ''' True for the autorun actions; it makes frmBackup_Shown start the job without user input and
    ''' is passed to workers and error dialogs.
    ''' </summary>
    Private _autoRun As Boolean
    ''' <summary>
    ''' Filled from the -l: switch; it stays Nothing without it, which VB's string comparison treats
    ''' as equal to String.Empty in the Catch block below.
    ''' </summary>
    Private _logID As String
    ''' <summary>
    ''' Set only by an -h: value of 1, true or yes (any case); it minimises the window, drops it
    ''' from the taskbar and suppresses the restore warning.
    ''' </summary>
    Private _hideWithinProcess As Boolean


    Public ReadOnly Property AutoRun() As Boolean
        Get
            AutoRun = _autoRun
        End Get
    End Property

    Public ReadOnly Property HideWithinProcess() As Boolean
        Get
            HideWithinProcess = _hideWithinProcess
        End Get
    End Property


    ''' <summary>
    ''' Used only when no command-line arguments are given, so an interactive start works with the
    ''' default server attributes.
    ''' </summary>
    Private Sub CtiAtrib(ByRef Atrib As clsAttribute)
        Atrib.InitServerAtrib()
    End Sub

    ''' <summary>
    ''' F1 anywhere on the form opens the help table of contents, the same as the menu item.
    ''' </summary>
    Private Sub frmBackup_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            Dim API As New HtmlHelp()
            API.ShowTableOfContents()
        End If
    End Sub

    ''' <summary>
    ''' Action chosen by -a:, lowercased; it stays empty without arguments, and Load replaces the
    ''' autorun values with the plain backup or restore values.
    ''' </summary>
    Private akce As String

    Private Sub frmBackup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim prepinac As String
        Dim cestaZalohy As String
        Dim hodnotaParametru As String

        ' Reset on each load so the action comes only from the current command line.
        akce = ""

        _atributy = New clsAttribute()
        _autoRun = False
        _hideWithinProcess = False

        _runFromBatch = False
        ' pokud neexistuje command line, načteme defaultní atribut pro zalohování

        If My.Application.CommandLineArgs.Count = 0 Then
            CtiAtrib(_atributy)
        Else
            'pokud je parametr nastaven, zpracujeme jej
            Try
                For Each item As String In My.Application.CommandLineArgs
                    ' Switch prefixes are lowercased, so "-S:" equals "-s:"; an argument shorter
                    ' than three characters makes Substring throw, which goes to the Catch block.
                    prepinac = item.Substring(0, 3).ToLower()

                    With _atributy
                        Select Case prepinac
                            Case "-a:"
                                ' command line -a
                                akce = item.Substring(3, item.Length - 3).ToLower()
                            Case "-s:"
                                ' command line -s 
                                .ServerName = item.Substring(3, item.Length - 3)
                            Case "-d:"
                                '  command line -d 
                                .DBName = item.Substring(3, item.Length - 3)
                            Case "-z:"
                                '   command line -z 

                                cestaZalohy = item.Substring(3, item.Length - 3)
                                cestaZalohy = RTrim(cestaZalohy)

                                ' 03.05.2004, doplnění jména souboru backupu fenix_db.bak při chybějícím názvu souboru
                                If akce <> Globals.typ_akce.ObnovaAutoRun AndAlso Not System.Linq.Enumerable.Any(My.Application.CommandLineArgs, Function(a) a.ToLower() = "-a:restore_auto_run") Then

                                    ' pokud řetězec končí "\" - jde o jméno adresáře, je nutné připojit jméno souboru backupu databáze.
                                    'Pokud  ne doplníme a končících jmen souboru
                                    If Mid(cestaZalohy, cestaZalohy.Length, 1) = "\" Then
                                        ' "-z:D:\Zalohy\" becomes "D:\Zalohy\fenix_db.bak";
                                        ' without the trailing backslash one is inserted first. An
                                        ' empty -z: value makes Mid throw, because its start
                                        ' position would be 0.
                                        cestaZalohy = cestaZalohy & "fenix_db.bak"
                                    Else
                                        cestaZalohy = cestaZalohy & "\fenix_db.bak"
                                    End If
                                End If
                                .backupPath = cestaZalohy

                            Case "-t:"
                                'command line -t temp adresář

                                hodnotaParametru = item.Substring(3, item.Length - 3)
                                hodnotaParametru = RTrim(hodnotaParametru)

                                ' Pokud řetězec končí"\", odebereme jej.
                                If Mid(hodnotaParametru, hodnotaParametru.Length, 1) = "\" Then
                                    hodnotaParametru = hodnotaParametru.Substring(0, hodnotaParametru.Length - 1)
                                End If
                                .DBTemp = hodnotaParametru
                            Case "-u:"
                                'command line -u uživatel

                                hodnotaParametru = item.Substring(3, item.Length - 3)
                                ' Only the exact, case-sensitive value #Win selects the Windows
                                ' account instead of a named administrator.
                                If hodnotaParametru = "#Win" Then
                                    .UseWindowsAccount = True
                                Else
                                    .Admin = hodnotaParametru
                                End If

                            Case "-p:"
                                ' command line -p heslo
                                hodnotaParametru = item.Substring(3, item.Length - 3)
                                ' A leading "#" marks an encoded password: the text after it goes
                                ' through ConvertFromHexPwd and then SimpleXorCrypt; any other
                                ' value is used as typed.
                                If hodnotaParametru.StartsWith("#") Then
                                    hodnotaParametru = BackupSettingsPersistor.SimpleXorCrypt(BackupSettingsPersistor.ConvertFromHexPwd(Mid(hodnotaParametru, 2)))
                                End If
                                .Pwd = hodnotaParametru
                            Case "-l:"
                                _logID = item.Substring(3, item.Length - 3)
                            Case "-h:"
                                Dim hodnotaSkryti As String
                                hodnotaSkryti = LCase(item.Substring(3, item.Length - 3))
                                If hodnotaSkryti = "1" Or hodnotaSkryti = "true" Or hodnotaSkryti = "yes" Then
                                    _hideWithinProcess = True
                                End If

                            ' Unknown switches are ignored without any message.
                            Case Else
                        End Select

                        ' Runs after every argument, so the location-change flag always ends up
                        ' False when the arguments are read.
                        .ZmenaUmisteni = False
                    End With

                Next
                ' Runs after the loop because -d: and -z: may come in either order.
                ' "D:\Zalohy\fenix_db.bak" with DBName "Firma" first becomes
                ' "D:\Zalohy\Firma.bak", and BuildNewBackupFileName then produces the final name.
                If akce = Globals.typ_akce.ZalohaAutoRun Then
                    Dim nazevAdresare = Path.GetDirectoryName(_atributy.backupPath)
                    Dim extension = Path.GetExtension(_atributy.backupPath)
                    _atributy.backupPath = Path.Combine(nazevAdresare, _atributy.DBName + extension)
                    _atributy.backupPath = _atributy.BuildNewBackupFileName(True, _autoRun, _hideWithinProcess, _logID)

                End If
            Catch ex As System.Exception
                ' A parsing failure restores the normal window before reporting, so a dialog is
                ' not hidden behind a minimised form.
                Me.WindowState = FormWindowState.Normal

                Dim logWriter As New ErrorLogWriter()
                logWriter.WriteError("frmBackup.frmBackup_Load: chyba získání parametrů", ex)

                ' Parsing may have thrown before -l: was reached, so the arguments are scanned
                ' again with VB.Left, which does not throw on short strings.
                If akce = Globals.typ_akce.ZalohaAutoRun Or akce = Globals.typ_akce.ObnovaAutoRun Then
                    _autoRun = True

                    If _logID = String.Empty Then
                        For Each item As String In My.Application.CommandLineArgs
                            prepinac = VB.Left(item, 3).ToLower()
                            Select Case prepinac
                                Case "-l:"
                                    _logID = item.Substring(3, item.Length - 3)
                            End Select
                        Next
                    End If
                    ' The autorun log is written only when logging for the given ID can be set up.
                    If AutoRunLogWriter.SetUpLoggingForProcess(_logID) Then
                        AutoRunLogWriter.WriteError("frmBackup.frmBackup_Load: chyba získání parametrů", ex)
                    End If
                    If _hideWithinProcess Then
                        Me.Hide()
                    End If
                End If

                Me.TopMost = False
                ' A hidden autorun has nobody to answer a dialog, so the error goes to the log and
                ' to standard output as "Error:message;" and the application is told to exit.
                If (akce = Globals.typ_akce.ZalohaAutoRun Or akce = Globals.typ_akce.ObnovaAutoRun) And _hideWithinProcess Then
                    If AutoRunLogWriter.SetUpLoggingForProcess(_logID) Then
                        AutoRunLogWriter.WriteError("frmBackup_Load", ex)
                    End If

                    Console.WriteLine("Error:" & ex.Message & ";")
                    Application.Exit()
                Else

                    Dim msgBox As New MessageBoxWithDetail("Neočekávaná chyba", ex.Message, ex.ToString(), System.Windows.Forms.MessageBoxIcon.Error)
                    msgBox.ShowDialog(MessageBoxWithDetailButtons.OK)
                End If

            End Try

            ' mpFrmFormatAutoRun must run while akce still holds the autorun value, because it
            ' reads akce to choose the window title.
            If akce = Globals.typ_akce.ZalohaAutoRun Then
                mpFrmFormatAutoRun()
                _autoRun = True
                akce = Globals.typ_akce.Zaloha

            ElseIf akce = Globals.typ_akce.ObnovaAutoRun Then
                mpFrmFormatAutoRun()
                _autoRun = True
                akce = Globals.typ_akce.Obnova
            End If

            If _hideWithinProcess Then
                Me.WindowState = FormWindowState.Minimized
                Me.ShowInTaskbar = False
            Else
                Me.WindowState = FormWindowState.Normal
            End If

            ' Any other action, including a missing -a:, prints the command-line help and exits.
            If Not (akce = Globals.typ_akce.Zaloha Or akce = Globals.typ_akce.Obnova) Then
                Program.NapovedaRadkoveSpusteni()
                Application.Exit()
            End If

            _runFromBatch = True

            ' In command-line mode the opposite operation is disabled, so a batch started for
            ' backup cannot start a restore from the same window.
            Select Case akce
                Case Globals.typ_akce.Zaloha
                    miRestore.Enabled = False
                    RestoreButton.Enabled = False
                Case Globals.typ_akce.Obnova
                    miBackup.Enabled = False
                    BackupButton.Enabled = False
            End Select


        End If

        ' Runs on both paths and fills the labels from whatever the attributes hold at this point.
        ShowCaption()

        Me.Text = Me.Text & " " & appVersion()
        SettingsButton.Image = My.Resources.ico104.ToBitmap()
    End Sub

    ''' <summary>
    ''' Turns the window into a plain progress display: toolbar and menu are hidden, the form
    ''' shrinks by their heights, and Frame1 moves up by the same amounts so the layout stays tight.
    ''' </summary>
    Private Sub mpFrmFormatAutoRun()
        Dim procedure_appName As String

        If akce = Globals.typ_akce.ObnovaAutoRun Then
            procedure_appName = " HELIOS Fenix - Obnova databáze "
        Else
            procedure_appName = " HELIOS Fenix - Záloha databáze "
        End If
        Me.Text = procedure_appName

        'vybarvení formuláře - bílém
        Me.BackColor = System.Drawing.SystemColors.Window

        ' Settings are disabled because the autorun job starts as soon as the form is shown.
        SettingsButton.Enabled = False
        miSetting.Enabled = False

        ' smazání řádku s tlačítky
        miToolbar.Checked = False
        tbToolbar.Visible = False
        ' Must stay paired with the Frame1 move below; changing only one leaves a gap or cuts off
        ' the frame, and miToolbar_Click undoes this by the same amounts.
        Me.Height = Me.Height - tbToolbar.Height
        Frame1.Top = Frame1.Top - tbToolbar.Height

        ' smazání menu
        MainMenu1.BackColor = System.Drawing.SystemColors.Window
        MainMenu1.Visible = False
        Me.Height = Me.Height - MainMenu1.Height
        Frame1.Top = Frame1.Top - MainMenu1.Height

        ' Vyvarivení políček s popisky
        Frame1.BackColor = System.Drawing.SystemColors.Window
        Label2.BackColor = System.Drawing.SystemColors.Window
        Label3.BackColor = System.Drawing.SystemColors.Window
        Label4.BackColor = System.Drawing.SystemColors.Window

        ' Zobrazené serverové atributy
        Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        ' Smazání spodního řádku statusového
        sbStatus.BackColor = System.Drawing.SystemColors.Window
        prgPrubeh.BackColor = System.Drawing.SystemColors.Window
        prgPrubeh.Height = 18
        prgPrubeh.Location = New System.Drawing.Point(112, 110)

        StatusInformationPanel.BackColor = System.Drawing.SystemColors.Window
        _sbStatus_Panel2.BackColor = System.Drawing.SystemColors.Window
        _sbStatus_Panel3.BackColor = System.Drawing.SystemColors.Window

        Me.Icon = CType(My.Resources.ResourceManager.GetObject("PackageServiceIco"), System.Drawing.Icon)

        ' A hidden run is minimised; a visible one stays on top so the unattended progress remains
        ' in view.
        If _hideWithinProcess Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.TopMost = True
        End If

    End Sub

    ''' <summary>
    ''' Starts the job only in autorun mode. By now Load has converted akce to the plain value, but
    ''' the autorun values are accepted too.
    ''' </summary>
    Private Sub frmBackup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If _autoRun Then
            Try

                If akce = Globals.typ_akce.ZalohaAutoRun Or akce = Globals.typ_akce.Zaloha Then
                    Backup()
                ElseIf akce = Globals.typ_akce.ObnovaAutoRun Or akce = Globals.typ_akce.Obnova Then
                    Restore()
                End If

            Catch ex As System.Exception
                Me.TopMost = False
                ' The error context names BackupButton for both backup and restore failures.
                ShowRecoveredExceptionDialog(ex, String.Format("Chyba při akci {0}", NameOf(BackupButton)), _autoRun, _hideWithinProcess, _logID)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Relays a question from the attributes object to a message box and returns the answer through
    ''' the ByRef argument.
    ''' </summary>
    Private Sub _atributy_Confirm(ByVal sMessage As String, ByVal uMsgType As Microsoft.VisualBasic.MsgBoxStyle, ByRef uMsgResult As Microsoft.VisualBasic.MsgBoxResult) Handles _atributy.Confirm

        uMsgResult = MsgBox(sMessage, uMsgType, "Ukládání zálohy na disk")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Keeps asking for a file until the user answers Yes. After Cancel the name is "" and the user
    ''' is asked whether to abort; No reopens the dialog, so an empty name returns only when
    ''' cancelling is confirmed.
    ''' </summary>
    Private Sub _atributy_DejZalozniSoubor(ByRef JmenoSouboru As String, ByVal jeZaloha As Boolean) Handles _atributy.DejZalozniSoubor
        Dim sText As String = String.Empty
        Dim Await = False
        Dim dlg As System.Windows.Forms.FileDialog
        While Not Await
            If jeZaloha Then
                ' A backup needs a save dialog to create the file; a restore uses an open dialog
                ' to pick an existing one.
                dlg = SaveFileDialog
            Else
                dlg = OpenFileDialog
            End If

            With dlg
                'file dialog
                .Title = "Zadejte soubor zálohy"
                .DefaultExt = _atributy.BackupFileExtension
                ' The suggested name is rebuilt on each pass, so after a No the dialog offers a
                ' fresh name rather than the rejected one.
                .FileName = _atributy.BuildNewBackupFileName(jeZaloha, _autoRun, _hideWithinProcess, _logID)
                .Filter = _atributy.BackupFileFilter
                .FilterIndex = 1
                .InitialDirectory = Path.GetDirectoryName(_atributy.backupPath)
                On Error Resume Next
                Dim result As DialogResult
                If jeZaloha Then
                    result = .ShowDialog()
                Else
                    ' Path checking is turned on only for the restore dialog.
                    .CheckPathExists = True
                    result = .ShowDialog()
                End If
                If result = DialogResult.Cancel Then
                    JmenoSouboru = ""
                    sText = "Nebyl určen žádný soubor zálohy." & vbCrLf & vbCrLf & "Opravdu přerušit program?"
                Else
                    JmenoSouboru = .FileName
                    sText = "Byl vybrán soubor zálohy:" & vbCrLf & JmenoSouboru & vbCrLf & vbCrLf & "Opravdu pokračovat s tímto souborem?"
                End If
            End With
            ' DoEvents before leaving lets the closed dialogs repaint before the worker goes on.
            If VB.MsgBoxResult.Yes = MsgBox(sText, VB.MsgBoxStyle.Question + VB.MsgBoxStyle.YesNo, "Fenix") Then
                System.Windows.Forms.Application.DoEvents()
                Exit While
            End If
            Application.DoEvents()
        End While
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub _backup_Confirm(ByVal sMessage As String, ByVal uMsgType As Microsoft.VisualBasic.MsgBoxStyle, ByRef uMsgResult As Microsoft.VisualBasic.MsgBoxResult) Handles _backup.Confirm
        uMsgResult = MsgBox(sMessage, uMsgType, "Záloha databáze")
        Application.DoEvents()
    End Sub

    Private Sub _backup_Information(ByVal sAction As String) Handles _backup.Inform
        ShowComment(sAction)
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' The percentage is shown and also written to standard output as "ProcentHotovo:n;"; a value
    ''' outside the bar's Minimum to Maximum makes the Value setter throw.
    ''' </summary>
    Private Sub _backup_ProcentHotovo(ByVal Zprava As String, ByVal ProcentHotovo As Integer) Handles _backup.ProcentHotovo
        prgPrubeh.Value = ProcentHotovo
        Console.WriteLine("ProcentHotovo:" & ProcentHotovo.ToString & ";")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Status text from the restore goes through ShowComment, just like backup status text.
    ''' </summary>
    Private Sub _restore_Information(ByVal sAction As String) Handles _restore.Inform
        ShowComment(sAction)
        Application.DoEvents()
    End Sub


    Private Sub _restore_Confirm(ByVal sMessage As String, ByVal uMsgType As Microsoft.VisualBasic.MsgBoxStyle, ByRef uMsgResult As Microsoft.VisualBasic.MsgBoxResult) Handles _restore.Confirm
        uMsgResult = MsgBox(sMessage, uMsgType, "Načítání zálohy z disku")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same progress and console format as the backup handler.
    ''' </summary>
    Private Sub _restore_ProcentHotovo(ByVal Zprava As String, ByVal ProcentHotovo As Integer) Handles _restore.ProcentHotovo
        prgPrubeh.Value = ProcentHotovo
        Console.WriteLine("ProcentHotovo:" & ProcentHotovo.ToString & ";")
        Application.DoEvents()
    End Sub


#Region "Menu"
    Public Sub miAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Public Sub miBackup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miBackup.Click
        Backup()
    End Sub

    Public Sub miHelpIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miHelpIndex.Click
        Dim API As New HtmlHelp()
        API.ShowIndex()
    End Sub

    Public Sub miHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miHelpContent.Click
        Dim API As New HtmlHelp()
        API.ShowTableOfContents()
    End Sub

    Public Sub miEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miEnd.Click
        Close()
    End Sub

    Public Sub miRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miRestore.Click
        Restore()

    End Sub

    Public Sub miSetting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miSetting.Click
        ShowSetting()
    End Sub

    Public Sub miStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miStatus.Click
        ' Showing or hiding the status bar changes the form height by the bar's height, so the
        ' rest of the layout does not move.
        miStatus.Checked = Not (miStatus.Checked)
        sbStatus.Visible = miStatus.Checked
        If sbStatus.Visible Then
            Me.Height = Me.Height + sbStatus.Height
        Else
            Me.Height = Me.Height - sbStatus.Height
        End If
    End Sub


    ''' <summary>
    ''' Adds back or removes the toolbar's height from both the form and Frame1, the same adjustment
    ''' mpFrmFormatAutoRun makes when it hides the toolbar.
    ''' </summary>
    Public Sub miToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles miToolbar.Click
        miToolbar.Checked = Not (miToolbar.Checked)
        tbToolbar.Visible = miToolbar.Checked
        If tbToolbar.Visible Then
            Me.Height = Me.Height + tbToolbar.Height
            Frame1.Top = Frame1.Top + tbToolbar.Height
        Else
            Me.Height = Me.Height - tbToolbar.Height
            Frame1.Top = Frame1.Top - tbToolbar.Height
        End If
    End Sub
#End Region

    ''' <summary>
    ''' One handler serves all three buttons and dispatches on the control Name, so renaming a
    ''' button in the designer silently stops its action.
    ''' </summary>
    Private Sub tbToolBar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackupButton.Click, SettingsButton.Click, RestoreButton.Click

    ' The sender must be a ToolStripItem; with Option Strict Off the cast happens at run time.
    Dim ToolStripItem As ToolStripItem = eventSender

        Try
            Select Case ToolStripItem.Name
                Case "BackupButton"
                    Backup()
                Case "RestoreButton"
                    Restore()
                Case "SettingsButton"
                    ShowSetting()
                Case Else
            End Select
        Catch ex As System.Exception
            Me.TopMost = False
            ShowRecoveredExceptionDialog(ex, String.Format("Chyba při akci {0}", ToolStripItem.Name), _autoRun, _hideWithinProcess, _logID)
        End Try
    End Sub


    ''' <summary>
    ''' Label3 is given a caption and then overwritten at the end, so "Jméno databáze" is the one
    ''' displayed.
    ''' </summary>
    Private Sub ShowCaption()

        Label2.Text = "Umístění zálohy"
        Label3.Text = "Umístění databáze"
        Label4.Text = "Název serveru"

        Text1.Text = _atributy.backupPath
        Text2.Text = _atributy.DBName
        Text3.Text = _atributy.ServerName

        prgPrubeh.Visible = True

        Label3.Text = "Jméno databáze"


    End Sub

    Private Function appVersion() As String
        appVersion = My.Application.Info.Version.Major.ToString("0") & "." & My.Application.Info.Version.Minor.ToString("00") & "." & My.Application.Info.Version.Revision.ToString("000")
    End Function

    ''' <summary>
    ''' Status text goes to the status panel and to standard output as "Comment:text;"; DoEvents
    ''' repaints the panel during the synchronous job.
    ''' </summary>
    Private Sub ShowComment(ByVal sComment As String)
        StatusInformationPanel.Text = sComment
        Console.WriteLine("Comment:" & sComment & ";")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hands the form's attribute object and flags to the settings dialog; ShowCaption afterwards
    ''' shows whatever the attributes then hold.
    ''' </summary>
    Private Sub ShowSetting()

        Dim SettingBox As New frmSetting
        SettingBox.Atributy = _atributy
        SettingBox.AutoRun = _autoRun

        SettingBox.HideWithinProcess = _hideWithinProcess
        SettingBox.LogID = _logID

        SettingBox.ShowDialog()
        ShowCaption()

        SettingBox = Nothing

    End Sub

    'zajisteni prubehu akce
    Private Sub Backup()
        ' Execute runs synchronously on the UI thread; the event handlers' DoEvents calls are what
        ' keep the window painted meanwhile.
        Try

            ' The form is disabled before the work starts, so menu or toolbar clicks handled
            ' during DoEvents cannot start a second job.
            setFormAsWaitingForWork()

            _backup = _atributy.GetBackupObject(_autoRun, _hideWithinProcess, _logID)
            _backup.RunFromBatch = _runFromBatch
            _backup.AutoRun = _autoRun
            _backup.Execute()
        Catch ex As System.Exception
            Me.TopMost = False
            ShowRecoveredExceptionDialog(ex, "Chyba při zálohování", _autoRun, _hideWithinProcess, _logID)

        Finally
            ' Clearing the WithEvents field detaches its handlers before the progress bar and
            ' status text are reset.
            _backup = Nothing
            clearWorkInfo()
            setFormReadyAfterWorkDone()
        End Try
    End Sub

    Private Sub Restore()
        ' The warning to disconnect other applications is skipped in a hidden run; Cancel returns
        ' before the form is disabled, so nothing needs resetting.
        If Not _hideWithinProcess Then

            Dim result As MsgBoxResult

            result = MsgBox("Ukončete, prosím, všechny aplikace, které mohou být připojeny k databázi." & VB.ChrW(13) & VB.ChrW(10) & "V síťovém prostředí odpojte od databáze aplikace také na všech klientských počítačích.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Fenix")

            If result = MsgBoxResult.Cancel Then
                Return
            End If
        End If
        Try

            setFormAsWaitingForWork()

            ' Built the same way as the backup worker, with the same autorun, hide and log
            ' settings.
            _restore = _atributy.GetRestoreObject(_autoRun, _hideWithinProcess, _logID)
            _restore.RunFromBatch = _runFromBatch
            _restore.AutoRun = _autoRun
            _restore.Execute()
        Catch ex As System.Exception
            Me.TopMost = False
            ShowRecoveredExceptionDialog(ex, "Chyba při obnově", _autoRun, _hideWithinProcess, _logID)

        Finally
            ' Clears the worker and resets the form whether the restore succeeded or failed.
            _restore = Nothing
            clearWorkInfo()
            setFormReadyAfterWorkDone()
        End Try
    End Sub

    ''' <summary>
    ''' Used after every job so the next run starts with an empty status text and progress bar.
    ''' </summary>
    Private Sub clearWorkInfo()
        clearComments()
        clearProgressBar()
    End Sub

    Private Sub clearComments()
        ' Thirty-one spaces overwrite the panel text, and the console also gets "Comment:"
        ' followed by those spaces.
        ShowComment(Space(31))
    End Sub

    Private Sub clearProgressBar()
        ' Setting the value to Minimum is always within range, whatever the bar's configured
        ' range.
        prgPrubeh.Value = prgPrubeh.Minimum
    End Sub
  
    ''' <summary>
    ''' Paired with setFormReadyAfterWorkDone, which the Finally blocks call so the form is
    ''' re-enabled even after an exception.
    ''' </summary>
    Private Sub setFormAsWaitingForWork()
        Enabled = False
        Cursor = System.Windows.Forms.Cursors.WaitCursor
    End Sub

    Private Sub setFormReadyAfterWorkDone()
        Enabled = True
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
