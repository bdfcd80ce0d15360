' Runs the sign-in window. The user picks a saved connection profile, chooses Windows or password
' sign-in and logs on, or opens a second panel to add, edit or remove profiles. Load fills the
' provider combo and both profile lists, then restores the last used values from the registry
' through Registr.CtiSpolReg. SetLogonFormState then shows pnlLogin or pnlEdit and records the
' mode in mLogonFormState, which enterKeyPress, allEditValuesComplete, DejAktualniProfil and
' nastavFormProtection all read. Logging on copies the controls into a SpojeniDb.ConnectionInfo,
' passes it to SpojeniDb.TryPripojit and acts on its UzivatelOveren value. Picture boxes stand in
' for the radio buttons and check boxes, each repainted from its real control's state.
Option Explicit On

Imports System.Security.Principal
Imports Microsoft.Win32


Public Class frmLogin941

#Region "CheckBox_PictureBox"
    ''' <summary>
    ''' Pairs the CheckBox that holds a state with the PictureBox that draws it, so that one repaint
    ''' routine, CheckBox_PictureBox_ShowState, serves all four drawn check boxes.
    ''' </summary>
    Private Class CheckBox_PictureBox
        Friend Property CheckBoxControl As CheckBox
        Friend Property PictureBoxControl As PictureBox
    End Class
#End Region

#Region "Declarations"

    ''' <summary>
    ''' Profiles bound to lstLogonProfil, rebuilt by AktualizujSeznamyProfilu after every save or
    ''' removal. Its indexes equal the list box indexes, which SaveProfile and OdstranitProfil rely
    ''' on when they restore the selection.
    ''' </summary>
    Private _seznamProfilu As List(Of LogonProfile)
    ''' <summary>
    ''' The same profile objects with one extra name-only entry at index 0, bound to cboLogonProfil.
    ''' A profile at list index 2 therefore sits at combo index 3, and index 0 is what
    ''' mpClearProfileControls selects.
    ''' </summary>
    Private _seznamProfiluEdit As List(Of LogonProfile)
    ''' <summary>
    ''' Name of the profile last loaded into the controls by mpFillProfileControls, or empty after
    ''' mpClearProfileControls. btnEdit_Click and OdstranitProfil read empty as no profile chosen,
    ''' and UlozitLogonProfil writes it as the saved profile's name.
    ''' </summary>
    Private _currentProfileName As String
    ''' <summary>
    ''' Set in Load and cleared by the first Activated, so the re-enabling of txtUzivLogin there
    ''' happens only once, after LoadSavedValues may have disabled it.
    ''' </summary>
    Private _formIsLoaded As Boolean = False
    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper
    ''' <summary>
    ''' Current mode of the form. It is assigned only at the end of SetLogonFormState, so code
    ''' called from inside that method still sees the previous mode.
    ''' </summary>
    Private mLogonFormState As logonFormStateEnum = logonFormStateEnum.loginUser
    Private Enum logonFormStateEnum
        loginUser
        addProfile
        editProfile
    End Enum
    ''' <summary>
    ''' Stays Nothing until LogOnToDb runs ZkusitPripojit. After a failed attempt it keeps that
    ''' attempt's result, so if the user then closes the form, ConnectionInfo returns the failed
    ''' verification rather than Nothing.
    ''' </summary>
    Private _ConnectionInfo As SpojeniDb.ConnectionInfo

    Public ReadOnly Property ConnectionInfo() As SpojeniDb.ConnectionInfo
        Get
            Return Me._ConnectionInfo
        End Get
    End Property

    ''' <summary>
    ''' Filled by CheckBox_PictureBox_Init in Load before LoadSavedValues sets any Checked value, so
    ''' each CheckedChanged handler below finds its pair already built.
    ''' </summary>
    Private chePicOdbcCompatible As CheckBox_PictureBox
    Private chePicLogOnAfterSave As CheckBox_PictureBox
    Private chePicIntegratedSecurity As CheckBox_PictureBox
    Private chePicUzivPasswordChange As CheckBox_PictureBox

#End Region

#Region "Form Event_Handlers"
    Private Sub picClose_Click(sender As Object, e As EventArgs) Handles picClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Escape closes the window without logging on. ConnectionInfo then holds only what an earlier
    ''' attempt left there.
    ''' </summary>
    Private Sub frmLogin941_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the drawn radio only checks the real one; that control's CheckedChanged handler
    ''' does the repainting and the re-layout.
    ''' </summary>
    Private Sub picRbtLoginWindows_Click(sender As Object, e As EventArgs) Handles picRbtLoginWindows.Click
        rbtLoginWindows.Checked = True
    End Sub

    ''' <summary>
    ''' Keyboard focus that reaches the real radio button is passed on to its picture box; a failing
    ''' Focus call is ignored.
    ''' </summary>
    Private Sub rbtLoginWindows_GotFocus(sender As Object, e As EventArgs) Handles rbtLoginWindows.GotFocus
        Try
            picRbtLoginWindows.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub picRbtLoginPassWord_Click(sender As Object, e As EventArgs) Handles picRbtLoginPassword.Click
        rbtLoginPassword.Checked = True
    End Sub

    Private Sub rbtLoginPassword_GotFocus(sender As Object, e As EventArgs) Handles rbtLoginPassword.GotFocus
        Try
            picRbtLoginPassword.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the Windows choice as selected and the password choice as not, then moves the controls
    ''' into the Windows layout.
    ''' </summary>
    Private Sub rbtLoginWindows_CheckedChanged(sender As Object, e As EventArgs) Handles rbtLoginWindows.CheckedChanged
        picRbtLoginPassword.Image = mEmbeddedResourcesHelper.GetResourceImage("RbtNotSelected.png")
        picRbtLoginWindows.Image = mEmbeddedResourcesHelper.GetResourceImage("RbtSelected.png")

        SetLoginUserFormStateWinUcet()
    End Sub

    ''' <summary>
    ''' Mirror of the Windows handler: draws the password choice as selected and applies the
    ''' password layout, which also shows the password-change check box.
    ''' </summary>
    Private Sub rbtLoginPassWord_CheckedChanged(sender As Object, e As EventArgs) Handles rbtLoginPassword.CheckedChanged
        picRbtLoginWindows.Image = mEmbeddedResourcesHelper.GetResourceImage("RbtNotSelected.png")
        picRbtLoginPassword.Image = mEmbeddedResourcesHelper.GetResourceImage("RbtSelected.png")

        SetLoginUserFormStatePassword()
    End Sub

#End Region

