<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.btnHistorieDb = New System.Windows.Forms.Button()
        Me.btnDetaily = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblNazevApp = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnHistorieDb
        '
        Me.btnHistorieDb.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnHistorieDb.Location = New System.Drawing.Point(79, 347)
        Me.btnHistorieDb.Name = "btnHistorieDb"
        Me.btnHistorieDb.Size = New System.Drawing.Size(91, 23)
        Me.btnHistorieDb.TabIndex = 0
        Me.btnHistorieDb.Text = "&Historie DB ..."
        Me.btnHistorieDb.UseVisualStyleBackColor = True
        '
        'btnDetaily
        '
        Me.btnDetaily.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDetaily.Location = New System.Drawing.Point(186, 347)
        Me.btnDetaily.Name = "btnDetaily"
        Me.btnDetaily.Size = New System.Drawing.Size(91, 23)
        Me.btnDetaily.TabIndex = 0
        Me.btnDetaily.Text = "&Detaily ..."
        Me.btnDetaily.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(290, 347)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(91, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblNazevApp
        '
        Me.lblNazevApp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNazevApp.BackColor = System.Drawing.Color.Transparent
        Me.lblNazevApp.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazevApp.Location = New System.Drawing.Point(68, 179)
        Me.lblNazevApp.Name = "lblNazevApp"
        Me.lblNazevApp.Size = New System.Drawing.Size(322, 18)
        Me.lblNazevApp.TabIndex = 11
        Me.lblNazevApp.Text = "Název aplikace"
        Me.lblNazevApp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(71, 197)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(299, 14)
        Me.lblVersion.TabIndex = 12
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(628, 409)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblNazevApp)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnDetaily)
        Me.Controls.Add(Me.btnHistorieDb)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.Text = "frmAbout"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHistorieDb As System.Windows.Forms.Button
    Friend WithEvents btnDetaily As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Public WithEvents lblNazevApp As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label

End Class
