<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUdalostiSeznam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUdalostiSeznam))
        Me.dgvUdalosti = New System.Windows.Forms.DataGridView()
        Me.cboUJ = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTypUdalosti = New System.Windows.Forms.ComboBox()
        Me.lblTypUdalosti = New System.Windows.Forms.Label()
        Me.cboUzivatel = New System.Windows.Forms.ComboBox()
        Me.cboPocitac = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPopisObsahuje = New System.Windows.Forms.TextBox()
        Me.lblDoData = New System.Windows.Forms.Label()
        Me.lblOdData = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.lblUdalostiSeznam = New System.Windows.Forms.Label()
        Me.lblPoziceUdalosti = New System.Windows.Forms.Label()
        CType(Me.dgvUdalosti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvUdalosti
        '
        Me.dgvUdalosti.AllowUserToAddRows = False
        Me.dgvUdalosti.AllowUserToDeleteRows = False
        Me.dgvUdalosti.AllowUserToResizeRows = False
        Me.dgvUdalosti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUdalosti.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvUdalosti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUdalosti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUdalosti.Location = New System.Drawing.Point(6, 80)
        Me.dgvUdalosti.MultiSelect = False
        Me.dgvUdalosti.Name = "dgvUdalosti"
        Me.dgvUdalosti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUdalosti.Size = New System.Drawing.Size(878, 497)
        Me.dgvUdalosti.TabIndex = 14
        '
        'cboUJ
        '
        Me.cboUJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUJ.FormattingEnabled = True
        Me.cboUJ.Location = New System.Drawing.Point(105, 31)
        Me.cboUJ.Name = "cboUJ"
        Me.cboUJ.Size = New System.Drawing.Size(195, 21)
        Me.cboUJ.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Účetní jednotka:"
        '
        'cboTypUdalosti
        '
        Me.cboTypUdalosti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypUdalosti.FormattingEnabled = True
        Me.cboTypUdalosti.Location = New System.Drawing.Point(381, 4)
        Me.cboTypUdalosti.Name = "cboTypUdalosti"
        Me.cboTypUdalosti.Size = New System.Drawing.Size(211, 21)
        Me.cboTypUdalosti.TabIndex = 5
        '
        'lblTypUdalosti
        '
        Me.lblTypUdalosti.AutoSize = True
        Me.lblTypUdalosti.Location = New System.Drawing.Point(308, 7)
        Me.lblTypUdalosti.Name = "lblTypUdalosti"
        Me.lblTypUdalosti.Size = New System.Drawing.Size(67, 13)
        Me.lblTypUdalosti.TabIndex = 4
        Me.lblTypUdalosti.Text = "Typ události:"
        '
        'cboUzivatel
        '
        Me.cboUzivatel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUzivatel.FormattingEnabled = True
        Me.cboUzivatel.Location = New System.Drawing.Point(381, 31)
        Me.cboUzivatel.Name = "cboUzivatel"
        Me.cboUzivatel.Size = New System.Drawing.Size(211, 21)
        Me.cboUzivatel.TabIndex = 11
        '
        'cboPocitac
        '
        Me.cboPocitac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPocitac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPocitac.FormattingEnabled = True
        Me.cboPocitac.Location = New System.Drawing.Point(687, 31)
        Me.cboPocitac.Name = "cboPocitac"
        Me.cboPocitac.Size = New System.Drawing.Size(197, 21)
        Me.cboPocitac.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(313, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Uživatel:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(598, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Počítač:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(598, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Popis obsahuje:"
        '
        'txtPopisObsahuje
        '
        Me.txtPopisObsahuje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPopisObsahuje.Location = New System.Drawing.Point(687, 5)
        Me.txtPopisObsahuje.Name = "txtPopisObsahuje"
        Me.txtPopisObsahuje.Size = New System.Drawing.Size(197, 20)
        Me.txtPopisObsahuje.TabIndex = 7
        '
        'lblDoData
        '
        Me.lblDoData.AutoSize = True
        Me.lblDoData.Location = New System.Drawing.Point(158, 9)
        Me.lblDoData.Name = "lblDoData"
        Me.lblDoData.Size = New System.Drawing.Size(48, 13)
        Me.lblDoData.TabIndex = 2
        Me.lblDoData.Text = "Do data:"
        '
        'lblOdData
        '
        Me.lblOdData.AutoSize = True
        Me.lblOdData.Location = New System.Drawing.Point(10, 9)
        Me.lblOdData.Name = "lblOdData"
        Me.lblOdData.Size = New System.Drawing.Size(48, 13)
        Me.lblOdData.TabIndex = 0
        Me.lblOdData.Text = "Od data:"
        '
        'dtpDo
        '
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDo.Location = New System.Drawing.Point(212, 5)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Size = New System.Drawing.Size(88, 20)
        Me.dtpDo.TabIndex = 3
        '
        'dtpOd
        '
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOd.Location = New System.Drawing.Point(64, 5)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(88, 20)
        Me.dtpOd.TabIndex = 1
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(6, 55)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(879, 3)
        Me.grbCara.TabIndex = 15
        Me.grbCara.TabStop = False
        Me.grbCara.Text = "GroupBox1"
        '
        'lblUdalostiSeznam
        '
        Me.lblUdalostiSeznam.AutoSize = True
        Me.lblUdalostiSeznam.Location = New System.Drawing.Point(13, 61)
        Me.lblUdalostiSeznam.Name = "lblUdalostiSeznam"
        Me.lblUdalostiSeznam.Size = New System.Drawing.Size(86, 13)
        Me.lblUdalostiSeznam.TabIndex = 16
        Me.lblUdalostiSeznam.Text = "Seznam událostí"
        '
        'lblPoziceUdalosti
        '
        Me.lblPoziceUdalosti.AutoSize = True
        Me.lblPoziceUdalosti.Location = New System.Drawing.Point(105, 61)
        Me.lblPoziceUdalosti.Name = "lblPoziceUdalosti"
        Me.lblPoziceUdalosti.Size = New System.Drawing.Size(0, 13)
        Me.lblPoziceUdalosti.TabIndex = 16
        '
        'frmUdalostiSeznam
        '
        Me.KeyPreview = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 585)
        Me.Controls.Add(Me.lblPoziceUdalosti)
        Me.Controls.Add(Me.lblUdalostiSeznam)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.lblDoData)
        Me.Controls.Add(Me.lblOdData)
        Me.Controls.Add(Me.dtpDo)
        Me.Controls.Add(Me.dtpOd)
        Me.Controls.Add(Me.txtPopisObsahuje)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTypUdalosti)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPocitac)
        Me.Controls.Add(Me.cboTypUdalosti)
        Me.Controls.Add(Me.cboUzivatel)
        Me.Controls.Add(Me.cboUJ)
        Me.Controls.Add(Me.dgvUdalosti)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUdalostiSeznam"
        Me.Text = "Evidence událostí"
        CType(Me.dgvUdalosti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvUdalosti As System.Windows.Forms.DataGridView
    Friend WithEvents cboUJ As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTypUdalosti As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypUdalosti As System.Windows.Forms.Label
    Friend WithEvents cboUzivatel As System.Windows.Forms.ComboBox
    Friend WithEvents cboPocitac As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPopisObsahuje As System.Windows.Forms.TextBox
    Friend WithEvents lblDoData As System.Windows.Forms.Label
    Friend WithEvents lblOdData As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents lblUdalostiSeznam As Label
    Friend WithEvents lblPoziceUdalosti As System.Windows.Forms.Label
End Class
