Namespace Licensing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeatureLicensesForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTipMain As System.Windows.Forms.ToolTip
    Public WithEvents Save As System.Windows.Forms.Button
    Public WithEvents Details As System.Windows.Forms.TextBox
    Public WithEvents LicenseKey As System.Windows.Forms.TextBox
    Public WithEvents IsNotSavedWarning As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LicenseKeyLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeatureLicensesForm))
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.LicenseKey = New System.Windows.Forms.TextBox
        Me.IsNotSavedWarning = New System.Windows.Forms.Label
        Me.Save = New System.Windows.Forms.Button
        Me.Details = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LicenseKeyLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LicenseKey
        '
        Me.LicenseKey.AcceptsReturn = True
        Me.LicenseKey.BackColor = System.Drawing.SystemColors.Window
        Me.LicenseKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LicenseKey.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LicenseKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LicenseKey.Location = New System.Drawing.Point(97, 8)
        Me.LicenseKey.MaxLength = 26
        Me.LicenseKey.Name = "LicenseKey"
        Me.LicenseKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LicenseKey.Size = New System.Drawing.Size(223, 24)
        Me.LicenseKey.TabIndex = 1
        Me.ToolTipMain.SetToolTip(Me.LicenseKey, "Tvar: tři čísla oddělená pomlčkou (znakem minus) bez vodících nul a mezer ""X-Y-Z""" & _
                ". Maximální počty číslic: pro X je 10, pro Y je 6 pro Z je 8.")
        '
        'IsNotSavedWarning
        '
        Me.IsNotSavedWarning.BackColor = System.Drawing.Color.Transparent
        Me.IsNotSavedWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsNotSavedWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.IsNotSavedWarning.ForeColor = System.Drawing.Color.Red
        Me.IsNotSavedWarning.Location = New System.Drawing.Point(327, 36)
        Me.IsNotSavedWarning.Name = "IsNotSavedWarning"
        Me.IsNotSavedWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IsNotSavedWarning.Size = New System.Drawing.Size(100, 18)
        Me.IsNotSavedWarning.TabIndex = 5
        Me.IsNotSavedWarning.Text = "Není uloženo"
        Me.IsNotSavedWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTipMain.SetToolTip(Me.IsNotSavedWarning, "Aktuální hodnota není dosud uložena v databázi.")
        '
        'Save
        '
        Me.Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Save.Location = New System.Drawing.Point(327, 8)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(100, 24)
        Me.Save.TabIndex = 2
        Me.Save.Text = "&Uložit"
        '
        'Details
        '
        Me.Details.AcceptsReturn = True
        Me.Details.BackColor = System.Drawing.SystemColors.Control
        Me.Details.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Details.CausesValidation = False
        Me.Details.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Details.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Details.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Details.Location = New System.Drawing.Point(15, 57)
        Me.Details.MaxLength = 0
        Me.Details.Multiline = True
        Me.Details.Name = "Details"
        Me.Details.ReadOnly = True
        Me.Details.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Details.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Details.Size = New System.Drawing.Size(411, 245)
        Me.Details.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Licenované &aplikace:"
        '
        'LicenseKeyLabel
        '
        Me.LicenseKeyLabel.AutoSize = True
        Me.LicenseKeyLabel.BackColor = System.Drawing.Color.Transparent
        Me.LicenseKeyLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LicenseKeyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseKeyLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LicenseKeyLabel.Location = New System.Drawing.Point(15, 14)
        Me.LicenseKeyLabel.Name = "LicenseKeyLabel"
        Me.LicenseKeyLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LicenseKeyLabel.Size = New System.Drawing.Size(78, 13)
        Me.LicenseKeyLabel.TabIndex = 0
        Me.LicenseKeyLabel.Text = "&Licenční číslo:"
        '
        'FeatureLicensesForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(440, 310)
        Me.Controls.Add(Me.Save)
        Me.Controls.Add(Me.Details)
        Me.Controls.Add(Me.LicenseKey)
        Me.Controls.Add(Me.IsNotSavedWarning)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LicenseKeyLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(367, 321)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeatureLicensesForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Licencované aplikace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
