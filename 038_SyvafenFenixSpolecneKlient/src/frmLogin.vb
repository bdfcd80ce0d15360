' Runs a borderless Windows Forms login dialog that gathers database connection settings and user
' credentials, tries to connect through SpojeniDb, and exposes the outcome through ConnectionInfo.
' On load, the dialog fills providers and logon profiles and restores the last values from the
' registry. Picking a profile copies its server, database, login and provider into the fields. The
' login button builds a ConnectionInfo, and the verification result decides whether the dialog
' closes and saves the profile, expands the advanced panel, or clears fields for another attempt.
' The Basic/Extend state, kept in mLogonFormState, decides whether the advanced connection panel
' is shown.
#Region " Imports "
Imports System.Security.AccessControl
Imports System.Security.Principal
#End Region
Public Class frmLogin

    ''' <summary>
    ''' Supplies the logo, panel background and window icon that LoadPictures reads from embedded
    ''' resources.
    ''' </summary>
    Private mEmbeddedResourcesHelper As EmbeddedResourcesHelper = New EmbeddedResourcesHelper()

#Region "Move form without border"

    ''' <summary>
    ''' Set while the left button is held over the form or its main panels, so that MouseMove drags
    ''' the window.
    ''' </summary>
    Private drag As Boolean
    ''' <summary>
    ''' Cursor offset from the form's top-left corner at the moment of MouseDown.
    ''' </summary>
    Private mousex, mousey As Integer

    ''' <summary>
    ''' Storing the grab offset keeps the same point under the cursor during a drag. For example,
    ''' with Left 100 and the cursor at X 130, mousex is 30; if the cursor then moves to 200, Left
    ''' becomes 170.
    ''' </summary>
    Private Sub frmLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, pnlLogin.MouseDown, pnlLoginExtend.MouseDown, picHelios.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub frmLogin_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, pnlLogin.MouseMove, pnlLoginExtend.MouseMove, picHelios.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
            Me.Refresh()
        End If
    End Sub

    Private Sub frmLogin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, pnlLogin.MouseUp, pnlLoginExtend.MouseUp, picHelios.MouseUp
        drag = False
    End Sub
