' Lets the user choose whether files are stored internally or in an external database, and keeps
' that choice as global "SAU_Soubory…" settings reached through the connection string taken from
' the given FileStore. Load reads the settings into the controls, and OK or Apply write them back.
' The test button checks the fields, saves them, then asks the FileStore to verify the storage
' connection and count the stored files. The change handlers keep the controls' enabled state in
' step with the chosen options.
Imports Syvafen.Fenix.SpolecneKlient

Friend Class frmNastaveniUloziste

    ''' <summary>
    ''' Copied from the FileStore's ConStrFenix in the constructor; every settings read and write in
    ''' this form goes through it.
    ''' </summary>
    Dim _ConStr As String = ""
    Dim _FileStore As FileStore

    Friend Sub New(ByVal vFileStore As FileStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ConStr = vFileStore.ConStrFenix
        _FileStore = vFileStore

    End Sub

    'načte nastavení
    Private Sub LoadSettings()

        Dim strChyba As String = ""

        ' A failed check shows the reason from strChyba and marks the dialog as cancelled, yet the
        ' reads below still run.
        If Not SpojeniDb.VerifyConnString(_ConStr, strChyba, False) Then
            MsgBox("Nezdařilo se připojení k databázi HELIOS Fenix" & vbCrLf & strChyba, MsgBoxStyle.Exclamation, "Pozor")
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        ' Val turns the stored text into a number, so a missing setting (default "") gives 0 and
        ' leaves the form as is; only the value 1 selects external storage.
        If Val(SauUzivNastaveni.GetGlobal(_ConStr, "SAU_SouboryExtern", "")) = 1 Then
            rbtSouboryExternal.Checked = True
            ' Index 1 is Oracle and index 0 MSSQL; for Oracle the database field is hidden and
            ' TestConnection does not require it.
            If SauUzivNastaveni.GetGlobal(_ConStr, "SAU_SouboryProvider", "") = "Oracle" Then
                cboProvider.SelectedIndex = 1
                lblDatabase.Visible = False
                txtDatabase.Visible = False
            Else
                cboProvider.SelectedIndex = 0
                lblDatabase.Visible = True
                txtDatabase.Visible = True
            End If
            txtServer.Text = SauUzivNastaveni.GetGlobal(_ConStr, "SAU_SouboryServer", "")
            txtDatabase.Text = SauUzivNastaveni.GetGlobal(_ConStr, "SAU_SouboryDatabase", "")
            txtTableName.Text = SauUzivNastaveni.GetGlobal(_ConStr, "SAU_SouboryTable", "")
            ' A non-empty stored table name selects the specified-table option, while an empty one
            ' selects the default table.
            If txtTableName.Text <> "" Then
                rbtTableSpecified.Checked = True
            Else
                rbtTableDefault.Checked = True
            End If
        End If

    End Sub

    'uloží nastavení (a vrací pravdu, pokud se podaří uložení)
    Private Function SaveSettings() As Boolean

        ' IIf returns Object, hence ToString; external storage is stored as "1", internal as "0".
        SauUzivNastaveni.SetGlobal(_ConStr, "SAU_SouboryExtern", IIf(rbtSouboryExternal.Checked = True, 1, 0).ToString())
        ' Every index other than 1, including -1 with nothing selected, is stored as "MSSQL".
        SauUzivNastaveni.SetGlobal(_ConStr, "SAU_SouboryProvider", IIf(cboProvider.SelectedIndex = 1, "Oracle", "MSSQL").ToString)
        SauUzivNastaveni.SetGlobal(_ConStr, "SAU_SouboryServer", txtServer.Text)
        SauUzivNastaveni.SetGlobal(_ConStr, "SAU_SouboryDatabase", txtDatabase.Text)
        ' The table name is saved only with the specified-table option; otherwise "" is saved,
        ' which LoadSettings reads back as the default table.
        SauUzivNastaveni.SetGlobal(_ConStr, "SAU_SouboryTable", IIf(rbtTableSpecified.Checked = True, txtTableName.Text, "").ToString)

        ' With server "srv" and database "db" the log ends "(externí,srv, db)"; with no database
        ' it ends "(externí,srv)"; internal storage gives "(interní)".
        _FileStore.LogFenixEvent("Z počítače " & Environment.MachineName & " bylo uloženo nastavení ukládání souborů (" & _
            IIf(rbtSouboryExternal.Checked = True, "externí," & txtServer.Text & IIf(txtDatabase.Text <> "", ", " & txtDatabase.Text, "").ToString, "interní").ToString & ")")

        ' Always True, so btnOK_Click always closes the dialog after saving.
        Return True

    End Function

    'testuje spojení s databází
    Private Function TestConnection() As Boolean

        Dim boolTestValid As Boolean = False

        ' Checks run in order; the first missing field shows a message, takes focus and returns
        ' False before anything is saved. The database is required only for index 0.
        If cboProvider.SelectedIndex < 0 Then
            MsgBox("Není zadán Provider", MsgBoxStyle.Exclamation, "Upozornění")
            cboProvider.Focus()
            Return boolTestValid
        ElseIf txtServer.Text = "" Then
            MsgBox("Není zadán Server", MsgBoxStyle.Exclamation, "Upozornění")
            txtServer.Focus()
            Return boolTestValid
        ElseIf txtDatabase.Text = "" And cboProvider.SelectedIndex = 0 Then
            MsgBox("Není zadána Databáze", MsgBoxStyle.Exclamation, "Upozornění")
            txtDatabase.Focus()
            Return boolTestValid
        ElseIf rbtTableSpecified.Checked = True And txtTableName.Text = "" Then
            MsgBox("Není zadána požadovaná tabulka", MsgBoxStyle.Exclamation, "Upozornění")
            txtTableName.Focus()
            Return boolTestValid
        End If

        'uložím nastavení
        SaveSettings()

        ' The settings are saved before this check, so they stay changed even when the connection
        ' proves invalid.
        If _FileStore.BuildAndVerifyFileStoreConstr Then
            Dim intNumberOfFiles As Integer = _FileStore.GetNumberOfFilesInDb()
            ' A negative count from GetNumberOfFilesInDb is reported as unknown.
            MsgBox("Nastavené připojení k databázi bylo uloženo a vyhodnoceno jako platné." & vbCrLf & IIf(intNumberOfFiles >= 0, "Počet aktuálně uložených souborů: " & intNumberOfFiles.ToString, "Ovšem počet uložených souborů se nepodařilo zjistit.").ToString, MsgBoxStyle.Information, "Info")
        Else
            MsgBox("Nastavené připojení bylo uloženo a vyhodnoceno jako NEPLATNÉ!", MsgBoxStyle.Exclamation, "Chybné nastavení!")
        End If

        ' True once the fields pass validation, whether the connection was valid or not.
        boolTestValid = True

        Return boolTestValid

    End Function

    Private Sub frmNastaveniUloziste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'načtu nastavení
        LoadSettings()
    End Sub

    Private Sub btnStorno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'nejdříve se uloží nastavení
        If SaveSettings() Then
            ' Setting DialogResult closes the modal dialog with OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If

    End Sub

    Private Sub btnPouzit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPouzit.Click
        ' Apply saves without closing the dialog.
        SaveSettings()
    End Sub

    Private Sub btnTestPripojeni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestPripojeni.Click
        TestConnection()
    End Sub

    Private Sub rbtSoubory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtSouboryExternal.CheckedChanged, rbtSouboryInternal.CheckedChanged

        With rbtSouboryInternal
            ' Both radios share this handler, so each change restyles both, making only the
            ' checked one bold.
            .Font = New Font(.Font.Name, .Font.Size, If(.Checked = True, FontStyle.Bold, FontStyle.Regular))
        End With
        With rbtSouboryExternal
            .Font = New Font(.Font.Name, .Font.Size, If(.Checked = True, FontStyle.Bold, FontStyle.Regular))
        End With

        Dim boolEnable As Boolean = rbtSouboryExternal.Checked

        lblProvider.Enabled = boolEnable
        cboProvider.Enabled = boolEnable
        lblServer.Enabled = boolEnable
        txtServer.Enabled = boolEnable
        rbtTableDefault.Enabled = boolEnable
        rbtTableSpecified.Enabled = boolEnable
        ' The table name is editable only for external storage with a specified table.
        txtTableName.Enabled = boolEnable And rbtTableSpecified.Checked
        btnTestPripojeni.Enabled = boolEnable

    End Sub

    Private Sub cboProvider_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvider.SelectedIndexChanged
        ' Only index 0 enables the database fields. LoadSettings shows or hides them instead.
        lblDatabase.Enabled = (cboProvider.SelectedIndex = 0)
        txtDatabase.Enabled = (cboProvider.SelectedIndex = 0)
    End Sub

    Private Sub rbtTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTableDefault.CheckedChanged, rbtTableSpecified.CheckedChanged
        ' Unlike rbtSoubory_CheckedChanged, this does not also require external storage to be
        ' selected.
        txtTableName.Enabled = rbtTableSpecified.Checked
    End Sub
End Class
