' Dialog that edits four global storage settings (external flag, provider, server, database), kept
' through SauUzivNastaveni under the Fenix connection string. Loading fills the controls from the
' stored values. OK and Apply write them back and log an event. Test briefly stores the form's
' values, runs the connection check on _InfoConnect, then writes the backed-up originals back.
Imports Syvafen.Fenix.SpolecneKlient


Namespace Fenix.InfoChannel
Friend Class frmNastaveniUloziste
    ''' <summary>
    ''' Connection string used as the key for every read and write of the global settings, copied
    ''' from the FenixInfoConnect given to the constructor.
    ''' </summary>
    Private _ConStr As String = ""
    Private _InfoConnect As FenixInfoConnect
    ''' <summary>
    ''' Stored values captured by BackupSettings so that ResetSettings can restore them after a
    ''' connection test.
    ''' </summary>
    Private _settingExtern, _settingProvider, _settingServer, _settingDatabase As String


#Region "Form load, save, restore and reset"

    Friend Sub New(ByVal vInfoConnect As FenixInfoConnect)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ConStr = vInfoConnect.ConStrFenix
        _InfoConnect = vInfoConnect
    End Sub

    ''' <summary>
    ''' If the Fenix connection check fails, the dialog is marked cancelled, but the stored settings
    ''' are still read afterwards.
    ''' </summary>
    Private Sub LoadSettings()
        Dim Msg As String
        Msg = ""

        If Not SpojeniDb.VerifyConnString(_ConStr, Msg, False) Then
            MsgBox("Nezdařilo se připojení k databázi HELIOS Fenix" & vbCrLf & Msg, MsgBoxStyle.Exclamation, "Pozor")
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        ' Val turns the stored flag into a number: "1" selects external storage, while an empty or
        ' missing value gives 0 and keeps the designer's internal default.
        If (Val(SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_EXTERN, "")) = 1) Then
            rbtSouboryExternal.Checked = True
            ' Only the exact text "Oracle" selects index 1 and hides the database fields. Any
            ' other value falls back to index 0, the MSSQL entry.
            If SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_PROVIDER, "") = "Oracle" Then
                cboProvider.SelectedIndex = 1
                lblDatabase.Visible = False
                txtDatabase.Visible = False
            Else
                cboProvider.SelectedIndex = 0
                lblDatabase.Visible = True
                txtDatabase.Visible = True
            End If
            txtServer.Text = SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_SERVER, "")
            txtDatabase.Text = SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_DATABASE, "")
        End If
    End Sub

    ''' <summary>
    ''' Always returns True, so btnOK_Click always closes the dialog with OK.
    ''' </summary>
    Private Function SaveSettings() As Boolean
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_EXTERN, IIf(rbtSouboryExternal.Checked, 1, 0).ToString())
        ' Any index other than 1, including -1 with nothing selected, is saved as "MSSQL".
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_PROVIDER, IIf(cboProvider.SelectedIndex = 1, "Oracle", "MSSQL").ToString())
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_SERVER, txtServer.Text)
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_DATABASE, txtDatabase.Text)

        ' Example log text: external storage with server "srv" and database "db" gives
        ' "...(externí,srv, db)". An empty database drops the ", db" part, and internal storage
        ' gives "(interní)".
        Dim desc As String = "Z počítače " & System.Environment.MachineName & " bylo uloženo nastavení ukládání souborů (" & _
            IIf(rbtSouboryExternal.Checked, "externí," & txtServer.Text & IIf(txtDatabase.Text <> "", ", " & txtDatabase.Text, "").ToString(), "interní").ToString() & ")"
        Dim dataPersistor As New InfoChannelDataPersistor
        dataPersistor.LogFenixEvent(_InfoConnect.UserLogin, _InfoConnect.ConStrFenix, desc)

        Return True
    End Function

    Private Sub BackupSettings()
        _settingExtern = SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_EXTERN, "")
        _settingProvider = SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_PROVIDER, "")
        _settingServer = SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_SERVER, "")
        _settingDatabase = SauUzivNastaveni.GetGlobal(_ConStr, DefaultSettings.KEY_DATABASE, "")
    End Sub

    Private Sub ResetSettings()
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_EXTERN, _settingExtern)
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_PROVIDER, _settingProvider)
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_SERVER, _settingServer)
        SauUzivNastaveni.SetGlobal(_ConStr, DefaultSettings.KEY_DATABASE, _settingDatabase)
    End Sub

    ''' <summary>
    ''' Returns False only when validation fails. After a completed test it returns True whether or
    ''' not the connection proved valid.
    ''' </summary>
    Private Function TestConnection() As Boolean 'Boolean je uspesnost testu
        Dim ok As Boolean = False
        If cboProvider.SelectedIndex < 0 Then
            MsgBox("Není zadán Provider", MsgBoxStyle.Exclamation, "Upozornění")
            cboProvider.Focus()
            Return ok
        ElseIf txtServer.Text = "" Then
            MsgBox("Není zadán Server", MsgBoxStyle.Exclamation, "Upozornění")
            txtServer.Focus()
            Return ok
        ElseIf txtDatabase.Text = "" And cboProvider.SelectedIndex = 0 Then
            MsgBox("Není zadána Databáze", MsgBoxStyle.Exclamation, "Upozornění")
            txtDatabase.Focus()
            Return ok
        Else
            ' The order is backup, save, verify, restore. The form's values are stored only while
            ' BuildAndVerifyInfoChannelConStr runs, and the stored settings end up as they were
            ' before. SaveSettings still logs its event during a test.
            BackupSettings()
            SaveSettings()
            If _InfoConnect.BuildAndVerifyInfoChannelConStr(False) Then 'pokud proběhla kontrola a bylo zjištěno, že spojení k databázi je platné
                MsgBox("Nastavené připojení k databázi bylo uloženo a vyhodnoceno jako platné.", MsgBoxStyle.Information, "Info")
            Else                                                        'pokud proběhla kontrola a bylo zjištěno, že spojení k databázi je chybné
                MsgBox("Nastavené připojení bylo uloženo a vyhodnoceno jako NEPLATNÉ!", MsgBoxStyle.Exclamation, "Chybné nastavení!")
            End If
            ResetSettings()
            ok = True
            Return ok
        End If
    End Function

    Private Sub frmNastaveniUloziste_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings()
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SaveSettings() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnPouzit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPouzit.Click
        SaveSettings()
    End Sub

    Private Sub btnTestPripojeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPripojeni.Click
        TestConnection()
    End Sub

#End Region


#Region "Form controls in GUI"


    ''' <summary>
    ''' Shared handler for both radio buttons. It bolds whichever one is checked and enables the
    ''' provider, server and test controls only for external storage.
    ''' </summary>
    Private Sub rbtSoubory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSouboryInternal.CheckedChanged, rbtSouboryExternal.CheckedChanged
        With rbtSouboryInternal
            .Font = New Font(.Font.Name, .Font.Size, CType(IIf(.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
        End With
        With rbtSouboryExternal
            .Font = New Font(.Font.Name, .Font.Size, CType(IIf(.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
        End With

        ' The database controls are left out here because their state depends on the provider and
        ' is set in cboProvider_SelectedIndexChanged.
        Dim enableExternControls As Boolean = rbtSouboryExternal.Checked 'internal ma nastaveno default v designeru
        lblProvider.Enabled = enableExternControls
        cboProvider.Enabled = enableExternControls
        lblServer.Enabled = enableExternControls
        txtServer.Enabled = enableExternControls
        btnTestPripojeni.Enabled = enableExternControls
    End Sub

    ''' <summary>
    ''' Index 0 shows and enables the database fields. Index 1 hides them. Index -1, with nothing
    ''' selected, shows them but disables them.
    ''' </summary>
    Private Sub cboProvider_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvider.SelectedIndexChanged
        lblDatabase.Enabled = cboProvider.SelectedIndex = 0
        txtDatabase.Enabled = cboProvider.SelectedIndex = 0
        lblDatabase.Visible = cboProvider.SelectedIndex <> 1
        txtDatabase.Visible = cboProvider.SelectedIndex <> 1
    End Sub

#End Region


End Class
End Namespace
