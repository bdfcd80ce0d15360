<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRozpoctoveOpatreniSeznam
    Inherits Syvafen.Fenix.UcetnictviStatuPrenosy.frmPredekZpracVykazu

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozpoctoveOpatreniSeznam))
        Me.dgvRozpoctovaOpatreni = New System.Windows.Forms.DataGridView()
        Me.spcRozpoctovaOpatreni = New System.Windows.Forms.SplitContainer()
        Me.lblROPs = New System.Windows.Forms.Label()
        Me.btnDetailRop = New System.Windows.Forms.Button()
        Me.btnPrijmoutRop = New System.Windows.Forms.Button()
        Me.btnOdeslatRop = New System.Windows.Forms.Button()
        Me.lblPolozky = New System.Windows.Forms.Label()
        Me.dgvPolozkyRopu = New System.Windows.Forms.DataGridView()
        Me.cboRopFiltr = New System.Windows.Forms.ComboBox()
        Me.lblRopFiltr = New System.Windows.Forms.Label()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvRozpoctovaOpatreni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcRozpoctovaOpatreni.Panel1.SuspendLayout()
        Me.spcRozpoctovaOpatreni.Panel2.SuspendLayout()
        Me.spcRozpoctovaOpatreni.SuspendLayout()
        CType(Me.dgvPolozkyRopu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner.Panel1
        '
        Me.spcKontejner.Panel1.Controls.Add(Me.lblRopFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboRopFiltr)
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.spcRozpoctovaOpatreni)
        Me.spcKontejner.SplitterDistance = 108
        '
        'dgvRozpoctovaOpatreni
        '
        Me.dgvRozpoctovaOpatreni.AllowUserToResizeRows = False
        Me.dgvRozpoctovaOpatreni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRozpoctovaOpatreni.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRozpoctovaOpatreni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRozpoctovaOpatreni.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRozpoctovaOpatreni.Location = New System.Drawing.Point(3, 32)
        Me.dgvRozpoctovaOpatreni.MultiSelect = False
        Me.dgvRozpoctovaOpatreni.Name = "dgvRozpoctovaOpatreni"
        Me.dgvRozpoctovaOpatreni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRozpoctovaOpatreni.Size = New System.Drawing.Size(834, 147)
        Me.dgvRozpoctovaOpatreni.TabIndex = 41
        '
        'spcRozpoctovaOpatreni
        '
        Me.spcRozpoctovaOpatreni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcRozpoctovaOpatreni.Location = New System.Drawing.Point(3, 3)
        Me.spcRozpoctovaOpatreni.Name = "spcRozpoctovaOpatreni"
        Me.spcRozpoctovaOpatreni.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcRozpoctovaOpatreni.Panel1
        '
        Me.spcRozpoctovaOpatreni.Panel1.Controls.Add(Me.lblROPs)
        Me.spcRozpoctovaOpatreni.Panel1.Controls.Add(Me.btnDetailRop)
        Me.spcRozpoctovaOpatreni.Panel1.Controls.Add(Me.btnPrijmoutRop)
        Me.spcRozpoctovaOpatreni.Panel1.Controls.Add(Me.btnOdeslatRop)
        Me.spcRozpoctovaOpatreni.Panel1.Controls.Add(Me.dgvRozpoctovaOpatreni)
        '
        'spcRozpoctovaOpatreni.Panel2
        '
        Me.spcRozpoctovaOpatreni.Panel2.Controls.Add(Me.lblPolozky)
        Me.spcRozpoctovaOpatreni.Panel2.Controls.Add(Me.dgvPolozkyRopu)
        Me.spcRozpoctovaOpatreni.Size = New System.Drawing.Size(840, 365)
        Me.spcRozpoctovaOpatreni.SplitterDistance = 180
        Me.spcRozpoctovaOpatreni.TabIndex = 42
        '
        'lblROPs
        '
        Me.lblROPs.AutoSize = True
        Me.lblROPs.Location = New System.Drawing.Point(8, 13)
        Me.lblROPs.Name = "lblROPs"
        Me.lblROPs.Size = New System.Drawing.Size(109, 13)
        Me.lblROPs.TabIndex = 43
        Me.lblROPs.Text = "Rozpočtová opatření"
        '
        'btnDetailRop
        '
        Me.btnDetailRop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetailRop.Location = New System.Drawing.Point(504, 3)
        Me.btnDetailRop.Name = "btnDetailRop"
        Me.btnDetailRop.Size = New System.Drawing.Size(106, 23)
        Me.btnDetailRop.TabIndex = 42
        Me.btnDetailRop.Text = "  Detail ROP ..."
        Me.btnDetailRop.UseVisualStyleBackColor = True
        '
        'btnPrijmoutRop
        '
        Me.btnPrijmoutRop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrijmoutRop.Location = New System.Drawing.Point(616, 3)
        Me.btnPrijmoutRop.Name = "btnPrijmoutRop"
        Me.btnPrijmoutRop.Size = New System.Drawing.Size(106, 23)
        Me.btnPrijmoutRop.TabIndex = 42
        Me.btnPrijmoutRop.Text = "Načíst info ROP"
        Me.btnPrijmoutRop.UseVisualStyleBackColor = True
        '
        'btnOdeslatRop
        '
        Me.btnOdeslatRop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOdeslatRop.Location = New System.Drawing.Point(728, 3)
        Me.btnOdeslatRop.Name = "btnOdeslatRop"
        Me.btnOdeslatRop.Size = New System.Drawing.Size(106, 23)
        Me.btnOdeslatRop.TabIndex = 42
        Me.btnOdeslatRop.Text = "Odeslat ROP"
        Me.btnOdeslatRop.UseVisualStyleBackColor = True
        '
        'lblPolozky
        '
        Me.lblPolozky.AutoSize = True
        Me.lblPolozky.Location = New System.Drawing.Point(5, 2)
        Me.lblPolozky.Name = "lblPolozky"
        Me.lblPolozky.Size = New System.Drawing.Size(156, 13)
        Me.lblPolozky.TabIndex = 42
        Me.lblPolozky.Text = "Položky rozpočtového opatření"
        '
        'dgvPolozkyRopu
        '
        Me.dgvPolozkyRopu.AllowUserToResizeRows = False
        Me.dgvPolozkyRopu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPolozkyRopu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPolozkyRopu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPolozkyRopu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPolozkyRopu.Location = New System.Drawing.Point(3, 20)
        Me.dgvPolozkyRopu.MultiSelect = False
        Me.dgvPolozkyRopu.Name = "dgvPolozkyRopu"
        Me.dgvPolozkyRopu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPolozkyRopu.Size = New System.Drawing.Size(834, 161)
        Me.dgvPolozkyRopu.TabIndex = 41
        '
        'cboRopFiltr
        '
        Me.cboRopFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRopFiltr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRopFiltr.FormattingEnabled = True
        Me.cboRopFiltr.Location = New System.Drawing.Point(712, 9)
        Me.cboRopFiltr.Name = "cboRopFiltr"
        Me.cboRopFiltr.Size = New System.Drawing.Size(121, 21)
        Me.cboRopFiltr.TabIndex = 44
        '
        'lblRopFiltr
        '
        Me.lblRopFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRopFiltr.AutoSize = True
        Me.lblRopFiltr.Location = New System.Drawing.Point(555, 12)
        Me.lblRopFiltr.Name = "lblRopFiltr"
        Me.lblRopFiltr.Size = New System.Drawing.Size(148, 13)
        Me.lblRopFiltr.TabIndex = 43
        Me.lblRopFiltr.Text = "Zobrazit rozpočtová opatření:"
        '
        'frmRozpoctoveOpatreniSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(847, 499)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRozpoctoveOpatreniSeznam"
        Me.Text = "Rozpočtová opatření"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvRozpoctovaOpatreni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcRozpoctovaOpatreni.Panel1.ResumeLayout(False)
        Me.spcRozpoctovaOpatreni.Panel1.PerformLayout()
        Me.spcRozpoctovaOpatreni.Panel2.ResumeLayout(False)
        Me.spcRozpoctovaOpatreni.Panel2.PerformLayout()
        Me.spcRozpoctovaOpatreni.ResumeLayout(False)
        CType(Me.dgvPolozkyRopu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRozpoctovaOpatreni As System.Windows.Forms.DataGridView
    Friend WithEvents spcRozpoctovaOpatreni As System.Windows.Forms.SplitContainer
    Friend WithEvents lblPolozky As System.Windows.Forms.Label
    Friend WithEvents dgvPolozkyRopu As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrijmoutRop As System.Windows.Forms.Button
    Friend WithEvents btnOdeslatRop As System.Windows.Forms.Button
    Friend WithEvents cboRopFiltr As System.Windows.Forms.ComboBox
    Friend WithEvents lblRopFiltr As System.Windows.Forms.Label
    Friend WithEvents lblROPs As System.Windows.Forms.Label
    Friend WithEvents btnDetailRop As System.Windows.Forms.Button
End Class