#End Region

    Private Const HEIGHT_BASE As Integer = 552

    Private Const HEIGHT_EXTEND As Integer = 552

    ''' <summary>
    ''' Caption of btnUpresnit in the collapsed state; SetLogonFormState switches it to
    ''' CAPTION_EXTEND when the panel opens.
    ''' </summary>
    Private Const CAPTION_BASE As String = "Upřesnit >>"

    Private Const CAPTION_EXTEND As String = "Upřesnit <<"

    ''' <summary>
    ''' Backgrounds of the login panel and info label, applied in the constructor.
    ''' </summary>
    Private BACK_COLOR As Color = Color.FromArgb(255, 255, 255)

    Private INFO_COLOR As Color = Color.FromArgb(62, 62, 62)

    ''' <summary>
    ''' Aktuální stav formuláře
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ELogonFormState As Integer

        Basic = 0

        Extend = 1

    End Enum

    ''' <summary>
    ''' Aktuální stav formuláře
    ''' </summary>
    ''' <remarks></remarks>
    Private mLogonFormState As ELogonFormState = ELogonFormState.Basic

    ''' <summary>
    ''' InitializeComponent has to run before LoadPictures and the colour settings, because both use
    ''' the designer-created controls.
    ''' </summary>
    Public Sub New()

        ' Inicializace komponent návrháře
        InitializeComponent()
        LoadPictures()

        ' ošetřeno v designeru - nelze tam nastavit
        pnlMask.BackColor = Color.Transparent

        pnlLogin.BackColor = BACK_COLOR
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        lblInfo.BackColor = BACK_COLOR
        lblInfo.ForeColor = INFO_COLOR

        Me.BackColor = Color.Transparent

        btnStorno.BackColor = SystemColors.Control
        btnUpresnit.BackColor = SystemColors.Control

        btnProfily.BackColor = SystemColors.Control

        ' The advanced panel starts hidden; after this only SetLogonFormState changes its
        ' visibility.
        pnlLoginExtend.Visible = False

    End Sub

    Private Sub LoadPictures()

        picHelios.Image = mEmbeddedResourcesHelper.GetResourceImage("LogonScreenFenix.png")
        pnlLoginExtend.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("pnlLoginExtend.BackgroundImage.png")
        Me.Icon = mEmbeddedResourcesHelper.GetResourceIcon("101_Fenix.ico")
    End Sub

#Region "Obecné metody"

    Private _gr As Graphics = Me.CreateGraphics

    Private Sub frmLogin_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _gr.Dispose()
    End Sub

    ''' <summary>
    ''' Informace o spojení do databáze.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ConnectionInfo() As SpojeniDb.ConnectionInfo
        Get
            Return _ConnectionInfo
        End Get
    End Property
    Private _ConnectionInfo As SpojeniDb.ConnectionInfo

    ''' <summary>
    ''' Tipy
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTips()
        Me.ttpToolTips.UseAnimation = True
        Me.ttpToolTips.UseFading = True
        Me.ttpToolTips.IsBalloon = True
        Me.ttpToolTips.ToolTipTitle = "Tip"
        Me.ttpToolTips.ToolTipIcon = ToolTipIcon.Info

        Me.ttpToolTips.SetToolTip(Me.btnLogin, "Přihlášení do systému dle zadaných parametrů")
        Me.ttpToolTips.SetToolTip(Me.btnStorno, "Ukončení bez přihlášení")
        Me.ttpToolTips.SetToolTip(Me.btnUpresnit, "Nastavení upřesňujících parametrů připojení")
    End Sub

    ''' <summary>
    ''' Nastaveni viditelnosti formulare
    ''' </summary>
    ''' <param name="LogonFormState"></param>
    ''' <remarks></remarks>
    Private Sub SetLogonFormState(ByVal LogonFormState As ELogonFormState)
        ' In Basic, the form's height shrinks to the logo picture, which cuts the advanced panel
        ' off. In Extend, the height grows to the bottom edge of pnlLoginExtend.
        Me.mLogonFormState = LogonFormState

        Select Case LogonFormState
            Case ELogonFormState.Basic
                Me.pnlLoginExtend.Visible = False
                Me.Height = picHelios.Height
                Me.btnUpresnit.Text = CAPTION_BASE
                mLogonFormState = ELogonFormState.Basic
            Case ELogonFormState.Extend
                Me.pnlLoginExtend.Visible = True
                Me.Height = pnlLoginExtend.Top + pnlLoginExtend.Height
                Me.btnUpresnit.Text = CAPTION_EXTEND
                mLogonFormState = ELogonFormState.Extend
        End Select

    End Sub

    ''' <summary>
    ''' Nacte posledni hodnoty z registru
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSavedValues()

        ' formularove objekty nasaji hodnoty objektoveho modelu
        SpolecneKlient.SpojeniDb.NaplnOleDbProviders(Me.cboProvider)

        ' nacteni profilu
        Me.cboLogonProfil.DataSource = SpolecneKlient.LogonProfileList.DejSeznamProfilu(Starter.ApplicationParams.Instance().NeedProfileWithOdbc)

        ' Each registry value falls back to an empty string when it is missing. The database
        ' password comes from SpojeniDb's own reader rather than CtiSpolReg.
        Me.txtServer.Text = Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg(SpolecneKlient.SpojeniDb.SERVER, "", SpolecneKlient.SpojeniDb.SUBKEY)
        Me.txtDatabase.Text = Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg(SpolecneKlient.SpojeniDb.DATABASE, "", SpolecneKlient.SpojeniDb.SUBKEY)
        Me.txtDbLogin.Text = Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg(SpolecneKlient.SpojeniDb.DB_LOGIN, "", SpolecneKlient.SpojeniDb.SUBKEY)
        Me.txtDbHeslo.Text = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetDbHesloReg()

        Me.txtUzivLogin.Text = Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg(SpolecneKlient.SpojeniDb.UZIV_LOGIN, "", SpolecneKlient.SpojeniDb.SUBKEY)

        ' nacteni preferovaneho zpusobu prihlasovani
        Me.rbtLoginWindows.Checked = CBool(Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg(SpolecneKlient.SpojeniDb.WIN_UCET, CStr(False), SpolecneKlient.SpojeniDb.SUBKEY))

        ' vyber posledniho pouziteho profilu
        Dim Prvek As Short = CShort(Val(Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg(SpolecneKlient.SpojeniDb.PROFIL, "", SpolecneKlient.SpojeniDb.SUBKEY)))
        If Me.cboLogonProfil.Items.Count > 0 And Me.cboLogonProfil.Items.Count > Prvek Then
            ' When this changes the selection, cboLogonProfil_SelectedIndexChanged runs and
            ' overwrites the server, database, login and password just read from the registry with
            ' the profile's values.
            Me.cboLogonProfil.SelectedIndex = Prvek
        End If

        ' Shows the summary only after the fields above are final.
        lblVybranyProfil.Text = VratServerADatabazi()

        If System.Diagnostics.Debugger.IsAttached Then       ' Pomocné nastavení pro rychlé přihlášení do úlohy ...
            txtUzivPasword.Text = "PASSWORD_PLACEHOLDER"
        End If
    End Sub

    Private Function VratServerADatabazi() As String
        ' For server "srv" and database "db" the result is "srv : db".
        Return txtServer.Text & " : " & txtDatabase.Text
    End Function

    ''' <summary>
    ''' Builds the connection request from the current field values. Whatever the result, the
    ''' returned object is the one built here; its UzivatelOveren is then read by btnLogin_Click.
    ''' </summary>
    Private Function ZkusitPripojit() As SpojeniDb.ConnectionInfo

        Dim ci As SpojeniDb.ConnectionInfo = New SpojeniDb.ConnectionInfo()
        With ci

            ' The provider is taken from the combo position, so the order that NaplnOleDbProviders
            ' adds items in must match ESupportedProviders.
            .Provider = CType(Me.cboProvider.SelectedIndex, SpolecneKlient.SpojeniDb.ESupportedProviders)
            .Server = Me.txtServer.Text
            .Database = Me.txtDatabase.Text
            .DbLogin = Me.txtDbLogin.Text
            .DbLoginPWD = Me.txtDbHeslo.Text
            ' With Windows login, the account name from txtWinUcet is sent with an empty password.
            ' Otherwise the typed login and password are used.
            .FxUzivatel = CStr(IIf(Me.rbtLoginWindows.Checked, Me.txtWinUcet.Text, Me.txtUzivLogin.Text))
            .FxUzivPWD = CStr(IIf(Me.rbtLoginWindows.Checked, "", Me.txtUzivPasword.Text))

            If Me.chkOdbcCompatible.Checked Then
                ' For an ODBC-compatible profile, the profile name is passed as the DSN.
                .DSN = cboLogonProfil.Text
            End If

            .WithDialog = True

        End With

        Dim skdb As SpojeniDb = New SpojeniDb()

        ' A successful connection collapses the form. A failed one expands it so the connection
        ' settings can be corrected.
        If skdb.TryPripojit(ci) Then
            SetLogonFormState(ELogonFormState.Basic)
        Else
            SetLogonFormState(ELogonFormState.Extend)
        End If
        Return ci

    End Function

    Private Sub UlozitLogonProfil()

        ' ulozeni posledniho profilu
        Dim Prvek As Integer
        ' The selected index is stored as a string; LoadSavedValues reads it back with Val. With
        ' no selection, the previously stored index is kept.
        If Me.cboLogonProfil.SelectedIndex >= 0 Then
            Prvek = Me.cboLogonProfil.SelectedIndex
            Syvafen.Fenix.SpolecneKlient.Registr.PisSpolReg(SpolecneKlient.SpojeniDb.PROFIL, Prvek.ToString(), Microsoft.Win32.RegistryValueKind.String, SpolecneKlient.SpojeniDb.SUBKEY)
        End If

        Dim logonFromOdbcCompatible As Boolean = Starter.ApplicationParams.Instance().NeedProfileWithOdbc

        ' Saves the current field values as a profile named after the combo text.
        Dim profil As LogonProfile = New LogonProfile()

        With profil
            .Databaze = Me.txtDatabase.Text
            .Integrated = Me.chkIntegratedSecurity.Checked
            .Login = Me.txtDbLogin.Text
            .Nazev = Me.cboLogonProfil.Text
            ' An empty combo text gets the default profile name, so the saved profile always has a
            ' name.
            If .Nazev = "" Then
                .Nazev = "(Výchozí)"
            End If
            ' Here the provider is resolved from the combo text, whereas ZkusitPripojit uses the
            ' combo index.
            .Provider = LogonProfileList.DejProvideraDleNazvu(Me.cboProvider.Text)
            .Pwd = Me.txtDbHeslo.Text
            .Server = Me.txtServer.Text
            .FromOdbc = chkOdbcCompatible.Checked
            .Ulozit()
        End With


    End Sub

