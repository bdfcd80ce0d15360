' Settings dialog for the database backup: it takes a clsAttribute through Atributy, edits a
' private copy, shows its values in the fields on Load and writes them back on OK. OK copies the
' fields into the copy and rejects a backup folder equal to the temp folder. It then calls
' SaveData and copies the result into the caller's object. Storno points Atributy back at the
' caller's object instead. The connection test builds a separate clsAttribute from the fields and
' passes AutoRun, HideWithinProcess and LogID through to ConnectionTester. Atributy must be set
' before the form loads, because Load reads _atributy.
Option Explicit On

Imports System.IO
Imports Syvafen.Fenix.Internals

Friend Class frmSetting
    Inherits System.Windows.Forms.Form

    Private _atributy As clsAttribute
    ''' <summary>
    ''' The object handed in by the caller. Only a successful OK overwrites it through CopyFrom, and
    ''' Storno makes Atributy return it again.
    ''' </summary>
    Private _originalAtributy As clsAttribute
    ''' <summary>
    ''' Set to True only after SaveData and CopyFrom succeed in cmdOK_Click. Every other exit path
    ''' sets it to False.
    ''' </summary>
    Private _isOK As Boolean

    ''' <summary>
    ''' The form does not use these three values itself. It only forwards them to
    ''' ConnectionTester.IsConnectionValidWithDialog.
    ''' </summary>
    Private _autoRun As Boolean
    Private _hideWithinProcess As Boolean
    Private _logID As String

    Public Property Atributy() As clsAttribute
        Get
            Return _atributy
        End Get
        Set(ByVal Value As clsAttribute)
            ' The dialog edits a copy; the caller's object takes the values only when OK saves them.
            _originalAtributy = Value
            _atributy = New clsAttribute
            _atributy.CopyFrom(Value)
        End Set
    End Property

    Public Property AutoRun() As Boolean
        Get
            Return _autoRun
        End Get
        Set(ByVal value As Boolean)
            _autoRun = value
        End Set
    End Property

    Public Property HideWithinProcess() As Boolean
        Get
            Return _hideWithinProcess
        End Get
        Set(ByVal value As Boolean)
            _hideWithinProcess = value
        End Set
    End Property

    Public Property LogID() As String
        Get
            Return _logID
        End Get
        Set(ByVal value As String)
            _logID = value
        End Set
    End Property

    Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
        ' Any error while preparing or showing the dialog is skipped and the next statement runs.
        ' For example, if building the default folder fails, InitialDirectory keeps its previous
        ' value.
        On Error Resume Next

        With OpenFileDialog
            .Filter = _atributy.BackupFileFilter
            .Title = "Soubor zálohy databáze"
            .DefaultExt = "bak"
            .CheckPathExists = True
            .CheckFileExists = False

            ' With no stored backup path, the dialog starts in a "Fenix\Zálohování databáze" path
            ' under My Documents, built by CFileSystemTools.
            If _atributy.backupPath <> "" Then
                .InitialDirectory = _atributy.backupPath
            Else
                Dim fileSystemTools As CFileSystemTools
                Dim cesta As String
                fileSystemTools = New CFileSystemTools
                cesta = fileSystemTools.CreateSubfolderPath(My.Computer.FileSystem.SpecialDirectories.MyDocuments, New String() {"Fenix", "Zálohování databáze"})
                .InitialDirectory = cesta
            End If

            ' The full stored path goes into FileName, so the current backup file is preselected.
            ' An empty path leaves the name blank.
            .FileName = _atributy.backupPath

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Only the text box changes here. _atributy receives the path when OK is pressed.
                txtBackupPath.Text = .FileName
            End If
        End With


    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ' Nejprve se pokusí o nápovědu k této obrazovce
        Dim oHelp As HtmlHelp
        oHelp = New HtmlHelp
        Call oHelp.ShowTopic("Settings.html")
    End Sub

    Private Sub frmSetting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            Dim oHelp As HtmlHelp
            oHelp = New HtmlHelp
            Call oHelp.ShowTableOfContents()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' A failing property setter jumps to L0. iPos records which group of fields was being
        ' written, so Retry can focus the matching text box.
        On Error GoTo L0

        ' 0 covers Admin and Pwd, 1 covers backupPath, 2 covers DBName and DBTemp, and 3 covers
        ' the server name and the options.
        Dim iPos As Short = 0

        _atributy.Admin = txtAdmin.Text
        _atributy.Pwd = txtPwd.Text

        iPos = 1
        _atributy.backupPath = txtBackupPath.Text
        iPos = 2
        _atributy.DBName = txtDBName.Text

        _atributy.DBTemp = txtTemp.Text

        iPos = 3

        _atributy.ServerName = txtServerName.Text

        _atributy.ZmenaUmisteni = (chkZmenaUmisteni.CheckState = CheckState.Checked)
        _atributy.UseWindowsAccount = UseWindowsAccountOption.Checked

        ' Paths are compared trimmed and case-insensitively, so "C:\Zalohy\db.bak" with a temp
        ' folder of "c:\zalohy " is rejected. The check is skipped when the location is chosen
        ' later. All values are already written to the copy in _atributy at this point, but are
        ' neither saved nor handed to the caller's object.
        If UCase(Trim(System.IO.Path.GetDirectoryName(txtBackupPath.Text))) = UCase(Trim(txtTemp.Text)) And _
            Not _atributy.ZmenaUmisteni Then
            MsgBox("Adresář umístění zálohy a pomocný adresář nemohou být stejné!", MsgBoxStyle.Information, "Fenix")
            Exit Sub
        End If

        ' SaveData runs before CopyFrom, so the caller's object takes the values only if saving
        ' raised no error. A failure here reaches L0 with iPos 3.
        _atributy.SaveData()
        _originalAtributy.CopyFrom(_atributy)

        _isOK = True

        Me.Close()

        Exit Sub
