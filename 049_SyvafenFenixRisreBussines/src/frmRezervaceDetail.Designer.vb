<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRezervaceDetail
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.btnZavrit = New System.Windows.Forms.Button()
        Me.dgvRadkyRezervace = New System.Windows.Forms.DataGridView()
        Me.txtRok = New System.Windows.Forms.TextBox()
        Me.txtIco = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTyp = New System.Windows.Forms.TextBox()
        Me.txtCisloRezervaceEkis = New System.Windows.Forms.TextBox()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDruh = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDatAktRozpoctu = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPoznamka = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPopis = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtZakazka = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtKontrola = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtStavEkis = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtStavRis = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtIdentifikatorRis = New System.Windows.Forms.TextBox()
        Me.txtPorizeno = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtLoginPoridil = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtInkaso = New System.Windows.Forms.TextBox()
        Me.txtUcet = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtKodBan = New System.Windows.Forms.TextBox()
        Me.txtUcetMaj = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtVariabilniSymbol = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtSpecifickySymbol = New System.Windows.Forms.TextBox()
        Me.tbcRezervace = New System.Windows.Forms.TabControl()
        Me.tpgRezervace = New System.Windows.Forms.TabPage()
        Me.tpgObjednavka = New System.Windows.Forms.TabPage()
        Me.txtObjDatSchvaleni = New System.Windows.Forms.TextBox()
        Me.txtObjSchvalil = New System.Windows.Forms.TextBox()
        Me.txtObjAdresa = New System.Windows.Forms.TextBox()
        Me.txtObjDodavatel = New System.Windows.Forms.TextBox()
        Me.txtObjPoznamka = New System.Windows.Forms.TextBox()
        Me.txtObjText = New System.Windows.Forms.TextBox()
        Me.txtObjStav = New System.Windows.Forms.TextBox()
        Me.txtObjDatDodani = New System.Windows.Forms.TextBox()
        Me.txtObjSr = New System.Windows.Forms.TextBox()
        Me.txtObjTyp = New System.Windows.Forms.TextBox()
        Me.txtObjCislo = New System.Windows.Forms.TextBox()
        Me.txtObjDatVystaveni = New System.Windows.Forms.TextBox()
        Me.txtObjRok = New System.Windows.Forms.TextBox()
        Me.txtObjId = New System.Windows.Forms.TextBox()
        Me.dgvRadkyObjednavky = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        CType(Me.dgvRadkyRezervace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcRezervace.SuspendLayout()
        Me.tpgRezervace.SuspendLayout()
        Me.tpgObjednavka.SuspendLayout()
        CType(Me.dgvRadkyObjednavky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(7, 267)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(1102, 5)
        Me.grbCara.TabIndex = 7
        Me.grbCara.TabStop = False
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(1021, 645)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(95, 27)
        Me.btnZavrit.TabIndex = 6
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'dgvRadkyRezervace
        '
        Me.dgvRadkyRezervace.AllowUserToAddRows = False
        Me.dgvRadkyRezervace.AllowUserToDeleteRows = False
        Me.dgvRadkyRezervace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvRadkyRezervace.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRadkyRezervace.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRadkyRezervace.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRadkyRezervace.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRadkyRezervace.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRadkyRezervace.Location = New System.Drawing.Point(6, 285)
        Me.dgvRadkyRezervace.Name = "dgvRadkyRezervace"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRadkyRezervace.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRadkyRezervace.RowHeadersVisible = False
        Me.dgvRadkyRezervace.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRadkyRezervace.Size = New System.Drawing.Size(1105, 313)
        Me.dgvRadkyRezervace.TabIndex = 8
        '
        'txtRok
        '
        Me.txtRok.Location = New System.Drawing.Point(259, 28)
        Me.txtRok.Name = "txtRok"
        Me.txtRok.ReadOnly = True
        Me.txtRok.Size = New System.Drawing.Size(65, 20)
        Me.txtRok.TabIndex = 14
        Me.txtRok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIco
        '
        Me.txtIco.Location = New System.Drawing.Point(137, 28)
        Me.txtIco.Name = "txtIco"
        Me.txtIco.ReadOnly = True
        Me.txtIco.Size = New System.Drawing.Size(100, 20)
        Me.txtIco.TabIndex = 16
        Me.txtIco.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(259, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Rok"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(137, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "IČO"
        '
        'txtTyp
        '
        Me.txtTyp.Location = New System.Drawing.Point(464, 28)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(71, 20)
        Me.txtTyp.TabIndex = 17
        Me.txtTyp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCisloRezervaceEkis
        '
        Me.txtCisloRezervaceEkis.Location = New System.Drawing.Point(344, 28)
        Me.txtCisloRezervaceEkis.Name = "txtCisloRezervaceEkis"
        Me.txtCisloRezervaceEkis.ReadOnly = True
        Me.txtCisloRezervaceEkis.Size = New System.Drawing.Size(103, 20)
        Me.txtCisloRezervaceEkis.TabIndex = 18
        Me.txtCisloRezervaceEkis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(16, 28)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(100, 20)
        Me.txtId.TabIndex = 15
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(464, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Typ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(344, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Číslo rezervace EKIS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Id"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(554, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Druh"
        '
        'txtDruh
        '
        Me.txtDruh.Location = New System.Drawing.Point(554, 28)
        Me.txtDruh.Name = "txtDruh"
        Me.txtDruh.ReadOnly = True
        Me.txtDruh.Size = New System.Drawing.Size(71, 20)
        Me.txtDruh.TabIndex = 17
        Me.txtDruh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(642, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Datum akt.rozpočtu"
        '
        'txtDatAktRozpoctu
        '
        Me.txtDatAktRozpoctu.Location = New System.Drawing.Point(642, 28)
        Me.txtDatAktRozpoctu.Name = "txtDatAktRozpoctu"
        Me.txtDatAktRozpoctu.ReadOnly = True
        Me.txtDatAktRozpoctu.Size = New System.Drawing.Size(100, 20)
        Me.txtDatAktRozpoctu.TabIndex = 17
        Me.txtDatAktRozpoctu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Poznámka"
        '
        'txtPoznamka
        '
        Me.txtPoznamka.Location = New System.Drawing.Point(13, 162)
        Me.txtPoznamka.Name = "txtPoznamka"
        Me.txtPoznamka.ReadOnly = True
        Me.txtPoznamka.Size = New System.Drawing.Size(726, 20)
        Me.txtPoznamka.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Popis"
        '
        'txtPopis
        '
        Me.txtPopis.Location = New System.Drawing.Point(10, 201)
        Me.txtPopis.Multiline = True
        Me.txtPopis.Name = "txtPopis"
        Me.txtPopis.ReadOnly = True
        Me.txtPopis.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPopis.Size = New System.Drawing.Size(729, 56)
        Me.txtPopis.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Zakázka"
        '
        'txtZakazka
        '
        Me.txtZakazka.Location = New System.Drawing.Point(13, 70)
        Me.txtZakazka.Name = "txtZakazka"
        Me.txtZakazka.ReadOnly = True
        Me.txtZakazka.Size = New System.Drawing.Size(100, 20)
        Me.txtZakazka.TabIndex = 16
        Me.txtZakazka.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(137, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Kontrola"
        '
        'txtKontrola
        '
        Me.txtKontrola.Location = New System.Drawing.Point(137, 70)
        Me.txtKontrola.Name = "txtKontrola"
        Me.txtKontrola.ReadOnly = True
        Me.txtKontrola.Size = New System.Drawing.Size(100, 20)
        Me.txtKontrola.TabIndex = 16
        Me.txtKontrola.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(259, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Stav EKIS"
        '
        'txtStavEkis
        '
        Me.txtStavEkis.Location = New System.Drawing.Point(259, 70)
        Me.txtStavEkis.Name = "txtStavEkis"
        Me.txtStavEkis.ReadOnly = True
        Me.txtStavEkis.Size = New System.Drawing.Size(56, 20)
        Me.txtStavEkis.TabIndex = 16
        Me.txtStavEkis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(332, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Stav RIS"
        '
        'txtStavRis
        '
        Me.txtStavRis.Location = New System.Drawing.Point(332, 70)
        Me.txtStavRis.Name = "txtStavRis"
        Me.txtStavRis.ReadOnly = True
        Me.txtStavRis.Size = New System.Drawing.Size(50, 20)
        Me.txtStavRis.TabIndex = 16
        Me.txtStavRis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(401, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Identifikátor RIS"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(509, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Pořízeno"
        '
        'txtIdentifikatorRis
        '
        Me.txtIdentifikatorRis.Location = New System.Drawing.Point(401, 70)
        Me.txtIdentifikatorRis.Name = "txtIdentifikatorRis"
        Me.txtIdentifikatorRis.ReadOnly = True
        Me.txtIdentifikatorRis.Size = New System.Drawing.Size(88, 20)
        Me.txtIdentifikatorRis.TabIndex = 16
        Me.txtIdentifikatorRis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPorizeno
        '
        Me.txtPorizeno.Location = New System.Drawing.Point(509, 70)
        Me.txtPorizeno.Name = "txtPorizeno"
        Me.txtPorizeno.ReadOnly = True
        Me.txtPorizeno.Size = New System.Drawing.Size(75, 20)
        Me.txtPorizeno.TabIndex = 16
        Me.txtPorizeno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(592, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Pořídil"
        '
        'txtLoginPoridil
        '
        Me.txtLoginPoridil.Location = New System.Drawing.Point(595, 70)
        Me.txtLoginPoridil.Name = "txtLoginPoridil"
        Me.txtLoginPoridil.ReadOnly = True
        Me.txtLoginPoridil.Size = New System.Drawing.Size(147, 20)
        Me.txtLoginPoridil.TabIndex = 16
        Me.txtLoginPoridil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 99)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Inkaso"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(62, 99)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Účet"
        '
        'txtInkaso
        '
        Me.txtInkaso.Location = New System.Drawing.Point(13, 115)
        Me.txtInkaso.Name = "txtInkaso"
        Me.txtInkaso.ReadOnly = True
        Me.txtInkaso.Size = New System.Drawing.Size(39, 20)
        Me.txtInkaso.TabIndex = 16
        Me.txtInkaso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUcet
        '
        Me.txtUcet.Location = New System.Drawing.Point(62, 115)
        Me.txtUcet.Name = "txtUcet"
        Me.txtUcet.ReadOnly = True
        Me.txtUcet.Size = New System.Drawing.Size(142, 20)
        Me.txtUcet.TabIndex = 16
        Me.txtUcet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(210, 99)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Kód b."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(259, 99)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Účet majitele"
        '
        'txtKodBan
        '
        Me.txtKodBan.Location = New System.Drawing.Point(210, 115)
        Me.txtKodBan.Name = "txtKodBan"
        Me.txtKodBan.ReadOnly = True
        Me.txtKodBan.Size = New System.Drawing.Size(39, 20)
        Me.txtKodBan.TabIndex = 16
        Me.txtKodBan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUcetMaj
        '
        Me.txtUcetMaj.Location = New System.Drawing.Point(259, 115)
        Me.txtUcetMaj.Name = "txtUcetMaj"
        Me.txtUcetMaj.ReadOnly = True
        Me.txtUcetMaj.Size = New System.Drawing.Size(142, 20)
        Me.txtUcetMaj.TabIndex = 16
        Me.txtUcetMaj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(418, 99)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 13)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Variabilní symbol"
        '
        'txtVariabilniSymbol
        '
        Me.txtVariabilniSymbol.Location = New System.Drawing.Point(418, 115)
        Me.txtVariabilniSymbol.Name = "txtVariabilniSymbol"
        Me.txtVariabilniSymbol.ReadOnly = True
        Me.txtVariabilniSymbol.Size = New System.Drawing.Size(166, 20)
        Me.txtVariabilniSymbol.TabIndex = 16
        Me.txtVariabilniSymbol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(595, 99)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Specifický symbol"
        '
        'txtSpecifickySymbol
        '
        Me.txtSpecifickySymbol.Location = New System.Drawing.Point(595, 115)
        Me.txtSpecifickySymbol.Name = "txtSpecifickySymbol"
        Me.txtSpecifickySymbol.ReadOnly = True
        Me.txtSpecifickySymbol.Size = New System.Drawing.Size(147, 20)
        Me.txtSpecifickySymbol.TabIndex = 16
        Me.txtSpecifickySymbol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbcRezervace
        '
        Me.tbcRezervace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcRezervace.Controls.Add(Me.tpgRezervace)
        Me.tbcRezervace.Controls.Add(Me.tpgObjednavka)
        Me.tbcRezervace.ItemSize = New System.Drawing.Size(120, 26)
        Me.tbcRezervace.Location = New System.Drawing.Point(3, 3)
        Me.tbcRezervace.Name = "tbcRezervace"
        Me.tbcRezervace.Padding = New System.Drawing.Point(40, 3)
        Me.tbcRezervace.SelectedIndex = 0
        Me.tbcRezervace.Size = New System.Drawing.Size(1125, 638)
        Me.tbcRezervace.TabIndex = 19
        '
        'tpgRezervace
        '
        Me.tpgRezervace.Controls.Add(Me.txtPoznamka)
        Me.tpgRezervace.Controls.Add(Me.txtPopis)
        Me.tpgRezervace.Controls.Add(Me.txtSpecifickySymbol)
        Me.tpgRezervace.Controls.Add(Me.txtVariabilniSymbol)
        Me.tpgRezervace.Controls.Add(Me.txtUcetMaj)
        Me.tpgRezervace.Controls.Add(Me.txtUcet)
        Me.tpgRezervace.Controls.Add(Me.txtKodBan)
        Me.tpgRezervace.Controls.Add(Me.txtInkaso)
        Me.tpgRezervace.Controls.Add(Me.txtLoginPoridil)
        Me.tpgRezervace.Controls.Add(Me.txtPorizeno)
        Me.tpgRezervace.Controls.Add(Me.txtIdentifikatorRis)
        Me.tpgRezervace.Controls.Add(Me.txtStavRis)
        Me.tpgRezervace.Controls.Add(Me.txtStavEkis)
        Me.tpgRezervace.Controls.Add(Me.txtKontrola)
        Me.tpgRezervace.Controls.Add(Me.txtZakazka)
        Me.tpgRezervace.Controls.Add(Me.txtRok)
        Me.tpgRezervace.Controls.Add(Me.txtId)
        Me.tpgRezervace.Controls.Add(Me.txtCisloRezervaceEkis)
        Me.tpgRezervace.Controls.Add(Me.txtTyp)
        Me.tpgRezervace.Controls.Add(Me.txtDruh)
        Me.tpgRezervace.Controls.Add(Me.txtDatAktRozpoctu)
        Me.tpgRezervace.Controls.Add(Me.txtIco)
        Me.tpgRezervace.Controls.Add(Me.Label2)
        Me.tpgRezervace.Controls.Add(Me.grbCara)
        Me.tpgRezervace.Controls.Add(Me.dgvRadkyRezervace)
        Me.tpgRezervace.Controls.Add(Me.Label6)
        Me.tpgRezervace.Controls.Add(Me.Label4)
        Me.tpgRezervace.Controls.Add(Me.Label16)
        Me.tpgRezervace.Controls.Add(Me.Label1)
        Me.tpgRezervace.Controls.Add(Me.Label15)
        Me.tpgRezervace.Controls.Add(Me.Label7)
        Me.tpgRezervace.Controls.Add(Me.Label13)
        Me.tpgRezervace.Controls.Add(Me.Label8)
        Me.tpgRezervace.Controls.Add(Me.Label14)
        Me.tpgRezervace.Controls.Add(Me.Label9)
        Me.tpgRezervace.Controls.Add(Me.Label22)
        Me.tpgRezervace.Controls.Add(Me.Label3)
        Me.tpgRezervace.Controls.Add(Me.Label5)
        Me.tpgRezervace.Controls.Add(Me.Label21)
        Me.tpgRezervace.Controls.Add(Me.Label10)
        Me.tpgRezervace.Controls.Add(Me.Label20)
        Me.tpgRezervace.Controls.Add(Me.Label17)
        Me.tpgRezervace.Controls.Add(Me.Label12)
        Me.tpgRezervace.Controls.Add(Me.Label11)
        Me.tpgRezervace.Controls.Add(Me.Label18)
        Me.tpgRezervace.Controls.Add(Me.Label19)
        Me.tpgRezervace.Location = New System.Drawing.Point(4, 30)
        Me.tpgRezervace.Name = "tpgRezervace"
        Me.tpgRezervace.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgRezervace.Size = New System.Drawing.Size(1117, 604)
        Me.tpgRezervace.TabIndex = 0
        Me.tpgRezervace.Text = "Rezervace"
        Me.tpgRezervace.UseVisualStyleBackColor = True
        '
        'tpgObjednavka
        '
        Me.tpgObjednavka.Controls.Add(Me.txtObjDatSchvaleni)
        Me.tpgObjednavka.Controls.Add(Me.txtObjSchvalil)
        Me.tpgObjednavka.Controls.Add(Me.txtObjAdresa)
        Me.tpgObjednavka.Controls.Add(Me.txtObjDodavatel)
        Me.tpgObjednavka.Controls.Add(Me.txtObjPoznamka)
        Me.tpgObjednavka.Controls.Add(Me.txtObjText)
        Me.tpgObjednavka.Controls.Add(Me.txtObjStav)
        Me.tpgObjednavka.Controls.Add(Me.txtObjDatDodani)
        Me.tpgObjednavka.Controls.Add(Me.txtObjSr)
        Me.tpgObjednavka.Controls.Add(Me.txtObjTyp)
        Me.tpgObjednavka.Controls.Add(Me.txtObjCislo)
        Me.tpgObjednavka.Controls.Add(Me.txtObjDatVystaveni)
        Me.tpgObjednavka.Controls.Add(Me.txtObjRok)
        Me.tpgObjednavka.Controls.Add(Me.txtObjId)
        Me.tpgObjednavka.Controls.Add(Me.dgvRadkyObjednavky)
        Me.tpgObjednavka.Controls.Add(Me.GroupBox1)
        Me.tpgObjednavka.Controls.Add(Me.Label29)
        Me.tpgObjednavka.Controls.Add(Me.Label28)
        Me.tpgObjednavka.Controls.Add(Me.Label31)
        Me.tpgObjednavka.Controls.Add(Me.Label36)
        Me.tpgObjednavka.Controls.Add(Me.Label35)
        Me.tpgObjednavka.Controls.Add(Me.Label34)
        Me.tpgObjednavka.Controls.Add(Me.Label26)
        Me.tpgObjednavka.Controls.Add(Me.Label27)
        Me.tpgObjednavka.Controls.Add(Me.Label30)
        Me.tpgObjednavka.Controls.Add(Me.Label33)
        Me.tpgObjednavka.Controls.Add(Me.Label24)
        Me.tpgObjednavka.Controls.Add(Me.Label25)
        Me.tpgObjednavka.Controls.Add(Me.Label32)
        Me.tpgObjednavka.Controls.Add(Me.Label23)
        Me.tpgObjednavka.Location = New System.Drawing.Point(4, 30)
        Me.tpgObjednavka.Name = "tpgObjednavka"
        Me.tpgObjednavka.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgObjednavka.Size = New System.Drawing.Size(1117, 604)
        Me.tpgObjednavka.TabIndex = 1
        Me.tpgObjednavka.Text = "Objednávka"
        Me.tpgObjednavka.UseVisualStyleBackColor = True
        '
        'txtObjDatSchvaleni
        '
        Me.txtObjDatSchvaleni.Location = New System.Drawing.Point(7, 147)
        Me.txtObjDatSchvaleni.Name = "txtObjDatSchvaleni"
        Me.txtObjDatSchvaleni.ReadOnly = True
        Me.txtObjDatSchvaleni.Size = New System.Drawing.Size(89, 20)
        Me.txtObjDatSchvaleni.TabIndex = 1
        '
        'txtObjSchvalil
        '
        Me.txtObjSchvalil.Location = New System.Drawing.Point(112, 147)
        Me.txtObjSchvalil.Name = "txtObjSchvalil"
        Me.txtObjSchvalil.ReadOnly = True
        Me.txtObjSchvalil.Size = New System.Drawing.Size(154, 20)
        Me.txtObjSchvalil.TabIndex = 1
        '
        'txtObjAdresa
        '
        Me.txtObjAdresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObjAdresa.Location = New System.Drawing.Point(7, 107)
        Me.txtObjAdresa.Name = "txtObjAdresa"
        Me.txtObjAdresa.ReadOnly = True
        Me.txtObjAdresa.Size = New System.Drawing.Size(1102, 20)
        Me.txtObjAdresa.TabIndex = 1
        '
        'txtObjDodavatel
        '
        Me.txtObjDodavatel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObjDodavatel.Location = New System.Drawing.Point(7, 64)
        Me.txtObjDodavatel.Name = "txtObjDodavatel"
        Me.txtObjDodavatel.ReadOnly = True
        Me.txtObjDodavatel.Size = New System.Drawing.Size(1102, 20)
        Me.txtObjDodavatel.TabIndex = 1
        '
        'txtObjPoznamka
        '
        Me.txtObjPoznamka.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObjPoznamka.Location = New System.Drawing.Point(6, 280)
        Me.txtObjPoznamka.Multiline = True
        Me.txtObjPoznamka.Name = "txtObjPoznamka"
        Me.txtObjPoznamka.ReadOnly = True
        Me.txtObjPoznamka.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObjPoznamka.Size = New System.Drawing.Size(1104, 50)
        Me.txtObjPoznamka.TabIndex = 1
        '
        'txtObjText
        '
        Me.txtObjText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObjText.Location = New System.Drawing.Point(5, 190)
        Me.txtObjText.Multiline = True
        Me.txtObjText.Name = "txtObjText"
        Me.txtObjText.ReadOnly = True
        Me.txtObjText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObjText.Size = New System.Drawing.Size(1104, 71)
        Me.txtObjText.TabIndex = 1
        '
        'txtObjStav
        '
        Me.txtObjStav.Location = New System.Drawing.Point(623, 22)
        Me.txtObjStav.Name = "txtObjStav"
        Me.txtObjStav.ReadOnly = True
        Me.txtObjStav.Size = New System.Drawing.Size(100, 20)
        Me.txtObjStav.TabIndex = 1
        '
        'txtObjDatDodani
        '
        Me.txtObjDatDodani.Location = New System.Drawing.Point(419, 22)
        Me.txtObjDatDodani.Name = "txtObjDatDodani"
        Me.txtObjDatDodani.ReadOnly = True
        Me.txtObjDatDodani.Size = New System.Drawing.Size(89, 20)
        Me.txtObjDatDodani.TabIndex = 1
        '
        'txtObjSr
        '
        Me.txtObjSr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObjSr.Location = New System.Drawing.Point(729, 23)
        Me.txtObjSr.Name = "txtObjSr"
        Me.txtObjSr.ReadOnly = True
        Me.txtObjSr.Size = New System.Drawing.Size(380, 20)
        Me.txtObjSr.TabIndex = 1
        '
        'txtObjTyp
        '
        Me.txtObjTyp.Location = New System.Drawing.Point(514, 22)
        Me.txtObjTyp.Name = "txtObjTyp"
        Me.txtObjTyp.ReadOnly = True
        Me.txtObjTyp.Size = New System.Drawing.Size(100, 20)
        Me.txtObjTyp.TabIndex = 1
        '
        'txtObjCislo
        '
        Me.txtObjCislo.Location = New System.Drawing.Point(147, 22)
        Me.txtObjCislo.Name = "txtObjCislo"
        Me.txtObjCislo.ReadOnly = True
        Me.txtObjCislo.Size = New System.Drawing.Size(175, 20)
        Me.txtObjCislo.TabIndex = 1
        '
        'txtObjDatVystaveni
        '
        Me.txtObjDatVystaveni.Location = New System.Drawing.Point(328, 22)
        Me.txtObjDatVystaveni.Name = "txtObjDatVystaveni"
        Me.txtObjDatVystaveni.ReadOnly = True
        Me.txtObjDatVystaveni.Size = New System.Drawing.Size(85, 20)
        Me.txtObjDatVystaveni.TabIndex = 1
        '
        'txtObjRok
        '
        Me.txtObjRok.Location = New System.Drawing.Point(75, 22)
        Me.txtObjRok.Name = "txtObjRok"
        Me.txtObjRok.ReadOnly = True
        Me.txtObjRok.Size = New System.Drawing.Size(62, 20)
        Me.txtObjRok.TabIndex = 1
        '
        'txtObjId
        '
        Me.txtObjId.Location = New System.Drawing.Point(7, 23)
        Me.txtObjId.Name = "txtObjId"
        Me.txtObjId.ReadOnly = True
        Me.txtObjId.Size = New System.Drawing.Size(62, 20)
        Me.txtObjId.TabIndex = 1
        '
        'dgvRadkyObjednavky
        '
        Me.dgvRadkyObjednavky.AllowUserToAddRows = False
        Me.dgvRadkyObjednavky.AllowUserToDeleteRows = False
        Me.dgvRadkyObjednavky.AllowUserToOrderColumns = True
        Me.dgvRadkyObjednavky.AllowUserToResizeRows = False
        Me.dgvRadkyObjednavky.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvRadkyObjednavky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRadkyObjednavky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRadkyObjednavky.Location = New System.Drawing.Point(7, 347)
        Me.dgvRadkyObjednavky.Name = "dgvRadkyObjednavky"
        Me.dgvRadkyObjednavky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRadkyObjednavky.Size = New System.Drawing.Size(1104, 251)
        Me.dgvRadkyObjednavky.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 336)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1102, 5)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 90)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(40, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Adresa"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(4, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(105, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Dodavatel/odběratel"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(620, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(87, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Stav objednávky"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 264)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(57, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Poznámka"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 173)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(28, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Text"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(88, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Datum schválení"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(416, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Datum dodání "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(726, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Správce rozpočtu"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(511, 5)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(83, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Typ objednávky"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(109, 130)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(44, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Schválil"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(144, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Číslo objednávky"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(325, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Datum vystavení"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(72, 5)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Rok"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Id"
        '
        'frmRezervaceDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(1128, 675)
        Me.Controls.Add(Me.tbcRezervace)
        Me.Controls.Add(Me.btnZavrit)
        Me.MinimizeBox = False
        Me.Name = "frmRezervaceDetail"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Detail rezervace rozpočtu a objednávky"
        CType(Me.dgvRadkyRezervace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcRezervace.ResumeLayout(False)
        Me.tpgRezervace.ResumeLayout(False)
        Me.tpgRezervace.PerformLayout()
        Me.tpgObjednavka.ResumeLayout(False)
        Me.tpgObjednavka.PerformLayout()
        CType(Me.dgvRadkyObjednavky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents dgvRadkyRezervace As System.Windows.Forms.DataGridView
    Friend WithEvents txtRok As System.Windows.Forms.TextBox
    Friend WithEvents txtIco As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTyp As System.Windows.Forms.TextBox
    Friend WithEvents txtCisloRezervaceEkis As System.Windows.Forms.TextBox
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDruh As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDatAktRozpoctu As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPoznamka As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPopis As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtZakazka As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtKontrola As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtStavEkis As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtStavRis As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtIdentifikatorRis As System.Windows.Forms.TextBox
    Friend WithEvents txtPorizeno As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtLoginPoridil As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtInkaso As System.Windows.Forms.TextBox
    Friend WithEvents txtUcet As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtKodBan As System.Windows.Forms.TextBox
    Friend WithEvents txtUcetMaj As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtVariabilniSymbol As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSpecifickySymbol As System.Windows.Forms.TextBox
    Friend WithEvents tbcRezervace As System.Windows.Forms.TabControl
    Friend WithEvents tpgRezervace As System.Windows.Forms.TabPage
    Friend WithEvents tpgObjednavka As System.Windows.Forms.TabPage
    Friend WithEvents dgvRadkyObjednavky As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObjDatDodani As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtObjCislo As System.Windows.Forms.TextBox
    Friend WithEvents txtObjDatVystaveni As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtObjId As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtObjDodavatel As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtObjSr As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtObjAdresa As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtObjStav As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtObjTyp As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtObjRok As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtObjDatSchvaleni As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtObjSchvalil As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtObjPoznamka As System.Windows.Forms.TextBox
    Friend WithEvents txtObjText As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label

End Class