#End Region

#Region "Události formu"

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SetToolTips()       ' Nastaveni Tip-u
        ' The state is set before LoadSavedValues, so the form opens collapsed whatever the saved
        ' values are.
        SetLogonFormState(ELogonFormState.Basic)       ' Základní nastavení vzhledu
        LoadSavedValues()
        txtWinUcet.Text = WindowsIdentity.GetCurrent().Name

        ' Nastaveni jmena aplikace a verze
        Dim ai As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo = My.Application.Info
        Me.Text &= " [" & ai.ProductName & " " & ai.Version.Major & "." & Format(ai.Version.Minor, "00") & "." & Format(ai.Version.MinorRevision, "000") & "]"
        Me.lblInfo.Text = ai.ProductName & " " & ai.Version.Major & "." & Format(ai.Version.Minor, "00") & "." & Format(ai.Version.MinorRevision, "000")

        ' These text boxes sit one pixel outside the combo boxes on every side and act as frames
        ' around them.
        txtLogonProfilBorder.Top = cboLogonProfil.Top - 1
        txtLogonProfilBorder.Height = cboLogonProfil.Height + 2
        btnProfily.Height = txtLogonProfilBorder.Height

        txtProviderBorder.Top = cboProvider.Top - 1
        txtProviderBorder.Height = cboProvider.Height + 2

    End Sub

    Private Sub frmLogin_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so returning to the dialog always puts the cursor in the
        ' password box.
        Me.txtUzivPasword.Focus()
    End Sub

    Private Sub frmLogin_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub
