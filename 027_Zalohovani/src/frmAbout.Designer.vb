<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents lblFile As System.Windows.Forms.Label
	Public WithEvents lblCopyRight As System.Windows.Forms.Label
	Public WithEvents lblVerze As System.Windows.Forms.Label
	Public WithEvents lblPopis As System.Windows.Forms.Label
	Public WithEvents IconImage As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.Line2 = New System.Windows.Forms.Label()
		Me.Line1 = New System.Windows.Forms.Label()
		Me.lblFile = New System.Windows.Forms.Label()
		Me.lblCopyRight = New System.Windows.Forms.Label()
		Me.lblVerze = New System.Windows.Forms.Label()
		Me.lblPopis = New System.Windows.Forms.Label()
		Me.IconImage = New System.Windows.Forms.PictureBox()
		CType(Me.IconImage, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(372, 144)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(73, 23)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2.Location = New System.Drawing.Point(4, 132)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(440, 1)
		Me.Line2.TabIndex = 1
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Location = New System.Drawing.Point(4, 76)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(440, 1)
		Me.Line1.TabIndex = 2
		Me.lblFile.AutoSize = True
		Me.lblFile.BackColor = System.Drawing.Color.Transparent
		Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.Location = New System.Drawing.Point(8, 80)
		Me.lblFile.Name = "lblFile"
		Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFile.Size = New System.Drawing.Size(52, 13)
		Me.lblFile.TabIndex = 4
		Me.lblFile.Text = "Knihovna"
		Me.lblCopyRight.AutoSize = True
		Me.lblCopyRight.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyRight.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyRight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCopyRight.Location = New System.Drawing.Point(8, 112)
		Me.lblCopyRight.Name = "lblCopyRight"
		Me.lblCopyRight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyRight.Size = New System.Drawing.Size(51, 13)
		Me.lblCopyRight.TabIndex = 3
		Me.lblCopyRight.Text = "Coypright"
		Me.lblVerze.AutoSize = True
		Me.lblVerze.BackColor = System.Drawing.Color.Transparent
		Me.lblVerze.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVerze.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVerze.Location = New System.Drawing.Point(8, 95)
		Me.lblVerze.Name = "lblVerze"
		Me.lblVerze.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVerze.Size = New System.Drawing.Size(34, 13)
		Me.lblVerze.TabIndex = 2
		Me.lblVerze.Text = "Verze"
		Me.lblPopis.AutoSize = True
		Me.lblPopis.BackColor = System.Drawing.Color.Transparent
		Me.lblPopis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPopis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblPopis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPopis.Location = New System.Drawing.Point(89, 20)
		Me.lblPopis.Name = "lblPopis"
		Me.lblPopis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPopis.Size = New System.Drawing.Size(306, 18)
		Me.lblPopis.TabIndex = 1
		Me.lblPopis.Text = "Zálohování a obnova databáze HELIOS Fenix"
		Me.IconImage.Cursor = System.Windows.Forms.Cursors.Default
		Me.IconImage.Location = New System.Drawing.Point(12, 16)
		Me.IconImage.Name = "IconImage"
		Me.IconImage.Size = New System.Drawing.Size(40, 41)
		Me.IconImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.IconImage.TabIndex = 5
		Me.IconImage.TabStop = False
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(454, 177)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Line2)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.lblFile)
		Me.Controls.Add(Me.lblCopyRight)
		Me.Controls.Add(Me.lblVerze)
		Me.Controls.Add(Me.lblPopis)
		Me.Controls.Add(Me.IconImage)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(499, 312)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "O Zálohování ..."
		CType(Me.IconImage, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