L0:
        ' Retry with iPos 1 to 3 focuses that field and leaves the dialog open. With iPos 0, where
        ' Admin or Pwd failed, Retry closes the form with _isOK False, the same as Cancel.
        Select Case MsgBox(Err.Description, (MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation), "Chybně vyplněná hodnota")
            Case MsgBoxResult.Retry

                System.Windows.Forms.Application.DoEvents()

                Select Case iPos
                    Case 3
                        txtServerName.Focus()
                    Case 2
                        txtDBName.Focus()
                    Case 1
                        Me.txtBackupPath.Focus()
                    Case Else
                        _isOK = False
                        Me.Close()
                End Select

                Exit Sub

            Case MsgBoxResult.Cancel
                GoTo BYErr_

        End Select

' Cancel falls through to here. The form closes without CopyFrom having run, so the caller's
' object keeps its old values.
BYErr_:

        System.Windows.Forms.Application.DoEvents()
        _isOK = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Uses the same field mapping as cmdOK_Click, without iPos tracking or the folder check, and
    ''' writes into whatever object it is given.
    ''' </summary>
    Private Sub storeValues(ByVal settings As clsAttribute)
        settings.Admin = txtAdmin.Text
        settings.Pwd = txtPwd.Text
        settings.backupPath = txtBackupPath.Text
        settings.DBName = txtDBName.Text
        settings.DBTemp = txtTemp.Text
        settings.ServerName = txtServerName.Text

        settings.ZmenaUmisteni = (chkZmenaUmisteni.CheckState = CheckState.Checked)
        settings.UseWindowsAccount = UseWindowsAccountOption.Checked
    End Sub

    Private Sub cmdStorno_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStorno.Click
        _isOK = False
        ' After Storno, Atributy returns the caller's unchanged object rather than the edited
        ' copy.
        _atributy = _originalAtributy

        Me.Close()
    End Sub

    Private Sub cmdTestConnection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTestConnection.Click
        ' Otestuje připojení k serveru a ostatní okolní podmínky podle zadaných hodnot.

        Dim connectionTester As ConnectionTester
        connectionTester = New ConnectionTester

        Dim settings As clsAttribute
        settings = New clsAttribute
        ' A new object is filled so that testing never alters _atributy. Anything storeValues does
        ' not set keeps the value a new clsAttribute starts with.
        storeValues(settings)

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The form is disabled during the test. The Finally block re-enables it and resets the
            ' cursor even if the test throws.
            Me.Enabled = False

            ' The return value is not used. Only the effects of the call itself matter here.
            If (connectionTester.IsConnectionValidWithDialog(settings, _autoRun, _hideWithinProcess, _logID)) Then
            End If
        Finally
            Me.Enabled = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub frmSetting_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim icons As IconSet
        icons = New IconSet

        Me.Icon = icons.Options
        Me.CenterToParent()

        ' ZobrazHodnoty reads _atributy, so Atributy has to be assigned before the form is shown.
        ZobrazHodnoty()
    End Sub

    ''' <summary>
    ''' Zobrazí hodnoty ze zádobního objektu do políček
    ''' </summary>
    Private Sub ZobrazHodnoty()

        txtDBName.Text = _atributy.DBName
        txtBackupPath.Text = _atributy.backupPath
        txtServerName.Text = _atributy.ServerName
        txtAdmin.Text = _atributy.Admin
        txtPwd.Text = _atributy.Pwd
        txtTemp.Text = _atributy.DBTemp

        ' IIf turns the Boolean into a CheckState. The result is boxed as Object, so CType is
        ' needed.
        chkZmenaUmisteni.CheckState = CType(IIf(_atributy.ZmenaUmisteni, CheckState.Checked, CheckState.Unchecked), CheckState)

        UseWindowsAccountOption.Checked = _atributy.UseWindowsAccount
        ' Both option buttons are set explicitly. Their CheckedChanged handlers call
        ' updateAccountControls, which enables Admin and Pwd only when the SQL account is chosen.
        UseSqlAccountOption.Checked = Not _atributy.UseWindowsAccount
        CurrentWindowsAccountText.Text = _atributy.CurrentWindowsAccount

        Label5.Text = "Název serveru"

        Label6.Text = "Název databáze"

    End Sub

    Private Sub txtAdmin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdmin.Enter
        SelectText(txtAdmin)
    End Sub

    Private Sub txtBackupPath_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBackupPath.Validating
        ' Cancel is read and written back unchanged, so this handler never stops focus from
        ' leaving the field.
        Dim Cancel As Boolean = eventArgs.Cancel

        If txtBackupPath.Text <> "" Then
            ' Any extension after the last slash is cut off before the backup extension is
            ' appended. For example, "D:\Zalohy\db.old" has its last dot at 13, after the last
            ' backslash at 10, so it becomes "D:\Zalohy\db". In "D:\Zal.hy\db" the dot at 7 lies
            ' before the backslash at 10, so nothing is cut.
            Dim iPos As Short = InStrRev(txtBackupPath.Text, ".")
            If iPos > Math.Max(InStrRev(txtBackupPath.Text, "\"), InStrRev(txtBackupPath.Text, "/")) Then
                txtBackupPath.Text = Microsoft.VisualBasic.Left(txtBackupPath.Text, iPos - 1)
            End If
            ' The extension is appended on every validation, even when the text already had it,
            ' because the existing extension was stripped just above.
            txtBackupPath.Text = txtBackupPath.Text & _atributy.BackupFileExtension
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtBackupPath_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBackupPath.Enter
        SelectText(txtBackupPath)
    End Sub

    Private Sub txtDBName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDBName.Enter
        SelectText(txtDBName)
    End Sub

    Private Sub txtPwd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPwd.Enter
        SelectText(txtPwd)
    End Sub

    Private Sub txtServerName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtServerName.Enter
        SelectText(txtServerName)
    End Sub

    Private Sub SelectText(ByVal textBox As TextBox)
        textBox.SelectAll()
    End Sub

    Private Sub frmSetting_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Výška okna musí být fixní. Inicializační kód sice nastaví MinimumSize,
        ' nicméně pokud se uživatel seknul a dostal okno do stavu,
        ' kdy z něj vystupuje lišta, lze její výšku nastavit požadovanou velikost.
        Me.Height = Me.MinimumSize.Height
    End Sub

    Private Sub UseSqlAccountOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseSqlAccountOption.CheckedChanged
        updateAccountControls()
    End Sub

    Private Sub UseWindowsAccountOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseWindowsAccountOption.CheckedChanged
        updateAccountControls()
    End Sub

    ''' <summary>
    ''' SQL name and password only matter for an SQL account. Their fields are disabled for the
    ''' Windows account but keep their text, and cmdOK_Click still saves it.
    ''' </summary>
    Private Sub updateAccountControls()
        txtAdmin.Enabled = UseSqlAccountOption.Checked
        txtPwd.Enabled = UseSqlAccountOption.Checked
    End Sub

    Private Sub cmdFindTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFindTemp.Click
        ' Errors from the folder dialog are skipped. txtTemp then keeps its previous text.
        On Error Resume Next
        With FolderDialog
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtTemp.Text = .SelectedPath
            End If

        End With
    End Sub
End Class
