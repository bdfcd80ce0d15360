<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyberMajitele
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
        Me.cboMajitel = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnStorno = New System.Windows.Forms.Button
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.lblMajitel = New System.Windows.Forms.Label
        Me.cboRok = New System.Windows.Forms.ComboBox
        Me.lblRok = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboMajitel
        '
        Me.cboMajitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMajitel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMajitel.FormattingEnabled = True
        Me.cboMajitel.Location = New System.Drawing.Point(102, 34)
        Me.cboMajitel.Name = "cboMajitel"
        Me.cboMajitel.Size = New System.Drawing.Size(360, 21)
        Me.cboMajitel.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(223, 85)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 33)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(350, 85)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(112, 33)
        Me.btnStorno.TabIndex = 5
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(12, 68)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(455, 4)
        Me.grbCara.TabIndex = 3
        Me.grbCara.TabStop = False
        '
        'lblMajitel
        '
        Me.lblMajitel.AutoSize = True
        Me.lblMajitel.Location = New System.Drawing.Point(99, 18)
        Me.lblMajitel.Name = "lblMajitel"
        Me.lblMajitel.Size = New System.Drawing.Size(232, 13)
        Me.lblMajitel.TabIndex = 2
        Me.lblMajitel.Text = "&Vyberte majitele (IČ), se kterým chcete pracovat"
        '
        'cboRok
        '
        Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRok.FormattingEnabled = True
        Me.cboRok.Location = New System.Drawing.Point(12, 33)
        Me.cboRok.Name = "cboRok"
        Me.cboRok.Size = New System.Drawing.Size(84, 21)
        Me.cboRok.TabIndex = 1
        '
        'lblRok
        '
        Me.lblRok.AutoSize = True
        Me.lblRok.Location = New System.Drawing.Point(13, 17)
        Me.lblRok.Name = "lblRok"
        Me.lblRok.Size = New System.Drawing.Size(27, 13)
        Me.lblRok.TabIndex = 0
        Me.lblRok.Text = "&Rok"
        '
        'frmVyberMajitele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(478, 130)
        Me.Controls.Add(Me.lblRok)
        Me.Controls.Add(Me.cboRok)
        Me.Controls.Add(Me.lblMajitel)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboMajitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVyberMajitele"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Výběr majitele/firmy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboMajitel As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents lblMajitel As System.Windows.Forms.Label
    Friend WithEvents cboRok As System.Windows.Forms.ComboBox
    Friend WithEvents lblRok As System.Windows.Forms.Label
End Class