#End Region

#Region "Práce s tlačítky"

    ''' <summary>
    ''' Kliknuti na tlacitko Login
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Try

            ' When the application requires an ODBC profile, the attempt is refused until an
            ' ODBC-compatible profile is chosen.
            If Starter.ApplicationParams.Instance().NeedProfileWithOdbc And Not Me.chkOdbcCompatible.Checked Then
                MessageBox.Show("Musí být vybrán profil s ODBC připojením.")
                Exit Sub
            End If

            ' The Finally block restores the normal cursor on every exit path, including the early
            ' Exit Sub calls.
            Me.Cursor = Cursors.WaitCursor

            Me._ConnectionInfo = Me.ZkusitPripojit()
            If Me._ConnectionInfo Is Nothing Then
                Me.Close()
                Exit Sub
            End If

            Select Case Me._ConnectionInfo.UzivatelOveren
                ' A successful or one-time-password login saves the profile and closes the dialog;
                ' the caller then reads ConnectionInfo.
                Case SpolecneKlient.SpojeniDb.EUzivatelOveren.OK, SpolecneKlient.SpojeniDb.EUzivatelOveren.JednorazoveHeslo
                    UlozitLogonProfil()
                    Me.Close()
                    Exit Sub
                ' When the user could not be verified, the connection settings are suspect, so the
                ' form expands and focus moves to the server field.
                Case SpolecneKlient.SpojeniDb.EUzivatelOveren.Neoveren
                    SetLogonFormState(ELogonFormState.Extend)
                    txtServer.Focus()
                    Exit Sub
                ' An unknown user, a wrong password or a login error clears both fields. The
                ' password-state outcomes below keep the login and clear only the password.
                Case SpolecneKlient.SpojeniDb.EUzivatelOveren.Neexistuje, SpolecneKlient.SpojeniDb.EUzivatelOveren.ChybneHeslo, SpolecneKlient.SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
                    Me.txtUzivLogin.Text = String.Empty
                    Me.txtUzivPasword.Text = String.Empty
                Case SpolecneKlient.SpojeniDb.EUzivatelOveren.ResetovaneHeslo, SpolecneKlient.SpojeniDb.EUzivatelOveren.ExpirovaneHeslo, SpolecneKlient.SpojeniDb.EUzivatelOveren.ExpirovaneHesloJednorazove, SpolecneKlient.SpojeniDb.EUzivatelOveren.DocasneZablokovano
                    Me.txtUzivPasword.Text = String.Empty
            End Select

            ' Focus goes to the first empty credential field, login before password.
            If Me.txtUzivLogin.Text = String.Empty Then
                Me.txtUzivLogin.Focus()
                Exit Sub
            End If

            If Me.txtUzivPasword.Text = String.Empty Then
                Me.txtUzivPasword.Focus()
            End If

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Stornování připojování ...
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Použito pro přepínání formuláře
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUpresnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpresnit.Click

        ' Toggles between the two states; the caption set in SetLogonFormState shows the
        ' direction.
        Select Case mLogonFormState
            Case ELogonFormState.Basic
                SetLogonFormState(ELogonFormState.Extend)
            Case ELogonFormState.Extend
                SetLogonFormState(ELogonFormState.Basic)
        End Select

    End Sub

