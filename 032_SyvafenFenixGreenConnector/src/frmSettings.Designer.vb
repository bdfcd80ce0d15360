<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnStorno = New System.Windows.Forms.Button
        Me.lblAppServer = New System.Windows.Forms.Label
        Me.txtAppServer = New System.Windows.Forms.TextBox
        Me.lblLogin = New System.Windows.Forms.Label
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblDbProfil = New System.Windows.Forms.Label
        Me.txtDbProfil = New System.Windows.Forms.TextBox
        Me.btnTestSpojeni = New System.Windows.Forms.Button
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.chkPouzivatGreen = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(343, 182)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 28)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(433, 182)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(80, 28)
        Me.btnStorno.TabIndex = 10
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'lblAppServer
        '
        Me.lblAppServer.AutoSize = True
        Me.lblAppServer.Enabled = False
        Me.lblAppServer.Location = New System.Drawing.Point(12, 36)
        Me.lblAppServer.Name = "lblAppServer"
        Me.lblAppServer.Size = New System.Drawing.Size(84, 13)
        Me.lblAppServer.TabIndex = 0
        Me.lblAppServer.Text = "&Aplikační server"
        '
        'txtAppServer
        '
        Me.txtAppServer.Enabled = False
        Me.txtAppServer.Location = New System.Drawing.Point(12, 52)
        Me.txtAppServer.Name = "txtAppServer"
        Me.txtAppServer.Size = New System.Drawing.Size(501, 20)
        Me.txtAppServer.TabIndex = 1
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Enabled = False
        Me.lblLogin.Location = New System.Drawing.Point(12, 88)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(33, 13)
        Me.lblLogin.TabIndex = 2
        Me.lblLogin.Text = "&Login"
        '
        'txtLogin
        '
        Me.txtLogin.Enabled = False
        Me.txtLogin.Location = New System.Drawing.Point(12, 104)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(121, 20)
        Me.txtLogin.TabIndex = 3
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Enabled = False
        Me.lblPassword.Location = New System.Drawing.Point(139, 88)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(34, 13)
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Text = "&Heslo"
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(139, 104)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(122, 20)
        Me.txtPassword.TabIndex = 5
        '
        'lblDbProfil
        '
        Me.lblDbProfil.AutoSize = True
        Me.lblDbProfil.Enabled = False
        Me.lblDbProfil.Location = New System.Drawing.Point(267, 88)
        Me.lblDbProfil.Name = "lblDbProfil"
        Me.lblDbProfil.Size = New System.Drawing.Size(89, 13)
        Me.lblDbProfil.TabIndex = 6
        Me.lblDbProfil.Text = "&Databázový profil"
        '
        'txtDbProfil
        '
        Me.txtDbProfil.Enabled = False
        Me.txtDbProfil.Location = New System.Drawing.Point(267, 104)
        Me.txtDbProfil.Name = "txtDbProfil"
        Me.txtDbProfil.Size = New System.Drawing.Size(246, 20)
        Me.txtDbProfil.TabIndex = 7
        '
        'btnTestSpojeni
        '
        Me.btnTestSpojeni.Location = New System.Drawing.Point(343, 134)
        Me.btnTestSpojeni.Name = "btnTestSpojeni"
        Me.btnTestSpojeni.Size = New System.Drawing.Size(170, 28)
        Me.btnTestSpojeni.TabIndex = 8
        Me.btnTestSpojeni.Text = "&Test spojení"
        Me.btnTestSpojeni.UseVisualStyleBackColor = True
        '
        'grbCara
        '
        Me.grbCara.Location = New System.Drawing.Point(12, 170)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(504, 4)
        Me.grbCara.TabIndex = 4
        Me.grbCara.TabStop = False
        '
        'chkPouzivatGreen
        '
        Me.chkPouzivatGreen.AutoSize = True
        Me.chkPouzivatGreen.Location = New System.Drawing.Point(15, 12)
        Me.chkPouzivatGreen.Name = "chkPouzivatGreen"
        Me.chkPouzivatGreen.Size = New System.Drawing.Size(180, 17)
        Me.chkPouzivatGreen.TabIndex = 11
        Me.chkPouzivatGreen.Text = "Používat vazbu na Helios Green"
        Me.chkPouzivatGreen.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(525, 219)
        Me.Controls.Add(Me.chkPouzivatGreen)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.txtDbProfil)
        Me.Controls.Add(Me.lblDbProfil)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.txtAppServer)
        Me.Controls.Add(Me.lblAppServer)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnTestSpojeni)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení Helios Green Connectoru"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents lblAppServer As System.Windows.Forms.Label
    Friend WithEvents txtAppServer As System.Windows.Forms.TextBox
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDbProfil As System.Windows.Forms.Label
    Friend WithEvents txtDbProfil As System.Windows.Forms.TextBox
    Friend WithEvents btnTestSpojeni As System.Windows.Forms.Button
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents chkPouzivatGreen As System.Windows.Forms.CheckBox
End Class
