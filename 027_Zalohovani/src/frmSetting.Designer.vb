<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtAdmin As System.Windows.Forms.TextBox
	Public WithEvents txtPwd As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdTestConnection As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents chkZmenaUmisteni As System.Windows.Forms.CheckBox
	Public WithEvents cmdFind As System.Windows.Forms.Button
	Public WithEvents txtBackupPath As System.Windows.Forms.TextBox
	Public WithEvents txtDBName As System.Windows.Forms.TextBox
	Public WithEvents txtServerName As System.Windows.Forms.TextBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
	Public OpenFileDialog As System.Windows.Forms.OpenFileDialog
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdStorno As System.Windows.Forms.Button
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.UseSqlAccountOption = New System.Windows.Forms.RadioButton
        Me.CurrentWindowsAccountText = New System.Windows.Forms.Label
        Me.UseWindowsAccountOption = New System.Windows.Forms.RadioButton
        Me.txtAdmin = New System.Windows.Forms.TextBox
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdTestConnection = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me.cmdFindTemp = New System.Windows.Forms.Button
        Me.txtTemp = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkZmenaUmisteni = New System.Windows.Forms.CheckBox
        Me.cmdFind = New System.Windows.Forms.Button
        Me.txtBackupPath = New System.Windows.Forms.TextBox
        Me.txtDBName = New System.Windows.Forms.TextBox
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdStorno = New System.Windows.Forms.Button
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.Frame3.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.UseSqlAccountOption)
        Me.Frame3.Controls.Add(Me.CurrentWindowsAccountText)
        Me.Frame3.Controls.Add(Me.UseWindowsAccountOption)
        Me.Frame3.Controls.Add(Me.txtAdmin)
        Me.Frame3.Controls.Add(Me.txtPwd)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 151)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(463, 126)
        Me.Frame3.TabIndex = 5
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Správce databáze"
        '
        'UseSqlAccountOption
        '
        Me.UseSqlAccountOption.AutoSize = True
        Me.UseSqlAccountOption.Location = New System.Drawing.Point(13, 54)
        Me.UseSqlAccountOption.Name = "UseSqlAccountOption"
        Me.UseSqlAccountOption.Size = New System.Drawing.Size(141, 17)
        Me.UseSqlAccountOption.TabIndex = 2
        Me.UseSqlAccountOption.TabStop = True
        Me.UseSqlAccountOption.Text = "Použít účet SQL Server:"
        Me.UseSqlAccountOption.UseVisualStyleBackColor = True
        '
        'CurrentWindowsAccountText
        '
        Me.CurrentWindowsAccountText.AutoSize = True
        Me.CurrentWindowsAccountText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CurrentWindowsAccountText.Location = New System.Drawing.Point(57, 38)
        Me.CurrentWindowsAccountText.Name = "CurrentWindowsAccountText"
        Me.CurrentWindowsAccountText.Size = New System.Drawing.Size(85, 13)
        Me.CurrentWindowsAccountText.TabIndex = 1
        Me.CurrentWindowsAccountText.Text = "počítač\uživatel"
        '
        'UseWindowsAccountOption
        '
        Me.UseWindowsAccountOption.AutoSize = True
        Me.UseWindowsAccountOption.Location = New System.Drawing.Point(13, 17)
        Me.UseWindowsAccountOption.Name = "UseWindowsAccountOption"
        Me.UseWindowsAccountOption.Size = New System.Drawing.Size(130, 17)
        Me.UseWindowsAccountOption.TabIndex = 0
        Me.UseWindowsAccountOption.TabStop = True
        Me.UseWindowsAccountOption.Text = "Použít účet Windows:"
        Me.UseWindowsAccountOption.UseVisualStyleBackColor = True
        '
        'txtAdmin
        '
        Me.txtAdmin.AcceptsReturn = True
        Me.txtAdmin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdmin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdmin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdmin.Location = New System.Drawing.Point(95, 76)
        Me.txtAdmin.MaxLength = 0
        Me.txtAdmin.Name = "txtAdmin"
        Me.txtAdmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdmin.Size = New System.Drawing.Size(361, 20)
        Me.txtAdmin.TabIndex = 4
        '
        'txtPwd
        '
        Me.txtPwd.AcceptsReturn = True
        Me.txtPwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPwd.BackColor = System.Drawing.SystemColors.Window
        Me.txtPwd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPwd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPwd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPwd.Location = New System.Drawing.Point(95, 98)
        Me.txtPwd.MaxLength = 0
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPwd.Size = New System.Drawing.Size(361, 20)
        Me.txtPwd.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(52, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Účet:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(52, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Heslo:"
        '
        'cmdTestConnection
        '
        Me.cmdTestConnection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTestConnection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTestConnection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestConnection.Location = New System.Drawing.Point(8, 287)
        Me.cmdTestConnection.Name = "cmdTestConnection"
        Me.cmdTestConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTestConnection.Size = New System.Drawing.Size(81, 25)
        Me.cmdTestConnection.TabIndex = 3
        Me.cmdTestConnection.Text = "&Test připojení"
        Me.cmdTestConnection.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(198, 287)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        '_Frame2_0
        '
        Me._Frame2_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.Controls.Add(Me.cmdFindTemp)
        Me._Frame2_0.Controls.Add(Me.txtTemp)
        Me._Frame2_0.Controls.Add(Me.Label1)
        Me._Frame2_0.Controls.Add(Me.chkZmenaUmisteni)
        Me._Frame2_0.Controls.Add(Me.cmdFind)
        Me._Frame2_0.Controls.Add(Me.txtBackupPath)
        Me._Frame2_0.Controls.Add(Me.txtDBName)
        Me._Frame2_0.Controls.Add(Me.txtServerName)
        Me._Frame2_0.Controls.Add(Me._Label1_0)
        Me._Frame2_0.Controls.Add(Me.Label6)
        Me._Frame2_0.Controls.Add(Me.Label5)
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_0.Location = New System.Drawing.Point(8, 7)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(463, 138)
        Me._Frame2_0.TabIndex = 4
        Me._Frame2_0.TabStop = False
        '
        'cmdFindTemp
        '
        Me.cmdFindTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFindTemp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFindTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFindTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFindTemp.Location = New System.Drawing.Point(434, 59)
        Me.cmdFindTemp.Name = "cmdFindTemp"
        Me.cmdFindTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFindTemp.Size = New System.Drawing.Size(21, 20)
        Me.cmdFindTemp.TabIndex = 9
        Me.cmdFindTemp.Text = "..."
        Me.cmdFindTemp.UseVisualStyleBackColor = False
        '
        'txtTemp
        '
        Me.txtTemp.AcceptsReturn = True
        Me.txtTemp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemp.Location = New System.Drawing.Point(95, 59)
        Me.txtTemp.MaxLength = 0
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemp.Size = New System.Drawing.Size(338, 20)
        Me.txtTemp.TabIndex = 8
        Me.txtTemp.Tag = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Pom. adresář:"
        '
        'chkZmenaUmisteni
        '
        Me.chkZmenaUmisteni.BackColor = System.Drawing.SystemColors.Control
        Me.chkZmenaUmisteni.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZmenaUmisteni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZmenaUmisteni.Location = New System.Drawing.Point(95, 37)
        Me.chkZmenaUmisteni.Name = "chkZmenaUmisteni"
        Me.chkZmenaUmisteni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZmenaUmisteni.Size = New System.Drawing.Size(265, 17)
        Me.chkZmenaUmisteni.TabIndex = 2
        Me.chkZmenaUmisteni.Text = "Určit umístění záložního souboru dodatečně"
        Me.chkZmenaUmisteni.UseVisualStyleBackColor = False
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFind.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFind.Location = New System.Drawing.Point(434, 16)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFind.Size = New System.Drawing.Size(21, 20)
        Me.cmdFind.TabIndex = 1
        Me.cmdFind.Text = "..."
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'txtBackupPath
        '
        Me.txtBackupPath.AcceptsReturn = True
        Me.txtBackupPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackupPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtBackupPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBackupPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBackupPath.Location = New System.Drawing.Point(95, 16)
        Me.txtBackupPath.MaxLength = 0
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBackupPath.Size = New System.Drawing.Size(338, 20)
        Me.txtBackupPath.TabIndex = 0
        '
        'txtDBName
        '
        Me.txtDBName.AcceptsReturn = True
        Me.txtDBName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDBName.BackColor = System.Drawing.SystemColors.Window
        Me.txtDBName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDBName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDBName.Location = New System.Drawing.Point(95, 85)
        Me.txtDBName.MaxLength = 0
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDBName.Size = New System.Drawing.Size(361, 20)
        Me.txtDBName.TabIndex = 4
        '
        'txtServerName
        '
        Me.txtServerName.AcceptsReturn = True
        Me.txtServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServerName.BackColor = System.Drawing.SystemColors.Window
        Me.txtServerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtServerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtServerName.Location = New System.Drawing.Point(95, 106)
        Me.txtServerName.MaxLength = 0
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtServerName.Size = New System.Drawing.Size(361, 20)
        Me.txtServerName.TabIndex = 6
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(8, 21)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(77, 13)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "Soubor zálohy:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Název databáze:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Název serveru:"
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(387, 287)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Nápověda"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdStorno
        '
        Me.cmdStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStorno.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStorno.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdStorno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStorno.Location = New System.Drawing.Point(293, 287)
        Me.cmdStorno.Name = "cmdStorno"
        Me.cmdStorno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStorno.Size = New System.Drawing.Size(81, 25)
        Me.cmdStorno.TabIndex = 1
        Me.cmdStorno.Text = "Storno"
        Me.cmdStorno.UseVisualStyleBackColor = False
        '
        'FolderDialog
        '
        Me.FolderDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'frmSetting
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdStorno
        Me.ClientSize = New System.Drawing.Size(478, 325)
        Me.Controls.Add(Me.cmdTestConnection)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._Frame2_0)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdStorno)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(114, 256)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(488, 360)
        Me.Name = "frmSetting"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Nastavení"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me.ResumeLayout(False)

	End Sub
    Friend WithEvents UseSqlAccountOption As System.Windows.Forms.RadioButton
    Friend WithEvents CurrentWindowsAccountText As System.Windows.Forms.Label
    Friend WithEvents UseWindowsAccountOption As System.Windows.Forms.RadioButton
    Public WithEvents cmdFindTemp As System.Windows.Forms.Button
    Public WithEvents txtTemp As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
#End Region 
End Class
