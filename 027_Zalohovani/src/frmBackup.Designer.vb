<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackup
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents prgPrubeh As System.Windows.Forms.ProgressBar
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents BackupButton As System.Windows.Forms.ToolStripButton
    Public WithEvents RestoreButton As System.Windows.Forms.ToolStripButton
    Public WithEvents SettingsButton As System.Windows.Forms.ToolStripButton
    Public WithEvents tbToolbar As System.Windows.Forms.ToolStrip
    Public WithEvents StatusInformationPanel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatus_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatus_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStatus As System.Windows.Forms.StatusStrip
    Public WithEvents miBackup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miRestore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miSetting As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miLine1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents miEnd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miStatus As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miToolbar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miZobrazit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miHelpContent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents miLine3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents miAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.prgPrubeh = New System.Windows.Forms.ProgressBar()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbToolbar = New System.Windows.Forms.ToolStrip()
        Me.BackupButton = New System.Windows.Forms.ToolStripButton()
        Me.RestoreButton = New System.Windows.Forms.ToolStripButton()
        Me.SettingsButton = New System.Windows.Forms.ToolStripButton()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.StatusInformationPanel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatus_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatus_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.miRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.miZobrazit = New System.Windows.Forms.ToolStripMenuItem()
        Me.miStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.miToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHelpContent = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLine3 = New System.Windows.Forms.ToolStripSeparator()
        Me.miAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Frame1.SuspendLayout()
        Me.tbToolbar.SuspendLayout()
        Me.sbStatus.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "Bakup")
        Me.ImageList1.Images.SetKeyName(1, "Restore")
        Me.ImageList1.Images.SetKeyName(2, "Setting")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.prgPrubeh)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 89)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(687, 142)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Parametry pro lokální Microsoft SQL Server:"
        '
        'prgPrubeh
        '
        Me.prgPrubeh.Location = New System.Drawing.Point(112, 96)
        Me.prgPrubeh.Name = "prgPrubeh"
        Me.prgPrubeh.Size = New System.Drawing.Size(546, 25)
        Me.prgPrubeh.TabIndex = 10
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Enabled = False
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(112, 33)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(546, 20)
        Me.Text1.TabIndex = 3
        Me.Text1.Text = "Text1"
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Enabled = False
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(112, 54)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(546, 20)
        Me.Text2.TabIndex = 4
        Me.Text2.Text = "Text2"
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Enabled = False
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(112, 75)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(546, 20)
        Me.Text3.TabIndex = 5
        Me.Text3.Text = "Text3"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(14, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(99, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(14, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(99, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Label4"
        '
        'tbToolbar
        '
        Me.tbToolbar.ImageList = Me.ImageList1
        Me.tbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupButton, Me.RestoreButton, Me.SettingsButton})
        Me.tbToolbar.Location = New System.Drawing.Point(0, 24)
        Me.tbToolbar.Name = "tbToolbar"
        Me.tbToolbar.Size = New System.Drawing.Size(706, 56)
        Me.tbToolbar.TabIndex = 1
        '
        'BackupButton
        '
        Me.BackupButton.AutoSize = False
        Me.BackupButton.Image = CType(resources.GetObject("BackupButton.Image"), System.Drawing.Image)
        Me.BackupButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BackupButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackupButton.Name = "BackupButton"
        Me.BackupButton.Size = New System.Drawing.Size(56, 53)
        Me.BackupButton.Text = "Záloha"
        Me.BackupButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BackupButton.ToolTipText = "Spuštění zálohování"
        '
        'RestoreButton
        '
        Me.RestoreButton.AutoSize = False
        Me.RestoreButton.Image = CType(resources.GetObject("RestoreButton.Image"), System.Drawing.Image)
        Me.RestoreButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RestoreButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RestoreButton.Name = "RestoreButton"
        Me.RestoreButton.Size = New System.Drawing.Size(56, 53)
        Me.RestoreButton.Text = "Obnova"
        Me.RestoreButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RestoreButton.ToolTipText = "Obnova dat ze zálohy"
        '
        'SettingsButton
        '
        Me.SettingsButton.AutoSize = False
        Me.SettingsButton.Image = CType(resources.GetObject("SettingsButton.Image"), System.Drawing.Image)
        Me.SettingsButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SettingsButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SettingsButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.Size = New System.Drawing.Size(56, 53)
        Me.SettingsButton.Text = "Nastavení"
        Me.SettingsButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SettingsButton.ToolTipText = "Nastavení parametrů pro zálohování"
        '
        'sbStatus
        '
        Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusInformationPanel, Me._sbStatus_Panel2, Me._sbStatus_Panel3})
        Me.sbStatus.Location = New System.Drawing.Point(0, 240)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Size = New System.Drawing.Size(706, 23)
        Me.sbStatus.TabIndex = 0
        '
        'StatusInformationPanel
        '
        Me.StatusInformationPanel.AutoSize = False
        Me.StatusInformationPanel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusInformationPanel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusInformationPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.StatusInformationPanel.Name = "StatusInformationPanel"
        Me.StatusInformationPanel.Size = New System.Drawing.Size(557, 23)
        Me.StatusInformationPanel.Spring = True
        Me.StatusInformationPanel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatus_Panel2
        '
        Me._sbStatus_Panel2.AutoSize = False
        Me._sbStatus_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatus_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatus_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatus_Panel2.Name = "_sbStatus_Panel2"
        Me._sbStatus_Panel2.Size = New System.Drawing.Size(67, 23)
        Me._sbStatus_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatus_Panel2.ToolTipText = "Aktuální datum"
        '
        '_sbStatus_Panel3
        '
        Me._sbStatus_Panel3.AutoSize = False
        Me._sbStatus_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatus_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatus_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatus_Panel3.Name = "_sbStatus_Panel3"
        Me._sbStatus_Panel3.Size = New System.Drawing.Size(67, 23)
        Me._sbStatus_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatus_Panel3.ToolTipText = "Aktuální čas"
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.miZobrazit, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(706, 24)
        Me.MainMenu1.TabIndex = 10
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miBackup, Me.miRestore, Me.miSetting, Me.miLine1, Me.miEnd})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(57, 20)
        Me.mnuFile.Text = "&Soubor"
        '
        'miBackup
        '
        Me.miBackup.Name = "miBackup"
        Me.miBackup.Size = New System.Drawing.Size(162, 22)
        Me.miBackup.Text = "Spuštění &zálohy"
        '
        'miRestore
        '
        Me.miRestore.Name = "miRestore"
        Me.miRestore.Size = New System.Drawing.Size(162, 22)
        Me.miRestore.Text = "Spuštění &obnovy"
        '
        'miSetting
        '
        Me.miSetting.Name = "miSetting"
        Me.miSetting.Size = New System.Drawing.Size(162, 22)
        Me.miSetting.Text = "&Nastavení"
        '
        'miLine1
        '
        Me.miLine1.Name = "miLine1"
        Me.miLine1.Size = New System.Drawing.Size(159, 6)
        '
        'miEnd
        '
        Me.miEnd.Name = "miEnd"
        Me.miEnd.Size = New System.Drawing.Size(162, 22)
        Me.miEnd.Text = "&Konec"
        '
        'miZobrazit
        '
        Me.miZobrazit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miStatus, Me.miToolbar})
        Me.miZobrazit.Name = "miZobrazit"
        Me.miZobrazit.Size = New System.Drawing.Size(62, 20)
        Me.miZobrazit.Text = "Zobrazit"
        '
        'miStatus
        '
        Me.miStatus.Checked = True
        Me.miStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miStatus.Name = "miStatus"
        Me.miStatus.Size = New System.Drawing.Size(159, 22)
        Me.miStatus.Text = "&Stavový řádek"
        '
        'miToolbar
        '
        Me.miToolbar.Checked = True
        Me.miToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miToolbar.Name = "miToolbar"
        Me.miToolbar.Size = New System.Drawing.Size(159, 22)
        Me.miToolbar.Text = "&Nástrojový pruh"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miHelpContent, Me.miHelpIndex, Me.miLine3, Me.miAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(73, 20)
        Me.mnuHelp.Text = "Nápo&věda"
        '
        'miHelpContent
        '
        Me.miHelpContent.Name = "miHelpContent"
        Me.miHelpContent.Size = New System.Drawing.Size(126, 22)
        Me.miHelpContent.Text = "&Obsah"
        '
        'miHelpIndex
        '
        Me.miHelpIndex.Name = "miHelpIndex"
        Me.miHelpIndex.Size = New System.Drawing.Size(126, 22)
        Me.miHelpIndex.Text = "&Index"
        '
        'miLine3
        '
        Me.miLine3.Name = "miLine3"
        Me.miLine3.Size = New System.Drawing.Size(123, 6)
        '
        'miAbout
        '
        Me.miAbout.Name = "miAbout"
        Me.miAbout.Size = New System.Drawing.Size(126, 22)
        Me.miAbout.Text = "&O aplikaci"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'frmBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(706, 263)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.tbToolbar)
        Me.Controls.Add(Me.sbStatus)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(476, 201)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fenix - Záloha a obnova databáze"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.tbToolbar.ResumeLayout(False)
        Me.tbToolbar.PerformLayout()
        Me.sbStatus.ResumeLayout(False)
        Me.sbStatus.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
#End Region
End Class
