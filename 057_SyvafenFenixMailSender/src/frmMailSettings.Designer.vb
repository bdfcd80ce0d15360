<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailSettings))
        Me.chkUseSSL = New System.Windows.Forms.CheckBox()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSmtpPort = New System.Windows.Forms.TextBox()
        Me.txtSmtpPwd = New System.Windows.Forms.TextBox()
        Me.txtSmtpLogin = New System.Windows.Forms.TextBox()
        Me.txtSmtpServer = New System.Windows.Forms.TextBox()
        Me.txtSenderEmail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCopyToSender = New System.Windows.Forms.CheckBox()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.rbtMailOutlook = New System.Windows.Forms.RadioButton()
        Me.rbtMailSmtp = New System.Windows.Forms.RadioButton()
        Me.lblOutlook = New System.Windows.Forms.Label()
        Me.pnlSmtp = New System.Windows.Forms.Panel()
        Me.pnlSmtp.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkUseSSL
        '
        Me.chkUseSSL.AutoSize = True
        Me.chkUseSSL.Location = New System.Drawing.Point(117, 55)
        Me.chkUseSSL.Name = "chkUseSSL"
        Me.chkUseSSL.Size = New System.Drawing.Size(91, 17)
        Me.chkUseSSL.TabIndex = 12
        Me.chkUseSSL.Text = "používat SS&L"
        Me.chkUseSSL.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.CausesValidation = False
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(290, 232)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(83, 28)
        Me.btnStorno.TabIndex = 11
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(110, 232)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(83, 28)
        Me.btnOk.TabIndex = 10
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(289, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "&Port:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "SMTP &heslo:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "SMTP logi&n:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SMTP &Server:"
        '
        'txtSmtpPort
        '
        Me.txtSmtpPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpPort.Location = New System.Drawing.Point(324, 29)
        Me.txtSmtpPort.Name = "txtSmtpPort"
        Me.txtSmtpPort.Size = New System.Drawing.Size(40, 20)
        Me.txtSmtpPort.TabIndex = 5
        '
        'txtSmtpPwd
        '
        Me.txtSmtpPwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpPwd.Location = New System.Drawing.Point(117, 104)
        Me.txtSmtpPwd.Name = "txtSmtpPwd"
        Me.txtSmtpPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSmtpPwd.Size = New System.Drawing.Size(247, 20)
        Me.txtSmtpPwd.TabIndex = 9
        '
        'txtSmtpLogin
        '
        Me.txtSmtpLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpLogin.Location = New System.Drawing.Point(117, 78)
        Me.txtSmtpLogin.Name = "txtSmtpLogin"
        Me.txtSmtpLogin.Size = New System.Drawing.Size(247, 20)
        Me.txtSmtpLogin.TabIndex = 7
        '
        'txtSmtpServer
        '
        Me.txtSmtpServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpServer.Location = New System.Drawing.Point(117, 29)
        Me.txtSmtpServer.Name = "txtSmtpServer"
        Me.txtSmtpServer.Size = New System.Drawing.Size(162, 20)
        Me.txtSmtpServer.TabIndex = 3
        '
        'txtSenderEmail
        '
        Me.txtSenderEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSenderEmail.Location = New System.Drawing.Point(117, 3)
        Me.txtSenderEmail.Name = "txtSenderEmail"
        Me.txtSenderEmail.Size = New System.Drawing.Size(247, 20)
        Me.txtSenderEmail.TabIndex = 1
        Me.ttpToolTip.SetToolTip(Me.txtSenderEmail, "E-mail odesílatele se použije v odesílané zprávě v poli Od (From)")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&E-mail odesílatele:"
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTest.Location = New System.Drawing.Point(201, 232)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(83, 28)
        Me.btnTest.TabIndex = 13
        Me.btnTest.Text = "  &Test ..."
        Me.ttpToolTip.SetToolTip(Me.btnTest, "Otestuje správnost nastavení odesílacího (SMTP) serveru." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Platnost e-mailu odesílatele neověřuje.")
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'chkCopyToSender
        '
        Me.chkCopyToSender.AutoSize = True
        Me.chkCopyToSender.Location = New System.Drawing.Point(117, 131)
        Me.chkCopyToSender.Name = "chkCopyToSender"
        Me.chkCopyToSender.Size = New System.Drawing.Size(227, 17)
        Me.chkCopyToSender.TabIndex = 14
        Me.chkCopyToSender.Text = "při odesílání poslat kopii zprávy odesílateli"
        Me.chkCopyToSender.UseVisualStyleBackColor = True
        '
        'grbCara
        '
        Me.grbCara.Location = New System.Drawing.Point(12, 224)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(360, 3)
        Me.grbCara.TabIndex = 15
        Me.grbCara.TabStop = False
        '
        'rbtMailOutlook
        '
        Me.rbtMailOutlook.AutoSize = True
        Me.rbtMailOutlook.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtMailOutlook.Location = New System.Drawing.Point(12, 6)
        Me.rbtMailOutlook.Name = "rbtMailOutlook"
        Me.rbtMailOutlook.Size = New System.Drawing.Size(153, 17)
        Me.rbtMailOutlook.TabIndex = 16
        Me.rbtMailOutlook.Text = "používat Microsoft Outlook"
        Me.rbtMailOutlook.UseVisualStyleBackColor = True
        '
        'rbtMailSmtp
        '
        Me.rbtMailSmtp.AutoSize = True
        Me.rbtMailSmtp.Checked = True
        Me.rbtMailSmtp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtMailSmtp.Location = New System.Drawing.Point(12, 42)
        Me.rbtMailSmtp.Name = "rbtMailSmtp"
        Me.rbtMailSmtp.Size = New System.Drawing.Size(220, 17)
        Me.rbtMailSmtp.TabIndex = 16
        Me.rbtMailSmtp.TabStop = True
        Me.rbtMailSmtp.Text = "odesílat přímo přes SMTP Server:"
        Me.rbtMailSmtp.UseVisualStyleBackColor = True
        '
        'lblOutlook
        '
        Me.lblOutlook.AutoSize = True
        Me.lblOutlook.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOutlook.Location = New System.Drawing.Point(32, 24)
        Me.lblOutlook.Name = "lblOutlook"
        Me.lblOutlook.Size = New System.Drawing.Size(73, 13)
        Me.lblOutlook.TabIndex = 17
        Me.lblOutlook.Text = "verze Outlook"
        '
        'pnlSmtp
        '
        Me.pnlSmtp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSmtp.Controls.Add(Me.txtSenderEmail)
        Me.pnlSmtp.Controls.Add(Me.Label1)
        Me.pnlSmtp.Controls.Add(Me.txtSmtpServer)
        Me.pnlSmtp.Controls.Add(Me.txtSmtpLogin)
        Me.pnlSmtp.Controls.Add(Me.txtSmtpPwd)
        Me.pnlSmtp.Controls.Add(Me.chkCopyToSender)
        Me.pnlSmtp.Controls.Add(Me.txtSmtpPort)
        Me.pnlSmtp.Controls.Add(Me.Label2)
        Me.pnlSmtp.Controls.Add(Me.chkUseSSL)
        Me.pnlSmtp.Controls.Add(Me.Label4)
        Me.pnlSmtp.Controls.Add(Me.Label5)
        Me.pnlSmtp.Controls.Add(Me.Label3)
        Me.pnlSmtp.Location = New System.Drawing.Point(6, 65)
        Me.pnlSmtp.Name = "pnlSmtp"
        Me.pnlSmtp.Size = New System.Drawing.Size(367, 155)
        Me.pnlSmtp.TabIndex = 18
        '
        'frmMailSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(385, 263)
        Me.Controls.Add(Me.pnlSmtp)
        Me.Controls.Add(Me.lblOutlook)
        Me.Controls.Add(Me.rbtMailSmtp)
        Me.Controls.Add(Me.rbtMailOutlook)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMailSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení odesílání e-mailu"
        Me.pnlSmtp.ResumeLayout(False)
        Me.pnlSmtp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkUseSSL As System.Windows.Forms.CheckBox
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpPort As System.Windows.Forms.TextBox
    Friend WithEvents txtSmtpPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtSmtpLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtSmtpServer As System.Windows.Forms.TextBox
    Friend WithEvents txtSenderEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents chkCopyToSender As System.Windows.Forms.CheckBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents rbtMailOutlook As System.Windows.Forms.RadioButton
    Friend WithEvents rbtMailSmtp As System.Windows.Forms.RadioButton
    Friend WithEvents lblOutlook As System.Windows.Forms.Label
    Friend WithEvents pnlSmtp As System.Windows.Forms.Panel

End Class
