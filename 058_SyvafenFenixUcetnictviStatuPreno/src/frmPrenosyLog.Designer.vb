<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrenosyLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrenosyLog))
        Me.dgvPrenosyLog = New System.Windows.Forms.DataGridView()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.lblOdData = New System.Windows.Forms.Label()
        Me.lblDoData = New System.Windows.Forms.Label()
        Me.cboTypVykazu = New System.Windows.Forms.ComboBox()
        Me.lblTypVykazu = New System.Windows.Forms.Label()
        Me.rbtUjVybrana = New System.Windows.Forms.RadioButton()
        Me.rbtUjVsechny = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboUcetniJednotka = New System.Windows.Forms.ComboBox()
        Me.cboVysledek = New System.Windows.Forms.ComboBox()
        Me.lblVysledek = New System.Windows.Forms.Label()
        Me.lblZaznamy = New System.Windows.Forms.Label()
        Me.lblPocet = New System.Windows.Forms.Label()
        Me.btnUlozitProtokol = New System.Windows.Forms.Button()
        Me.btnZobrazitObalku = New System.Windows.Forms.Button()
        Me.btnZobrazitZpravu = New System.Windows.Forms.Button()
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        CType(Me.dgvPrenosyLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvPrenosyLog
        '
        Me.dgvPrenosyLog.AllowUserToAddRows = False
        Me.dgvPrenosyLog.AllowUserToDeleteRows = False
        Me.dgvPrenosyLog.AllowUserToOrderColumns = True
        Me.dgvPrenosyLog.AllowUserToResizeRows = False
        Me.dgvPrenosyLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrenosyLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrenosyLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrenosyLog.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPrenosyLog.Location = New System.Drawing.Point(4, 89)
        Me.dgvPrenosyLog.MultiSelect = False
        Me.dgvPrenosyLog.Name = "dgvPrenosyLog"
        Me.dgvPrenosyLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrenosyLog.Size = New System.Drawing.Size(767, 380)
        Me.dgvPrenosyLog.TabIndex = 0
        '
        'dtpOd
        '
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOd.Location = New System.Drawing.Point(60, 6)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(88, 20)
        Me.dtpOd.TabIndex = 5
        '
        'dtpDo
        '
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDo.Location = New System.Drawing.Point(208, 6)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Size = New System.Drawing.Size(88, 20)
        Me.dtpDo.TabIndex = 7
        '
        'lblOdData
        '
        Me.lblOdData.AutoSize = True
        Me.lblOdData.Location = New System.Drawing.Point(7, 10)
        Me.lblOdData.Name = "lblOdData"
        Me.lblOdData.Size = New System.Drawing.Size(48, 13)
        Me.lblOdData.TabIndex = 4
        Me.lblOdData.Text = "&Od data:"
        '
        'lblDoData
        '
        Me.lblDoData.AutoSize = True
        Me.lblDoData.Location = New System.Drawing.Point(154, 10)
        Me.lblDoData.Name = "lblDoData"
        Me.lblDoData.Size = New System.Drawing.Size(48, 13)
        Me.lblDoData.TabIndex = 6
        Me.lblDoData.Text = "Do dat&a:"
        '
        'cboTypVykazu
        '
        Me.cboTypVykazu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypVykazu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypVykazu.FormattingEnabled = True
        Me.cboTypVykazu.Location = New System.Drawing.Point(521, 6)
        Me.cboTypVykazu.Name = "cboTypVykazu"
        Me.cboTypVykazu.Size = New System.Drawing.Size(250, 21)
        Me.cboTypVykazu.Sorted = True
        Me.cboTypVykazu.TabIndex = 13
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.AutoSize = True
        Me.lblTypVykazu.Location = New System.Drawing.Point(450, 9)
        Me.lblTypVykazu.Name = "lblTypVykazu"
        Me.lblTypVykazu.Size = New System.Drawing.Size(65, 13)
        Me.lblTypVykazu.TabIndex = 12
        Me.lblTypVykazu.Text = "Typ &výkazu:"
        '
        'rbtUjVybrana
        '
        Me.rbtUjVybrana.AutoSize = True
        Me.rbtUjVybrana.Location = New System.Drawing.Point(198, 34)
        Me.rbtUjVybrana.Name = "rbtUjVybrana"
        Me.rbtUjVybrana.Size = New System.Drawing.Size(99, 17)
        Me.rbtUjVybrana.TabIndex = 16
        Me.rbtUjVybrana.Text = "jen vybraná Ú&J:"
        Me.rbtUjVybrana.UseVisualStyleBackColor = True
        '
        'rbtUjVsechny
        '
        Me.rbtUjVsechny.AutoSize = True
        Me.rbtUjVsechny.Checked = True
        Me.rbtUjVsechny.Location = New System.Drawing.Point(102, 34)
        Me.rbtUjVsechny.Name = "rbtUjVsechny"
        Me.rbtUjVsechny.Size = New System.Drawing.Size(82, 17)
        Me.rbtUjVsechny.TabIndex = 15
        Me.rbtUjVsechny.TabStop = True
        Me.rbtUjVsechny.Text = "&Všechny ÚJ"
        Me.rbtUjVsechny.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Účetní jednotky:"
        '
        'cboUcetniJednotka
        '
        Me.cboUcetniJednotka.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboUcetniJednotka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUcetniJednotka.Enabled = False
        Me.cboUcetniJednotka.FormattingEnabled = True
        Me.cboUcetniJednotka.Location = New System.Drawing.Point(299, 33)
        Me.cboUcetniJednotka.Name = "cboUcetniJednotka"
        Me.cboUcetniJednotka.Size = New System.Drawing.Size(472, 21)
        Me.cboUcetniJednotka.TabIndex = 17
        '
        'cboVysledek
        '
        Me.cboVysledek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVysledek.FormattingEnabled = True
        Me.cboVysledek.Items.AddRange(New Object() {"(všechny)", "Úspěšné", "Neúspěšné"})
        Me.cboVysledek.Location = New System.Drawing.Point(358, 6)
        Me.cboVysledek.Name = "cboVysledek"
        Me.cboVysledek.Size = New System.Drawing.Size(86, 21)
        Me.cboVysledek.TabIndex = 18
        '
        'lblVysledek
        '
        Me.lblVysledek.AutoSize = True
        Me.lblVysledek.Location = New System.Drawing.Point(302, 10)
        Me.lblVysledek.Name = "lblVysledek"
        Me.lblVysledek.Size = New System.Drawing.Size(53, 13)
        Me.lblVysledek.TabIndex = 19
        Me.lblVysledek.Text = "Výsledek:"
        '
        'lblZaznamy
        '
        Me.lblZaznamy.AutoSize = True
        Me.lblZaznamy.Location = New System.Drawing.Point(10, 74)
        Me.lblZaznamy.Name = "lblZaznamy"
        Me.lblZaznamy.Size = New System.Drawing.Size(113, 13)
        Me.lblZaznamy.TabIndex = 20
        Me.lblZaznamy.Text = "Záznamy o přenosech"
        '
        'lblPocet
        '
        Me.lblPocet.AutoSize = True
        Me.lblPocet.Location = New System.Drawing.Point(127, 74)
        Me.lblPocet.Name = "lblPocet"
        Me.lblPocet.Size = New System.Drawing.Size(48, 13)
        Me.lblPocet.TabIndex = 21
        Me.lblPocet.Text = "(xxx/xxx)"
        '
        'btnUlozitProtokol
        '
        Me.btnUlozitProtokol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUlozitProtokol.Location = New System.Drawing.Point(662, 60)
        Me.btnUlozitProtokol.Name = "btnUlozitProtokol"
        Me.btnUlozitProtokol.Size = New System.Drawing.Size(109, 23)
        Me.btnUlozitProtokol.TabIndex = 22
        Me.btnUlozitProtokol.Text = "Uložit protokol ..."
        Me.btnUlozitProtokol.UseVisualStyleBackColor = True
        '
        'btnZobrazitObalku
        '
        Me.btnZobrazitObalku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitObalku.Location = New System.Drawing.Point(524, 60)
        Me.btnZobrazitObalku.Name = "btnZobrazitObalku"
        Me.btnZobrazitObalku.Size = New System.Drawing.Size(132, 23)
        Me.btnZobrazitObalku.TabIndex = 23
        Me.btnZobrazitObalku.Text = "Zobrazit kom.obálku ..."
        Me.btnZobrazitObalku.UseVisualStyleBackColor = True
        '
        'btnZobrazitZpravu
        '
        Me.btnZobrazitZpravu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitZpravu.Location = New System.Drawing.Point(386, 60)
        Me.btnZobrazitZpravu.Name = "btnZobrazitZpravu"
        Me.btnZobrazitZpravu.Size = New System.Drawing.Size(132, 23)
        Me.btnZobrazitZpravu.TabIndex = 24
        Me.btnZobrazitZpravu.Text = "Zobrazit XML výkaz ..."
        Me.btnZobrazitZpravu.UseVisualStyleBackColor = True
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbPrubeh.Location = New System.Drawing.Point(0, 467)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(773, 14)
        Me.pgbPrubeh.Step = 1
        Me.pgbPrubeh.TabIndex = 25
        Me.pgbPrubeh.Visible = False
        '
        'frmPrenosyLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 481)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.Controls.Add(Me.btnZobrazitZpravu)
        Me.Controls.Add(Me.btnZobrazitObalku)
        Me.Controls.Add(Me.btnUlozitProtokol)
        Me.Controls.Add(Me.cboVysledek)
        Me.Controls.Add(Me.cboTypVykazu)
        Me.Controls.Add(Me.lblTypVykazu)
        Me.Controls.Add(Me.rbtUjVybrana)
        Me.Controls.Add(Me.rbtUjVsechny)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboUcetniJednotka)
        Me.Controls.Add(Me.dtpOd)
        Me.Controls.Add(Me.dtpDo)
        Me.Controls.Add(Me.lblOdData)
        Me.Controls.Add(Me.lblDoData)
        Me.Controls.Add(Me.dgvPrenosyLog)
        Me.Controls.Add(Me.lblVysledek)
        Me.Controls.Add(Me.lblPocet)
        Me.Controls.Add(Me.lblZaznamy)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrenosyLog"
        Me.Text = "Protokol o přenosech"
        CType(Me.dgvPrenosyLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvPrenosyLog As System.Windows.Forms.DataGridView
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOdData As System.Windows.Forms.Label
    Friend WithEvents lblDoData As System.Windows.Forms.Label
    Friend WithEvents cboTypVykazu As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypVykazu As System.Windows.Forms.Label
    Friend WithEvents rbtUjVybrana As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUjVsechny As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboUcetniJednotka As System.Windows.Forms.ComboBox
    Friend WithEvents cboVysledek As System.Windows.Forms.ComboBox
    Friend WithEvents lblVysledek As System.Windows.Forms.Label
    Friend WithEvents lblZaznamy As System.Windows.Forms.Label
    Friend WithEvents lblPocet As System.Windows.Forms.Label
    Friend WithEvents btnUlozitProtokol As System.Windows.Forms.Button
    Friend WithEvents btnZobrazitObalku As System.Windows.Forms.Button
    Friend WithEvents btnZobrazitZpravu As System.Windows.Forms.Button
    Friend WithEvents pgbPrubeh As System.Windows.Forms.ProgressBar
End Class
