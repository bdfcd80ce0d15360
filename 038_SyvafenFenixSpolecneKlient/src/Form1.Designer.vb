<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblNazevApp = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnHistorieDb = New System.Windows.Forms.Button()
        Me.pnlAbout = New System.Windows.Forms.Panel()
        Me.btnDetaily = New System.Windows.Forms.Button()
        Me.chkOdbcCompatible = New System.Windows.Forms.CheckBox()
        Me.btnProfily = New System.Windows.Forms.Button()
        Me.txtDbHeslo = New System.Windows.Forms.TextBox()
        Me.txtDbLogin = New System.Windows.Forms.TextBox()
        Me.pnlLoginExtend = New System.Windows.Forms.Panel()
        Me.cboLogonProfil = New System.Windows.Forms.ComboBox()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.cboProvider = New System.Windows.Forms.ComboBox()
        Me.chkIntegratedSecurity = New System.Windows.Forms.CheckBox()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.lblDbHeslo = New System.Windows.Forms.Label()
        Me.lblDbLogin = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.txtLogonProfilBorder = New System.Windows.Forms.TextBox()
        Me.lblProfil = New System.Windows.Forms.Label()
        Me.txtProviderBorder = New System.Windows.Forms.TextBox()
        Me.lblProvider = New System.Windows.Forms.Label()
        Me.lblUzivPasword = New System.Windows.Forms.Label()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.rbtLoginStandard = New System.Windows.Forms.RadioButton()
        Me.txtWinUcet = New System.Windows.Forms.TextBox()
        Me.rbtLoginWindows = New System.Windows.Forms.RadioButton()
        Me.txtUzivLogin = New System.Windows.Forms.TextBox()
        Me.txtUzivPasword = New System.Windows.Forms.TextBox()
        Me.lblVybranyProfil = New System.Windows.Forms.Label()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnUpresnit = New System.Windows.Forms.Button()
        Me.lblUzivLogin = New System.Windows.Forms.Label()
        Me.pnlAbout.SuspendLayout()
        Me.pnlLoginExtend.SuspendLayout()
        Me.pnlLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(12, 28)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(317, 14)
        Me.lblVersion.TabIndex = 60
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNazevApp
        '
        Me.lblNazevApp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNazevApp.BackColor = System.Drawing.Color.Transparent
        Me.lblNazevApp.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazevApp.Location = New System.Drawing.Point(10, 10)
        Me.lblNazevApp.Name = "lblNazevApp"
        Me.lblNazevApp.Size = New System.Drawing.Size(322, 18)
        Me.lblNazevApp.TabIndex = 59
        Me.lblNazevApp.Text = "Název aplikace"
        Me.lblNazevApp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(231, 153)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(91, 23)
        Me.btnOk.TabIndex = 15
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnHistorieDb
        '
        Me.btnHistorieDb.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnHistorieDb.Location = New System.Drawing.Point(20, 153)
        Me.btnHistorieDb.Name = "btnHistorieDb"
        Me.btnHistorieDb.Size = New System.Drawing.Size(91, 23)
        Me.btnHistorieDb.TabIndex = 17
        Me.btnHistorieDb.Text = "&Historie DB ..."
        Me.btnHistorieDb.UseVisualStyleBackColor = True
        '
        'pnlAbout
        '
        Me.pnlAbout.BackColor = System.Drawing.Color.White
        Me.pnlAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlAbout.Controls.Add(Me.lblVersion)
        Me.pnlAbout.Controls.Add(Me.lblNazevApp)
        Me.pnlAbout.Controls.Add(Me.btnOk)
        Me.pnlAbout.Controls.Add(Me.btnDetaily)
        Me.pnlAbout.Controls.Add(Me.btnHistorieDb)
        Me.pnlAbout.Location = New System.Drawing.Point(147, 61)
        Me.pnlAbout.Name = "pnlAbout"
        Me.pnlAbout.Size = New System.Drawing.Size(342, 189)
        Me.pnlAbout.TabIndex = 59
        '
        'btnDetaily
        '
        Me.btnDetaily.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDetaily.Location = New System.Drawing.Point(127, 153)
        Me.btnDetaily.Name = "btnDetaily"
        Me.btnDetaily.Size = New System.Drawing.Size(91, 23)
        Me.btnDetaily.TabIndex = 16
        Me.btnDetaily.Text = "&Detaily ..."
        Me.btnDetaily.UseVisualStyleBackColor = True
        '
        'chkOdbcCompatible
        '
        Me.chkOdbcCompatible.AutoSize = True
        Me.chkOdbcCompatible.Enabled = False
        Me.chkOdbcCompatible.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOdbcCompatible.Location = New System.Drawing.Point(239, 92)
        Me.chkOdbcCompatible.Name = "chkOdbcCompatible"
        Me.chkOdbcCompatible.Size = New System.Drawing.Size(113, 17)
        Me.chkOdbcCompatible.TabIndex = 52
        Me.chkOdbcCompatible.Text = "ODBC kompatibilní"
        Me.chkOdbcCompatible.UseVisualStyleBackColor = True
        '
        'btnProfily
        '
        Me.btnProfily.BackColor = System.Drawing.SystemColors.Control
        Me.btnProfily.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnProfily.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProfily.Location = New System.Drawing.Point(166, 25)
        Me.btnProfily.Name = "btnProfily"
        Me.btnProfily.Size = New System.Drawing.Size(60, 23)
        Me.btnProfily.TabIndex = 50
        Me.btnProfily.Text = "Pro&fily ..."
        Me.btnProfily.UseVisualStyleBackColor = False
        '
        'txtDbHeslo
        '
        Me.txtDbHeslo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbHeslo.Location = New System.Drawing.Point(421, 67)
        Me.txtDbHeslo.MaxLength = 50
        Me.txtDbHeslo.Name = "txtDbHeslo"
        Me.txtDbHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDbHeslo.Size = New System.Drawing.Size(192, 20)
        Me.txtDbHeslo.TabIndex = 18
        '
        'txtDbLogin
        '
        Me.txtDbLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbLogin.Location = New System.Drawing.Point(421, 27)
        Me.txtDbLogin.MaxLength = 50
        Me.txtDbLogin.Name = "txtDbLogin"
        Me.txtDbLogin.Size = New System.Drawing.Size(192, 20)
        Me.txtDbLogin.TabIndex = 16
        '
        'pnlLoginExtend
        '
        Me.pnlLoginExtend.BackColor = System.Drawing.Color.White
        Me.pnlLoginExtend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlLoginExtend.Controls.Add(Me.chkOdbcCompatible)
        Me.pnlLoginExtend.Controls.Add(Me.btnProfily)
        Me.pnlLoginExtend.Controls.Add(Me.txtDbHeslo)
        Me.pnlLoginExtend.Controls.Add(Me.txtDbLogin)
        Me.pnlLoginExtend.Controls.Add(Me.cboLogonProfil)
        Me.pnlLoginExtend.Controls.Add(Me.txtDatabase)
        Me.pnlLoginExtend.Controls.Add(Me.cboProvider)
        Me.pnlLoginExtend.Controls.Add(Me.chkIntegratedSecurity)
        Me.pnlLoginExtend.Controls.Add(Me.txtServer)
        Me.pnlLoginExtend.Controls.Add(Me.lblDbHeslo)
        Me.pnlLoginExtend.Controls.Add(Me.lblDbLogin)
        Me.pnlLoginExtend.Controls.Add(Me.lblDatabase)
        Me.pnlLoginExtend.Controls.Add(Me.lblServer)
        Me.pnlLoginExtend.Controls.Add(Me.txtLogonProfilBorder)
        Me.pnlLoginExtend.Controls.Add(Me.lblProfil)
        Me.pnlLoginExtend.Controls.Add(Me.txtProviderBorder)
        Me.pnlLoginExtend.Controls.Add(Me.lblProvider)
        Me.pnlLoginExtend.Location = New System.Drawing.Point(87, 291)
        Me.pnlLoginExtend.Name = "pnlLoginExtend"
        Me.pnlLoginExtend.Size = New System.Drawing.Size(626, 115)
        Me.pnlLoginExtend.TabIndex = 58
        Me.pnlLoginExtend.Visible = False
        '
        'cboLogonProfil
        '
        Me.cboLogonProfil.BackColor = System.Drawing.SystemColors.Control
        Me.cboLogonProfil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogonProfil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLogonProfil.FormattingEnabled = True
        Me.cboLogonProfil.Items.AddRange(New Object() {"(výchozí)"})
        Me.cboLogonProfil.Location = New System.Drawing.Point(8, 26)
        Me.cboLogonProfil.Name = "cboLogonProfil"
        Me.cboLogonProfil.Size = New System.Drawing.Size(153, 21)
        Me.cboLogonProfil.TabIndex = 8
        '
        'txtDatabase
        '
        Me.txtDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatabase.Location = New System.Drawing.Point(237, 67)
        Me.txtDatabase.MaxLength = 50
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(173, 20)
        Me.txtDatabase.TabIndex = 14
        '
        'cboProvider
        '
        Me.cboProvider.BackColor = System.Drawing.SystemColors.Control
        Me.cboProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProvider.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboProvider.FormattingEnabled = True
        Me.cboProvider.Location = New System.Drawing.Point(239, 26)
        Me.cboProvider.Name = "cboProvider"
        Me.cboProvider.Size = New System.Drawing.Size(170, 21)
        Me.cboProvider.TabIndex = 10
        '
        'chkIntegratedSecurity
        '
        Me.chkIntegratedSecurity.AutoSize = True
        Me.chkIntegratedSecurity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(9, 92)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(145, 17)
        Me.chkIntegratedSecurity.TabIndex = 19
        Me.chkIntegratedSecurity.Text = "&Integrované zabezpečení"
        Me.chkIntegratedSecurity.UseVisualStyleBackColor = True
        '
        'txtServer
        '
        Me.txtServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServer.Location = New System.Drawing.Point(7, 67)
        Me.txtServer.MaxLength = 50
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(219, 20)
        Me.txtServer.TabIndex = 12
        '
        'lblDbHeslo
        '
        Me.lblDbHeslo.AutoSize = True
        Me.lblDbHeslo.Location = New System.Drawing.Point(422, 50)
        Me.lblDbHeslo.Name = "lblDbHeslo"
        Me.lblDbHeslo.Size = New System.Drawing.Size(93, 13)
        Me.lblDbHeslo.TabIndex = 17
        Me.lblDbHeslo.Text = "Databázové hesl&o"
        '
        'lblDbLogin
        '
        Me.lblDbLogin.AutoSize = True
        Me.lblDbLogin.Location = New System.Drawing.Point(422, 8)
        Me.lblDbLogin.Name = "lblDbLogin"
        Me.lblDbLogin.Size = New System.Drawing.Size(89, 13)
        Me.lblDbLogin.TabIndex = 15
        Me.lblDbLogin.Text = "Databázový &login"
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Location = New System.Drawing.Point(237, 50)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(53, 13)
        Me.lblDatabase.TabIndex = 13
        Me.lblDatabase.Text = "&Databáze"
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Location = New System.Drawing.Point(8, 50)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(38, 13)
        Me.lblServer.TabIndex = 11
        Me.lblServer.Text = "&Server"
        '
        'txtLogonProfilBorder
        '
        Me.txtLogonProfilBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLogonProfilBorder.Location = New System.Drawing.Point(7, 25)
        Me.txtLogonProfilBorder.MaxLength = 50
        Me.txtLogonProfilBorder.Multiline = True
        Me.txtLogonProfilBorder.Name = "txtLogonProfilBorder"
        Me.txtLogonProfilBorder.ReadOnly = True
        Me.txtLogonProfilBorder.Size = New System.Drawing.Size(155, 13)
        Me.txtLogonProfilBorder.TabIndex = 53
        '
        'lblProfil
        '
        Me.lblProfil.AutoSize = True
        Me.lblProfil.Location = New System.Drawing.Point(8, 8)
        Me.lblProfil.Name = "lblProfil"
        Me.lblProfil.Size = New System.Drawing.Size(92, 13)
        Me.lblProfil.TabIndex = 7
        Me.lblProfil.Text = "Přihlašova&cí profil"
        '
        'txtProviderBorder
        '
        Me.txtProviderBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProviderBorder.Location = New System.Drawing.Point(237, 29)
        Me.txtProviderBorder.MaxLength = 50
        Me.txtProviderBorder.Multiline = True
        Me.txtProviderBorder.Name = "txtProviderBorder"
        Me.txtProviderBorder.ReadOnly = True
        Me.txtProviderBorder.Size = New System.Drawing.Size(173, 15)
        Me.txtProviderBorder.TabIndex = 54
        '
        'lblProvider
        '
        Me.lblProvider.AutoSize = True
        Me.lblProvider.Location = New System.Drawing.Point(237, 8)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(160, 13)
        Me.lblProvider.TabIndex = 9
        Me.lblProvider.Text = "Provider - poskytovatel připojení"
        '
        'lblUzivPasword
        '
        Me.lblUzivPasword.AutoSize = True
        Me.lblUzivPasword.Location = New System.Drawing.Point(22, 99)
        Me.lblUzivPasword.Name = "lblUzivPasword"
        Me.lblUzivPasword.Size = New System.Drawing.Size(88, 13)
        Me.lblUzivPasword.TabIndex = 2
        Me.lblUzivPasword.Text = "Přístupové &heslo"
        Me.lblUzivPasword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLogin
        '
        Me.pnlLogin.BackColor = System.Drawing.Color.White
        Me.pnlLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlLogin.Controls.Add(Me.lblInfo)
        Me.pnlLogin.Controls.Add(Me.rbtLoginStandard)
        Me.pnlLogin.Controls.Add(Me.txtWinUcet)
        Me.pnlLogin.Controls.Add(Me.rbtLoginWindows)
        Me.pnlLogin.Controls.Add(Me.txtUzivLogin)
        Me.pnlLogin.Controls.Add(Me.txtUzivPasword)
        Me.pnlLogin.Controls.Add(Me.lblVybranyProfil)
        Me.pnlLogin.Controls.Add(Me.btnLogin)
        Me.pnlLogin.Controls.Add(Me.btnStorno)
        Me.pnlLogin.Controls.Add(Me.btnUpresnit)
        Me.pnlLogin.Controls.Add(Me.lblUzivLogin)
        Me.pnlLogin.Controls.Add(Me.lblUzivPasword)
        Me.pnlLogin.Location = New System.Drawing.Point(145, 44)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(345, 212)
        Me.pnlLogin.TabIndex = 57
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(18, 13)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(113, 13)
        Me.lblInfo.TabIndex = 54
        Me.lblInfo.Text = "Info o produktu a verzi"
        '
        'rbtLoginStandard
        '
        Me.rbtLoginStandard.AutoSize = True
        Me.rbtLoginStandard.Checked = True
        Me.rbtLoginStandard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtLoginStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtLoginStandard.Location = New System.Drawing.Point(2, 39)
        Me.rbtLoginStandard.Name = "rbtLoginStandard"
        Me.rbtLoginStandard.Size = New System.Drawing.Size(174, 17)
        Me.rbtLoginStandard.TabIndex = 48
        Me.rbtLoginStandard.TabStop = True
        Me.rbtLoginStandard.Text = "Přihlásit jménem &a heslem:"
        Me.rbtLoginStandard.UseVisualStyleBackColor = True
        '
        'txtWinUcet
        '
        Me.txtWinUcet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWinUcet.Location = New System.Drawing.Point(24, 163)
        Me.txtWinUcet.Name = "txtWinUcet"
        Me.txtWinUcet.ReadOnly = True
        Me.txtWinUcet.Size = New System.Drawing.Size(184, 20)
        Me.txtWinUcet.TabIndex = 49
        '
        'rbtLoginWindows
        '
        Me.rbtLoginWindows.AutoSize = True
        Me.rbtLoginWindows.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtLoginWindows.Location = New System.Drawing.Point(2, 142)
        Me.rbtLoginWindows.Name = "rbtLoginWindows"
        Me.rbtLoginWindows.Size = New System.Drawing.Size(140, 17)
        Me.rbtLoginWindows.TabIndex = 48
        Me.rbtLoginWindows.Text = "Přihlásit účtem &Windows"
        Me.rbtLoginWindows.UseVisualStyleBackColor = True
        '
        'txtUzivLogin
        '
        Me.txtUzivLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUzivLogin.Location = New System.Drawing.Point(24, 76)
        Me.txtUzivLogin.MaxLength = 50
        Me.txtUzivLogin.Name = "txtUzivLogin"
        Me.txtUzivLogin.Size = New System.Drawing.Size(184, 20)
        Me.txtUzivLogin.TabIndex = 1
        '
        'txtUzivPasword
        '
        Me.txtUzivPasword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUzivPasword.Location = New System.Drawing.Point(24, 118)
        Me.txtUzivPasword.MaxLength = 35
        Me.txtUzivPasword.Name = "txtUzivPasword"
        Me.txtUzivPasword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUzivPasword.Size = New System.Drawing.Size(184, 20)
        Me.txtUzivPasword.TabIndex = 3
        '
        'lblVybranyProfil
        '
        Me.lblVybranyProfil.AutoSize = True
        Me.lblVybranyProfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVybranyProfil.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblVybranyProfil.Location = New System.Drawing.Point(23, 193)
        Me.lblVybranyProfil.Name = "lblVybranyProfil"
        Me.lblVybranyProfil.Size = New System.Drawing.Size(135, 13)
        Me.lblVybranyProfil.TabIndex = 9
        Me.lblVybranyProfil.Text = "Provider, Server, Databáze"
        '
        'btnLogin
        '
        Me.btnLogin.BackColor = System.Drawing.SystemColors.Control
        Me.btnLogin.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnLogin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLogin.Location = New System.Drawing.Point(214, 72)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(117, 28)
        Me.btnLogin.TabIndex = 4
        Me.btnLogin.Text = "&Přihlásit"
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'btnStorno
        '
        Me.btnStorno.BackColor = System.Drawing.SystemColors.Control
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnStorno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStorno.Location = New System.Drawing.Point(214, 116)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(117, 28)
        Me.btnStorno.TabIndex = 5
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = False
        '
        'btnUpresnit
        '
        Me.btnUpresnit.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpresnit.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnUpresnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpresnit.Location = New System.Drawing.Point(214, 159)
        Me.btnUpresnit.Name = "btnUpresnit"
        Me.btnUpresnit.Size = New System.Drawing.Size(117, 28)
        Me.btnUpresnit.TabIndex = 6
        Me.btnUpresnit.Text = "Upřesni&t >>"
        Me.btnUpresnit.UseVisualStyleBackColor = False
        '
        'lblUzivLogin
        '
        Me.lblUzivLogin.AutoSize = True
        Me.lblUzivLogin.Location = New System.Drawing.Point(23, 57)
        Me.lblUzivLogin.Name = "lblUzivLogin"
        Me.lblUzivLogin.Size = New System.Drawing.Size(128, 13)
        Me.lblUzivLogin.TabIndex = 0
        Me.lblUzivLogin.Text = "&Uživatelské jméno (Login)"
        Me.lblUzivLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.pnlAbout)
        Me.Controls.Add(Me.pnlLoginExtend)
        Me.Controls.Add(Me.pnlLogin)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.pnlAbout.ResumeLayout(False)
        Me.pnlLoginExtend.ResumeLayout(False)
        Me.pnlLoginExtend.PerformLayout()
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblNazevApp As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnHistorieDb As System.Windows.Forms.Button
    Friend WithEvents pnlAbout As System.Windows.Forms.Panel
    Friend WithEvents btnDetaily As System.Windows.Forms.Button
    Friend WithEvents chkOdbcCompatible As System.Windows.Forms.CheckBox
    Friend WithEvents btnProfily As System.Windows.Forms.Button
    Friend WithEvents txtDbHeslo As System.Windows.Forms.TextBox
    Friend WithEvents txtDbLogin As System.Windows.Forms.TextBox
    Friend WithEvents pnlLoginExtend As System.Windows.Forms.Panel
    Friend WithEvents cboLogonProfil As System.Windows.Forms.ComboBox
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents cboProvider As System.Windows.Forms.ComboBox
    Friend WithEvents chkIntegratedSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblDbHeslo As System.Windows.Forms.Label
    Friend WithEvents lblDbLogin As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents txtLogonProfilBorder As System.Windows.Forms.TextBox
    Friend WithEvents lblProfil As System.Windows.Forms.Label
    Friend WithEvents txtProviderBorder As System.Windows.Forms.TextBox
    Friend WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents lblUzivPasword As System.Windows.Forms.Label
    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents rbtLoginStandard As System.Windows.Forms.RadioButton
    Friend WithEvents txtWinUcet As System.Windows.Forms.TextBox
    Friend WithEvents rbtLoginWindows As System.Windows.Forms.RadioButton
    Friend WithEvents txtUzivLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtUzivPasword As System.Windows.Forms.TextBox
    Friend WithEvents lblVybranyProfil As System.Windows.Forms.Label
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnUpresnit As System.Windows.Forms.Button
    Friend WithEvents lblUzivLogin As System.Windows.Forms.Label

End Class