#Region "Initialization"

    ''' <summary>
    ''' LoadPictures must follow InitializeComponent, because the picture boxes and buttons it fills
    ''' are created there.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadPictures()

    End Sub

    ''' <summary>
    ''' Sets the starting images: the Windows radio is drawn selected and every check box
    ''' unselected. From then on the CheckedChanged handlers replace these images whenever state
    ''' changes.
    ''' </summary>
    Private Sub LoadPictures()
        picHelios.Image = mEmbeddedResourcesHelper.GetResourceImage("LogonScreenFenixWide.png")
        picClose.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("PicClose.png")
        btnInfo.Image = mEmbeddedResourcesHelper.GetResourceImage("InfoInactive.png")
        picRbtLoginPassword.Image = mEmbeddedResourcesHelper.GetResourceImage("RbtNotSelected.png")
        picRbtLoginWindows.Image = mEmbeddedResourcesHelper.GetResourceImage("RbtSelected.png")
        picUzivPasswordChange.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkNotSelected.png")
        picChkLogOnAfterSave.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkNotSelected.png")
        picChkIntegratedSecurity.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkNotSelected.png")
        picChkOdbcCompatible.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkNotSelected.png")
        btnAddToList.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("PicAddToList.png")
        btnRemoveFromList.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("PicRemoveFromList.png")
        Me.Icon = mEmbeddedResourcesHelper.GetResourceIcon("101_Fenix.ico")
    End Sub

    ''' <summary>
    ''' Order matters: the check box pairs must exist before LoadSavedValues fills controls, because
    ''' filling them raises CheckedChanged.
    ''' </summary>
    Private Sub frmLogin941_Load(sender As Object, e As EventArgs) Handles Me.Load
        _formIsLoaded = True
        SetToolTips()
        CheckBox_PictureBox_Init()

        ' pokud je verze bez odbc
        If Starter.ApplicationParams.Instance.NeedProfileWithOdbc Then
            ' Disabling comes before LoadSavedValues, so when mpClearProfileControls or
            ' mpFillProfileControls checks this box, CheckBox_PictureBox_ShowState already sees it
            ' disabled. The box is then drawn with the selected-disabled image, and the disabled
            ' picture cannot be clicked to toggle it.
            chkOdbcCompatible.Enabled = False
            picChkOdbcCompatible.Enabled = False
        End If

        LoadSavedValues()

        ' pokud je verze bez odbc
        If Starter.ApplicationParams.Instance.NeedProfileWithOdbc Then
            chkOdbcCompatible.Enabled = False
            picChkOdbcCompatible.Enabled = False
        End If
        txtWinUcet.Text = WindowsIdentity.GetCurrent.Name

        ' název formuláře určený z My Project \ Assembly Information
        With My.Application.Info
            ' Appends product and version to the caption. For Major 9, Minor 4 and MinorRevision 7
            ' the suffix reads " [name 9.04.007]", because Format pads the minor part to two
            ' digits and the revision to three.
            Text &= " [" & .ProductName & " " & .Version.Major & "." & Format(.Version.Minor, "00") & "." & Format(.Version.MinorRevision, "000") & "]"
        End With
        ' The installed version is written to lblInfo now, but the label is shown only when
        ' btnInfo toggles it on.
        lblInfo.Text = Installation.InstallationTools.GetActualFenixVersion.ToString
    End Sub

    ''' <summary>
    ''' The first activation after Load re-enables the login box. LoadSavedValues disables it when a
    ''' login name was remembered.
    ''' </summary>
    Private Sub frmLogin941_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If _formIsLoaded Then
            txtUzivLogin.Enabled = True
            _formIsLoaded = False
        End If


    End Sub

    ''' <summary>
    ''' Restores the last session: first the provider combo and profile lists, then the remembered
    ''' profile index, sign-in method, login name, server, database and database credentials, and
    ''' finally switches to login mode.
    ''' </summary>
    Private Sub LoadSavedValues()
        ' načíst odpovídající úlohu (odpovídající progress bar titulkem)
        SpojeniDb.NaplnOleDbProviders(cboProvider)
        ' Lists must be bound before the saved index is applied, because SelectedIndex can only
        ' point at existing items.
        AktualizujSeznamyProfilu()

        ' načíst odpovídající skupinu (bývalou doménu) z registrů
        Dim nLastLogonProfil As Short = CShort(Val(Registr.CtiSpolReg(SpojeniDb.PROFIL, "", SpojeniDb.SUBKEY)))
        ' Val of the empty default gives 0, so the first profile is chosen when nothing was
        ' stored. A stored index outside the list, for example "3" with only 2 profiles, leaves
        ' the selection as binding set it.
        If lstLogonProfil.Items.Count > 0 And lstLogonProfil.Items.Count > nLastLogonProfil Then
            lstLogonProfil.SelectedIndex = nLastLogonProfil
        End If

        ' načíst uživatelský způsob přihlášení
        rbtLoginWindows.Checked = CBool(Registr.CtiSpolReg(SpojeniDb.WIN_UCET, CStr(False), SpojeniDb.SUBKEY))
        ' The value is parsed with CBool and defaults to "False". Unchecking the Windows radio
        ' does not check its sibling, so the password radio is checked explicitly.
        If Not rbtLoginWindows.Checked Then
            rbtLoginPassword.Checked = True
        End If

        ' načíst uživatelské jméno z registrů
        txtUzivLogin.Text = Registr.CtiSpolReg(SpojeniDb.UZIV_LOGIN, "", SpojeniDb.SUBKEY)
        ' A remembered login name locks the box until the first Activated event enables it again;
        ' Try guards the Enabled change.
        If txtUzivLogin.Text.Trim <> String.Empty Then
            Try
                txtUzivLogin.Enabled = False
            Catch
            End Try
        End If

        ' načíst databázový server z registrů
        txtServer.Text = Registr.CtiSpolReg(SpojeniDb.SERVER, "", SpojeniDb.SUBKEY)

        ' načíst databázi z registrů
        txtDatabase.Text = Registr.CtiSpolReg(SpojeniDb.DATABASE, "", SpojeniDb.SUBKEY)

        ' načíst přihlašovací jméno k databázi z registrů
        txtDbLogin.Text = Registr.CtiSpolReg(SpojeniDb.DB_LOGIN, "", SpojeniDb.SUBKEY)

        ' načíst a uložit heslo k databázi
        txtDbHeslo.Text = SpojeniDb.GetDbHesloReg

        ' Shows the login panel, applies the layout of the chosen sign-in method and fills or
        ' clears the profile fields from the list selection.
        SetLogonFormState(logonFormStateEnum.loginUser)

    End Sub


    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        LogOnToDb()
    End Sub

#End Region

#Region "Form state"
    ''' <summary>
    ''' Switches between logging on, adding and editing. It arranges panels, tooltips and field
    ''' positions for the chosen mode, and only then stores the mode in mLogonFormState.
    ''' </summary>
    Private Sub SetLogonFormState(LogonFormState As logonFormStateEnum)

        ' Editing needs an existing profile, so with an empty list a request to edit becomes a
        ' request to add.
        If (LogonFormState = logonFormStateEnum.editProfile) And (lstLogonProfil.Items.Count() = 0) Then
            LogonFormState = logonFormStateEnum.addProfile
        End If

        ' nastavit stav zobrazení Formu v závislosti na tom, zda chceme pouze přihlašovat nebo editovat profil
        Select Case LogonFormState
            Case logonFormStateEnum.loginUser
                pnlEdit.Visible = False
                pnlLogin.Visible = True
                pnlLogin.BringToFront()

                If rbtLoginWindows.Checked Then
                    SetLoginUserFormStateWinUcet()
                Else
                    SetLoginUserFormStatePassword()
                End If

                ' With profiles present the selected one is loaded into the edit fields; otherwise
                ' the fields are cleared so that no values from an earlier profile remain.
                If lstLogonProfil.Items.Count() > 0 Then
                    ' načíst parametry aktuálně vybraného profilu
                    mpFillProfileControls()
                Else
                    mpClearProfileControls()
                End If

            ' Tooltips for btnEditBack and btnSave are reworded for each mode, replacing the
            ' defaults set in SetToolTips.
            Case logonFormStateEnum.editProfile
                ' nastavit tooltips
                With ttpToolTips
                    .SetToolTip(btnEditBack, "Ukončí úpravu parametrů zvoleného profilu bez uložení")
                    .SetToolTip(btnSave, "Uloží parametry zvoleného profilu")
                End With

                ' načíst aktuální profil
                mpFillProfileControls()
                ' The edit layout hides the profile name row, so an existing profile cannot be
                ' renamed here. DejAktualniProfil in edit mode also keeps the stored name.
                ArrangeTextBoxesForEditProfileState()

                SetLogonFormStateEdit()

                ' mpFillProfileControls just called nastavFormProtection while mLogonFormState
                ' still held the old mode, which for an ODBC profile in login mode makes these
                ' boxes read-only. Setting them writable here makes them editable in edit mode.
                txtServer.ReadOnly = False
                txtDatabase.ReadOnly = False

            Case logonFormStateEnum.addProfile
                ' nastavit tooltips
                With ttpToolTips
                    .SetToolTip(btnEditBack, "Ukončí pořizování nového profilu bez uložení")
                    .SetToolTip(btnSave, "Uloží nový profil se zadanými parametry")
                End With

                ' smazat aktuální profil
                mpClearProfileControls()
                ArrangeTextBoxesForAddProfileState()

                ' The same panel switch as edit mode; only the field layout and the cleared values
                ' differ.
                SetLogonFormStateEdit()

                txtServer.ReadOnly = False
                txtDatabase.ReadOnly = False
        End Select

        ' Stored last, so enterKeyPress, DejAktualniProfil and the uniqueness check see the new
        ' mode only once the whole layout has been applied.
        mLogonFormState = LogonFormState
    End Sub

    ''' <summary>
    ''' Hides the login panel and shows the edit panel. pnlProfileMask is given cboLogonProfil's
    ''' bounds, set to zero opacity and brought in front of it; cboLogonProfil_GotFocus also sends
    ''' focus away from the combo.
    ''' </summary>
    Private Sub SetLogonFormStateEdit()
        pnlLogin.Visible = False
        pnlEdit.Visible = True

        pnlProfileMask.Opacity = 0
        pnlProfileMask.Location = cboLogonProfil.Location
        pnlProfileMask.Size = cboLogonProfil.Size

        pnlProfileMask.BringToFront()
        pnlEdit.BringToFront()
    End Sub

    ''' <summary>
    ''' Windows layout with fixed coordinates: the Windows radio at the top, the account panel below
    ''' it, then the password radio, the profile list and btnEdit. The password-change box is hidden
    ''' because ZkusitPripojit offers a password change only for password sign-in.
    ''' </summary>
    Private Sub SetLoginUserFormStateWinUcet()
        rbtLoginWindows.Location = New System.Drawing.Point(rbtLoginWindows.Location.X, 22)
        picRbtLoginWindows.Location = New System.Drawing.Point(picRbtLoginWindows.Location.X, 23)
        pnlLoginTxtWinUcet.Visible = True
        pnlLoginTxtPassword.Visible = False
        pnlLoginTxtWinUcet.Location = New System.Drawing.Point(pnlLoginTxtWinUcet.Location.X, 53)
        rbtLoginPassword.Location = New System.Drawing.Point(rbtLoginPassword.Location.X, 105)
        picRbtLoginPassword.Location = New System.Drawing.Point(picRbtLoginPassword.Location.X, 106)
        lstLogonProfil.Location = New System.Drawing.Point(lstLogonProfil.Location.X, 152)
        ' Add and remove buttons are pinned to the list's top and bottom edges. With the list at Y
        ' 152, height 100 and a 20-pixel remove button, add goes to 154 and remove to 152 + 100 -
        ' 20 - 2 = 230.
        btnAddToList.Location = New System.Drawing.Point(btnAddToList.Location.X, lstLogonProfil.Location.Y + 2)
        btnRemoveFromList.Location = New System.Drawing.Point(btnRemoveFromList.Location.X, lstLogonProfil.Location.Y + lstLogonProfil.Size.Height - btnRemoveFromList.Size.Height - 2)
        btnEdit.Location = New System.Drawing.Point(btnEdit.Location.X, 180)

        picUzivPasswordChange.Visible = False
        chkUzivPasswordChange.Visible = False
    End Sub

    ''' <summary>
    ''' Password layout: both radios move up, the login and password panel appears under them, and
    ''' the list moves down to 166. The fixed 168 for the add button keeps the same 2-pixel offset
    ''' used in the Windows layout.
    ''' </summary>
    Private Sub SetLoginUserFormStatePassword()
        rbtLoginWindows.Location = New System.Drawing.Point(rbtLoginWindows.Location.X, 8)
        picRbtLoginWindows.Location = New System.Drawing.Point(picRbtLoginWindows.Location.X, 9)
        pnlLoginTxtWinUcet.Visible = False
        pnlLoginTxtPassword.Visible = True
        pnlLoginTxtPassword.Location = New System.Drawing.Point(pnlLoginTxtPassword.Location.X, 60)
        rbtLoginPassword.Location = New System.Drawing.Point(rbtLoginPassword.Location.X, 37)
        picRbtLoginPassword.Location = New System.Drawing.Point(picRbtLoginPassword.Location.X, 38)
        lstLogonProfil.Location = New System.Drawing.Point(lstLogonProfil.Location.X, 166)
        btnAddToList.Location = New System.Drawing.Point(btnAddToList.Location.X, 168)
        btnRemoveFromList.Location = New System.Drawing.Point(btnRemoveFromList.Location.X, lstLogonProfil.Location.Y + lstLogonProfil.Size.Height - btnRemoveFromList.Size.Height - 2)
        btnEdit.Location = New System.Drawing.Point(btnEdit.Location.X, 195)

        ' The password-change picture and check box line up with btnEdit horizontally and with
        ' pnlUzivPassword vertically, the picture 5 pixels left of and 1 pixel below the check
        ' box.
        picUzivPasswordChange.Location = New System.Drawing.Point(btnEdit.Location.X + 10, pnlUzivPassword.Location.Y + 4)
        chkUzivPasswordChange.Location = New System.Drawing.Point(btnEdit.Location.X + 15, pnlUzivPassword.Location.Y + 3)
        picUzivPasswordChange.Visible = True
        chkUzivPasswordChange.Visible = True

        ' Focus goes to the first box the user still has to fill: the login when it is blank,
        ' otherwise the password.
        If txtUzivLogin.Text.Trim = String.Empty Then
            txtUzivLogin.Focus()
        Else
            txtUzivPassword.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Add layout: the profile name row is shown at Y 49–55 and every later row is pushed down by
    ''' about 34 pixels compared with the edit layout, for example the server row from 56 to 90.
    ''' </summary>
    Private Sub ArrangeTextBoxesForAddProfileState()
        lblLogonProfil.Location = New System.Drawing.Point(lblLogonProfil.Location.X, 13)
        cboLogonProfil.Location = New System.Drawing.Point(cboLogonProfil.Location.X, 10)
        txtLogonProfilBorder.Location = New System.Drawing.Point(txtLogonProfilBorder.Location.X, 9)
        lblLogonProfileName.Visible = True
        txtLogonProfileName.Visible = True
        lblLogonProfileName.Location = New System.Drawing.Point(lblLogonProfileName.Location.X, 55)
        txtLogonProfileName.Location = New System.Drawing.Point(txtLogonProfileName.Location.X, 49)

        btnFindOdbc.Visible = True
        ' The ODBC search button sits on the profile name row, just right of the
        ' integrated-security picture, overlapping it by 4 pixels, and takes the name box's
        ' height.
        btnFindOdbc.Location = New System.Drawing.Point(picChkIntegratedSecurity.Location.X + picChkIntegratedSecurity.Size.Width - 4, txtLogonProfileName.Location.Y)
        btnFindOdbc.Size = New System.Drawing.Size(btnFindOdbc.Size.Width, txtLogonProfileName.Size.Height)

        lblServer.Location = New System.Drawing.Point(lblServer.Location.X, 94)
        txtServer.Location = New System.Drawing.Point(txtServer.Location.X, 90)
        picChkIntegratedSecurity.Location = New System.Drawing.Point(picChkIntegratedSecurity.Location.X, 93)
        chkIntegratedSecurity.Location = New System.Drawing.Point(chkIntegratedSecurity.Location.X, 92)
        lblProvider.Location = New System.Drawing.Point(lblProvider.Location.X, 134)
        cboProvider.Location = New System.Drawing.Point(cboProvider.Location.X, 130)
        txtProviderBorder.Location = New System.Drawing.Point(txtProviderBorder.Location.X, 129)
        lblDatabase.Location = New System.Drawing.Point(lblDatabase.Location.X, 175)
        txtDatabase.Location = New System.Drawing.Point(txtDatabase.Location.X, 169)
        picChkOdbcCompatible.Location = New System.Drawing.Point(picChkOdbcCompatible.Location.X, 172)
        chkOdbcCompatible.Location = New System.Drawing.Point(chkOdbcCompatible.Location.X, 172)
        lblDbLogin.Location = New System.Drawing.Point(lblDbLogin.Location.X, 215)
        txtDbLogin.Location = New System.Drawing.Point(txtDbLogin.Location.X, 210)
        picChkLogOnAfterSave.Location = New System.Drawing.Point(picChkLogOnAfterSave.Location.X, 297)
        chkLogOnAfterSave.Location = New System.Drawing.Point(chkLogOnAfterSave.Location.X, 294)
        lblDbHeslo.Location = New System.Drawing.Point(lblDbHeslo.Location.X, 253)
        txtDbHeslo.Location = New System.Drawing.Point(txtDbHeslo.Location.X, 250)
        btnEditBack.Location = New System.Drawing.Point(btnEditBack.Location.X, 295)
        btnSave.Location = New System.Drawing.Point(btnSave.Location.X, 291)
    End Sub

    ''' <summary>
    ''' Edit layout: with the name row and ODBC search hidden, the profile combo moves down to Y 17
    ''' and the rows close up beneath it.
    ''' </summary>
    Private Sub ArrangeTextBoxesForEditProfileState()

        lblLogonProfil.Location = New System.Drawing.Point(lblLogonProfil.Location.X, 20)
        cboLogonProfil.Location = New System.Drawing.Point(cboLogonProfil.Location.X, 17)
        txtLogonProfilBorder.Location = New System.Drawing.Point(txtLogonProfilBorder.Location.X, 16)

        lblLogonProfileName.Visible = False
        txtLogonProfileName.Visible = False
        btnFindOdbc.Visible = False

        lblServer.Location = New System.Drawing.Point(lblServer.Location.X, 60)
        txtServer.Location = New System.Drawing.Point(txtServer.Location.X, 56)
        picChkIntegratedSecurity.Location = New System.Drawing.Point(picChkIntegratedSecurity.Location.X, 59)
        chkIntegratedSecurity.Location = New System.Drawing.Point(chkIntegratedSecurity.Location.X, 58)
        lblProvider.Location = New System.Drawing.Point(lblProvider.Location.X, 101)
        cboProvider.Location = New System.Drawing.Point(cboProvider.Location.X, 97)
        txtProviderBorder.Location = New System.Drawing.Point(txtProviderBorder.Location.X, 96)
        lblDatabase.Location = New System.Drawing.Point(lblDatabase.Location.X, 141)
        txtDatabase.Location = New System.Drawing.Point(txtDatabase.Location.X, 136)
        picChkOdbcCompatible.Location = New System.Drawing.Point(picChkOdbcCompatible.Location.X, 138)
        chkOdbcCompatible.Location = New System.Drawing.Point(chkOdbcCompatible.Location.X, 138)
        lblDbLogin.Location = New System.Drawing.Point(lblDbLogin.Location.X, 180)
        txtDbLogin.Location = New System.Drawing.Point(txtDbLogin.Location.X, 176)
        picChkLogOnAfterSave.Location = New System.Drawing.Point(picChkLogOnAfterSave.Location.X, 282)
        chkLogOnAfterSave.Location = New System.Drawing.Point(chkLogOnAfterSave.Location.X, 281)
        lblDbHeslo.Location = New System.Drawing.Point(lblDbHeslo.Location.X, 221)
        txtDbHeslo.Location = New System.Drawing.Point(txtDbHeslo.Location.X, 217)
        btnEditBack.Location = New System.Drawing.Point(btnEditBack.Location.X, 281)
        btnSave.Location = New System.Drawing.Point(btnSave.Location.X, 277)
    End Sub

    ''' <summary>
    ''' Reloads profiles from LogonProfileList with the ODBC requirement flag and rebinds both
    ''' controls. Rebinding resets the selection, so every caller that needs one chooses it again
    ''' afterwards.
    ''' </summary>
    Private Sub AktualizujSeznamyProfilu()
        _seznamProfilu = LogonProfileList.DejSeznamProfilu(Starter.ApplicationParams.Instance.NeedProfileWithOdbc)

        _seznamProfiluEdit = New List(Of LogonProfile)
        ' The name-only first entry of the combo list is what mpClearProfileControls selects at
        ' index 0. Because of it, combo indexes run one higher than list box indexes.
        _seznamProfiluEdit.Add(New LogonProfile("Vytvořit nový profil"))
        _seznamProfiluEdit.AddRange(_seznamProfilu)

        cboLogonProfil.DataSource = _seznamProfiluEdit

        lstLogonProfil.DataSource = _seznamProfilu
    End Sub
#End Region

#Region "Form moving"

    ''' <summary>
    ''' Drag state for moving the window by pressing on its background. mousex and mousey hold the
    ''' cursor's offset from the form's top-left corner at the moment of MouseDown.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer

    ''' <summary>
    ''' Wired to the form and its main panels, so pressing on any of them starts a drag.
    ''' </summary>
    Private Sub frmLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        Me.MouseDown,
        picHelios.MouseDown,
        pnlLogin.MouseDown,
        pnlEdit.MouseDown,
        pnlLoginTxtPassword.MouseDown,
        pnlLoginTxtWinUcet.MouseDown


        drag = True 'Sets drag to true
        ' Example: cursor at screen X 500 with the form's Left at 420 stores 80. A later move of
        ' the cursor to 600 puts Left at 520, so the form keeps its place under the cursor.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left 'Sets mouse position
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top 'Sets mouse position
    End Sub

    Private Sub frmLogin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        Me.MouseMove,
        picHelios.MouseMove,
        pnlLogin.MouseMove,
        pnlEdit.MouseMove,
        pnlLoginTxtPassword.MouseMove,
        pnlLoginTxtWinUcet.MouseMove

        If drag Then 'Checks if dragging is set to true
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
            ' Refresh repaints at once so the window does not leave trails while it moves.
            Me.Refresh()
        End If
    End Sub

    Private Sub frmLogin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        Me.MouseUp,
        picHelios.MouseUp,
        pnlLogin.MouseUp,
        pnlEdit.MouseUp,
        pnlLoginTxtPassword.MouseUp,
        pnlLoginTxtWinUcet.MouseUp

        drag = False 'Sets drag to false
    End Sub

#End Region

#Region "Addopted from user controll"

    ''' <summary>
    ''' lblUzivLogin is a hint label laid over the empty login box. Clicking it hides it and puts
    ''' the cursor in the box.
    ''' </summary>
    Private Sub lblUzivLogin_Click(sender As Object, e As EventArgs) Handles lblUzivLogin.Click
        lblUzivLogin.Visible = False
        txtUzivLogin.Focus()
    End Sub

    ''' <summary>
    ''' On leaving, whitespace-only text is emptied and the hint comes back; any real text keeps it
    ''' hidden.
    ''' </summary>
    Private Sub txtUzivLogin_LostFocus(sender As Object, e As EventArgs) Handles txtUzivLogin.LostFocus
        If txtUzivLogin.Text.Trim = String.Empty Then
            txtUzivLogin.Text = String.Empty
            lblUzivLogin.Visible = True
            lblUzivLogin.BringToFront()
        Else
            lblUzivLogin.Visible = False
        End If
    End Sub

    Private Sub txtUzivLogin_GotFocus(sender As Object, e As EventArgs) Handles txtUzivLogin.GotFocus

        lblUzivLogin.Visible = False
    End Sub


    ''' <summary>
    ''' The hint is restored only when the box is not active. This covers code that clears the text,
    ''' such as LogOnToDb after a failed sign-in, without covering the box while the user types in
    ''' it.
    ''' </summary>
    Private Sub txtUzivLogin_TextChanged(sender As Object, e As EventArgs) Handles txtUzivLogin.TextChanged
        If txtUzivLogin.Text.Trim = String.Empty Then
            If Me.ActiveControl IsNot txtUzivLogin Then
                txtUzivLogin.Text = String.Empty
                lblUzivLogin.Visible = True
                lblUzivLogin.BringToFront()
            End If
        Else
            lblUzivLogin.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Same hint behaviour for the password box as for the login box.
    ''' </summary>
    Private Sub lblUzivPasword_Click(sender As Object, e As EventArgs) Handles lblUzivPassword.Click
        lblUzivPassword.Visible = False
        txtUzivPassword.Focus()
    End Sub

    Private Sub txtUzivPasword_LostFocus(sender As Object, e As EventArgs) Handles txtUzivPassword.LostFocus
        If txtUzivPassword.Text.Trim = String.Empty Then
            txtUzivPassword.Text = String.Empty
            lblUzivPassword.Visible = True
            lblUzivPassword.BringToFront()
        Else
            lblUzivPassword.Visible = False

        End If
    End Sub

    Private Sub txtUzivPasword_GotFocus(sender As Object, e As EventArgs) Handles txtUzivPassword.GotFocus
        lblUzivPassword.Visible = False
    End Sub

    ''' <summary>
    ''' Clearing from code, as LogOnToDb does, brings the password hint back unless the box has
    ''' focus.
    ''' </summary>
    Private Sub txtUzivPasword_TextChanged(sender As Object, e As EventArgs) Handles txtUzivPassword.TextChanged
        If txtUzivPassword.Text.Trim = String.Empty Then
            If Me.ActiveControl IsNot txtUzivPassword Then
                txtUzivPassword.Text = String.Empty
                lblUzivPassword.Visible = True
                lblUzivPassword.BringToFront()
            End If
        Else
            lblUzivPassword.Visible = False

        End If
    End Sub

    Private Sub txtUzivPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUzivPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                ' Handled and SuppressKeyPress keep Enter out of the box. Focus moves to the login
                ' button before the log-on runs, and any exception from it is shown to the user.
                e.Handled = True
                e.SuppressKeyPress = True
                btnLogin.Focus()
                btnLogin_Click(sender, e)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub txtUzivPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUzivPassword.KeyPress

    End Sub

    ''' <summary>
    ''' Enter in the login box only moves on to the password box. Logging on is left to Enter in the
    ''' password box.
    ''' </summary>
    Private Sub txtUzivLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUzivLogin.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                e.Handled = True
                e.SuppressKeyPress = True
                txtUzivPassword.Focus()
            Catch
            End Try
        End If
    End Sub

    Private Sub txtUzivLogin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUzivLogin.KeyPress

    End Sub

#End Region

#Region "EditProfile"

    ''' <summary>
    ''' txtProviderBorder only frames the provider combo, so focus reaching it is passed to the
    ''' combo.
    ''' </summary>
    Private Sub txtProviderBorder_GotFocus(sender As Object, e As EventArgs) Handles txtProviderBorder.GotFocus
        Try
            cboProvider.Focus()
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Every edit field routes its keys through enterKeyPress, so Enter either saves the profile or
    ''' moves to the next field.
    ''' </summary>
    Private Sub txtLogonProfileName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLogonProfileName.KeyPress
        enterKeyPress(e)
    End Sub
    Private Sub txtServer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtServer.KeyPress
        enterKeyPress(e)
    End Sub
    Private Sub cboProvider_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboProvider.KeyPress
        enterKeyPress(e)
    End Sub
    Private Sub txtDatabase_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDatabase.KeyPress
        enterKeyPress(e)
    End Sub
    Private Sub txtDbLogin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDbLogin.KeyPress
        enterKeyPress(e)
    End Sub
    Private Sub txtDbHeslo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDbHeslo.KeyPress
        enterKeyPress(e)
    End Sub

    ''' <summary>
    ''' Shared Enter handling for the edit fields. In edit mode Enter saves as soon as
    ''' allEditValuesComplete passes, otherwise it tabs on. In add mode saving is offered only from
    ''' the database login or password box, and everywhere else Enter tabs on.
    ''' </summary>
    Private Sub enterKeyPress(ByRef e As KeyPressEventArgs)
        Dim oRet As Boolean


        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Replacing the character with char 0 stops the Enter from reaching the box.
            e.KeyChar = ChrW(0)

            Try
                If mLogonFormState = logonFormStateEnum.editProfile Then
                    oRet = allEditValuesComplete()
                    If oRet Then
                        SaveProfile()
                    Else
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf mLogonFormState = logonFormStateEnum.addProfile Then
                    ' In add mode Enter in an earlier field moves on even when all values are
                    ' filled, so a new profile is saved only from the last two fields.
                    If Me.ActiveControl Is txtDbLogin Or Me.ActiveControl Is txtDbHeslo Then
                        oRet = allEditValuesComplete()
                        If oRet Then
                            SaveProfile()
                        Else
                            SendKeys.Send("{TAB}")
                        End If

                    Else
                        SendKeys.Send("{TAB}")
                    End If
                Else
                    SendKeys.Send("{TAB}")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Each failing check sets the result to False and, when asked, shows its own message, so
    ''' several boxes can follow one another. With setFocus, each failing field takes focus in turn
    ''' and the last one in check order keeps it. The profile name is required only when adding,
    ''' the database login and password only without integrated security.
    ''' IsNullOrEmpty lets whitespace-only values through.
    ''' </summary>
    Private Function allEditValuesComplete(Optional ByVal showMessage As Boolean = False, Optional ByVal setFocus As Boolean = False) As Boolean

        allEditValuesComplete = True
        If mLogonFormState = logonFormStateEnum.addProfile Then
            If String.IsNullOrEmpty(txtLogonProfileName.Text) Then
                allEditValuesComplete = False
                If showMessage Then
                    MsgBox("Není zadán název profilu!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pozor")
                End If
                If setFocus Then
                    Try
                        txtLogonProfileName.Focus()
                    Catch
                    End Try
                End If
            End If
        End If
        If String.IsNullOrEmpty(txtServer.Text) Then
            allEditValuesComplete = False
            If showMessage Then
                MsgBox("Není zadán údaj ""Server"" !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pozor")
            End If
            If setFocus Then
                Try
                    txtServer.Focus()
                Catch
                End Try
            End If
        End If
        ' SelectedIndex -1 means no provider is chosen. mpClearProfileControls selects index 0, so
        ' a freshly cleared form passes this check.
        If cboProvider.SelectedIndex < 0 Then
            allEditValuesComplete = False
            If showMessage Then
                MsgBox("Není zvolen poskytovatel připojení!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pozor")
            End If
            If setFocus Then
                Try
                    cboProvider.Focus()
                Catch
                End Try
            End If
        End If
        If String.IsNullOrEmpty(txtDatabase.Text) Then
            allEditValuesComplete = False
            If showMessage Then
                MsgBox("Není zadán údaj ""Databáze"" !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pozor")
            End If
            If setFocus Then
                Try
                    txtDatabase.Focus()
                Catch
                End Try
            End If
        End If
        ' With integrated security the database login and password are disabled and not required,
        ' so both checks are skipped.
        If Not chkIntegratedSecurity.Checked AndAlso String.IsNullOrEmpty(txtDbLogin.Text) Then
            allEditValuesComplete = False
            If showMessage Then
                MsgBox("Není vyplněn databázový login!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pozor")
            End If
            If setFocus Then
                Try
                    txtDbLogin.Focus()
                Catch
                End Try
            End If
        End If
        If Not chkIntegratedSecurity.Checked AndAlso String.IsNullOrEmpty(txtDbHeslo.Text) Then
            allEditValuesComplete = False
            If showMessage Then
                MsgBox("Není vyplněno databázové heslo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pozor")
            End If
            If setFocus Then
                Try
                    txtDbHeslo.Focus()
                Catch
                End Try
            End If
        End If
    End Function


    ''' <summary>
    ''' Leaves the edit panel only after editChangeCancelTest agrees. Login mode then reloads the
    ''' fields from the list selection, which drops unsaved changes.
    ''' </summary>
    Private Sub btnEditBack_Click(sender As Object, e As EventArgs) Handles btnEditBack.Click
        If editChangeCancelTest() Then
            SetLogonFormState(logonFormStateEnum.loginUser)
        End If
    End Sub

    ''' <summary>
    ''' With no profile loaded there is nothing to edit, so the button opens add mode instead.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If _currentProfileName = String.Empty Then
            SetLogonFormState(logonFormStateEnum.addProfile)
        Else
            SetLogonFormState(logonFormStateEnum.editProfile)
        End If
    End Sub

    ''' <summary>
    ''' Each change of the list selection reloads the profile fields, or clears them when the list
    ''' is empty.
    ''' </summary>
    Private Sub lstLogonProfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLogonProfil.SelectedIndexChanged
        If lstLogonProfil.Items.Count() > 0 Then
            ' načíst parametry aktuálně vybraného profilu
            mpFillProfileControls()
        Else
            mpClearProfileControls()
        End If
    End Sub

    Private Sub btnAddToList_Click(sender As Object, e As EventArgs) Handles btnAddToList.Click
        SetLogonFormState(logonFormStateEnum.addProfile)
    End Sub

    Private Sub btnRemoveFromList_Click(sender As Object, e As EventArgs) Handles btnRemoveFromList.Click
        OdstranitProfil()
    End Sub

    ''' <summary>
    ''' Focus that reaches the profile combo is passed to the first editable field: the name box
    ''' when it is visible in add mode, otherwise the server box.
    ''' </summary>
    Private Sub cboLogonProfil_GotFocus(sender As Object, e As EventArgs) Handles cboLogonProfil.GotFocus
        If txtLogonProfileName.Visible Then
            txtLogonProfileName.Focus()
        Else
            txtServer.Focus()
        End If
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveProfile()
    End Sub

#End Region

#Region "Info"

    ''' <summary>
    ''' Toggles the version label and swaps the info button between its active and inactive images.
    ''' </summary>
    Private Sub btnInfo_Click(sender As Object, e As EventArgs) Handles btnInfo.Click
        If lblInfo.Visible Then
            lblInfo.Visible = False
            btnInfo.Image = Nothing
            btnInfo.Image = mEmbeddedResourcesHelper.GetResourceImage("InfoInactive.png")
        Else
            lblInfo.Visible = True
            btnInfo.Image = Nothing
            btnInfo.Image = mEmbeddedResourcesHelper.GetResourceImage("InfoActive.png")
        End If
    End Sub

