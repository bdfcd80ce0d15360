Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVMonitor
    Inherits frmPredekZpracVykazu

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVMonitor))
        Me.dgvVMonitor = New System.Windows.Forms.DataGridView
        Me.btnVMonitor = New System.Windows.Forms.Button
        Me.cboSluzbaVMonitor = New System.Windows.Forms.ComboBox
        Me.lblSluzbaVMonitor = New System.Windows.Forms.Label
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvVMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.cboSluzbaVMonitor)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblSluzbaVMonitor)
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvVMonitor)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVMonitor)
        Me.spcKontejner.SplitterDistance = 194
        '
        'dgvVMonitor
        '
        Me.dgvVMonitor.AllowUserToAddRows = False
        Me.dgvVMonitor.AllowUserToDeleteRows = False
        Me.dgvVMonitor.AllowUserToResizeRows = False
        Me.dgvVMonitor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVMonitor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVMonitor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVMonitor.Location = New System.Drawing.Point(11, 53)
        Me.dgvVMonitor.Name = "dgvVMonitor"
        Me.dgvVMonitor.RowHeadersVisible = False
        Me.dgvVMonitor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVMonitor.Size = New System.Drawing.Size(824, 226)
        Me.dgvVMonitor.TabIndex = 41
        '
        'btnVMonitor
        '
        Me.btnVMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVMonitor.Location = New System.Drawing.Point(747, 12)
        Me.btnVMonitor.Name = "btnVMonitor"
        Me.btnVMonitor.Size = New System.Drawing.Size(88, 23)
        Me.btnVMonitor.TabIndex = 42
        Me.btnVMonitor.Text = "Zobrazit"
        Me.btnVMonitor.UseVisualStyleBackColor = True
        '
        'cboSluzbaVMonitor
        '
        Me.cboSluzbaVMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSluzbaVMonitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSluzbaVMonitor.FormattingEnabled = True
        Me.cboSluzbaVMonitor.Location = New System.Drawing.Point(539, 13)
        Me.cboSluzbaVMonitor.Name = "cboSluzbaVMonitor"
        Me.cboSluzbaVMonitor.Size = New System.Drawing.Size(202, 21)
        Me.cboSluzbaVMonitor.TabIndex = 43
        '
        'lblSluzbaVMonitor
        '
        Me.lblSluzbaVMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSluzbaVMonitor.AutoSize = True
        Me.lblSluzbaVMonitor.Location = New System.Drawing.Point(437, 17)
        Me.lblSluzbaVMonitor.Name = "lblSluzbaVMonitor"
        Me.lblSluzbaVMonitor.Size = New System.Drawing.Size(96, 13)
        Me.lblSluzbaVMonitor.TabIndex = 44
        Me.lblSluzbaVMonitor.Text = "Požadovaný výpis:"
        '
        'frmVMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(847, 499)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVMonitor"
        Me.Text = "Služby V-Monitor"
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvVMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvVMonitor As System.Windows.Forms.DataGridView
    Friend WithEvents btnVMonitor As System.Windows.Forms.Button
    Friend WithEvents cboSluzbaVMonitor As System.Windows.Forms.ComboBox
    Friend WithEvents lblSluzbaVMonitor As System.Windows.Forms.Label
End Class
