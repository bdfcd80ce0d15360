<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogonProfiles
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
        Me.dgvLogonProfiles = New System.Windows.Forms.DataGridView
        Me.txtDbHeslo = New System.Windows.Forms.TextBox
        Me.lblDbHeslo = New System.Windows.Forms.Label
        Me.txtDbLogin = New System.Windows.Forms.TextBox
        Me.lblDbLogin = New System.Windows.Forms.Label
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblServer = New System.Windows.Forms.Label
        Me.chkIntegratedSecurity = New System.Windows.Forms.CheckBox
        Me.cboProvider = New System.Windows.Forms.ComboBox
        Me.lblProvider = New System.Windows.Forms.Label
        Me.txtAlias = New System.Windows.Forms.TextBox
        Me.lblAlias = New System.Windows.Forms.Label
        Me.tspToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbNovy = New System.Windows.Forms.ToolStripButton
        Me.tsbUlozit = New System.Windows.Forms.ToolStripButton
        Me.tsbSmazat = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbTest = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPouzitProfil = New System.Windows.Forms.ToolStripButton
        Me.tsbVyhledatOdbc = New System.Windows.Forms.ToolStripButton
        Me.grbProfil = New System.Windows.Forms.GroupBox
        Me.chkOdbcCompatible = New System.Windows.Forms.CheckBox
        CType(Me.dgvLogonProfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspToolbar.SuspendLayout()
        Me.grbProfil.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvLogonProfiles
        '
        Me.dgvLogonProfiles.AllowUserToAddRows = False
        Me.dgvLogonProfiles.AllowUserToDeleteRows = False
        Me.dgvLogonProfiles.AllowUserToResizeRows = False
        Me.dgvLogonProfiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLogonProfiles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvLogonProfiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLogonProfiles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLogonProfiles.Location = New System.Drawing.Point(6, 205)
        Me.dgvLogonProfiles.MultiSelect = False
        Me.dgvLogonProfiles.Name = "dgvLogonProfiles"
        Me.dgvLogonProfiles.RowHeadersVisible = False
        Me.dgvLogonProfiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLogonProfiles.Size = New System.Drawing.Size(816, 194)
        Me.dgvLogonProfiles.TabIndex = 0
        '
        'txtDbHeslo
        '
        Me.txtDbHeslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbHeslo.Location = New System.Drawing.Point(220, 119)
        Me.txtDbHeslo.Name = "txtDbHeslo"
        Me.txtDbHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDbHeslo.Size = New System.Drawing.Size(198, 20)
        Me.txtDbHeslo.TabIndex = 29
        '
        'lblDbHeslo
        '
        Me.lblDbHeslo.AutoSize = True
        Me.lblDbHeslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDbHeslo.Location = New System.Drawing.Point(221, 103)
        Me.lblDbHeslo.Name = "lblDbHeslo"
        Me.lblDbHeslo.Size = New System.Drawing.Size(93, 13)
        Me.lblDbHeslo.TabIndex = 28
        Me.lblDbHeslo.Text = "Databázové hesl&o"
        '
        'txtDbLogin
        '
        Me.txtDbLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDbLogin.Location = New System.Drawing.Point(10, 119)
        Me.txtDbLogin.Name = "txtDbLogin"
        Me.txtDbLogin.Size = New System.Drawing.Size(196, 20)
        Me.txtDbLogin.TabIndex = 27
        '
        'lblDbLogin
        '
        Me.lblDbLogin.AutoSize = True
        Me.lblDbLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDbLogin.Location = New System.Drawing.Point(7, 103)
        Me.lblDbLogin.Name = "lblDbLogin"
        Me.lblDbLogin.Size = New System.Drawing.Size(89, 13)
        Me.lblDbLogin.TabIndex = 26
        Me.lblDbLogin.Text = "Databázový &login"
        '
        'txtDatabase
        '
        Me.txtDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDatabase.Location = New System.Drawing.Point(220, 80)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(196, 20)
        Me.txtDatabase.TabIndex = 25
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDatabase.Location = New System.Drawing.Point(219, 64)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(53, 13)
        Me.lblDatabase.TabIndex = 24
        Me.lblDatabase.Text = "&Databáze"
        '
        'txtServer
        '
        Me.txtServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtServer.Location = New System.Drawing.Point(10, 80)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(196, 20)
        Me.txtServer.TabIndex = 23
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblServer.Location = New System.Drawing.Point(8, 64)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(38, 13)
        Me.lblServer.TabIndex = 22
        Me.lblServer.Text = "&Server"
        '
        'chkIntegratedSecurity
        '
        Me.chkIntegratedSecurity.AutoSize = True
        Me.chkIntegratedSecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(11, 145)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(148, 17)
        Me.chkIntegratedSecurity.TabIndex = 30
        Me.chkIntegratedSecurity.Text = "&Integrované zabezpečení"
        Me.chkIntegratedSecurity.UseVisualStyleBackColor = True
        '
        'cboProvider
        '
        Me.cboProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboProvider.FormattingEnabled = True
        Me.cboProvider.Location = New System.Drawing.Point(222, 40)
        Me.cboProvider.Name = "cboProvider"
        Me.cboProvider.Size = New System.Drawing.Size(194, 21)
        Me.cboProvider.TabIndex = 21
        '
        'lblProvider
        '
        Me.lblProvider.AutoSize = True
        Me.lblProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProvider.Location = New System.Drawing.Point(221, 24)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(160, 13)
        Me.lblProvider.TabIndex = 20
        Me.lblProvider.Text = "Provider - poskytovatel připojení"
        '
        'txtAlias
        '
        Me.txtAlias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAlias.Location = New System.Drawing.Point(10, 40)
        Me.txtAlias.Name = "txtAlias"
        Me.txtAlias.Size = New System.Drawing.Size(196, 20)
        Me.txtAlias.TabIndex = 31
        '
        'lblAlias
        '
        Me.lblAlias.AutoSize = True
        Me.lblAlias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAlias.Location = New System.Drawing.Point(8, 24)
        Me.lblAlias.Name = "lblAlias"
        Me.lblAlias.Size = New System.Drawing.Size(98, 13)
        Me.lblAlias.TabIndex = 32
        Me.lblAlias.Text = "Alias - název profilu"
        '
        'tspToolbar
        '
        Me.tspToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNovy, Me.tsbUlozit, Me.tsbSmazat, Me.ToolStripSeparator1, Me.tsbTest, Me.ToolStripSeparator2, Me.tsbPouzitProfil, Me.tsbVyhledatOdbc})
        Me.tspToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tspToolbar.Name = "tspToolbar"
        Me.tspToolbar.Size = New System.Drawing.Size(825, 25)
        Me.tspToolbar.TabIndex = 33
        '
        'tsbNovy
        '
        Me.tsbNovy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNovy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNovy.Name = "tsbNovy"
        Me.tsbNovy.Size = New System.Drawing.Size(23, 22)
        Me.tsbNovy.Text = "Nový"
        Me.tsbNovy.ToolTipText = "Nový profil"
        '
        'tsbUlozit
        '
        Me.tsbUlozit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUlozit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUlozit.Name = "tsbUlozit"
        Me.tsbUlozit.Size = New System.Drawing.Size(23, 22)
        Me.tsbUlozit.Text = "Uložit"
        Me.tsbUlozit.ToolTipText = "Uložit profil"
        '
        'tsbSmazat
        '
        Me.tsbSmazat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSmazat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSmazat.Name = "tsbSmazat"
        Me.tsbSmazat.Size = New System.Drawing.Size(23, 22)
        Me.tsbSmazat.Text = "Smazat"
        Me.tsbSmazat.ToolTipText = "Smazat profil"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbTest
        '
        Me.tsbTest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTest.Name = "tsbTest"
        Me.tsbTest.Size = New System.Drawing.Size(23, 22)
        Me.tsbTest.Text = "Otestovat"
        Me.tsbTest.ToolTipText = "Otestovat profil"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPouzitProfil
        '
        Me.tsbPouzitProfil.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPouzitProfil.Name = "tsbPouzitProfil"
        Me.tsbPouzitProfil.Size = New System.Drawing.Size(91, 22)
        Me.tsbPouzitProfil.Text = "Použít profil"
        '
        'tsbVyhledatOdbc
        '
        Me.tsbVyhledatOdbc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVyhledatOdbc.Name = "tsbVyhledatOdbc"
        Me.tsbVyhledatOdbc.Size = New System.Drawing.Size(158, 22)
        Me.tsbVyhledatOdbc.Text = "Vyhledat ODBC připojení"
        '
        'grbProfil
        '
        Me.grbProfil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbProfil.Controls.Add(Me.chkOdbcCompatible)
        Me.grbProfil.Controls.Add(Me.cboProvider)
        Me.grbProfil.Controls.Add(Me.txtAlias)
        Me.grbProfil.Controls.Add(Me.chkIntegratedSecurity)
        Me.grbProfil.Controls.Add(Me.txtDbHeslo)
        Me.grbProfil.Controls.Add(Me.txtServer)
        Me.grbProfil.Controls.Add(Me.txtDbLogin)
        Me.grbProfil.Controls.Add(Me.txtDatabase)
        Me.grbProfil.Controls.Add(Me.lblAlias)
        Me.grbProfil.Controls.Add(Me.lblProvider)
        Me.grbProfil.Controls.Add(Me.lblServer)
        Me.grbProfil.Controls.Add(Me.lblDbHeslo)
        Me.grbProfil.Controls.Add(Me.lblDatabase)
        Me.grbProfil.Controls.Add(Me.lblDbLogin)
        Me.grbProfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbProfil.Location = New System.Drawing.Point(6, 28)
        Me.grbProfil.Name = "grbProfil"
        Me.grbProfil.Size = New System.Drawing.Size(816, 171)
        Me.grbProfil.TabIndex = 34
        Me.grbProfil.TabStop = False
        Me.grbProfil.Text = "Údaje přihlašovacího profilu"
        '
        'chkOdbcCompatible
        '
        Me.chkOdbcCompatible.AutoSize = True
        Me.chkOdbcCompatible.Enabled = False
        Me.chkOdbcCompatible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkOdbcCompatible.Location = New System.Drawing.Point(222, 145)
        Me.chkOdbcCompatible.Name = "chkOdbcCompatible"
        Me.chkOdbcCompatible.Size = New System.Drawing.Size(111, 17)
        Me.chkOdbcCompatible.TabIndex = 33
        Me.chkOdbcCompatible.Text = "Přebráno z ODBC"
        Me.chkOdbcCompatible.UseVisualStyleBackColor = True
        '
        'frmLogonProfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 402)
        Me.Controls.Add(Me.tspToolbar)
        Me.Controls.Add(Me.dgvLogonProfiles)
        Me.Controls.Add(Me.grbProfil)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmLogonProfiles"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Přihlašovací profily"
        CType(Me.dgvLogonProfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspToolbar.ResumeLayout(False)
        Me.tspToolbar.PerformLayout()
        Me.grbProfil.ResumeLayout(False)
        Me.grbProfil.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvLogonProfiles As System.Windows.Forms.DataGridView
    Friend WithEvents txtDbHeslo As System.Windows.Forms.TextBox
    Friend WithEvents lblDbHeslo As System.Windows.Forms.Label
    Friend WithEvents txtDbLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblDbLogin As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents chkIntegratedSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents cboProvider As System.Windows.Forms.ComboBox
    Friend WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents txtAlias As System.Windows.Forms.TextBox
    Friend WithEvents lblAlias As System.Windows.Forms.Label
    Friend WithEvents tspToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNovy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUlozit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSmazat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPouzitProfil As System.Windows.Forms.ToolStripButton
    Friend WithEvents grbProfil As System.Windows.Forms.GroupBox
    Friend WithEvents tsbTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbVyhledatOdbc As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkOdbcCompatible As System.Windows.Forms.CheckBox
End Class