#End Region

#Region "Shared methods"

    ''' <summary>
    ''' Runs once from Load. The btnEditBack and btnSave texts set here are replaced per mode by
    ''' SetLogonFormState.
    ''' </summary>
    Private Sub SetToolTips()
        With ttpToolTips

            .StripAmpersands = False
            .UseAnimation = True
            .UseFading = True
            .IsBalloon = False

            .ToolTipTitle = ""

            .ToolTipIcon = ToolTipIcon.Info

            .SetToolTip(btnLogin, "Přihlášení do systému dle zadaných parametrů")
            .SetToolTip(btnEdit, "Úpravit parametry zvoleného profilu připojení")
            .SetToolTip(btnAddToList, "Vytvořit nový profil pro připojení")
            .SetToolTip(btnRemoveFromList, "Vymazat zvolený profil připojení")
            .SetToolTip(btnEditBack, "Ukončit úpravu parametrů zvoleného profilu bez uložení")

            .SetToolTip(btnFindOdbc, "Vyhledat datový zdroj ODBC pro propojení s aktuálním profilem")
            Dim oToolTipText As String = "Signalizuje propojení aktuálního profilu s datovým zdrojem ODBC"
            .SetToolTip(chkOdbcCompatible, oToolTipText)
            .SetToolTip(picChkOdbcCompatible, oToolTipText)

            oToolTipText = "Jestli po uložení profilu má být automaticky spuštěno přihlášení k databázi"
            .SetToolTip(chkLogOnAfterSave, oToolTipText)
            .SetToolTip(picChkLogOnAfterSave, oToolTipText)

            .SetToolTip(btnSave, "Uloží parametry zvoleného profilu")

        End With
    End Sub