#End Region

    Private Sub txt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUzivLogin.GotFocus, txtUzivPasword.GotFocus, txtWinUcet.GotFocus
        ' Selecting all the text lets typing replace the previous value.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUzivLogin.KeyPress, txtUzivPasword.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Enter acts like Tab and moves to the next control instead of submitting.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtDatabase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatabase.TextChanged
        ' Keeps the server-and-database summary label in step with the database text.
        Me.lblVybranyProfil.Text = VratServerADatabazi()
    End Sub

    Private Sub chkIntegratedSecurity_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIntegratedSecurity.CheckedChanged
        ' Integrated security does not use the database login, so its fields and labels are
        ' disabled while the box is checked.
        If chkIntegratedSecurity.Checked Then
            Me.txtDbHeslo.Enabled = False
            Me.txtDbLogin.Enabled = False
            Me.lblDbHeslo.Enabled = False
            Me.lblDbLogin.Enabled = False
        Else
            Me.txtDbHeslo.Enabled = True
            Me.txtDbLogin.Enabled = True
            Me.lblDbHeslo.Enabled = True
            Me.lblDbLogin.Enabled = True
        End If
    End Sub

    Private Sub rtbLogin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtLoginWindows.CheckedChanged, rbtLoginStandard.CheckedChanged
        ' Both radio buttons share this handler. The chosen mode is shown in bold, and only the
        ' matching credential inputs stay enabled.
        Dim loginEnabled As Boolean = Me.rbtLoginStandard.Checked

        Me.rbtLoginStandard.Font = New Font(rbtLoginStandard.Font, CType(CInt(IIf(loginEnabled, FontStyle.Bold, FontStyle.Regular)), FontStyle))
        Me.rbtLoginWindows.Font = New Font(rbtLoginStandard.Font, CType(CInt(IIf(loginEnabled, FontStyle.Regular, FontStyle.Bold)), FontStyle))

        Me.lblUzivLogin.Enabled = loginEnabled
        Me.txtUzivLogin.Enabled = loginEnabled
        Me.lblUzivPasword.Enabled = loginEnabled
        Me.txtUzivPasword.Enabled = loginEnabled
        Me.txtWinUcet.Enabled = Not loginEnabled
    End Sub

    Private Sub picLogo_MouseHover(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub picLogo_MouseLeave(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub btnProfily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProfily.Click
        Dim frm As frmLogonProfiles

        frm = New frmLogonProfiles

        ' The dialog gets the combo itself, not a copy, so it can work on the same profile list.
        frm.cboLogonProfil = Me.cboLogonProfil
        frm.PredanyProfil = Me.cboLogonProfil.Text

        ' The providers must be loaded before SelectedIndex is copied, or the index would point
        ' past an empty list.
        SpolecneKlient.SpojeniDb.NaplnOleDbProviders(frm.cboProvider)

        frm.txtAlias.Text = Me.cboLogonProfil.Text
        frm.txtServer.Text = Me.txtServer.Text
        frm.txtDatabase.Text = Me.txtDatabase.Text
        frm.txtDbLogin.Text = Me.txtDbLogin.Text
        frm.txtDbHeslo.Text = Me.txtDbHeslo.Text

        frm.cboProvider.SelectedIndex = Me.cboProvider.SelectedIndex
        frm.chkIntegratedSecurity.Checked = Me.chkIntegratedSecurity.Checked
        frm.chkOdbcCompatible.Checked = Me.chkOdbcCompatible.Checked

        frm.ShowDialog()
        ' Values are copied back only on OK; the read-only protection is then reapplied to match
        ' the ODBC flag.
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.cboLogonProfil.Text = frm.txtAlias.Text
            Me.txtServer.Text = frm.txtServer.Text
            Me.txtDatabase.Text = frm.txtDatabase.Text
            Me.txtDbLogin.Text = frm.txtDbLogin.Text
            Me.txtDbHeslo.Text = frm.txtDbHeslo.Text
            Me.chkIntegratedSecurity.Checked = frm.chkIntegratedSecurity.Checked
            Me.chkOdbcCompatible.Checked = frm.chkOdbcCompatible.Checked
            nastavFormProtection(chkOdbcCompatible.Checked)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frm.Dispose()
    End Sub

    Private Sub cboLogonProfil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLogonProfil.SelectedIndexChanged
        Dim Profil As LogonProfile

        ' Loads the profile with the selected name and copies its settings into the fields.
        Profil = New LogonProfile(Me.cboLogonProfil.Text)
        Me.txtServer.Text = Profil.Server
        Me.txtDatabase.Text = Profil.Databaze
        Me.txtDbLogin.Text = Profil.Login
        Me.txtDbHeslo.Text = Profil.Pwd

        ' The provider enum is used directly as a combo index, so it relies on the same ordering
        ' as ZkusitPripojit.
        Me.cboProvider.SelectedIndex = CInt(Profil.Provider)

        Me.chkIntegratedSecurity.Checked = Profil.Integrated
        Me.chkOdbcCompatible.Checked = Profil.FromOdbc
        nastavFormProtection(chkOdbcCompatible.Checked)
    End Sub

    Private Sub nastavFormProtection(ByVal odbcCompatible As Boolean)


        ' For an ODBC-compatible profile, the server and database fields become read-only;
        ' otherwise they stay editable.
        Select Case odbcCompatible
            Case True
                txtServer.ReadOnly = True
                txtDatabase.ReadOnly = True
            Case False
                txtServer.ReadOnly = False
                txtDatabase.ReadOnly = False
        End Select
    End Sub

End Class
