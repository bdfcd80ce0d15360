<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUdalostiLog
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
        Me.btnUlozit = New System.Windows.Forms.Button()
        Me.cboTypUbalosti = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpOdData = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoData = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.spcUdalosti = New System.Windows.Forms.SplitContainer()
        Me.dgvUdalosti = New System.Windows.Forms.DataGridView()
        Me.txtTypUdalosti = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPocitac = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUzivatel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPopisUdalosti = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDatumCas = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnVymazUdalosti = New System.Windows.Forms.Button()
        Me.grbFiltr = New System.Windows.Forms.GroupBox()
        Me.lblPocet = New System.Windows.Forms.Label()
        Me.txtPopisObsahuje = New System.Windows.Forms.TextBox()
        Me.lblPopisObsahuje = New System.Windows.Forms.Label()
        Me.nudMinuty = New System.Windows.Forms.NumericUpDown()
        Me.rbtFiltrMinuty = New System.Windows.Forms.RadioButton()
        Me.rbtFiltrDny = New System.Windows.Forms.RadioButton()
        Me.lblInfo = New System.Windows.Forms.Label()
        CType(Me.spcUdalosti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcUdalosti.Panel1.SuspendLayout()
        Me.spcUdalosti.Panel2.SuspendLayout()
        Me.spcUdalosti.SuspendLayout()
        CType(Me.dgvUdalosti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbFiltr.SuspendLayout()
        CType(Me.nudMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnUlozit
        '
        Me.btnUlozit.Location = New System.Drawing.Point(298, 17)
        Me.btnUlozit.Name = "btnUlozit"
        Me.btnUlozit.Size = New System.Drawing.Size(132, 22)
        Me.btnUlozit.TabIndex = 6
        Me.btnUlozit.Text = " &Uložit do souboru ..."
        Me.btnUlozit.UseVisualStyleBackColor = True
        '
        'cboTypUbalosti
        '
        Me.cboTypUbalosti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypUbalosti.FormattingEnabled = True
        Me.cboTypUbalosti.Location = New System.Drawing.Point(365, 51)
        Me.cboTypUbalosti.Name = "cboTypUbalosti"
        Me.cboTypUbalosti.Size = New System.Drawing.Size(219, 21)
        Me.cboTypUbalosti.Sorted = True
        Me.cboTypUbalosti.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(295, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "&Typ události"
        '
        'dtpOdData
        '
        Me.dtpOdData.CustomFormat = "dd.MM.yyyy"
        Me.dtpOdData.Enabled = False
        Me.dtpOdData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdData.Location = New System.Drawing.Point(108, 52)
        Me.dtpOdData.Name = "dtpOdData"
        Me.dtpOdData.Size = New System.Drawing.Size(85, 20)
        Me.dtpOdData.TabIndex = 3
        '
        'dtpDoData
        '
        Me.dtpDoData.CustomFormat = "dd.MM.yyyy"
        Me.dtpDoData.Enabled = False
        Me.dtpDoData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoData.Location = New System.Drawing.Point(199, 52)
        Me.dtpDoData.Name = "dtpDoData"
        Me.dtpDoData.Size = New System.Drawing.Size(85, 20)
        Me.dtpDoData.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(199, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "minut"
        '
        'spcUdalosti
        '
        Me.spcUdalosti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcUdalosti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcUdalosti.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcUdalosti.Location = New System.Drawing.Point(4, 84)
        Me.spcUdalosti.Name = "spcUdalosti"
        Me.spcUdalosti.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcUdalosti.Panel1
        '
        Me.spcUdalosti.Panel1.Controls.Add(Me.dgvUdalosti)
        '
        'spcUdalosti.Panel2
        '
        Me.spcUdalosti.Panel2.Controls.Add(Me.txtTypUdalosti)
        Me.spcUdalosti.Panel2.Controls.Add(Me.Label7)
        Me.spcUdalosti.Panel2.Controls.Add(Me.txtPocitac)
        Me.spcUdalosti.Panel2.Controls.Add(Me.Label6)
        Me.spcUdalosti.Panel2.Controls.Add(Me.txtUzivatel)
        Me.spcUdalosti.Panel2.Controls.Add(Me.Label5)
        Me.spcUdalosti.Panel2.Controls.Add(Me.txtPopisUdalosti)
        Me.spcUdalosti.Panel2.Controls.Add(Me.Label8)
        Me.spcUdalosti.Panel2.Controls.Add(Me.txtDatumCas)
        Me.spcUdalosti.Panel2.Controls.Add(Me.Label4)
        Me.spcUdalosti.Size = New System.Drawing.Size(1200, 562)
        Me.spcUdalosti.SplitterDistance = 413
        Me.spcUdalosti.TabIndex = 7
        '
        'dgvUdalosti
        '
        Me.dgvUdalosti.AllowUserToAddRows = False
        Me.dgvUdalosti.AllowUserToDeleteRows = False
        Me.dgvUdalosti.AllowUserToResizeRows = False
        Me.dgvUdalosti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUdalosti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUdalosti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUdalosti.Location = New System.Drawing.Point(0, 0)
        Me.dgvUdalosti.Name = "dgvUdalosti"
        Me.dgvUdalosti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUdalosti.Size = New System.Drawing.Size(1196, 409)
        Me.dgvUdalosti.TabIndex = 0
        '
        'txtTypUdalosti
        '
        Me.txtTypUdalosti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTypUdalosti.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTypUdalosti.Location = New System.Drawing.Point(402, 20)
        Me.txtTypUdalosti.Name = "txtTypUdalosti"
        Me.txtTypUdalosti.ReadOnly = True
        Me.txtTypUdalosti.Size = New System.Drawing.Size(788, 20)
        Me.txtTypUdalosti.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(402, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Typ události"
        '
        'txtPocitac
        '
        Me.txtPocitac.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPocitac.Location = New System.Drawing.Point(268, 20)
        Me.txtPocitac.Name = "txtPocitac"
        Me.txtPocitac.ReadOnly = True
        Me.txtPocitac.Size = New System.Drawing.Size(128, 20)
        Me.txtPocitac.TabIndex = 1
        Me.txtPocitac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(268, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Počítač"
        '
        'txtUzivatel
        '
        Me.txtUzivatel.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtUzivatel.Location = New System.Drawing.Point(134, 20)
        Me.txtUzivatel.Name = "txtUzivatel"
        Me.txtUzivatel.ReadOnly = True
        Me.txtUzivatel.Size = New System.Drawing.Size(128, 20)
        Me.txtUzivatel.TabIndex = 1
        Me.txtUzivatel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(134, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Uživatel"
        '
        'txtPopisUdalosti
        '
        Me.txtPopisUdalosti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPopisUdalosti.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPopisUdalosti.Location = New System.Drawing.Point(7, 61)
        Me.txtPopisUdalosti.Multiline = True
        Me.txtPopisUdalosti.Name = "txtPopisUdalosti"
        Me.txtPopisUdalosti.ReadOnly = True
        Me.txtPopisUdalosti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPopisUdalosti.Size = New System.Drawing.Size(1183, 75)
        Me.txtPopisUdalosti.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Popis události"
        '
        'txtDatumCas
        '
        Me.txtDatumCas.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDatumCas.Location = New System.Drawing.Point(7, 20)
        Me.txtDatumCas.Name = "txtDatumCas"
        Me.txtDatumCas.ReadOnly = True
        Me.txtDatumCas.Size = New System.Drawing.Size(121, 20)
        Me.txtDatumCas.TabIndex = 1
        Me.txtDatumCas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Datum, čas"
        '
        'btnVymazUdalosti
        '
        Me.btnVymazUdalosti.Location = New System.Drawing.Point(452, 17)
        Me.btnVymazUdalosti.Name = "btnVymazUdalosti"
        Me.btnVymazUdalosti.Size = New System.Drawing.Size(132, 22)
        Me.btnVymazUdalosti.TabIndex = 7
        Me.btnVymazUdalosti.Text = "  Vy&mazat události ..."
        Me.btnVymazUdalosti.UseVisualStyleBackColor = True
        '
        'grbFiltr
        '
        Me.grbFiltr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbFiltr.Controls.Add(Me.lblInfo)
        Me.grbFiltr.Controls.Add(Me.lblPocet)
        Me.grbFiltr.Controls.Add(Me.txtPopisObsahuje)
        Me.grbFiltr.Controls.Add(Me.lblPopisObsahuje)
        Me.grbFiltr.Controls.Add(Me.nudMinuty)
        Me.grbFiltr.Controls.Add(Me.cboTypUbalosti)
        Me.grbFiltr.Controls.Add(Me.btnVymazUdalosti)
        Me.grbFiltr.Controls.Add(Me.btnUlozit)
        Me.grbFiltr.Controls.Add(Me.dtpDoData)
        Me.grbFiltr.Controls.Add(Me.dtpOdData)
        Me.grbFiltr.Controls.Add(Me.Label1)
        Me.grbFiltr.Controls.Add(Me.Label2)
        Me.grbFiltr.Controls.Add(Me.rbtFiltrMinuty)
        Me.grbFiltr.Controls.Add(Me.rbtFiltrDny)
        Me.grbFiltr.Location = New System.Drawing.Point(6, 0)
        Me.grbFiltr.Name = "grbFiltr"
        Me.grbFiltr.Size = New System.Drawing.Size(1198, 80)
        Me.grbFiltr.TabIndex = 9
        Me.grbFiltr.TabStop = False
        Me.grbFiltr.Text = "Zobrazit události:"
        '
        'lblPocet
        '
        Me.lblPocet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocet.Location = New System.Drawing.Point(986, 9)
        Me.lblPocet.Name = "lblPocet"
        Me.lblPocet.Size = New System.Drawing.Size(204, 19)
        Me.lblPocet.TabIndex = 10
        Me.lblPocet.Text = "---"
        Me.lblPocet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPopisObsahuje
        '
        Me.txtPopisObsahuje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPopisObsahuje.Location = New System.Drawing.Point(672, 52)
        Me.txtPopisObsahuje.Name = "txtPopisObsahuje"
        Me.txtPopisObsahuje.Size = New System.Drawing.Size(518, 20)
        Me.txtPopisObsahuje.TabIndex = 9
        '
        'lblPopisObsahuje
        '
        Me.lblPopisObsahuje.AutoSize = True
        Me.lblPopisObsahuje.Location = New System.Drawing.Point(590, 54)
        Me.lblPopisObsahuje.Name = "lblPopisObsahuje"
        Me.lblPopisObsahuje.Size = New System.Drawing.Size(82, 13)
        Me.lblPopisObsahuje.TabIndex = 8
        Me.lblPopisObsahuje.Text = "Popis o&bsahuje:"
        '
        'nudMinuty
        '
        Me.nudMinuty.Location = New System.Drawing.Point(108, 20)
        Me.nudMinuty.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMinuty.Name = "nudMinuty"
        Me.nudMinuty.Size = New System.Drawing.Size(85, 20)
        Me.nudMinuty.TabIndex = 1
        Me.nudMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMinuty.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'rbtFiltrMinuty
        '
        Me.rbtFiltrMinuty.AutoSize = True
        Me.rbtFiltrMinuty.Checked = True
        Me.rbtFiltrMinuty.Location = New System.Drawing.Point(18, 22)
        Me.rbtFiltrMinuty.Name = "rbtFiltrMinuty"
        Me.rbtFiltrMinuty.Size = New System.Drawing.Size(95, 17)
        Me.rbtFiltrMinuty.TabIndex = 0
        Me.rbtFiltrMinuty.TabStop = True
        Me.rbtFiltrMinuty.Text = "za posledních "
        Me.rbtFiltrMinuty.UseVisualStyleBackColor = True
        '
        'rbtFiltrDny
        '
        Me.rbtFiltrDny.AutoSize = True
        Me.rbtFiltrDny.Location = New System.Drawing.Point(18, 52)
        Me.rbtFiltrDny.Name = "rbtFiltrDny"
        Me.rbtFiltrDny.Size = New System.Drawing.Size(86, 17)
        Me.rbtFiltrDny.TabIndex = 2
        Me.rbtFiltrDny.Text = "za dny od-do"
        Me.rbtFiltrDny.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblInfo.Location = New System.Drawing.Point(669, 18)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(353, 18)
        Me.lblInfo.TabIndex = 11
        Me.lblInfo.Text = "Probíhá plnění seznamu událostí - prosím vyčkejte ..."
        Me.lblInfo.Visible = False
        '
        'frmUdalostiLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1210, 650)
        Me.Controls.Add(Me.grbFiltr)
        Me.Controls.Add(Me.spcUdalosti)
        Me.KeyPreview = True
        Me.Name = "frmUdalostiLog"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Události na vazbě Green - Fenix"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.spcUdalosti.Panel1.ResumeLayout(False)
        Me.spcUdalosti.Panel2.ResumeLayout(False)
        Me.spcUdalosti.Panel2.PerformLayout()
        CType(Me.spcUdalosti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcUdalosti.ResumeLayout(False)
        CType(Me.dgvUdalosti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbFiltr.ResumeLayout(False)
        Me.grbFiltr.PerformLayout()
        CType(Me.nudMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUlozit As System.Windows.Forms.Button
    Friend WithEvents cboTypUbalosti As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpOdData As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents spcUdalosti As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvUdalosti As System.Windows.Forms.DataGridView
    Friend WithEvents txtDatumCas As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPocitac As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUzivatel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTypUdalosti As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPopisUdalosti As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnVymazUdalosti As System.Windows.Forms.Button
    Friend WithEvents grbFiltr As System.Windows.Forms.GroupBox
    Friend WithEvents nudMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbtFiltrDny As System.Windows.Forms.RadioButton
    Friend WithEvents rbtFiltrMinuty As System.Windows.Forms.RadioButton
    Friend WithEvents txtPopisObsahuje As System.Windows.Forms.TextBox
    Friend WithEvents lblPopisObsahuje As System.Windows.Forms.Label
    Friend WithEvents lblPocet As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
