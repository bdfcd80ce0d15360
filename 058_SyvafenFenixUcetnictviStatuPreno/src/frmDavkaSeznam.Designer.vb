<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDavkaSeznam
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
        Me.grbFiltr = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.spcKontejner = New System.Windows.Forms.SplitContainer()
        Me.dgvDavky = New System.Windows.Forms.DataGridView()
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.btnZobrazitXML = New System.Windows.Forms.Button()
        Me.txtPocitac = New System.Windows.Forms.TextBox()
        Me.txtUzivatel = New System.Windows.Forms.TextBox()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCasDokonceni = New System.Windows.Forms.TextBox()
        Me.txtCasZahajeni = New System.Windows.Forms.TextBox()
        Me.txtTypDavky = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvVykazy = New System.Windows.Forms.DataGridView()
        Me.grbFiltr.SuspendLayout()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvDavky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDetail.SuspendLayout()
        CType(Me.dgvVykazy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbFiltr
        '
        Me.grbFiltr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbFiltr.Controls.Add(Me.Label8)
        Me.grbFiltr.Controls.Add(Me.Label7)
        Me.grbFiltr.Controls.Add(Me.dtpDo)
        Me.grbFiltr.Controls.Add(Me.dtpOd)
        Me.grbFiltr.Location = New System.Drawing.Point(6, 4)
        Me.grbFiltr.Name = "grbFiltr"
        Me.grbFiltr.Size = New System.Drawing.Size(891, 55)
        Me.grbFiltr.TabIndex = 1
        Me.grbFiltr.TabStop = False
        Me.grbFiltr.Text = "Vybrat dávky"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(161, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Do data:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Od data:"
        '
        'dtpDo
        '
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDo.Location = New System.Drawing.Point(215, 22)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Size = New System.Drawing.Size(88, 20)
        Me.dtpDo.TabIndex = 0
        '
        'dtpOd
        '
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOd.Location = New System.Drawing.Point(67, 22)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(88, 20)
        Me.dtpOd.TabIndex = 0
        '
        'spcKontejner
        '
        Me.spcKontejner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcKontejner.Location = New System.Drawing.Point(6, 65)
        Me.spcKontejner.Name = "spcKontejner"
        '
        'spcKontejner.Panel1
        '
        Me.spcKontejner.Panel1.Controls.Add(Me.dgvDavky)
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.grbDetail)
        Me.spcKontejner.Size = New System.Drawing.Size(898, 508)
        Me.spcKontejner.SplitterDistance = 420
        Me.spcKontejner.TabIndex = 4
        '
        'dgvDavky
        '
        Me.dgvDavky.AllowUserToAddRows = False
        Me.dgvDavky.AllowUserToDeleteRows = False
        Me.dgvDavky.AllowUserToResizeRows = False
        Me.dgvDavky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDavky.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDavky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDavky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDavky.Location = New System.Drawing.Point(3, 3)
        Me.dgvDavky.MultiSelect = False
        Me.dgvDavky.Name = "dgvDavky"
        Me.dgvDavky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDavky.Size = New System.Drawing.Size(411, 502)
        Me.dgvDavky.TabIndex = 0
        '
        'grbDetail
        '
        Me.grbDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbDetail.Controls.Add(Me.btnZobrazitXML)
        Me.grbDetail.Controls.Add(Me.txtPocitac)
        Me.grbDetail.Controls.Add(Me.txtUzivatel)
        Me.grbDetail.Controls.Add(Me.txtId)
        Me.grbDetail.Controls.Add(Me.Label6)
        Me.grbDetail.Controls.Add(Me.Label5)
        Me.grbDetail.Controls.Add(Me.Label4)
        Me.grbDetail.Controls.Add(Me.txtCasDokonceni)
        Me.grbDetail.Controls.Add(Me.txtCasZahajeni)
        Me.grbDetail.Controls.Add(Me.txtTypDavky)
        Me.grbDetail.Controls.Add(Me.Label3)
        Me.grbDetail.Controls.Add(Me.Label2)
        Me.grbDetail.Controls.Add(Me.Label1)
        Me.grbDetail.Controls.Add(Me.dgvVykazy)
        Me.grbDetail.Location = New System.Drawing.Point(4, 4)
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.Size = New System.Drawing.Size(463, 501)
        Me.grbDetail.TabIndex = 1
        Me.grbDetail.TabStop = False
        Me.grbDetail.Text = "Detail dávky"
        '
        'btnZobrazitXML
        '
        Me.btnZobrazitXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitXML.Location = New System.Drawing.Point(346, 469)
        Me.btnZobrazitXML.Name = "btnZobrazitXML"
        Me.btnZobrazitXML.Size = New System.Drawing.Size(103, 23)
        Me.btnZobrazitXML.TabIndex = 16
        Me.btnZobrazitXML.Text = " Zobrazit XML ..."
        Me.btnZobrazitXML.UseVisualStyleBackColor = True
        '
        'txtPocitac
        '
        Me.txtPocitac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPocitac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPocitac.ForeColor = System.Drawing.Color.Navy
        Me.txtPocitac.Location = New System.Drawing.Point(189, 115)
        Me.txtPocitac.Name = "txtPocitac"
        Me.txtPocitac.ReadOnly = True
        Me.txtPocitac.Size = New System.Drawing.Size(260, 20)
        Me.txtPocitac.TabIndex = 13
        Me.txtPocitac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUzivatel
        '
        Me.txtUzivatel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUzivatel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUzivatel.ForeColor = System.Drawing.Color.Navy
        Me.txtUzivatel.Location = New System.Drawing.Point(189, 76)
        Me.txtUzivatel.Name = "txtUzivatel"
        Me.txtUzivatel.ReadOnly = True
        Me.txtUzivatel.Size = New System.Drawing.Size(260, 20)
        Me.txtUzivatel.TabIndex = 14
        Me.txtUzivatel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtId
        '
        Me.txtId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtId.ForeColor = System.Drawing.Color.Navy
        Me.txtId.Location = New System.Drawing.Point(189, 37)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(260, 20)
        Me.txtId.TabIndex = 15
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(186, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Počítač:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(186, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Uživatel:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Číslo dávky:"
        '
        'txtCasDokonceni
        '
        Me.txtCasDokonceni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCasDokonceni.ForeColor = System.Drawing.Color.Navy
        Me.txtCasDokonceni.Location = New System.Drawing.Point(15, 115)
        Me.txtCasDokonceni.Name = "txtCasDokonceni"
        Me.txtCasDokonceni.ReadOnly = True
        Me.txtCasDokonceni.Size = New System.Drawing.Size(158, 20)
        Me.txtCasDokonceni.TabIndex = 7
        Me.txtCasDokonceni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCasZahajeni
        '
        Me.txtCasZahajeni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCasZahajeni.ForeColor = System.Drawing.Color.Navy
        Me.txtCasZahajeni.Location = New System.Drawing.Point(15, 76)
        Me.txtCasZahajeni.Name = "txtCasZahajeni"
        Me.txtCasZahajeni.ReadOnly = True
        Me.txtCasZahajeni.Size = New System.Drawing.Size(158, 20)
        Me.txtCasZahajeni.TabIndex = 8
        Me.txtCasZahajeni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTypDavky
        '
        Me.txtTypDavky.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTypDavky.ForeColor = System.Drawing.Color.Navy
        Me.txtTypDavky.Location = New System.Drawing.Point(15, 37)
        Me.txtTypDavky.Name = "txtTypDavky"
        Me.txtTypDavky.ReadOnly = True
        Me.txtTypDavky.Size = New System.Drawing.Size(158, 20)
        Me.txtTypDavky.TabIndex = 9
        Me.txtTypDavky.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Zpracování dokončeno:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Zpracování zahájeno:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Typ dávky:"
        '
        'dgvVykazy
        '
        Me.dgvVykazy.AllowUserToAddRows = False
        Me.dgvVykazy.AllowUserToDeleteRows = False
        Me.dgvVykazy.AllowUserToResizeRows = False
        Me.dgvVykazy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVykazy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvVykazy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVykazy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVykazy.Location = New System.Drawing.Point(6, 154)
        Me.dgvVykazy.Name = "dgvVykazy"
        Me.dgvVykazy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVykazy.Size = New System.Drawing.Size(451, 308)
        Me.dgvVykazy.TabIndex = 0
        '
        'frmDavkaSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 585)
        Me.Controls.Add(Me.spcKontejner)
        Me.Controls.Add(Me.grbFiltr)
        Me.Name = "frmDavkaSeznam"
        Me.Text = "Přehled dávek XML výkazů"
        Me.grbFiltr.ResumeLayout(False)
        Me.grbFiltr.PerformLayout()
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvDavky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDetail.ResumeLayout(False)
        Me.grbDetail.PerformLayout()
        CType(Me.dgvVykazy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbFiltr As System.Windows.Forms.GroupBox
    Friend WithEvents spcKontejner As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDavky As System.Windows.Forms.DataGridView
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents dgvVykazy As System.Windows.Forms.DataGridView
    Friend WithEvents txtCasDokonceni As System.Windows.Forms.TextBox
    Friend WithEvents txtCasZahajeni As System.Windows.Forms.TextBox
    Friend WithEvents txtTypDavky As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPocitac As System.Windows.Forms.TextBox
    Friend WithEvents txtUzivatel As System.Windows.Forms.TextBox
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnZobrazitXML As System.Windows.Forms.Button
End Class
