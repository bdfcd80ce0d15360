<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRozpocetZadost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozpocetZadost))
        Me.cboTypZadosti = New System.Windows.Forms.ComboBox()
        Me.lblTypZadosti = New System.Windows.Forms.Label()
        Me.btnZadostRozpocet = New System.Windows.Forms.Button()
        Me.lblnazevDavky = New System.Windows.Forms.Label()
        Me.lblDatumDo = New System.Windows.Forms.Label()
        Me.lbldatumOd = New System.Windows.Forms.Label()
        Me.txtNazevdavky = New System.Windows.Forms.TextBox()
        Me.dtpDoData = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdData = New System.Windows.Forms.DateTimePicker()
        Me.dgvDataDavky = New System.Windows.Forms.DataGridView()
        Me.btnZavrit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPocDavka = New System.Windows.Forms.Label()
        Me.cboIco = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        CType(Me.dgvDataDavky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboTypZadosti
        '
        Me.cboTypZadosti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypZadosti.FormattingEnabled = True
        Me.cboTypZadosti.Location = New System.Drawing.Point(392, 38)
        Me.cboTypZadosti.Name = "cboTypZadosti"
        Me.cboTypZadosti.Size = New System.Drawing.Size(295, 21)
        Me.cboTypZadosti.TabIndex = 5
        '
        'lblTypZadosti
        '
        Me.lblTypZadosti.AutoSize = True
        Me.lblTypZadosti.Location = New System.Drawing.Point(313, 41)
        Me.lblTypZadosti.Name = "lblTypZadosti"
        Me.lblTypZadosti.Size = New System.Drawing.Size(64, 13)
        Me.lblTypZadosti.TabIndex = 4
        Me.lblTypZadosti.Text = "Typ žádosti:"
        '
        'btnZadostRozpocet
        '
        Me.btnZadostRozpocet.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZadostRozpocet.Location = New System.Drawing.Point(468, 87)
        Me.btnZadostRozpocet.Name = "btnZadostRozpocet"
        Me.btnZadostRozpocet.Size = New System.Drawing.Size(105, 26)
        Me.btnZadostRozpocet.TabIndex = 12
        Me.btnZadostRozpocet.Text = "&Odeslat žádost"
        Me.btnZadostRozpocet.UseVisualStyleBackColor = True
        '
        'lblnazevDavky
        '
        Me.lblnazevDavky.AutoSize = True
        Me.lblnazevDavky.Location = New System.Drawing.Point(313, 15)
        Me.lblnazevDavky.Name = "lblnazevDavky"
        Me.lblnazevDavky.Size = New System.Drawing.Size(73, 13)
        Me.lblnazevDavky.TabIndex = 0
        Me.lblnazevDavky.Text = "Název dávky:"
        '
        'lblDatumDo
        '
        Me.lblDatumDo.AutoSize = True
        Me.lblDatumDo.Location = New System.Drawing.Point(160, 14)
        Me.lblDatumDo.Name = "lblDatumDo"
        Me.lblDatumDo.Size = New System.Drawing.Size(53, 13)
        Me.lblDatumDo.TabIndex = 10
        Me.lblDatumDo.Text = "Datum do"
        '
        'lbldatumOd
        '
        Me.lbldatumOd.AutoSize = True
        Me.lbldatumOd.Location = New System.Drawing.Point(7, 14)
        Me.lbldatumOd.Name = "lbldatumOd"
        Me.lbldatumOd.Size = New System.Drawing.Size(53, 13)
        Me.lbldatumOd.TabIndex = 8
        Me.lbldatumOd.Text = "Datum od"
        '
        'txtNazevdavky
        '
        Me.txtNazevdavky.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNazevdavky.Location = New System.Drawing.Point(392, 12)
        Me.txtNazevdavky.MaxLength = 250
        Me.txtNazevdavky.Name = "txtNazevdavky"
        Me.txtNazevdavky.Size = New System.Drawing.Size(295, 20)
        Me.txtNazevdavky.TabIndex = 1
        '
        'dtpDoData
        '
        Me.dtpDoData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDoData.Location = New System.Drawing.Point(219, 12)
        Me.dtpDoData.Name = "dtpDoData"
        Me.dtpDoData.Size = New System.Drawing.Size(88, 20)
        Me.dtpDoData.TabIndex = 11
        '
        'dtpOdData
        '
        Me.dtpOdData.Enabled = False
        Me.dtpOdData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOdData.Location = New System.Drawing.Point(66, 12)
        Me.dtpOdData.Name = "dtpOdData"
        Me.dtpOdData.Size = New System.Drawing.Size(88, 20)
        Me.dtpOdData.TabIndex = 9
        '
        'dgvDataDavky
        '
        Me.dgvDataDavky.AllowUserToAddRows = False
        Me.dgvDataDavky.AllowUserToDeleteRows = False
        Me.dgvDataDavky.AllowUserToResizeRows = False
        Me.dgvDataDavky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDataDavky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDataDavky.Location = New System.Drawing.Point(10, 166)
        Me.dgvDataDavky.Name = "dgvDataDavky"
        Me.dgvDataDavky.RowHeadersVisible = False
        Me.dgvDataDavky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDataDavky.Size = New System.Drawing.Size(503, 84)
        Me.dgvDataDavky.TabIndex = 7
        '
        'btnZavrit
        '
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(582, 87)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(105, 26)
        Me.btnZavrit.TabIndex = 13
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Načtená data dávky"
        '
        'lblPocDavka
        '
        Me.lblPocDavka.Location = New System.Drawing.Point(409, 150)
        Me.lblPocDavka.Name = "lblPocDavka"
        Me.lblPocDavka.Size = New System.Drawing.Size(104, 13)
        Me.lblPocDavka.TabIndex = 15
        Me.lblPocDavka.Text = "---"
        Me.lblPocDavka.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboIco
        '
        Me.cboIco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIco.FormattingEnabled = True
        Me.cboIco.Location = New System.Drawing.Point(66, 38)
        Me.cboIco.Name = "cboIco"
        Me.cboIco.Size = New System.Drawing.Size(241, 21)
        Me.cboIco.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "IČO:"
        '
        'grbCara
        '
        Me.grbCara.Location = New System.Drawing.Point(12, 74)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(680, 4)
        Me.grbCara.TabIndex = 16
        Me.grbCara.TabStop = False
        '
        'frmRozpocetZadost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(704, 119)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.cboIco)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnZavrit)
        Me.Controls.Add(Me.dgvDataDavky)
        Me.Controls.Add(Me.cboTypZadosti)
        Me.Controls.Add(Me.lblPocDavka)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTypZadosti)
        Me.Controls.Add(Me.btnZadostRozpocet)
        Me.Controls.Add(Me.lblnazevDavky)
        Me.Controls.Add(Me.lblDatumDo)
        Me.Controls.Add(Me.lbldatumOd)
        Me.Controls.Add(Me.txtNazevdavky)
        Me.Controls.Add(Me.dtpDoData)
        Me.Controls.Add(Me.dtpOdData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRozpocetZadost"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Žádost o rozpočet/čerpání rozpočtu z RISRE"
        CType(Me.dgvDataDavky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboTypZadosti As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypZadosti As System.Windows.Forms.Label
    Friend WithEvents btnZadostRozpocet As System.Windows.Forms.Button
    Friend WithEvents lblnazevDavky As System.Windows.Forms.Label
    Friend WithEvents lblDatumDo As System.Windows.Forms.Label
    Friend WithEvents lbldatumOd As System.Windows.Forms.Label
    Friend WithEvents txtNazevdavky As System.Windows.Forms.TextBox
    Friend WithEvents dtpDoData As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdData As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvDataDavky As System.Windows.Forms.DataGridView
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPocDavka As System.Windows.Forms.Label
    Friend WithEvents cboIco As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
End Class
