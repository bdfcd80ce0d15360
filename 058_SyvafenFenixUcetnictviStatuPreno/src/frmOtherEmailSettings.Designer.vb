<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtherEmailSettings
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
		Me.tpgEmailVykaz = New System.Windows.Forms.TabPage()
		Me.grbPrijateVykazySUZ = New System.Windows.Forms.GroupBox()
		Me.chkUcObdobiProVykazySUZ = New System.Windows.Forms.CheckBox()
		Me.tbcOtherEmailSettings = New System.Windows.Forms.TabControl()
		Me.btnStorno = New System.Windows.Forms.Button()
		Me.btnPouzit = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.tpgEmailVykaz.SuspendLayout()
		Me.grbPrijateVykazySUZ.SuspendLayout()
		Me.tbcOtherEmailSettings.SuspendLayout()
		Me.SuspendLayout()
		'
		'tpgEmailVykaz
		'
		Me.tpgEmailVykaz.Controls.Add(Me.grbPrijateVykazySUZ)
		Me.tpgEmailVykaz.Location = New System.Drawing.Point(4, 28)
		Me.tpgEmailVykaz.Name = "tpgEmailVykaz"
		Me.tpgEmailVykaz.Padding = New System.Windows.Forms.Padding(3)
		Me.tpgEmailVykaz.Size = New System.Drawing.Size(549, 339)
		Me.tpgEmailVykaz.TabIndex = 1
		Me.tpgEmailVykaz.Text = "  Odesílání výkazů"
		Me.tpgEmailVykaz.UseVisualStyleBackColor = True
		'
		'grbPrijateVykazySUZ
		'
		Me.grbPrijateVykazySUZ.Controls.Add(Me.chkUcObdobiProVykazySUZ)
		Me.grbPrijateVykazySUZ.Location = New System.Drawing.Point(6, 6)
		Me.grbPrijateVykazySUZ.Name = "grbPrijateVykazySUZ"
		Me.grbPrijateVykazySUZ.Size = New System.Drawing.Size(537, 68)
		Me.grbPrijateVykazySUZ.TabIndex = 9
		Me.grbPrijateVykazySUZ.TabStop = False
		Me.grbPrijateVykazySUZ.Text = "Odesílané výkazy SUZ"
		'
		'chkUcObdobiProVykazySUZ
		'
		Me.chkUcObdobiProVykazySUZ.AutoSize = True
		Me.chkUcObdobiProVykazySUZ.Location = New System.Drawing.Point(18, 29)
		Me.chkUcObdobiProVykazySUZ.Name = "chkUcObdobiProVykazySUZ"
		Me.chkUcObdobiProVykazySUZ.Size = New System.Drawing.Size(415, 17)
		Me.chkUcObdobiProVykazySUZ.TabIndex = 0
		Me.chkUcObdobiProVykazySUZ.Text = "Pro odesílané výkazy SUZ použít v předmětu zprávy vždy aktuální účetní období"
		Me.chkUcObdobiProVykazySUZ.UseVisualStyleBackColor = True
		'
		'tbcOtherEmailSettings
		'
		Me.tbcOtherEmailSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.tbcOtherEmailSettings.Controls.Add(Me.tpgEmailVykaz)
		Me.tbcOtherEmailSettings.ItemSize = New System.Drawing.Size(96, 24)
		Me.tbcOtherEmailSettings.Location = New System.Drawing.Point(12, 12)
		Me.tbcOtherEmailSettings.Name = "tbcOtherEmailSettings"
		Me.tbcOtherEmailSettings.SelectedIndex = 0
		Me.tbcOtherEmailSettings.Size = New System.Drawing.Size(557, 371)
		Me.tbcOtherEmailSettings.TabIndex = 1
		'
		'btnStorno
		'
		Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnStorno.Location = New System.Drawing.Point(484, 389)
		Me.btnStorno.Name = "btnStorno"
		Me.btnStorno.Size = New System.Drawing.Size(85, 28)
		Me.btnStorno.TabIndex = 6
		Me.btnStorno.Text = "Storno"
		Me.btnStorno.UseVisualStyleBackColor = True
		'
		'btnPouzit
		'
		Me.btnPouzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnPouzit.Location = New System.Drawing.Point(393, 389)
		Me.btnPouzit.Name = "btnPouzit"
		Me.btnPouzit.Size = New System.Drawing.Size(85, 28)
		Me.btnPouzit.TabIndex = 5
		Me.btnPouzit.Text = "Použít"
		Me.btnPouzit.UseVisualStyleBackColor = True
		'
		'btnOK
		'
		Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnOK.Location = New System.Drawing.Point(302, 389)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(85, 28)
		Me.btnOK.TabIndex = 4
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'frmOtherEmailSettings
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(581, 429)
		Me.Controls.Add(Me.btnStorno)
		Me.Controls.Add(Me.btnPouzit)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.tbcOtherEmailSettings)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOtherEmailSettings"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Další nastavení pro odesílání e-mailových zpráv"
		Me.tpgEmailVykaz.ResumeLayout(False)
		Me.grbPrijateVykazySUZ.ResumeLayout(False)
		Me.grbPrijateVykazySUZ.PerformLayout()
		Me.tbcOtherEmailSettings.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents tpgEmailVykaz As System.Windows.Forms.TabPage
    Friend WithEvents grbPrijateVykazySUZ As System.Windows.Forms.GroupBox
    Friend WithEvents chkUcObdobiProVykazySUZ As System.Windows.Forms.CheckBox
    Friend WithEvents tbcOtherEmailSettings As System.Windows.Forms.TabControl
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnPouzit As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
