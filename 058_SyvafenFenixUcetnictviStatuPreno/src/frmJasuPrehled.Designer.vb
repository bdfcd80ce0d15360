<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJasuPrehled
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
        Me.components = New System.ComponentModel.Container
        Me.lvwSouboryJasu = New System.Windows.Forms.ListView
        Me.txtJasuSavePath = New System.Windows.Forms.TextBox
        Me.btnNalistovat = New System.Windows.Forms.Button
        Me.lblSavePath = New System.Windows.Forms.Label
        Me.btnOpenFolder = New System.Windows.Forms.Button
        Me.btnAllDelete = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSendEmail = New System.Windows.Forms.Button
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lvwSouboryJasu
        '
        Me.lvwSouboryJasu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSouboryJasu.Location = New System.Drawing.Point(4, 45)
        Me.lvwSouboryJasu.Name = "lvwSouboryJasu"
        Me.lvwSouboryJasu.Size = New System.Drawing.Size(626, 297)
        Me.lvwSouboryJasu.TabIndex = 0
        Me.lvwSouboryJasu.UseCompatibleStateImageBehavior = False
        '
        'txtJasuSavePath
        '
        Me.txtJasuSavePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJasuSavePath.Location = New System.Drawing.Point(89, 14)
        Me.txtJasuSavePath.Name = "txtJasuSavePath"
        Me.txtJasuSavePath.ReadOnly = True
        Me.txtJasuSavePath.Size = New System.Drawing.Size(315, 20)
        Me.txtJasuSavePath.TabIndex = 45
        '
        'btnNalistovat
        '
        Me.btnNalistovat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNalistovat.Location = New System.Drawing.Point(410, 12)
        Me.btnNalistovat.Name = "btnNalistovat"
        Me.btnNalistovat.Size = New System.Drawing.Size(107, 23)
        Me.btnNalistovat.TabIndex = 46
        Me.btnNalistovat.Text = " Nalistovat ..."
        Me.ToolTip1.SetToolTip(Me.btnNalistovat, "Výběr jiné složky")
        Me.btnNalistovat.UseVisualStyleBackColor = True
        '
        'lblSavePath
        '
        Me.lblSavePath.AutoSize = True
        Me.lblSavePath.Location = New System.Drawing.Point(1, 17)
        Me.lblSavePath.Name = "lblSavePath"
        Me.lblSavePath.Size = New System.Drawing.Size(82, 13)
        Me.lblSavePath.TabIndex = 44
        Me.lblSavePath.Text = "Vybraná složka:"
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Location = New System.Drawing.Point(523, 12)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(107, 23)
        Me.btnOpenFolder.TabIndex = 47
        Me.btnOpenFolder.Text = "Otevřít složku ..."
        Me.ToolTip1.SetToolTip(Me.btnOpenFolder, "Otevření složky v Průzkumníkovi Windows")
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'btnAllDelete
        '
        Me.btnAllDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAllDelete.Location = New System.Drawing.Point(523, 348)
        Me.btnAllDelete.Name = "btnAllDelete"
        Me.btnAllDelete.Size = New System.Drawing.Size(107, 23)
        Me.btnAllDelete.TabIndex = 48
        Me.btnAllDelete.Text = "Odstranit všechny"
        Me.ToolTip1.SetToolTip(Me.btnAllDelete, "Smaže všechny soubory zobrazené ve složce")
        Me.btnAllDelete.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(410, 348)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(107, 23)
        Me.btnDelete.TabIndex = 48
        Me.btnDelete.Text = "Odstranit"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Smaže vybrané soubory")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.Location = New System.Drawing.Point(297, 348)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(107, 23)
        Me.btnSendEmail.TabIndex = 48
        Me.btnSendEmail.Text = "Odeslat e-mailem ..."
        Me.ToolTip1.SetToolTip(Me.btnSendEmail, "Odešle vybrané soubory e-mailem")
        Me.btnSendEmail.UseVisualStyleBackColor = True
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFile.Location = New System.Drawing.Point(184, 348)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(107, 23)
        Me.btnOpenFile.TabIndex = 48
        Me.btnOpenFile.Text = "Otevřít"
        Me.ToolTip1.SetToolTip(Me.btnOpenFile, "Otevře vybraný soubor")
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmJasuPrehled
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 375)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.btnSendEmail)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAllDelete)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.txtJasuSavePath)
        Me.Controls.Add(Me.btnNalistovat)
        Me.Controls.Add(Me.lblSavePath)
        Me.Controls.Add(Me.lvwSouboryJasu)
        Me.KeyPreview = True
        Me.Name = "frmJasuPrehled"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Složka se soubory pro výstup speciálních výkazů"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwSouboryJasu As System.Windows.Forms.ListView
    Friend WithEvents txtJasuSavePath As System.Windows.Forms.TextBox
    Friend WithEvents btnNalistovat As System.Windows.Forms.Button
    Friend WithEvents lblSavePath As System.Windows.Forms.Label
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents btnAllDelete As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
