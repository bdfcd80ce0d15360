<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportImportSoubory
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportImportSoubory))
        Me.txtWorkingFolder = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnSetDefaultDir = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        Me.chkOpenLogWhenFinished = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.imlObrazky = New System.Windows.Forms.ImageList(Me.components)
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblOperace = New System.Windows.Forms.Label()
        Me.ttpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfoDisk = New System.Windows.Forms.Label()
        Me.rtxLog = New System.Windows.Forms.RichTextBox()
        Me.lblDestination = New System.Windows.Forms.Label()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtWorkingFolder
        '
        Me.txtWorkingFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWorkingFolder.Location = New System.Drawing.Point(13, 85)
        Me.txtWorkingFolder.Name = "txtWorkingFolder"
        Me.txtWorkingFolder.Size = New System.Drawing.Size(565, 20)
        Me.txtWorkingFolder.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Pracovní složka exportu"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Location = New System.Drawing.Point(584, 83)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(85, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = " Na&listovat ..."
        Me.ttpTips.SetToolTip(Me.btnBrowse, "Výběr adresáře pro umístění exportu/importu")
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnSetDefaultDir
        '
        Me.btnSetDefaultDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetDefaultDir.Location = New System.Drawing.Point(675, 83)
        Me.btnSetDefaultDir.Name = "btnSetDefaultDir"
        Me.btnSetDefaultDir.Size = New System.Drawing.Size(75, 23)
        Me.btnSetDefaultDir.TabIndex = 3
        Me.btnSetDefaultDir.Text = "Výchozí"
        Me.ttpTips.SetToolTip(Me.btnSetDefaultDir, "Nastaví výchozí adresář pro umístění exportu/importu")
        Me.btnSetDefaultDir.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnStart.Location = New System.Drawing.Point(12, 157)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(120, 28)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "&Start"
        Me.ttpTips.SetToolTip(Me.btnStart, "Start")
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(138, 157)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(120, 28)
        Me.btnStop.TabIndex = 1
        Me.btnStop.Text = "&Přerušit"
        Me.ttpTips.SetToolTip(Me.btnStop, "Přerušení probíhajícího zpracování")
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbPrubeh.Location = New System.Drawing.Point(0, 356)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(764, 23)
        Me.pgbPrubeh.TabIndex = 6
        '
        'chkOpenLogWhenFinished
        '
        Me.chkOpenLogWhenFinished.AutoSize = True
        Me.chkOpenLogWhenFinished.Checked = True
        Me.chkOpenLogWhenFinished.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenLogWhenFinished.Location = New System.Drawing.Point(13, 111)
        Me.chkOpenLogWhenFinished.Name = "chkOpenLogWhenFinished"
        Me.chkOpenLogWhenFinished.Size = New System.Drawing.Size(215, 17)
        Me.chkOpenLogWhenFinished.TabIndex = 8
        Me.chkOpenLogWhenFinished.Text = "po dokončení &otevřít protokol o importu"
        Me.chkOpenLogWhenFinished.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(264, 160)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(135, 22)
        Me.lblStatus.TabIndex = 9
        Me.lblStatus.Text = "Zpracovává se: "
        Me.lblStatus.Visible = False
        '
        'imlObrazky
        '
        Me.imlObrazky.ImageStream = CType(resources.GetObject("imlObrazky.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlObrazky.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.imlObrazky.Images.SetKeyName(0, "Import.png")
        Me.imlObrazky.Images.SetKeyName(1, "Export.png")
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLogo.Location = New System.Drawing.Point(12, 12)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(102, 48)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 10
        Me.picLogo.TabStop = False
        '
        'lblOperace
        '
        Me.lblOperace.AutoSize = True
        Me.lblOperace.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblOperace.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblOperace.Location = New System.Drawing.Point(134, 12)
        Me.lblOperace.Name = "lblOperace"
        Me.lblOperace.Size = New System.Drawing.Size(89, 22)
        Me.lblOperace.TabIndex = 11
        Me.lblOperace.Text = "Operace"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(737, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(27, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "X"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'lblInfoDisk
        '
        Me.lblInfoDisk.AutoSize = True
        Me.lblInfoDisk.Location = New System.Drawing.Point(135, 69)
        Me.lblInfoDisk.Name = "lblInfoDisk"
        Me.lblInfoDisk.Size = New System.Drawing.Size(0, 13)
        Me.lblInfoDisk.TabIndex = 13
        '
        'rtxLog
        '
        Me.rtxLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtxLog.Location = New System.Drawing.Point(12, 191)
        Me.rtxLog.Name = "rtxLog"
        Me.rtxLog.ReadOnly = True
        Me.rtxLog.Size = New System.Drawing.Size(749, 159)
        Me.rtxLog.TabIndex = 14
        Me.rtxLog.Text = ""
        '
        'lblDestination
        '
        Me.lblDestination.AutoSize = True
        Me.lblDestination.Location = New System.Drawing.Point(135, 43)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(50, 13)
        Me.lblDestination.TabIndex = 15
        Me.lblDestination.Text = "Úložiště: "
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Location = New System.Drawing.Point(584, 113)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(166, 23)
        Me.btnOpenFolder.TabIndex = 16
        Me.btnOpenFolder.Text = "Otevřít složku"
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(12, 144)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(749, 3)
        Me.grbCara.TabIndex = 17
        Me.grbCara.TabStop = False
        '
        'frmExportImportSoubory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(764, 379)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.lblDestination)
        Me.Controls.Add(Me.rtxLog)
        Me.Controls.Add(Me.lblInfoDisk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblOperace)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.chkOpenLogWhenFinished)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnSetDefaultDir)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtWorkingFolder)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmExportImportSoubory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Načtení exportovaných souborů"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtWorkingFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnSetDefaultDir As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents pgbPrubeh As System.Windows.Forms.ProgressBar
    Friend WithEvents chkOpenLogWhenFinished As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents imlObrazky As System.Windows.Forms.ImageList
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblOperace As System.Windows.Forms.Label
    Friend WithEvents ttpTips As System.Windows.Forms.ToolTip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfoDisk As System.Windows.Forms.Label
    Friend WithEvents rtxLog As System.Windows.Forms.RichTextBox
    Friend WithEvents lblDestination As System.Windows.Forms.Label
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
End Class
