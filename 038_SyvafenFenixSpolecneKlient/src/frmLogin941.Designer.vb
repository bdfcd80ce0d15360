<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin941
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.picHelios = New System.Windows.Forms.PictureBox()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.btnRemoveFromList = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnAddToList = New System.Windows.Forms.Button()
        Me.pnlLoginTxtWinUcet = New System.Windows.Forms.Panel()
        Me.txtWinUcet = New System.Windows.Forms.TextBox()
        Me.picRbtLoginPassword = New System.Windows.Forms.PictureBox()
        Me.picRbtLoginWindows = New System.Windows.Forms.PictureBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lstLogonProfil = New System.Windows.Forms.ListBox()
        Me.rbtLoginWindows = New System.Windows.Forms.RadioButton()
        Me.pnlLoginTxtPassword = New System.Windows.Forms.Panel()
        Me.picUzivPasswordChange = New System.Windows.Forms.PictureBox()
        Me.chkUzivPasswordChange = New System.Windows.Forms.CheckBox()
        Me.pnlUzivPassword = New System.Windows.Forms.Panel()
        Me.lblUzivPassword = New System.Windows.Forms.Label()
        Me.txtUzivPassword = New System.Windows.Forms.TextBox()
        Me.pnlUzivLogin = New System.Windows.Forms.Panel()
        Me.lblUzivLogin = New System.Windows.Forms.Label()
        Me.txtUzivLogin = New System.Windows.Forms.TextBox()
        Me.rbtLoginPassword = New System.Windows.Forms.RadioButton()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.btnFindOdbc = New System.Windows.Forms.Button()
        Me.picChkLogOnAfterSave = New System.Windows.Forms.PictureBox()
        Me.picChkIntegratedSecurity = New System.Windows.Forms.PictureBox()
        Me.picChkOdbcCompatible = New System.Windows.Forms.PictureBox()
        Me.chkLogOnAfterSave = New System.Windows.Forms.CheckBox()
        Me.chkOdbcCompatible = New System.Windows.Forms.CheckBox()
        Me.chkIntegratedSecurity = New System.Windows.Forms.CheckBox()
        Me.lblDbHeslo = New System.Windows.Forms.Label()
        Me.lblDbLogin = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblProvider = New System.Windows.Forms.Label()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.lblLogonProfileName = New System.Windows.Forms.Label()
        Me.lblLogonProfil = New System.Windows.Forms.Label()
        Me.btnEditBack = New System.Windows.Forms.Button()
        Me.cboProvider = New System.Windows.Forms.ComboBox()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.txtLogonProfileName = New System.Windows.Forms.TextBox()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.txtProviderBorder = New System.Windows.Forms.TextBox()
        Me.txtDbLogin = New System.Windows.Forms.TextBox()
        Me.txtDbHeslo = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cboLogonProfil = New System.Windows.Forms.ComboBox()
        Me.txtLogonProfilBorder = New System.Windows.Forms.TextBox()
        Me.ttpToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlProfileMask = New Syvafen.Fenix.SpolecneKlient.PanelX()
        CType(Me.picHelios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLogin.SuspendLayout()
        Me.pnlLoginTxtWinUcet.SuspendLayout()
        CType(Me.picRbtLoginPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRbtLoginWindows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoginTxtPassword.SuspendLayout()
        CType(Me.picUzivPasswordChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUzivPassword.SuspendLayout()
        Me.pnlUzivLogin.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        CType(Me.picChkLogOnAfterSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChkIntegratedSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChkOdbcCompatible, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picHelios
        '
        Me.picHelios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picHelios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picHelios.Location = New System.Drawing.Point(0, 0)
        Me.picHelios.Name = "picHelios"
        Me.picHelios.Size = New System.Drawing.Size(643, 390)
        Me.picHelios.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHelios.TabIndex = 7
        Me.picHelios.TabStop = False
        '
        'picClose
        '
        Me.picClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.picClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picClose.Location = New System.Drawing.Point(619, 8)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(18, 19)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picClose.TabIndex = 8
        Me.picClose.TabStop = False
        '
        'pnlLogin
        '
        Me.pnlLogin.BackColor = System.Drawing.Color.White
        Me.pnlLogin.Controls.Add(Me.lblInfo)
        Me.pnlLogin.Controls.Add(Me.btnInfo)
        Me.pnlLogin.Controls.Add(Me.btnRemoveFromList)
        Me.pnlLogin.Controls.Add(Me.btnEdit)
        Me.pnlLogin.Controls.Add(Me.btnAddToList)
        Me.pnlLogin.Controls.Add(Me.pnlLoginTxtWinUcet)
        Me.pnlLogin.Controls.Add(Me.picRbtLoginPassword)
        Me.pnlLogin.Controls.Add(Me.picRbtLoginWindows)
        Me.pnlLogin.Controls.Add(Me.btnLogin)
        Me.pnlLogin.Controls.Add(Me.lstLogonProfil)
        Me.pnlLogin.Controls.Add(Me.rbtLoginWindows)
        Me.pnlLogin.Controls.Add(Me.pnlLoginTxtPassword)
        Me.pnlLogin.Controls.Add(Me.rbtLoginPassword)
        Me.pnlLogin.Location = New System.Drawing.Point(6, 94)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(489, 291)
        Me.pnlLogin.TabIndex = 1
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.lblInfo.Location = New System.Drawing.Point(33, 265)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(43, 18)
        Me.lblInfo.TabIndex = 56
        Me.lblInfo.Text = "-.-.---"
        Me.lblInfo.Visible = False
        '
        'btnInfo
        '
        Me.btnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInfo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnInfo.FlatAppearance.BorderSize = 0
        Me.btnInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInfo.Location = New System.Drawing.Point(6, 261)
        Me.btnInfo.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Padding = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.btnInfo.Size = New System.Drawing.Size(24, 24)
        Me.btnInfo.TabIndex = 55
        Me.btnInfo.TabStop = False
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'btnRemoveFromList
        '
        Me.btnRemoveFromList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRemoveFromList.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRemoveFromList.FlatAppearance.BorderSize = 0
        Me.btnRemoveFromList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRemoveFromList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveFromList.Location = New System.Drawing.Point(129, 218)
        Me.btnRemoveFromList.Name = "btnRemoveFromList"
        Me.btnRemoveFromList.Size = New System.Drawing.Size(17, 17)
        Me.btnRemoveFromList.TabIndex = 11
        Me.btnRemoveFromList.TabStop = False
        Me.btnRemoveFromList.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.White
        Me.btnEdit.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.btnEdit.FlatAppearance.BorderSize = 0
        Me.btnEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.Location = New System.Drawing.Point(329, 185)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(56, 22)
        Me.btnEdit.TabIndex = 10
        Me.btnEdit.Text = "&Upřesnit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAddToList
        '
        Me.btnAddToList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAddToList.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAddToList.FlatAppearance.BorderSize = 0
        Me.btnAddToList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddToList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToList.Location = New System.Drawing.Point(129, 154)
        Me.btnAddToList.Name = "btnAddToList"
        Me.btnAddToList.Size = New System.Drawing.Size(17, 17)
        Me.btnAddToList.TabIndex = 9
        Me.btnAddToList.TabStop = False
        Me.btnAddToList.UseVisualStyleBackColor = True
        '
        'pnlLoginTxtWinUcet
        '
        Me.pnlLoginTxtWinUcet.Controls.Add(Me.txtWinUcet)
        Me.pnlLoginTxtWinUcet.Location = New System.Drawing.Point(0, 46)
        Me.pnlLoginTxtWinUcet.Name = "pnlLoginTxtWinUcet"
        Me.pnlLoginTxtWinUcet.Size = New System.Drawing.Size(489, 34)
        Me.pnlLoginTxtWinUcet.TabIndex = 3
        '
        'txtWinUcet
        '
        Me.txtWinUcet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtWinUcet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWinUcet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWinUcet.Location = New System.Drawing.Point(153, 6)
        Me.txtWinUcet.Multiline = True
        Me.txtWinUcet.Name = "txtWinUcet"
        Me.txtWinUcet.ReadOnly = True
        Me.txtWinUcet.Size = New System.Drawing.Size(171, 22)
        Me.txtWinUcet.TabIndex = 4
        Me.txtWinUcet.WordWrap = False
        '
        'picRbtLoginPassword
        '
        Me.picRbtLoginPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picRbtLoginPassword.BackColor = System.Drawing.Color.White
        Me.picRbtLoginPassword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picRbtLoginPassword.Location = New System.Drawing.Point(130, 105)
        Me.picRbtLoginPassword.Name = "picRbtLoginPassword"
        Me.picRbtLoginPassword.Size = New System.Drawing.Size(22, 19)
        Me.picRbtLoginPassword.TabIndex = 54
        Me.picRbtLoginPassword.TabStop = False
        '
        'picRbtLoginWindows
        '
        Me.picRbtLoginWindows.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picRbtLoginWindows.BackColor = System.Drawing.Color.White
        Me.picRbtLoginWindows.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picRbtLoginWindows.Location = New System.Drawing.Point(130, 22)
        Me.picRbtLoginWindows.Name = "picRbtLoginWindows"
        Me.picRbtLoginWindows.Size = New System.Drawing.Size(22, 19)
        Me.picRbtLoginWindows.TabIndex = 53
        Me.picRbtLoginWindows.TabStop = False
        '
        'btnLogin
        '
        Me.btnLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.btnLogin.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLogin.Location = New System.Drawing.Point(153, 248)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(171, 28)
        Me.btnLogin.TabIndex = 12
        Me.btnLogin.Text = "&Přihlásit"
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'lstLogonProfil
        '
        Me.lstLogonProfil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstLogonProfil.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstLogonProfil.FormattingEnabled = True
        Me.lstLogonProfil.ItemHeight = 14
        Me.lstLogonProfil.Location = New System.Drawing.Point(153, 152)
        Me.lstLogonProfil.Name = "lstLogonProfil"
        Me.lstLogonProfil.Size = New System.Drawing.Size(171, 86)
        Me.lstLogonProfil.TabIndex = 8
        '
        'rbtLoginWindows
        '
        Me.rbtLoginWindows.AutoSize = True
        Me.rbtLoginWindows.BackColor = System.Drawing.Color.White
        Me.rbtLoginWindows.Location = New System.Drawing.Point(138, 22)
        Me.rbtLoginWindows.Name = "rbtLoginWindows"
        Me.rbtLoginWindows.Size = New System.Drawing.Size(141, 17)
        Me.rbtLoginWindows.TabIndex = 2
        Me.rbtLoginWindows.Text = "Přihlásit účtem Windows"
        Me.rbtLoginWindows.UseVisualStyleBackColor = False
        '
        'pnlLoginTxtPassword
        '
        Me.pnlLoginTxtPassword.Controls.Add(Me.picUzivPasswordChange)
        Me.pnlLoginTxtPassword.Controls.Add(Me.chkUzivPasswordChange)
        Me.pnlLoginTxtPassword.Controls.Add(Me.pnlUzivPassword)
        Me.pnlLoginTxtPassword.Controls.Add(Me.pnlUzivLogin)
        Me.pnlLoginTxtPassword.Location = New System.Drawing.Point(0, 74)
        Me.pnlLoginTxtPassword.Name = "pnlLoginTxtPassword"
        Me.pnlLoginTxtPassword.Size = New System.Drawing.Size(489, 66)
        Me.pnlLoginTxtPassword.TabIndex = 5
        Me.pnlLoginTxtPassword.Visible = False
        '
        'picUzivPasswordChange
        '
        Me.picUzivPasswordChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUzivPasswordChange.BackColor = System.Drawing.Color.White
        Me.picUzivPasswordChange.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picUzivPasswordChange.Location = New System.Drawing.Point(338, 40)
        Me.picUzivPasswordChange.Name = "picUzivPasswordChange"
        Me.picUzivPasswordChange.Size = New System.Drawing.Size(20, 19)
        Me.picUzivPasswordChange.TabIndex = 77
        Me.picUzivPasswordChange.TabStop = False
        '
        'chkUzivPasswordChange
        '
        Me.chkUzivPasswordChange.AutoSize = True
        Me.chkUzivPasswordChange.BackColor = System.Drawing.Color.White
        Me.chkUzivPasswordChange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.chkUzivPasswordChange.Location = New System.Drawing.Point(343, 42)
        Me.chkUzivPasswordChange.Name = "chkUzivPasswordChange"
        Me.chkUzivPasswordChange.Size = New System.Drawing.Size(58, 17)
        Me.chkUzivPasswordChange.TabIndex = 8
        Me.chkUzivPasswordChange.Text = "&Změnit"
        Me.chkUzivPasswordChange.UseVisualStyleBackColor = False
        '
        'pnlUzivPassword
        '
        Me.pnlUzivPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUzivPassword.Controls.Add(Me.lblUzivPassword)
        Me.pnlUzivPassword.Controls.Add(Me.txtUzivPassword)
        Me.pnlUzivPassword.Location = New System.Drawing.Point(153, 38)
        Me.pnlUzivPassword.Name = "pnlUzivPassword"
        Me.pnlUzivPassword.Size = New System.Drawing.Size(171, 22)
        Me.pnlUzivPassword.TabIndex = 7
        '
        'lblUzivPassword
        '
        Me.lblUzivPassword.AutoSize = True
        Me.lblUzivPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblUzivPassword.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUzivPassword.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblUzivPassword.Location = New System.Drawing.Point(2, 3)
        Me.lblUzivPassword.Name = "lblUzivPassword"
        Me.lblUzivPassword.Size = New System.Drawing.Size(36, 14)
        Me.lblUzivPassword.TabIndex = 57
        Me.lblUzivPassword.Text = "Heslo"
        '
        'txtUzivPassword
        '
        Me.txtUzivPassword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtUzivPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtUzivPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUzivPassword.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUzivPassword.Location = New System.Drawing.Point(3, 3)
        Me.txtUzivPassword.MaxLength = 35
        Me.txtUzivPassword.Name = "txtUzivPassword"
        Me.txtUzivPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtUzivPassword.Size = New System.Drawing.Size(165, 16)
        Me.txtUzivPassword.TabIndex = 8
        '
        'pnlUzivLogin
        '
        Me.pnlUzivLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUzivLogin.Controls.Add(Me.lblUzivLogin)
        Me.pnlUzivLogin.Controls.Add(Me.txtUzivLogin)
        Me.pnlUzivLogin.Location = New System.Drawing.Point(153, 10)
        Me.pnlUzivLogin.Name = "pnlUzivLogin"
        Me.pnlUzivLogin.Size = New System.Drawing.Size(171, 22)
        Me.pnlUzivLogin.TabIndex = 5
        '
        'lblUzivLogin
        '
        Me.lblUzivLogin.AutoSize = True
        Me.lblUzivLogin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblUzivLogin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUzivLogin.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblUzivLogin.Location = New System.Drawing.Point(2, 3)
        Me.lblUzivLogin.Name = "lblUzivLogin"
        Me.lblUzivLogin.Size = New System.Drawing.Size(36, 14)
        Me.lblUzivLogin.TabIndex = 58
        Me.lblUzivLogin.Text = "Login"
        '
        'txtUzivLogin
        '
        Me.txtUzivLogin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtUzivLogin.BackColor = System.Drawing.SystemColors.Window
        Me.txtUzivLogin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUzivLogin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUzivLogin.Location = New System.Drawing.Point(3, 3)
        Me.txtUzivLogin.MaxLength = 50
        Me.txtUzivLogin.Name = "txtUzivLogin"
        Me.txtUzivLogin.Size = New System.Drawing.Size(165, 15)
        Me.txtUzivLogin.TabIndex = 6
        '
        'rbtLoginPassword
        '
        Me.rbtLoginPassword.AutoSize = True
        Me.rbtLoginPassword.BackColor = System.Drawing.Color.White
        Me.rbtLoginPassword.Location = New System.Drawing.Point(138, 105)
        Me.rbtLoginPassword.Name = "rbtLoginPassword"
        Me.rbtLoginPassword.Size = New System.Drawing.Size(146, 17)
        Me.rbtLoginPassword.TabIndex = 5
        Me.rbtLoginPassword.Text = "Přihlásit jménem a heslem"
        Me.rbtLoginPassword.UseVisualStyleBackColor = False
        '
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.White
        Me.pnlEdit.Controls.Add(Me.btnFindOdbc)
        Me.pnlEdit.Controls.Add(Me.picChkLogOnAfterSave)
        Me.pnlEdit.Controls.Add(Me.picChkIntegratedSecurity)
        Me.pnlEdit.Controls.Add(Me.picChkOdbcCompatible)
        Me.pnlEdit.Controls.Add(Me.chkLogOnAfterSave)
        Me.pnlEdit.Controls.Add(Me.chkOdbcCompatible)
        Me.pnlEdit.Controls.Add(Me.chkIntegratedSecurity)
        Me.pnlEdit.Controls.Add(Me.lblDbHeslo)
        Me.pnlEdit.Controls.Add(Me.lblDbLogin)
        Me.pnlEdit.Controls.Add(Me.lblDatabase)
        Me.pnlEdit.Controls.Add(Me.lblProvider)
        Me.pnlEdit.Controls.Add(Me.lblServer)
        Me.pnlEdit.Controls.Add(Me.lblLogonProfileName)
        Me.pnlEdit.Controls.Add(Me.lblLogonProfil)
        Me.pnlEdit.Controls.Add(Me.btnEditBack)
        Me.pnlEdit.Controls.Add(Me.cboProvider)
        Me.pnlEdit.Controls.Add(Me.txtDatabase)
        Me.pnlEdit.Controls.Add(Me.txtLogonProfileName)
        Me.pnlEdit.Controls.Add(Me.txtServer)
        Me.pnlEdit.Controls.Add(Me.txtProviderBorder)
        Me.pnlEdit.Controls.Add(Me.txtDbLogin)
        Me.pnlEdit.Controls.Add(Me.txtDbHeslo)
        Me.pnlEdit.Controls.Add(Me.btnSave)
        Me.pnlEdit.Controls.Add(Me.cboLogonProfil)
        Me.pnlEdit.Controls.Add(Me.txtLogonProfilBorder)
        Me.pnlEdit.Controls.Add(Me.pnlProfileMask)
        Me.pnlEdit.Location = New System.Drawing.Point(6, 94)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(489, 291)
        Me.pnlEdit.TabIndex = 13
        '
        'btnFindOdbc
        '
        Me.btnFindOdbc.BackColor = System.Drawing.Color.White
        Me.btnFindOdbc.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFindOdbc.FlatAppearance.BorderSize = 0
        Me.btnFindOdbc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnFindOdbc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnFindOdbc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFindOdbc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnFindOdbc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFindOdbc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFindOdbc.Location = New System.Drawing.Point(335, 49)
        Me.btnFindOdbc.Name = "btnFindOdbc"
        Me.btnFindOdbc.Size = New System.Drawing.Size(93, 22)
        Me.btnFindOdbc.TabIndex = 77
        Me.btnFindOdbc.Text = "Vyhledat ODBC ..."
        Me.btnFindOdbc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFindOdbc.UseVisualStyleBackColor = False
        '
        'picChkLogOnAfterSave
        '
        Me.picChkLogOnAfterSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picChkLogOnAfterSave.BackColor = System.Drawing.Color.White
        Me.picChkLogOnAfterSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picChkLogOnAfterSave.Location = New System.Drawing.Point(331, 253)
        Me.picChkLogOnAfterSave.Name = "picChkLogOnAfterSave"
        Me.picChkLogOnAfterSave.Size = New System.Drawing.Size(22, 19)
        Me.picChkLogOnAfterSave.TabIndex = 76
        Me.picChkLogOnAfterSave.TabStop = False
        '
        'picChkIntegratedSecurity
        '
        Me.picChkIntegratedSecurity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picChkIntegratedSecurity.BackColor = System.Drawing.Color.White
        Me.picChkIntegratedSecurity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picChkIntegratedSecurity.Location = New System.Drawing.Point(331, 85)
        Me.picChkIntegratedSecurity.Name = "picChkIntegratedSecurity"
        Me.picChkIntegratedSecurity.Size = New System.Drawing.Size(22, 19)
        Me.picChkIntegratedSecurity.TabIndex = 75
        Me.picChkIntegratedSecurity.TabStop = False
        Me.picChkIntegratedSecurity.Visible = False
        '
        'picChkOdbcCompatible
        '
        Me.picChkOdbcCompatible.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picChkOdbcCompatible.BackColor = System.Drawing.Color.White
        Me.picChkOdbcCompatible.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picChkOdbcCompatible.Location = New System.Drawing.Point(331, 150)
        Me.picChkOdbcCompatible.Name = "picChkOdbcCompatible"
        Me.picChkOdbcCompatible.Size = New System.Drawing.Size(22, 19)
        Me.picChkOdbcCompatible.TabIndex = 74
        Me.picChkOdbcCompatible.TabStop = False
        '
        'chkLogOnAfterSave
        '
        Me.chkLogOnAfterSave.AutoSize = True
        Me.chkLogOnAfterSave.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.chkLogOnAfterSave.FlatAppearance.BorderSize = 3
        Me.chkLogOnAfterSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Lime
        Me.chkLogOnAfterSave.Location = New System.Drawing.Point(338, 252)
        Me.chkLogOnAfterSave.Name = "chkLogOnAfterSave"
        Me.chkLogOnAfterSave.Size = New System.Drawing.Size(130, 17)
        Me.chkLogOnAfterSave.TabIndex = 33
        Me.chkLogOnAfterSave.Text = "Přihlásit se při uložení"
        Me.chkLogOnAfterSave.UseVisualStyleBackColor = True
        '
        'chkOdbcCompatible
        '
        Me.chkOdbcCompatible.AutoSize = True
        Me.chkOdbcCompatible.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOdbcCompatible.Location = New System.Drawing.Point(338, 150)
        Me.chkOdbcCompatible.Name = "chkOdbcCompatible"
        Me.chkOdbcCompatible.Size = New System.Drawing.Size(122, 18)
        Me.chkOdbcCompatible.TabIndex = 32
        Me.chkOdbcCompatible.Text = "ODBC kompatibilní"
        Me.chkOdbcCompatible.UseVisualStyleBackColor = True
        '
        'chkIntegratedSecurity
        '
        Me.chkIntegratedSecurity.AutoSize = True
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(338, 84)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(148, 17)
        Me.chkIntegratedSecurity.TabIndex = 31
        Me.chkIntegratedSecurity.Text = "Integrované zabezpečení"
        Me.chkIntegratedSecurity.UseVisualStyleBackColor = True
        Me.chkIntegratedSecurity.Visible = False
        '
        'lblDbHeslo
        '
        Me.lblDbHeslo.AutoSize = True
        Me.lblDbHeslo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblDbHeslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDbHeslo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDbHeslo.Location = New System.Drawing.Point(33, 218)
        Me.lblDbHeslo.Name = "lblDbHeslo"
        Me.lblDbHeslo.Size = New System.Drawing.Size(96, 13)
        Me.lblDbHeslo.TabIndex = 28
        Me.lblDbHeslo.Text = "Databázové heslo:"
        '
        'lblDbLogin
        '
        Me.lblDbLogin.AutoSize = True
        Me.lblDbLogin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblDbLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDbLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDbLogin.Location = New System.Drawing.Point(33, 185)
        Me.lblDbLogin.Name = "lblDbLogin"
        Me.lblDbLogin.Size = New System.Drawing.Size(92, 13)
        Me.lblDbLogin.TabIndex = 26
        Me.lblDbLogin.Text = "Databázový login:"
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDatabase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDatabase.Location = New System.Drawing.Point(33, 153)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(56, 13)
        Me.lblDatabase.TabIndex = 24
        Me.lblDatabase.Text = "Databáze:"
        '
        'lblProvider
        '
        Me.lblProvider.AutoSize = True
        Me.lblProvider.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblProvider.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProvider.Location = New System.Drawing.Point(33, 120)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(116, 13)
        Me.lblProvider.TabIndex = 21
        Me.lblProvider.Text = "Poskytovatel připojení:"
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblServer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblServer.Location = New System.Drawing.Point(33, 86)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(41, 13)
        Me.lblServer.TabIndex = 19
        Me.lblServer.Text = "Server:"
        '
        'lblLogonProfileName
        '
        Me.lblLogonProfileName.AutoSize = True
        Me.lblLogonProfileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblLogonProfileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLogonProfileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogonProfileName.Location = New System.Drawing.Point(33, 55)
        Me.lblLogonProfileName.Name = "lblLogonProfileName"
        Me.lblLogonProfileName.Size = New System.Drawing.Size(72, 13)
        Me.lblLogonProfileName.TabIndex = 17
        Me.lblLogonProfileName.Text = "Název profilu:"
        '
        'lblLogonProfil
        '
        Me.lblLogonProfil.AutoSize = True
        Me.lblLogonProfil.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblLogonProfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLogonProfil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogonProfil.Location = New System.Drawing.Point(33, 20)
        Me.lblLogonProfil.Name = "lblLogonProfil"
        Me.lblLogonProfil.Size = New System.Drawing.Size(95, 13)
        Me.lblLogonProfil.TabIndex = 14
        Me.lblLogonProfil.Text = "Přihlašovací profil:"
        '
        'btnEditBack
        '
        Me.btnEditBack.BackColor = System.Drawing.Color.White
        Me.btnEditBack.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnEditBack.FlatAppearance.BorderSize = 0
        Me.btnEditBack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnEditBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnEditBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditBack.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnEditBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditBack.Location = New System.Drawing.Point(29, 252)
        Me.btnEditBack.Name = "btnEditBack"
        Me.btnEditBack.Size = New System.Drawing.Size(30, 24)
        Me.btnEditBack.TabIndex = 34
        Me.btnEditBack.Text = "ß"
        Me.btnEditBack.UseVisualStyleBackColor = False
        '
        'cboProvider
        '
        Me.cboProvider.BackColor = System.Drawing.Color.White
        Me.cboProvider.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboProvider.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cboProvider.FormattingEnabled = True
        Me.cboProvider.Items.AddRange(New Object() {"(výchozí)"})
        Me.cboProvider.Location = New System.Drawing.Point(154, 116)
        Me.cboProvider.Name = "cboProvider"
        Me.cboProvider.Size = New System.Drawing.Size(169, 21)
        Me.cboProvider.TabIndex = 23
        '
        'txtDatabase
        '
        Me.txtDatabase.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtDatabase.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatabase.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtDatabase.Location = New System.Drawing.Point(153, 148)
        Me.txtDatabase.Multiline = True
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(171, 22)
        Me.txtDatabase.TabIndex = 25
        '
        'txtLogonProfileName
        '
        Me.txtLogonProfileName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtLogonProfileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogonProfileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLogonProfileName.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtLogonProfileName.Location = New System.Drawing.Point(153, 49)
        Me.txtLogonProfileName.Multiline = True
        Me.txtLogonProfileName.Name = "txtLogonProfileName"
        Me.txtLogonProfileName.Size = New System.Drawing.Size(171, 22)
        Me.txtLogonProfileName.TabIndex = 18
        '
        'txtServer
        '
        Me.txtServer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtServer.BackColor = System.Drawing.SystemColors.Window
        Me.txtServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtServer.Location = New System.Drawing.Point(153, 82)
        Me.txtServer.Multiline = True
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(171, 22)
        Me.txtServer.TabIndex = 20
        Me.txtServer.WordWrap = False
        '
        'txtProviderBorder
        '
        Me.txtProviderBorder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtProviderBorder.BackColor = System.Drawing.SystemColors.Window
        Me.txtProviderBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProviderBorder.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtProviderBorder.Location = New System.Drawing.Point(153, 115)
        Me.txtProviderBorder.Multiline = True
        Me.txtProviderBorder.Name = "txtProviderBorder"
        Me.txtProviderBorder.Size = New System.Drawing.Size(171, 23)
        Me.txtProviderBorder.TabIndex = 22
        '
        'txtDbLogin
        '
        Me.txtDbLogin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtDbLogin.BackColor = System.Drawing.SystemColors.Window
        Me.txtDbLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbLogin.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtDbLogin.Location = New System.Drawing.Point(153, 181)
        Me.txtDbLogin.Multiline = True
        Me.txtDbLogin.Name = "txtDbLogin"
        Me.txtDbLogin.Size = New System.Drawing.Size(171, 22)
        Me.txtDbLogin.TabIndex = 27
        '
        'txtDbHeslo
        '
        Me.txtDbHeslo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtDbHeslo.BackColor = System.Drawing.SystemColors.Window
        Me.txtDbHeslo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbHeslo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbHeslo.Location = New System.Drawing.Point(153, 214)
        Me.txtDbHeslo.Multiline = False
        Me.txtDbHeslo.Name = "txtDbHeslo"
        Me.txtDbHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtDbHeslo.Size = New System.Drawing.Size(171, 22)
        Me.txtDbHeslo.TabIndex = 29
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(153, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(171, 28)
        Me.btnSave.TabIndex = 30
        Me.btnSave.Text = "&Uložit"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'cboLogonProfil
        '
        Me.cboLogonProfil.BackColor = System.Drawing.Color.White
        Me.cboLogonProfil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLogonProfil.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cboLogonProfil.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboLogonProfil.FormattingEnabled = True
        Me.cboLogonProfil.Items.AddRange(New Object() {"(výchozí)"})
        Me.cboLogonProfil.Location = New System.Drawing.Point(154, 17)
        Me.cboLogonProfil.Name = "cboLogonProfil"
        Me.cboLogonProfil.Size = New System.Drawing.Size(169, 21)
        Me.cboLogonProfil.TabIndex = 16
        '
        'txtLogonProfilBorder
        '
        Me.txtLogonProfilBorder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.txtLogonProfilBorder.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogonProfilBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLogonProfilBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLogonProfilBorder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLogonProfilBorder.Location = New System.Drawing.Point(153, 16)
        Me.txtLogonProfilBorder.Multiline = True
        Me.txtLogonProfilBorder.Name = "txtLogonProfilBorder"
        Me.txtLogonProfilBorder.Size = New System.Drawing.Size(171, 23)
        Me.txtLogonProfilBorder.TabIndex = 15
        '
        'pnlProfileMask
        '
        Me.pnlProfileMask.BackColor = System.Drawing.Color.White
        Me.pnlProfileMask.Location = New System.Drawing.Point(151, 10)
        Me.pnlProfileMask.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlProfileMask.Name = "pnlProfileMask"
        Me.pnlProfileMask.Opacity = 0
        Me.pnlProfileMask.Size = New System.Drawing.Size(176, 33)
        Me.pnlProfileMask.TabIndex = 14
        '
        'frmLogin941
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(643, 390)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.pnlLogin)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.picHelios)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin941"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Přihlášení do úlohy"
        CType(Me.picHelios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.pnlLoginTxtWinUcet.ResumeLayout(False)
        Me.pnlLoginTxtWinUcet.PerformLayout()
        CType(Me.picRbtLoginPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRbtLoginWindows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoginTxtPassword.ResumeLayout(False)
        Me.pnlLoginTxtPassword.PerformLayout()
        CType(Me.picUzivPasswordChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUzivPassword.ResumeLayout(False)
        Me.pnlUzivPassword.PerformLayout()
        Me.pnlUzivLogin.ResumeLayout(False)
        Me.pnlUzivLogin.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        CType(Me.picChkLogOnAfterSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChkIntegratedSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChkOdbcCompatible, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHelios As System.Windows.Forms.PictureBox
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents rbtLoginPassword As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLoginWindows As System.Windows.Forms.RadioButton
    Friend WithEvents lstLogonProfil As System.Windows.Forms.ListBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents picRbtLoginWindows As System.Windows.Forms.PictureBox
    Friend WithEvents picRbtLoginPassword As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLoginTxtWinUcet As System.Windows.Forms.Panel
    Friend WithEvents txtWinUcet As System.Windows.Forms.TextBox
    Friend WithEvents pnlLoginTxtPassword As System.Windows.Forms.Panel
    Friend WithEvents btnAddToList As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents txtLogonProfilBorder As System.Windows.Forms.TextBox
    Friend WithEvents txtLogonProfileName As System.Windows.Forms.TextBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents txtProviderBorder As System.Windows.Forms.TextBox
    Friend WithEvents txtDbLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtDbHeslo As System.Windows.Forms.TextBox
    Friend WithEvents cboProvider As System.Windows.Forms.ComboBox
    Friend WithEvents cboLogonProfil As System.Windows.Forms.ComboBox
    Friend WithEvents btnEditBack As System.Windows.Forms.Button
    Friend WithEvents chkLogOnAfterSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdbcCompatible As System.Windows.Forms.CheckBox
    Friend WithEvents chkIntegratedSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents lblDbHeslo As System.Windows.Forms.Label
    Friend WithEvents lblDbLogin As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents lblLogonProfileName As System.Windows.Forms.Label
    Friend WithEvents lblLogonProfil As System.Windows.Forms.Label
    Friend WithEvents picChkIntegratedSecurity As System.Windows.Forms.PictureBox
    Friend WithEvents picChkOdbcCompatible As System.Windows.Forms.PictureBox
    Friend WithEvents picChkLogOnAfterSave As System.Windows.Forms.PictureBox
    Friend WithEvents pnlProfileMask As Syvafen.Fenix.SpolecneKlient.PanelX
    Friend WithEvents btnFindOdbc As System.Windows.Forms.Button
    Friend WithEvents btnRemoveFromList As System.Windows.Forms.Button
    Friend WithEvents ttpToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlUzivLogin As System.Windows.Forms.Panel
    Friend WithEvents lblUzivLogin As System.Windows.Forms.Label
    Friend WithEvents txtUzivLogin As System.Windows.Forms.TextBox
    Friend WithEvents pnlUzivPassword As System.Windows.Forms.Panel
    Friend WithEvents lblUzivPassword As System.Windows.Forms.Label
    Friend WithEvents txtUzivPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkUzivPasswordChange As System.Windows.Forms.CheckBox
    Friend WithEvents picUzivPasswordChange As System.Windows.Forms.PictureBox

End Class