#End Region

#Region "Main Login Procedure"

    ''' <summary>
    ''' Validates the selected profile, connects through ZkusitPripojit and reacts to the
    ''' verification result. Only a successful or one-time-password result saves the profile and
    ''' closes the form.
    ''' </summary>
    Private Sub LogOnToDb()
        Dim recLogon As LogonProfile

        Try
            ' SelectedItem is Nothing when the list is empty or nothing is selected, and that case
            ' is stopped just below.
            recLogon = CType(lstLogonProfil.SelectedItem, LogonProfile)
            If recLogon Is Nothing Then
                MessageBox.Show("Musí být vybrán platný připojovací profil pro připojení k databázi!", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' When the application requires ODBC profiles, a profile without the ODBC flag is
            ' refused before any connection is tried.
            If Starter.ApplicationParams.Instance.NeedProfileWithOdbc And Not recLogon.FromOdbc Then
                MessageBox.Show("Musí být vybrán profil s ODBC připojením.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The wait cursor is reset in Finally, which also runs on each Exit Sub inside the
            ' Try.
            Me.Cursor = Cursors.WaitCursor

            ' připojit k databázi
            Me._ConnectionInfo = ZkusitPripojit()

            ' Without a connection result the form closes and leaves ConnectionInfo Nothing for
            ' the caller.
            If Me._ConnectionInfo Is Nothing Then
                Me.Close()
                Exit Sub
            End If

            ' uložit odpovídající sekci z VBA struktury a registrů pouze při úspěčném přihlášení
            Select Case Me._ConnectionInfo.UzivatelOveren
                Case SpojeniDb.EUzivatelOveren.OK, SpojeniDb.EUzivatelOveren.JednorazoveHeslo
                    UlozitLogonProfil()
                    Me.Close()
                    Exit Sub

                Case SpojeniDb.EUzivatelOveren.Neoveren
                    SetLogonFormState(logonFormStateEnum.editProfile)
                    Exit Sub

                Case SpojeniDb.EUzivatelOveren.Neexistuje, SpojeniDb.EUzivatelOveren.ChybneHeslo, SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
                    txtUzivLogin.Text = ""
                    txtUzivPassword.Text = ""

                Case SpojeniDb.EUzivatelOveren.ResetovaneHeslo, SpojeniDb.EUzivatelOveren.ExpirovaneHeslo, SpojeniDb.EUzivatelOveren.ExpirovaneHesloJednorazove, SpojeniDb.EUzivatelOveren.DocasneZablokovano
                    txtUzivPassword.Text = ""

            End Select

            ' After a failed attempt focus goes to the first cleared box. Its GotFocus handler
            ' hides the hint that the TextChanged handler showed when the text was cleared.
            If txtUzivLogin.Text = String.Empty Then
                txtUzivLogin.Focus()
            ElseIf txtUzivPassword.Text = String.Empty Then
                txtUzivPassword.Focus()
            End If

        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub


    ''' <summary>
    ''' Saves only after validation, which shows messages and moves focus on failure. It then
    ''' reloads the lists, selects the saved profile again by name, returns to login mode and, when
    ''' chkLogOnAfterSave is checked, logs on at once.
    ''' </summary>
    Private Sub SaveProfile()
        Dim oProfil As LogonProfile

        If allEditValuesComplete(showMessage:=True, setFocus:=True) Then
            oProfil = DejAktualniProfil()
            ' The name is captured before AktualizujSeznamyProfilu replaces the lists, since the
            ' old objects are not in the new list.
            Dim selectedProfileName As String = oProfil.Nazev
            oProfil.Ulozit()
            AktualizujSeznamyProfilu()

            ' FindIndex gives the new position of the saved name, or -1 when no profile of that
            ' name is in the reloaded list, which clears the selection.
            lstLogonProfil.SelectedIndex = _seznamProfilu.FindIndex(Function(recItem) recItem.Nazev = selectedProfileName)

            SetLogonFormState(logonFormStateEnum.loginUser)
            If chkLogOnAfterSave.Checked Then
                LogOnToDb()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the form's fields into a new ConnectionInfo, asks about a password change when
    ''' requested, and passes both to SpojeniDb.TryPripojit. The same object is returned, and
    ''' LogOnToDb reads UzivatelOveren from it.
    ''' </summary>
    Private Function ZkusitPripojit() As SpojeniDb.ConnectionInfo
        Dim oServer As String
        Dim obj As SpojeniDb.ConnectionInfo
        Dim zmenaHesla As Boolean

        oServer = String.Empty
        If oServer = String.Empty Then
            oServer = txtServer.Text
        End If

        ' vyplnit strukturu potřebnou pro připojení
        obj = New SpojeniDb.ConnectionInfo
        With obj
            ' The provider is taken from the combo index, so the combo order must match
            ' ESupportedProviders. mpFillProfileControls does the reverse cast with CInt.
            .Provider = CType(cboProvider.SelectedIndex, SpojeniDb.ESupportedProviders)
            .Server = oServer
            .Database = txtDatabase.Text
            .DbLogin = txtDbLogin.Text
            .DbLoginPWD = txtDbHeslo.Text
            ' Windows sign-in sends the account name from txtWinUcet with an empty password;
            ' password sign-in sends the typed login and password.
            .FxUzivatel = CStr(IIf(rbtLoginWindows.Checked, txtWinUcet.Text, txtUzivLogin.Text))
            .FxUzivPWD = CStr(IIf(rbtLoginWindows.Checked, "", txtUzivPassword.Text))
            ' For ODBC profiles the combo's displayed text, the profile entry chosen in
            ' mpFillProfileControls, is passed as DSN.
            If chkOdbcCompatible.Checked Then
                .DSN = cboLogonProfil.Text
            End If
            .WithDialog = True
        End With

        'zmena hesla pri spustení s klávesou ctrl
        zmenaHesla = False
        ' A password change is offered when Ctrl is held at the moment of logging on or
        ' chkUzivPasswordChange is checked, and only for password sign-in; the user must confirm.
        If (Control.ModifierKeys = Keys.Control Or chkUzivPasswordChange.Checked) AndAlso Not rbtLoginWindows.Checked Then
            If MsgBox("Změnit uživatelské heslo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                                   "Přihlášení k databázi") = MsgBoxResult.Yes Then
                zmenaHesla = True
            End If
        End If

        ' A poté se zkusí věci nastavit a vyzkoušet připojení k Databázi
        Dim oDb As SpojeniDb = New SpojeniDb()
        ' The connection attempt runs here with the filled object and the password-change choice.
        oDb.TryPripojit(obj, zmenaHesla)

        ' DB připojení je již nastaveno; na této chvíli jak API tak SQL připojení je otevřeno nebo nastal problém
        ' ve třídě SpojeniDb klás (reprezenovaný v .AP1) byla vystavena příslušná property
        ZkusitPripojit = obj

    End Function

    ''' <summary>
    ''' Runs only after a successful log-on. It remembers the list index in the registry for
    ''' LoadSavedValues, then builds a profile under _currentProfileName from the current fields and
    ''' passes it to Ulozit.
    ''' </summary>
    Private Sub UlozitLogonProfil()
        Dim LogonProfil As LogonProfile

        ' uložit odpovídající sekci z VBA struktury a registrů
        If _currentProfileName <> "(Výchozí)" Then
            ' The index is stored as text, which LoadSavedValues reads back through Val. The index
            ' is not stored when _currentProfileName equals "(Výchozí)".
            Registr.PisSpolReg(SpojeniDb.PROFIL, CStr(Me.lstLogonProfil.SelectedIndex), RegistryValueKind.String, SpojeniDb.SUBKEY)
        End If

        Dim HledatProfilODBC As Boolean = Starter.ApplicationParams.Instance.NeedProfileWithOdbc

        ' The profile is rebuilt from the fields as they were at log-on rather than taken from the
        ' list object.
        LogonProfil = New LogonProfile() _
        With {
            .Databaze = txtDatabase.Text,
            .Integrated = chkIntegratedSecurity.Checked,
            .Login = txtDbLogin.Text,
            .Nazev = _currentProfileName,
            .Provider = LogonProfileList.DejProvideraDleNazvu(cboProvider.Text),
            .Pwd = txtDbHeslo.Text,
            .Server = txtServer.Text,
            .FromOdbc = chkOdbcCompatible.Checked
        }
        LogonProfil.Ulozit()
    End Sub
