Namespace Sylania.InfoChannel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReminder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReminder))
        Me.btnNo = New System.Windows.Forms.Button
        Me.lblReminder1 = New System.Windows.Forms.Label
        Me.btnYes = New System.Windows.Forms.Button
        Me.lblReminder3 = New System.Windows.Forms.Label
        Me.lblReminderLink = New System.Windows.Forms.LinkLabel
        Me.lblReminder2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnNo
        '
        Me.btnNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnNo.Location = New System.Drawing.Point(43, 201)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(91, 33)
        Me.btnNo.TabIndex = 0
        Me.btnNo.Text = "&Ne"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'lblReminder1
        '
        Me.lblReminder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReminder1.Location = New System.Drawing.Point(2, 12)
        Me.lblReminder1.Name = "lblReminder1"
        Me.lblReminder1.Size = New System.Drawing.Size(293, 69)
        Me.lblReminder1.TabIndex = 1
        Me.lblReminder1.Text = "Aktivací nástroje doručování aktualit produktu HELIOS Sylania vyjadřujete souhlas s " & _
            "přijímáním zpráv a upozornění rozesílaných prostřednictvím tohoto nástroje." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblReminder1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnYes
        '
        Me.btnYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnYes.Location = New System.Drawing.Point(164, 201)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(91, 33)
        Me.btnYes.TabIndex = 2
        Me.btnYes.Text = "&Ano"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'lblReminder3
        '
        Me.lblReminder3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReminder3.Location = New System.Drawing.Point(1, 160)
        Me.lblReminder3.Name = "lblReminder3"
        Me.lblReminder3.Size = New System.Drawing.Size(294, 22)
        Me.lblReminder3.TabIndex = 3
        Me.lblReminder3.Text = "Chcete pokračovat ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblReminder3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReminderLink
        '
        Me.lblReminderLink.Location = New System.Drawing.Point(1, 118)
        Me.lblReminderLink.Name = "lblReminderLink"
        Me.lblReminderLink.Size = New System.Drawing.Size(294, 13)
        Me.lblReminderLink.TabIndex = 4
        Me.lblReminderLink.TabStop = True
        Me.lblReminderLink.Text = "Všeobecné obchodní podmínky Syvafen Solutions, a.s."
        Me.lblReminderLink.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReminder2
        '
        Me.lblReminder2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReminder2.Location = New System.Drawing.Point(2, 100)
        Me.lblReminder2.Name = "lblReminder2"
        Me.lblReminder2.Size = New System.Drawing.Size(293, 16)
        Me.lblReminder2.TabIndex = 5
        Me.lblReminder2.Text = "Podrobnější informace viz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblReminder2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmReminder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 256)
        Me.Controls.Add(Me.lblReminder2)
        Me.Controls.Add(Me.lblReminderLink)
        Me.Controls.Add(Me.lblReminder3)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.lblReminder1)
        Me.Controls.Add(Me.btnNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReminder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upozornění"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents lblReminder1 As System.Windows.Forms.Label
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents lblReminder3 As System.Windows.Forms.Label
    Friend WithEvents lblReminderLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblReminder2 As System.Windows.Forms.Label
End Class
End Namespace
