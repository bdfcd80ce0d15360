Partial Class MessageBoxWithDetailForm
    Inherits MessageWithDetailForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ttp As System.Windows.Forms.ToolTip
    Friend WithEvents btnSendByMail As Windows.Forms.Button
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents btnResultButtonTwo As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnResultButtonTwo = New System.Windows.Forms.Button
        Me.btnCopyToClipboard = New System.Windows.Forms.Button
        Me.ttp = New System.Windows.Forms.ToolTip(components)
        Me.btnSendByMail = New Button()
        Me.SuspendLayout()
        '
        'btnResultButtonTwo
        '
        Me.btnResultButtonTwo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResultButtonTwo.Location = New System.Drawing.Point(446, 102)
        Me.btnResultButtonTwo.Name = "btnResultButtonTwo"
        Me.btnResultButtonTwo.Size = New System.Drawing.Size(84, 23)
        Me.btnResultButtonTwo.TabIndex = 9
        Me.btnResultButtonTwo.Text = "2"
        Me.ttp.SetToolTip(Me.btnResultButtonTwo, "Pokračování v běhu programu")
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(126, 102)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(132, 23)
        Me.btnCopyToClipboard.TabIndex = 10
        Me.btnCopyToClipboard.Text = "Zkopírovat text chyby"
        Me.ttp.SetToolTip(Me.btnCopyToClipboard, "Zkopíruje do schránky text chyby, kterou tak můžete odeslat e-mailem na technickou" & _
                " podporu (Ctrl+V)")
        '
        'ttp
        '
        Me.ttp.IsBalloon = True
        '
        ' btnSendByMail
        '
        Me.btnSendByMail.ImageAlign = ContentAlignment.MiddleLeft
        Me.btnSendByMail.Location = New System.Drawing.Point(264, 102)
        Me.btnSendByMail.Name = "btnSendByMail"
        Me.btnSendByMail.Size = New Size(97, 23)
        Me.btnSendByMail.TabIndex = 11
        Me.btnSendByMail.Text = "    Helpdesk ..."
        Me.btnSendByMail.UseVisualStyleBackColor = True
        '
        'MessageBoxWithDetailForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(652, 145)
        Me.Controls.Add(Me.btnSendByMail)
        Me.Controls.Add(Me.btnCopyToClipboard)
        Me.Controls.Add(Me.btnResultButtonTwo)
        Me.MinimumSize = New System.Drawing.Size(438, 172)
        Me.Name = "MessageBoxWithDetailForm"
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.btnResultButtonTwo, 0)
        Me.Controls.SetChildIndex(Me.btnCopyToClipboard, 0)
        Me.Controls.SetChildIndex(Me.btnSendByMail, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
