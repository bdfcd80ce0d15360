<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKonfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKonfig))
        Me.btnZavrit = New System.Windows.Forms.Button
        Me.grbWS = New System.Windows.Forms.GroupBox
        Me.btnSetDefault = New System.Windows.Forms.Button
        Me.txtWsAgenda = New System.Windows.Forms.TextBox
        Me.txtWsUtvar = New System.Windows.Forms.TextBox
        Me.lblUtvar = New System.Windows.Forms.Label
        Me.btnTestWs = New System.Windows.Forms.Button
        Me.lblAgenda = New System.Windows.Forms.Label
        Me.lblURL = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWsPwd = New System.Windows.Forms.TextBox
        Me.txtWsLogin = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtWsUrl = New System.Windows.Forms.TextBox
        Me.btnPouzit = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grbDatabase = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDbPwd = New System.Windows.Forms.TextBox
        Me.txtDbLogin = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDbDatabase = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDbServer = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.rbtKonfigDatabaze = New System.Windows.Forms.RadioButton
        Me.rbtKonfigRegistr = New System.Windows.Forms.RadioButton
        Me.grbWS.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grbDatabase.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnZavrit
        '
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(469, 273)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(92, 26)
        Me.btnZavrit.TabIndex = 6
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'grbWS
        '
        Me.grbWS.Controls.Add(Me.btnSetDefault)
        Me.grbWS.Controls.Add(Me.txtWsAgenda)
        Me.grbWS.Controls.Add(Me.txtWsUtvar)
        Me.grbWS.Controls.Add(Me.lblUtvar)
        Me.grbWS.Controls.Add(Me.btnTestWs)
        Me.grbWS.Controls.Add(Me.lblAgenda)
        Me.grbWS.Controls.Add(Me.lblURL)
        Me.grbWS.Controls.Add(Me.Label1)
        Me.grbWS.Controls.Add(Me.txtWsPwd)
        Me.grbWS.Controls.Add(Me.txtWsLogin)
        Me.grbWS.Controls.Add(Me.Label2)
        Me.grbWS.Controls.Add(Me.txtWsUrl)
        Me.grbWS.Location = New System.Drawing.Point(3, 117)
        Me.grbWS.Name = "grbWS"
        Me.grbWS.Size = New System.Drawing.Size(575, 150)
        Me.grbWS.TabIndex = 8
        Me.grbWS.TabStop = False
        Me.grbWS.Text = "Nastavení webové služby"
        '
        'btnSetDefault
        '
        Me.btnSetDefault.Location = New System.Drawing.Point(69, 115)
        Me.btnSetDefault.Name = "btnSetDefault"
        Me.btnSetDefault.Size = New System.Drawing.Size(168, 25)
        Me.btnSetDefault.TabIndex = 37
        Me.btnSetDefault.Text = "Nastavit výchozí testovací ..."
        Me.btnSetDefault.UseVisualStyleBackColor = True
        '
        'txtWsAgenda
        '
        Me.txtWsAgenda.Location = New System.Drawing.Point(69, 89)
        Me.txtWsAgenda.Name = "txtWsAgenda"
        Me.txtWsAgenda.Size = New System.Drawing.Size(208, 20)
        Me.txtWsAgenda.TabIndex = 36
        '
        'txtWsUtvar
        '
        Me.txtWsUtvar.Location = New System.Drawing.Point(326, 90)
        Me.txtWsUtvar.Name = "txtWsUtvar"
        Me.txtWsUtvar.Size = New System.Drawing.Size(232, 20)
        Me.txtWsUtvar.TabIndex = 35
        '
        'lblUtvar
        '
        Me.lblUtvar.AutoSize = True
        Me.lblUtvar.Location = New System.Drawing.Point(283, 93)
        Me.lblUtvar.Name = "lblUtvar"
        Me.lblUtvar.Size = New System.Drawing.Size(36, 13)
        Me.lblUtvar.TabIndex = 34
        Me.lblUtvar.Text = "Útvar:"
        '
        'btnTestWs
        '
        Me.btnTestWs.Location = New System.Drawing.Point(466, 116)
        Me.btnTestWs.Name = "btnTestWs"
        Me.btnTestWs.Size = New System.Drawing.Size(92, 25)
        Me.btnTestWs.TabIndex = 33
        Me.btnTestWs.Text = "O&testovat ..."
        Me.btnTestWs.UseVisualStyleBackColor = True
        '
        'lblAgenda
        '
        Me.lblAgenda.AutoSize = True
        Me.lblAgenda.Location = New System.Drawing.Point(14, 92)
        Me.lblAgenda.Name = "lblAgenda"
        Me.lblAgenda.Size = New System.Drawing.Size(47, 13)
        Me.lblAgenda.TabIndex = 32
        Me.lblAgenda.Text = "Agenda:"
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(12, 26)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(32, 13)
        Me.lblURL.TabIndex = 30
        Me.lblURL.Text = "URL:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(283, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Heslo:"
        '
        'txtWsPwd
        '
        Me.txtWsPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWsPwd.Location = New System.Drawing.Point(326, 53)
        Me.txtWsPwd.Name = "txtWsPwd"
        Me.txtWsPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtWsPwd.Size = New System.Drawing.Size(232, 20)
        Me.txtWsPwd.TabIndex = 28
        '
        'txtWsLogin
        '
        Me.txtWsLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWsLogin.Location = New System.Drawing.Point(69, 53)
        Me.txtWsLogin.Name = "txtWsLogin"
        Me.txtWsLogin.Size = New System.Drawing.Size(208, 20)
        Me.txtWsLogin.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Uživatel:"
        '
        'txtWsUrl
        '
        Me.txtWsUrl.Location = New System.Drawing.Point(69, 20)
        Me.txtWsUrl.Name = "txtWsUrl"
        Me.txtWsUrl.Size = New System.Drawing.Size(489, 20)
        Me.txtWsUrl.TabIndex = 0
        '
        'btnPouzit
        '
        Me.btnPouzit.Location = New System.Drawing.Point(366, 273)
        Me.btnPouzit.Name = "btnPouzit"
        Me.btnPouzit.Size = New System.Drawing.Size(92, 26)
        Me.btnPouzit.TabIndex = 7
        Me.btnPouzit.Text = "&Použít"
        Me.btnPouzit.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(261, 273)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(92, 26)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grbDatabase)
        Me.GroupBox2.Controls.Add(Me.rbtKonfigDatabaze)
        Me.GroupBox2.Controls.Add(Me.rbtKonfigRegistr)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(575, 109)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Způsob uložení konfiguračních parametrů"
        '
        'grbDatabase
        '
        Me.grbDatabase.Controls.Add(Me.Label14)
        Me.grbDatabase.Controls.Add(Me.txtDbPwd)
        Me.grbDatabase.Controls.Add(Me.txtDbLogin)
        Me.grbDatabase.Controls.Add(Me.Label13)
        Me.grbDatabase.Controls.Add(Me.txtDbDatabase)
        Me.grbDatabase.Controls.Add(Me.Label12)
        Me.grbDatabase.Controls.Add(Me.txtDbServer)
        Me.grbDatabase.Controls.Add(Me.Label15)
        Me.grbDatabase.Location = New System.Drawing.Point(154, 19)
        Me.grbDatabase.Name = "grbDatabase"
        Me.grbDatabase.Size = New System.Drawing.Size(414, 80)
        Me.grbDatabase.TabIndex = 2
        Me.grbDatabase.TabStop = False
        Me.grbDatabase.Text = "Databáze - parametry pro připojení"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(208, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Heslo:"
        '
        'txtDbPwd
        '
        Me.txtDbPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbPwd.Location = New System.Drawing.Point(267, 48)
        Me.txtDbPwd.Name = "txtDbPwd"
        Me.txtDbPwd.Size = New System.Drawing.Size(136, 20)
        Me.txtDbPwd.TabIndex = 24
        '
        'txtDbLogin
        '
        Me.txtDbLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbLogin.Location = New System.Drawing.Point(60, 48)
        Me.txtDbLogin.Name = "txtDbLogin"
        Me.txtDbLogin.Size = New System.Drawing.Size(136, 20)
        Me.txtDbLogin.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(208, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Databáze:"
        '
        'txtDbDatabase
        '
        Me.txtDbDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbDatabase.Location = New System.Drawing.Point(267, 22)
        Me.txtDbDatabase.Name = "txtDbDatabase"
        Me.txtDbDatabase.Size = New System.Drawing.Size(136, 20)
        Me.txtDbDatabase.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Server:"
        '
        'txtDbServer
        '
        Me.txtDbServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbServer.Location = New System.Drawing.Point(60, 22)
        Me.txtDbServer.Name = "txtDbServer"
        Me.txtDbServer.Size = New System.Drawing.Size(136, 20)
        Me.txtDbServer.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Uživatel:"
        '
        'rbtKonfigDatabaze
        '
        Me.rbtKonfigDatabaze.AutoSize = True
        Me.rbtKonfigDatabaze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtKonfigDatabaze.Location = New System.Drawing.Point(14, 19)
        Me.rbtKonfigDatabaze.Name = "rbtKonfigDatabaze"
        Me.rbtKonfigDatabaze.Size = New System.Drawing.Size(98, 17)
        Me.rbtKonfigDatabaze.TabIndex = 1
        Me.rbtKonfigDatabaze.Text = "v SQL databázi"
        Me.rbtKonfigDatabaze.UseVisualStyleBackColor = True
        '
        'rbtKonfigRegistr
        '
        Me.rbtKonfigRegistr.AutoSize = True
        Me.rbtKonfigRegistr.Checked = True
        Me.rbtKonfigRegistr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtKonfigRegistr.Location = New System.Drawing.Point(14, 44)
        Me.rbtKonfigRegistr.Name = "rbtKonfigRegistr"
        Me.rbtKonfigRegistr.Size = New System.Drawing.Size(129, 17)
        Me.rbtKonfigRegistr.TabIndex = 0
        Me.rbtKonfigRegistr.TabStop = True
        Me.rbtKonfigRegistr.Text = "v systémovém registru"
        Me.rbtKonfigRegistr.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(581, 306)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnZavrit)
        Me.Controls.Add(Me.grbWS)
        Me.Controls.Add(Me.btnPouzit)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konfigurace napojení na SSL Ezop"
        Me.grbWS.ResumeLayout(False)
        Me.grbWS.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grbDatabase.ResumeLayout(False)
        Me.grbDatabase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents grbWS As System.Windows.Forms.GroupBox
    Friend WithEvents txtWsUtvar As System.Windows.Forms.TextBox
    Friend WithEvents lblUtvar As System.Windows.Forms.Label
    Friend WithEvents btnTestWs As System.Windows.Forms.Button
    Friend WithEvents lblAgenda As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWsPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtWsLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWsUrl As System.Windows.Forms.TextBox
    Friend WithEvents btnPouzit As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grbDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDbPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtDbLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDbDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDbServer As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents rbtKonfigDatabaze As System.Windows.Forms.RadioButton
    Friend WithEvents rbtKonfigRegistr As System.Windows.Forms.RadioButton
    Friend WithEvents txtWsAgenda As System.Windows.Forms.TextBox
    Friend WithEvents btnSetDefault As System.Windows.Forms.Button
End Class