#End Region

#Region "Profile manipulation."

    ''' <summary>
    ''' Loads the list's selected profile into every edit control and records its name, then
    ''' recalculates which fields are read-only for the current mode.
    ''' </summary>
    Private Sub mpFillProfileControls()
        Dim profil As LogonProfile

        profil = CType(lstLogonProfil.SelectedItem, LogonProfile)
        _currentProfileName = profil.Nazev

        ' The combo is matched by name rather than by index because of the extra first entry. A
        ' profile at list index 2 is normally found at combo index 3, and with duplicate names
        ' FindIndex returns the first match.
        cboLogonProfil.SelectedIndex = _seznamProfiluEdit.FindIndex(Function(recItem) recItem.Nazev = _currentProfileName)
        txtLogonProfileName.Text = _currentProfileName
        txtServer.Text = profil.Server
        txtDatabase.Text = profil.Databaze
        txtDbLogin.Text = profil.Login
        txtDbHeslo.Text = profil.Pwd
        ' The enum value is used directly as the combo index, the reverse of the cast in
        ' ZkusitPripojit.
        cboProvider.SelectedIndex = CInt(profil.Provider)

        chkIntegratedSecurity.Checked = profil.Integrated

        chkOdbcCompatible.Checked = profil.FromOdbc

        ' The read-only state depends on mLogonFormState at the moment of the call, which
        ' SetLogonFormState has not yet updated when it calls this method.
        nastavFormProtection(chkOdbcCompatible.Checked)

    End Sub

    ''' <summary>
    ''' Resets the edit controls for a new profile: no current name, the extra first combo entry
    ''' selected, the first provider chosen and integrated security off.
    ''' </summary>
    Private Sub mpClearProfileControls()
        _currentProfileName = String.Empty
        cboLogonProfil.SelectedIndex = 0
        txtLogonProfileName.Text = String.Empty
        txtServer.Text = String.Empty
        txtDatabase.Text = String.Empty
        txtDbLogin.Text = String.Empty
        txtDbHeslo.Text = String.Empty
        cboProvider.SelectedIndex = 0
        chkIntegratedSecurity.Checked = False

        ' When the application requires ODBC profiles, new profiles start out marked as ODBC.
        chkOdbcCompatible.Checked = Starter.ApplicationParams.Instance.NeedProfileWithOdbc
    End Sub

    'ochrana editaci podle lokální/centrální definice
    Private Sub nastavFormProtection(odbcCompatible As Boolean)
        ' Server and database become read-only in one case only: an ODBC profile while the form is
        ' in login mode. In add or edit mode, or for non-ODBC profiles, both stay editable.
        Select Case odbcCompatible
            Case False
                txtServer.ReadOnly = False
                txtDatabase.ReadOnly = False
            Case True
                If mLogonFormState = logonFormStateEnum.addProfile Then
                    txtServer.ReadOnly = False
                    txtDatabase.ReadOnly = False
                ElseIf mLogonFormState = logonFormStateEnum.editProfile Then
                    txtServer.ReadOnly = False
                    txtDatabase.ReadOnly = False
                Else
                    txtServer.ReadOnly = True
                    txtDatabase.ReadOnly = True
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Searches for ODBC entries matching the typed server, database and provider. None found shows
    ''' a notice. Exactly one entry that matches the server and database is applied without showing
    ''' the dialog. Otherwise the dialog is shown and its selection applied after OK.
    ''' </summary>
    Private Sub btnFindOdbc_Click(sender As Object, e As EventArgs) Handles btnFindOdbc.Click
        Dim poleNazvu As List(Of String)
        Dim provider As SpojeniDb.ESupportedProviders
        Dim odbcForm As frmVyberOdbc
        Dim form As frmVyberOdbc

        'vyhledat odpovidajici zaznam v registrech
        poleNazvu = _seznamProfilu.ConvertAll(Of String)(Function(lp) lp.Nazev)
        provider = LogonProfileList.DejProvideraDleNazvu(cboProvider.Text)
        odbcForm = New frmVyberOdbc(txtServer.Text, txtDatabase.Text, provider, poleNazvu)

        form = odbcForm
        If (odbcForm.listViewOdbcPripojeni.Items.Count < 1) Then
            MessageBox.Show("Pro vyplněnou kombinaci Serveru a Databáze nebyl dohledán žádný doposud nepoužitý záznam v registrech.", "Upozornění")
            odbcForm.Dispose()
            Exit Sub
        End If
        ' The single-entry shortcut also requires that entry's server and database to equal the
        ' typed ones exactly, with the comparison case-sensitive.
        If (odbcForm.listViewOdbcPripojeni.Items.Count = 1) AndAlso (odbcForm.GetLogonProfile.Server.Equals(txtServer.Text) And odbcForm.GetLogonProfile.Databaze.Equals(txtDatabase.Text)) Then
            'jeden zaznam - nelze dohledat nejaky jiny zaznam
            mpZpracujVybraneODBC(odbcForm, False)
            nastavFormProtection(chkOdbcCompatible.Checked)
            odbcForm.Dispose()
            Exit Sub
        End If
        ' form and odbcForm point to the same dialog, which is shown modally here and disposed
        ' after use.
        form.ShowDialog()
        If form.DialogResult = DialogResult.OK Then
            mpZpracujVybraneODBC(odbcForm, True)
        End If
        ' Read-only state is recalculated because applying an ODBC entry checks chkOdbcCompatible.
        nastavFormProtection(chkOdbcCompatible.Checked)
        form.Dispose()
        form = Nothing
    End Sub

    ''' <summary>
    ''' Takes the ODBC name from the dialog's selected row when the dialog was shown, otherwise from
    ''' its only row. If no saved profile already uses that name, the entry's name, server, database
    ''' and provider are copied into the form.
    ''' </summary>
    Private Sub mpZpracujVybraneODBC(ByRef VyberForm As frmVyberOdbc, ByVal bShowDialog As Boolean)
        Dim odbcForm As frmVyberOdbc = VyberForm
        Dim vybraneODBC As String
        If bShowDialog Then
            vybraneODBC = odbcForm.listViewOdbcPripojeni.SelectedItems(0).SubItems(0).Text
        Else
            vybraneODBC = odbcForm.listViewOdbcPripojeni.Items(0).SubItems(0).Text
        End If

        ' A negative result means the name may be used: -1 when there is nothing to compare
        ' against, -2 when it equals the profile selected in the combo.
        Dim nalezenIndex = indexKontrolyUnikatniJmeno(vybraneODBC)
        Dim extractedProfile As LogonProfile = odbcForm.GetLogonProfile

        If (nalezenIndex < 0) Then
            txtLogonProfileName.Text = vybraneODBC
            txtServer.Text = extractedProfile.Server
            txtDatabase.Text = extractedProfile.Databaze
            chkOdbcCompatible.Checked = True
            ' MSSQL_OLEDB and Oracle_Ora_OLEDB are chosen in the combo by the enum's name through
            ' FindString. For Oracle_Ora_OLEDB the entry's database value also goes into the
            ' database login. Other providers show a message, while the name, server, database and
            ' ODBC flag set above stay filled.
            Select Case extractedProfile.Provider
                Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB
                    cboProvider.SelectedIndex = cboProvider.FindString(extractedProfile.Provider.ToString)
                Case SpojeniDb.ESupportedProviders.Oracle_MS_OLEDB
                    MessageBox.Show("Nepodporovaný poskytovatel ODBC připojení - vybraný ODBC záznam nelze přiřadit.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
                    cboProvider.SelectedIndex = cboProvider.FindString(extractedProfile.Provider.ToString)
                    txtDbLogin.Text = extractedProfile.Databaze
                Case Else
                    MessageBox.Show("Nepodporovaný poskytovatel ODBC připojení - vybraný ODBC záznam nelze přiřadit.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select
        Else
            ' The two messages differ only in wording: the dialog path names the ODBC entry chosen
            ' and adds the found index.
            If bShowDialog Then
                MessageBox.Show("Stejné jméno, jaké obsahuje vybrané ODBC připojení " &
                    vybraneODBC & ", již obsahuje i jiný dříve uložený profil." &
                    nalezenIndex.ToString & ". Vybraný ODBC záznam nelze přiřadit.", "Upozornění")
            Else
                MessageBox.Show("Byl dohledán záznam pro ODBC připojení " &
                    vybraneODBC & ", ale byl nalezen již dříve uložený profil se stejným jménem. Vyhledaný ODBC záznam nelze přiřadit.", "Upozornění")
            End If
        End If
        odbcForm = Nothing
    End Sub

    ''' <summary>
    ''' Checks a new profile name for clashes. In add mode with ODBC required it checks every stored
    ''' profile through indexKontrolyUnikatniJmenoZRegistruKomplet; otherwise it checks the combo
    ''' list, where index 0 is the extra first entry. Results of 0 or more are the index of the
    ''' clashing profile.
    ''' </summary>
    Private Function indexKontrolyUnikatniJmeno(ByVal noveJmeno As String) As Integer
        ' NotUnique -2 (IsAdding - kontroluje se pouze proti seznamu profilu)
        ' NotUnique -2 (IsEditing - upozorni na to, že dané jméno je již použito)
        Dim Profil As LogonProfile

        If ((mLogonFormState = logonFormStateEnum.addProfile) _
            AndAlso Starter.ApplicationParams.Instance.NeedProfileWithOdbc) Then
            indexKontrolyUnikatniJmeno = indexKontrolyUnikatniJmenoZRegistruKomplet(noveJmeno)
        Else
            If cboLogonProfil.Items.Count < 1 Then
                indexKontrolyUnikatniJmeno = -1 'nejsou zádné zaznamy
                Exit Function
            End If
            Profil = CType(cboLogonProfil.SelectedItem, LogonProfile)
            ' Returning -2 lets a profile keep the name of the profile already selected in the
            ' combo.
            If (noveJmeno = Profil.Nazev) Then
                indexKontrolyUnikatniJmeno = -2 'Jde o stejne jmeno jako ma stávající Profil
                Exit Function
            End If
            ' The search runs over _seznamProfiluEdit, so a clash at list index 1 is reported as
            ' 2.
            indexKontrolyUnikatniJmeno = _seznamProfiluEdit.FindIndex(Function(recItem) recItem.Nazev = noveJmeno)
        End If
    End Function

    ''' <summary>
    ''' Searches every stored profile from LogonProfileList.DejSeznamProfilu without the ODBC
    ''' argument, giving -1 for an empty store or a name not found, and otherwise the matching
    ''' index.
    ''' </summary>
    Private Function indexKontrolyUnikatniJmenoZRegistruKomplet(ByVal noveJmeno As String) As Integer
        ' NotUnique -2 (IsAdding - kontroluje se proti celemu výpisu registru)
        ' NotUnique -2 (IsEditing - nelze editovat záznamy mimo seznam profilů?)
        Dim SeznamProfilu As List(Of LogonProfile)

        SeznamProfilu = LogonProfileList.DejSeznamProfilu()
        If SeznamProfilu.Count = 0 Then
            indexKontrolyUnikatniJmenoZRegistruKomplet = -1 'nejsou zádné záznamy
            Exit Function
        End If

        indexKontrolyUnikatniJmenoZRegistruKomplet = SeznamProfilu.FindIndex(Function(recItem) recItem.Nazev = noveJmeno)
    End Function


    ''' <summary>
    ''' Returns the profile to act on. In add mode it is a new object built from the fields. In edit
    ''' mode the combo's selected object is updated in place, keeping its name. In login mode it is
    ''' the list's selection, which OdstranitProfil removes.
    ''' </summary>
    Private Function DejAktualniProfil() As LogonProfile
        Dim SeznamProfilu As LogonProfile
        If (mLogonFormState = logonFormStateEnum.addProfile) Then
            DejAktualniProfil = New LogonProfile(
                          txtLogonProfileName.Text,
                          LogonProfileList.DejProvideraDleNazvu((cboProvider.Text)),
                          txtServer.Text,
                          txtDatabase.Text,
                          txtDbLogin.Text,
                          txtDbHeslo.Text,
                          chkIntegratedSecurity.Checked,
                          chkOdbcCompatible.Checked)
        ElseIf (mLogonFormState = logonFormStateEnum.editProfile) Then
            ' The combo and list share the same objects, so these assignments change the listed
            ' profile directly. SaveProfile calls this only after validation passes, and then
            ' reloads the lists.
            SeznamProfilu = CType(cboLogonProfil.SelectedItem, LogonProfile)
            SeznamProfilu.Provider = LogonProfileList.DejProvideraDleNazvu((cboProvider.Text))
            SeznamProfilu.Server = txtServer.Text
            SeznamProfilu.Databaze = txtDatabase.Text
            SeznamProfilu.Login = txtDbLogin.Text
            SeznamProfilu.Pwd = txtDbHeslo.Text
            SeznamProfilu.Integrated = chkIntegratedSecurity.Checked
            SeznamProfilu.FromOdbc = chkOdbcCompatible.Checked

            DejAktualniProfil = SeznamProfilu
        Else
            DejAktualniProfil = CType(lstLogonProfil.SelectedItem, LogonProfile)
        End If
    End Function

    ''' <summary>
    ''' Asks before removing the current profile, then reloads the lists and selects the entry at
    ''' the same position, or the last one when the removed profile was at the end.
    ''' </summary>
    Private Sub OdstranitProfil()

        If _currentProfileName = String.Empty Then
            Exit Sub
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter keeps the profile.
        If MsgBox("Opravdu chcete odstranit profil " & _currentProfileName & " ?",
               MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
               "Pozor") = MsgBoxResult.Yes Then

            LogonProfileList.Odstranit(DejAktualniProfil)
            ' The position is read before AktualizujSeznamyProfilu rebinds the list and resets it.
            Dim selectedProfileId = lstLogonProfil.SelectedIndex
            AktualizujSeznamyProfilu()
            ' Example: removing index 2 of 3 profiles leaves 2, so 1 < 2 and index 1 is selected.
            ' Removing the only profile gives -1, which clears the selection.
            If lstLogonProfil.Items.Count - 1 < selectedProfileId Then
                selectedProfileId = lstLogonProfil.Items.Count - 1
            End If
            lstLogonProfil.SelectedIndex = selectedProfileId

        End If
    End Sub

    ''' <summary>
    ''' Returns True when leaving the edit panel may proceed. In add mode that is when all five
    ''' fields are empty; in edit mode, when server, database, login and password equal the stored
    ''' profile. Otherwise the user is asked, and Yes gives True.
    ''' </summary>
    Private Function editChangeCancelTest() As Boolean
        Dim lProceedWithCancel As Boolean = True

        If mLogonFormState = logonFormStateEnum.addProfile Then
            If String.IsNullOrEmpty(txtLogonProfileName.Text) = False Then
                lProceedWithCancel = False
                ' The first filled field is enough to require a confirmation, so GoTo skips the
                ' remaining checks.
                GoTo ChangeCancelTestProcessed
            End If

            If String.IsNullOrEmpty(txtServer.Text) = False Then
                lProceedWithCancel = False
                GoTo ChangeCancelTestProcessed
            End If

            If String.IsNullOrEmpty(txtDatabase.Text) = False Then
                lProceedWithCancel = False
                GoTo ChangeCancelTestProcessed
            End If

            If String.IsNullOrEmpty(txtDbLogin.Text) = False Then
                lProceedWithCancel = False
                GoTo ChangeCancelTestProcessed
            End If

            If String.IsNullOrEmpty(txtDbHeslo.Text) = False Then
                lProceedWithCancel = False
                GoTo ChangeCancelTestProcessed
            End If

ChangeCancelTestProcessed:
            If lProceedWithCancel = False Then
                If MsgBox("Skutečně si přejete ukončit pořizování nového profilu bez uložení?",
               MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical,
               "Přihlašovací profily") = MsgBoxResult.Yes Then
                    lProceedWithCancel = True
                End If
            End If

        ElseIf mLogonFormState = logonFormStateEnum.editProfile Then
            ' The combo's selected object holds the stored values, because DejAktualniProfil
            ' changes it only when saving.
            Dim oProfil = CType(cboLogonProfil.SelectedItem, LogonProfile)

            If oProfil.Server <> txtServer.Text Then
                lProceedWithCancel = False
                GoTo EditChangeCancelTestProcessed
            End If
            If oProfil.Databaze <> txtDatabase.Text Then
                lProceedWithCancel = False
                GoTo EditChangeCancelTestProcessed
            End If
            If oProfil.Login <> txtDbLogin.Text Then
                lProceedWithCancel = False
                GoTo EditChangeCancelTestProcessed
            End If
            If oProfil.Pwd <> txtDbHeslo.Text Then
                lProceedWithCancel = False
                GoTo EditChangeCancelTestProcessed
            End If

EditChangeCancelTestProcessed:
            If lProceedWithCancel = False Then
                If MsgBox("Skutečně si přejete ukončit editaci aktuálního profilu bez uložení?",
               MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical,
               "Přihlašovací profily") = MsgBoxResult.Yes Then
                    lProceedWithCancel = True
                End If
            End If
        End If

        editChangeCancelTest = lProceedWithCancel

    End Function
#End Region

#Region "Checkbox_Picture_behaviour"

    ''' <summary>
    ''' Builds the four check box and picture pairs. It must run before any of these check boxes
    ''' changes state, because their handlers pass these fields to CheckBox_PictureBox_ShowState.
    ''' </summary>
    Private Sub CheckBox_PictureBox_Init()
        chePicOdbcCompatible = New CheckBox_PictureBox With {
            .CheckBoxControl = chkOdbcCompatible,
            .PictureBoxControl = picChkOdbcCompatible
        }

        chePicLogOnAfterSave = New CheckBox_PictureBox With {
            .CheckBoxControl = chkLogOnAfterSave,
            .PictureBoxControl = picChkLogOnAfterSave
        }

        chePicIntegratedSecurity = New CheckBox_PictureBox With {
            .CheckBoxControl = chkIntegratedSecurity,
            .PictureBoxControl = picChkIntegratedSecurity
        }

        chePicUzivPasswordChange = New CheckBox_PictureBox With {
            .CheckBoxControl = chkUzivPasswordChange,
            .PictureBoxControl = picUzivPasswordChange
        }
    End Sub

    ''' <summary>
    ''' Chooses one of four images from the check box's Checked and Enabled state and copies Enabled
    ''' to the picture. A checked but disabled box gets ChkSelectedDisabled. It runs only on
    ''' CheckedChanged, so a change of Enabled alone is not redrawn.
    ''' </summary>
    Private Sub CheckBox_PictureBox_ShowState(ByVal ChePic As CheckBox_PictureBox)
        If ChePic.CheckBoxControl.Checked Then
            If ChePic.CheckBoxControl.Enabled Then
                ChePic.PictureBoxControl.Enabled = True
                ChePic.PictureBoxControl.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkSelected.png")
            Else
                ChePic.PictureBoxControl.Enabled = False
                ChePic.PictureBoxControl.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkSelectedDisabled.png")
            End If
        Else
            If ChePic.CheckBoxControl.Enabled Then
                ChePic.PictureBoxControl.Enabled = True
                ChePic.PictureBoxControl.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkNotSelected.png")
            Else
                ChePic.PictureBoxControl.Enabled = False
                ChePic.PictureBoxControl.Image = mEmbeddedResourcesHelper.GetResourceImage("ChkNotSelectedDisabled.png")
            End If
        End If
    End Sub

    Private Sub chkOdbcCompatible_CheckedChanged(sender As Object, e As EventArgs) Handles chkOdbcCompatible.CheckedChanged
        CheckBox_PictureBox_ShowState(chePicOdbcCompatible)
    End Sub

    Private Sub chkLogOnAfterSave_CheckedChanged(sender As Object, e As EventArgs) Handles chkLogOnAfterSave.CheckedChanged
        CheckBox_PictureBox_ShowState(chePicLogOnAfterSave)
    End Sub

    Private Sub chkUzivPasswordChange_CheckedChanged(sender As Object, e As EventArgs) Handles chkUzivPasswordChange.CheckedChanged
        CheckBox_PictureBox_ShowState(chePicUzivPasswordChange)
    End Sub

    ''' <summary>
    ''' Integrated security makes the database login and password unused, so their boxes and labels
    ''' are disabled. allEditValuesComplete skips them in that case.
    ''' </summary>
    Private Sub chkIntegratedSecurity_CheckedChanged(sender As Object, e As EventArgs) Handles chkIntegratedSecurity.CheckedChanged
        CheckBox_PictureBox_ShowState(chePicIntegratedSecurity)
        If chkIntegratedSecurity.Checked Then
            txtDbHeslo.Enabled = False
            txtDbLogin.Enabled = False
            lblDbHeslo.Enabled = False
            lblDbLogin.Enabled = False
        Else
            txtDbHeslo.Enabled = True
            txtDbLogin.Enabled = True
            lblDbHeslo.Enabled = True
            lblDbLogin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each picture click toggles its check box, and CheckedChanged then redraws the picture. A
    ''' disabled picture raises no Click, so a locked box cannot be changed this way.
    ''' </summary>
    Private Sub picChkOdbcCompatible_Click(sender As Object, e As EventArgs) Handles picChkOdbcCompatible.Click
        chkOdbcCompatible.Checked = Not chkOdbcCompatible.Checked
    End Sub

    Private Sub picChkLogOnAfterSave_Click(sender As Object, e As EventArgs) Handles picChkLogOnAfterSave.Click
        chkLogOnAfterSave.Checked = Not chkLogOnAfterSave.Checked
    End Sub

    Private Sub picChkIntegratedSecurity_Click(sender As Object, e As EventArgs) Handles picChkIntegratedSecurity.Click
        chkIntegratedSecurity.Checked = Not chkIntegratedSecurity.Checked
    End Sub

    Private Sub picUzivPasswordChange_Click(sender As Object, e As EventArgs) Handles picUzivPasswordChange.Click
        chkUzivPasswordChange.Checked = Not chkUzivPasswordChange.Checked
    End Sub

    ''' <summary>
    ''' On every key event the password-change box is set to whether Ctrl is the only modifier held.
    ''' Pressing Ctrl checks it and releasing unchecks it; Ctrl+Shift gives Control|Shift and leaves
    ''' it unchecked. A check made by clicking is replaced at the next key event.
    ''' </summary>
    Private Sub frmLogin941_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' pokud stiskneme "Ctrl" aktivuje se chkUzivPasswordChange = True
        chkUzivPasswordChange.Checked = (System.Windows.Forms.Control.ModifierKeys = Keys.Control)
    End Sub

    Private Sub frmLogin941_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        chkUzivPasswordChange.Checked = (System.Windows.Forms.Control.ModifierKeys = Keys.Control)
    End Sub

#End Region

End Class
