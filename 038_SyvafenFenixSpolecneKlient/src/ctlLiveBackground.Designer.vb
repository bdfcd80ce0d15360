<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLiveBackground
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.spcContainer = New System.Windows.Forms.SplitContainer
        Me.spcVnitrniLevy = New System.Windows.Forms.SplitContainer
        Me.pnlBackColorDef = New System.Windows.Forms.Panel
        Me.dgvFenix = New System.Windows.Forms.DataGridView
        Me.lblFenix = New System.Windows.Forms.Label
        Me.dgvUloha = New System.Windows.Forms.DataGridView
        Me.lblUloha = New System.Windows.Forms.Label
        Me.btnSettings = New System.Windows.Forms.Button
        Me.lblDatum = New System.Windows.Forms.Label
        Me.dgvSystem = New System.Windows.Forms.DataGridView
        Me.lblSystem = New System.Windows.Forms.Label
        Me.tmrTimerFast = New System.Windows.Forms.Timer(Me.components)
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.spcContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcContainer.Panel1.SuspendLayout()
        Me.spcContainer.Panel2.SuspendLayout()
        Me.spcContainer.SuspendLayout()
        CType(Me.spcVnitrniLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcVnitrniLevy.Panel1.SuspendLayout()
        Me.spcVnitrniLevy.Panel2.SuspendLayout()
        Me.spcVnitrniLevy.SuspendLayout()
        CType(Me.dgvFenix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUloha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcContainer
        '
        Me.spcContainer.BackColor = System.Drawing.Color.LemonChiffon
        Me.spcContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcContainer.Location = New System.Drawing.Point(0, 0)
        Me.spcContainer.Name = "spcContainer"
        '
        'spcContainer.Panel1
        '
        Me.spcContainer.Panel1.Controls.Add(Me.spcVnitrniLevy)
        '
        'spcContainer.Panel2
        '
        Me.spcContainer.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spcContainer.Panel2.Controls.Add(Me.btnSettings)
        Me.spcContainer.Panel2.Controls.Add(Me.lblDatum)
        Me.spcContainer.Panel2.Controls.Add(Me.dgvSystem)
        Me.spcContainer.Panel2.Controls.Add(Me.lblSystem)
        Me.spcContainer.Size = New System.Drawing.Size(1042, 548)
        Me.spcContainer.SplitterDistance = 641
        Me.spcContainer.SplitterWidth = 1
        Me.spcContainer.TabIndex = 1
        '
        'spcVnitrniLevy
        '
        Me.spcVnitrniLevy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcVnitrniLevy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcVnitrniLevy.Location = New System.Drawing.Point(0, 0)
        Me.spcVnitrniLevy.Name = "spcVnitrniLevy"
        Me.spcVnitrniLevy.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcVnitrniLevy.Panel1
        '
        Me.spcVnitrniLevy.Panel1.BackColor = System.Drawing.Color.LemonChiffon
        Me.spcVnitrniLevy.Panel1.Controls.Add(Me.pnlBackColorDef)
        Me.spcVnitrniLevy.Panel1.Controls.Add(Me.dgvFenix)
        Me.spcVnitrniLevy.Panel1.Controls.Add(Me.lblFenix)
        '
        'spcVnitrniLevy.Panel2
        '
        Me.spcVnitrniLevy.Panel2.BackColor = System.Drawing.Color.LemonChiffon
        Me.spcVnitrniLevy.Panel2.Controls.Add(Me.dgvUloha)
        Me.spcVnitrniLevy.Panel2.Controls.Add(Me.lblUloha)
        Me.spcVnitrniLevy.Size = New System.Drawing.Size(641, 548)
        Me.spcVnitrniLevy.SplitterDistance = 270
        Me.spcVnitrniLevy.SplitterWidth = 1
        Me.spcVnitrniLevy.TabIndex = 0
        '
        'pnlBackColorDef
        '
        Me.pnlBackColorDef.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlBackColorDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBackColorDef.Location = New System.Drawing.Point(0, 0)
        Me.pnlBackColorDef.Name = "pnlBackColorDef"
        Me.pnlBackColorDef.Size = New System.Drawing.Size(25, 19)
        Me.pnlBackColorDef.TabIndex = 18
        Me.pnlBackColorDef.Visible = False
        '
        'dgvFenix
        '
        Me.dgvFenix.AllowUserToAddRows = False
        Me.dgvFenix.AllowUserToDeleteRows = False
        Me.dgvFenix.AllowUserToResizeColumns = False
        Me.dgvFenix.AllowUserToResizeRows = False
        Me.dgvFenix.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFenix.BackgroundColor = System.Drawing.Color.LightYellow
        Me.dgvFenix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFenix.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvFenix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFenix.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Azure
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CornflowerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFenix.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFenix.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFenix.Location = New System.Drawing.Point(26, 49)
        Me.dgvFenix.Name = "dgvFenix"
        Me.dgvFenix.RowHeadersVisible = False
        Me.dgvFenix.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvFenix.Size = New System.Drawing.Size(594, 199)
        Me.dgvFenix.TabIndex = 4
        '
        'lblFenix
        '
        Me.lblFenix.AutoSize = True
        Me.lblFenix.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFenix.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblFenix.Location = New System.Drawing.Point(22, 21)
        Me.lblFenix.Name = "lblFenix"
        Me.lblFenix.Size = New System.Drawing.Size(72, 24)
        Me.lblFenix.TabIndex = 3
        Me.lblFenix.Text = "Fenix:"
        '
        'dgvUloha
        '
        Me.dgvUloha.AllowUserToAddRows = False
        Me.dgvUloha.AllowUserToDeleteRows = False
        Me.dgvUloha.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUloha.BackgroundColor = System.Drawing.Color.LightYellow
        Me.dgvUloha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvUloha.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvUloha.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUloha.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Azure
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.CornflowerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUloha.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvUloha.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUloha.Location = New System.Drawing.Point(26, 47)
        Me.dgvUloha.Name = "dgvUloha"
        Me.dgvUloha.RowHeadersVisible = False
        Me.dgvUloha.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvUloha.Size = New System.Drawing.Size(594, 226)
        Me.dgvUloha.TabIndex = 4
        '
        'lblUloha
        '
        Me.lblUloha.AutoSize = True
        Me.lblUloha.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUloha.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblUloha.Location = New System.Drawing.Point(22, 20)
        Me.lblUloha.Name = "lblUloha"
        Me.lblUloha.Size = New System.Drawing.Size(74, 24)
        Me.lblUloha.TabIndex = 3
        Me.lblUloha.Text = "Úloha:"
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSettings.FlatAppearance.BorderSize = 0
        Me.btnSettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Aqua
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSettings.Location = New System.Drawing.Point(373, 521)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(26, 23)
        Me.btnSettings.TabIndex = 1
        Me.btnSettings.Text = "..."
        Me.ttpToolTip.SetToolTip(Me.btnSettings, "Nastavení aktivní plochy")
        Me.btnSettings.UseVisualStyleBackColor = False
        Me.btnSettings.Visible = False
        '
        'lblDatum
        '
        Me.lblDatum.AutoSize = True
        Me.lblDatum.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblDatum.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblDatum.Location = New System.Drawing.Point(20, 21)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Size = New System.Drawing.Size(31, 24)
        Me.lblDatum.TabIndex = 4
        Me.lblDatum.Text = "---"
        '
        'dgvSystem
        '
        Me.dgvSystem.AllowUserToAddRows = False
        Me.dgvSystem.AllowUserToDeleteRows = False
        Me.dgvSystem.AllowUserToResizeColumns = False
        Me.dgvSystem.AllowUserToResizeRows = False
        Me.dgvSystem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSystem.BackgroundColor = System.Drawing.Color.LightYellow
        Me.dgvSystem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSystem.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvSystem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSystem.ColumnHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Azure
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.CornflowerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSystem.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSystem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSystem.Location = New System.Drawing.Point(20, 118)
        Me.dgvSystem.Name = "dgvSystem"
        Me.dgvSystem.ReadOnly = True
        Me.dgvSystem.RowHeadersVisible = False
        Me.dgvSystem.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvSystem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSystem.Size = New System.Drawing.Size(385, 396)
        Me.dgvSystem.TabIndex = 3
        '
        'lblSystem
        '
        Me.lblSystem.AutoSize = True
        Me.lblSystem.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSystem.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblSystem.Location = New System.Drawing.Point(16, 82)
        Me.lblSystem.Name = "lblSystem"
        Me.lblSystem.Size = New System.Drawing.Size(92, 24)
        Me.lblSystem.TabIndex = 2
        Me.lblSystem.Text = "Systém:"
        '
        'tmrTimerFast
        '
        Me.tmrTimerFast.Enabled = True
        Me.tmrTimerFast.Interval = 300
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'ctlLiveBackground
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcContainer)
        Me.Name = "ctlLiveBackground"
        Me.Size = New System.Drawing.Size(1042, 548)
        Me.spcContainer.Panel1.ResumeLayout(False)
        Me.spcContainer.Panel2.ResumeLayout(False)
        Me.spcContainer.Panel2.PerformLayout()
        CType(Me.spcContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcContainer.ResumeLayout(False)
        Me.spcVnitrniLevy.Panel1.ResumeLayout(False)
        Me.spcVnitrniLevy.Panel1.PerformLayout()
        Me.spcVnitrniLevy.Panel2.ResumeLayout(False)
        Me.spcVnitrniLevy.Panel2.PerformLayout()
        CType(Me.spcVnitrniLevy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcVnitrniLevy.ResumeLayout(False)
        CType(Me.dgvFenix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUloha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSystem As System.Windows.Forms.DataGridView
    Friend WithEvents lblSystem As System.Windows.Forms.Label
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents pnlBackColorDef As System.Windows.Forms.Panel
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Public WithEvents spcContainer As System.Windows.Forms.SplitContainer
    Public WithEvents spcVnitrniLevy As System.Windows.Forms.SplitContainer
    Public WithEvents lblFenix As System.Windows.Forms.Label
    Public WithEvents lblUloha As System.Windows.Forms.Label
    Public WithEvents dgvFenix As System.Windows.Forms.DataGridView
    Public WithEvents dgvUloha As System.Windows.Forms.DataGridView
    Public WithEvents lblDatum As System.Windows.Forms.Label
    Public WithEvents tmrTimerFast As System.Windows.Forms.Timer

End Class
