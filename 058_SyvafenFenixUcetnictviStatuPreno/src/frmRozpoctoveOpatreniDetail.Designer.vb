<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRozpoctoveOpatreniDetail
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
    Me.btnZavrit = New System.Windows.Forms.Button()
    Me.tbcRopDetail = New System.Windows.Forms.TabControl()
    Me.tpgRadky = New System.Windows.Forms.TabPage()
    Me.dgvRadkyRop = New System.Windows.Forms.DataGridView()
    Me.tpgStavy = New System.Windows.Forms.TabPage()
    Me.dgvStavyRop = New System.Windows.Forms.DataGridView()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtId = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtIco = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtKapitola = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtRok = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtCisloRo = New System.Windows.Forms.TextBox()
    Me.txtTypOperace = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txtDatumRo = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txtAhlavickaCislo = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.txtAhlavickaRok = New System.Windows.Forms.TextBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.txtCjOss = New System.Windows.Forms.TextBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.txtPracovnikOss = New System.Windows.Forms.TextBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.txtCjKapitola = New System.Windows.Forms.TextBox()
    Me.txtPracovnikKapitola = New System.Windows.Forms.TextBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.txtTextRo = New System.Windows.Forms.TextBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.txtTextDoprovodny = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.txtDatumPorizeni = New System.Windows.Forms.TextBox()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.txtLoginPorizeni = New System.Windows.Forms.TextBox()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.txtDatumPrijeti = New System.Windows.Forms.TextBox()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.txtDatumChevid = New System.Windows.Forms.TextBox()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.txtIdentifikatorRis = New System.Windows.Forms.TextBox()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.txtDruhDokladu = New System.Windows.Forms.TextBox()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.txtRozKapRis = New System.Windows.Forms.TextBox()
    Me.grbCara = New System.Windows.Forms.GroupBox()
    Me.txtRZamRok = New System.Windows.Forms.TextBox()
    Me.txtRZamObdobi = New System.Windows.Forms.TextBox()
    Me.lblRZamTitle = New System.Windows.Forms.Label()
    Me.lblRZamRok = New System.Windows.Forms.Label()
    Me.lblRZamObdobi = New System.Windows.Forms.Label()
    Me.tbcRopDetail.SuspendLayout()
    Me.tpgRadky.SuspendLayout()
    CType(Me.dgvRadkyRop, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tpgStavy.SuspendLayout()
    CType(Me.dgvStavyRop, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btnZavrit
    '
    Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnZavrit.Location = New System.Drawing.Point(952, 542)
    Me.btnZavrit.Name = "btnZavrit"
    Me.btnZavrit.Size = New System.Drawing.Size(95, 27)
    Me.btnZavrit.TabIndex = 0
    Me.btnZavrit.Text = "Zavřít"
    Me.btnZavrit.UseVisualStyleBackColor = true
    '
    'tbcRopDetail
    '
    Me.tbcRopDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.tbcRopDetail.Controls.Add(Me.tpgRadky)
    Me.tbcRopDetail.Controls.Add(Me.tpgStavy)
    Me.tbcRopDetail.ItemSize = New System.Drawing.Size(120, 25)
    Me.tbcRopDetail.Location = New System.Drawing.Point(3, 236)
    Me.tbcRopDetail.Name = "tbcRopDetail"
    Me.tbcRopDetail.Padding = New System.Drawing.Point(45, 3)
    Me.tbcRopDetail.SelectedIndex = 0
    Me.tbcRopDetail.Size = New System.Drawing.Size(1050, 300)
    Me.tbcRopDetail.TabIndex = 1
    '
    'tpgRadky
    '
    Me.tpgRadky.Controls.Add(Me.dgvRadkyRop)
    Me.tpgRadky.Location = New System.Drawing.Point(4, 29)
    Me.tpgRadky.Name = "tpgRadky"
    Me.tpgRadky.Padding = New System.Windows.Forms.Padding(3)
    Me.tpgRadky.Size = New System.Drawing.Size(1042, 267)
    Me.tpgRadky.TabIndex = 0
    Me.tpgRadky.Text = "Řádky ROP"
    Me.tpgRadky.UseVisualStyleBackColor = true
    '
    'dgvRadkyRop
    '
    Me.dgvRadkyRop.AllowUserToAddRows = false
    Me.dgvRadkyRop.AllowUserToDeleteRows = false
    Me.dgvRadkyRop.AllowUserToResizeRows = false
    Me.dgvRadkyRop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.dgvRadkyRop.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.dgvRadkyRop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvRadkyRop.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgvRadkyRop.Location = New System.Drawing.Point(7, 22)
    Me.dgvRadkyRop.MultiSelect = false
    Me.dgvRadkyRop.Name = "dgvRadkyRop"
    Me.dgvRadkyRop.RowHeadersVisible = false
    Me.dgvRadkyRop.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvRadkyRop.Size = New System.Drawing.Size(1027, 239)
    Me.dgvRadkyRop.TabIndex = 0
    '
    'tpgStavy
    '
    Me.tpgStavy.Controls.Add(Me.dgvStavyRop)
    Me.tpgStavy.Location = New System.Drawing.Point(4, 29)
    Me.tpgStavy.Name = "tpgStavy"
    Me.tpgStavy.Padding = New System.Windows.Forms.Padding(3)
    Me.tpgStavy.Size = New System.Drawing.Size(1042, 267)
    Me.tpgStavy.TabIndex = 1
    Me.tpgStavy.Text = "Stavy ROP"
    Me.tpgStavy.UseVisualStyleBackColor = true
    '
    'dgvStavyRop
    '
    Me.dgvStavyRop.AllowUserToAddRows = false
    Me.dgvStavyRop.AllowUserToDeleteRows = false
    Me.dgvStavyRop.AllowUserToResizeRows = false
    Me.dgvStavyRop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.dgvStavyRop.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.dgvStavyRop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvStavyRop.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgvStavyRop.Location = New System.Drawing.Point(7, 22)
    Me.dgvStavyRop.MultiSelect = false
    Me.dgvStavyRop.Name = "dgvStavyRop"
    Me.dgvStavyRop.RowHeadersVisible = false
    Me.dgvStavyRop.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvStavyRop.Size = New System.Drawing.Size(959, 177)
    Me.dgvStavyRop.TabIndex = 1
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Location = New System.Drawing.Point(12, 6)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(16, 13)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Id"
    '
    'txtId
    '
    Me.txtId.Location = New System.Drawing.Point(12, 22)
    Me.txtId.Name = "txtId"
    Me.txtId.ReadOnly = true
    Me.txtId.Size = New System.Drawing.Size(100, 20)
    Me.txtId.TabIndex = 4
    Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label3
    '
    Me.Label3.AutoSize = true
    Me.Label3.Location = New System.Drawing.Point(133, 6)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(25, 13)
    Me.Label3.TabIndex = 3
    Me.Label3.Text = "IČO"
    '
    'txtIco
    '
    Me.txtIco.Location = New System.Drawing.Point(133, 22)
    Me.txtIco.Name = "txtIco"
    Me.txtIco.ReadOnly = true
    Me.txtIco.Size = New System.Drawing.Size(100, 20)
    Me.txtIco.TabIndex = 4
    Me.txtIco.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.Label4.Location = New System.Drawing.Point(252, 6)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(45, 13)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Kapitola"
    '
    'txtKapitola
    '
    Me.txtKapitola.Location = New System.Drawing.Point(252, 22)
    Me.txtKapitola.Name = "txtKapitola"
    Me.txtKapitola.ReadOnly = true
    Me.txtKapitola.Size = New System.Drawing.Size(71, 20)
    Me.txtKapitola.TabIndex = 4
    Me.txtKapitola.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label5
    '
    Me.Label5.AutoSize = true
    Me.Label5.Location = New System.Drawing.Point(341, 6)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(27, 13)
    Me.Label5.TabIndex = 3
    Me.Label5.Text = "Rok"
    '
    'txtRok
    '
    Me.txtRok.Location = New System.Drawing.Point(341, 22)
    Me.txtRok.Name = "txtRok"
    Me.txtRok.ReadOnly = true
    Me.txtRok.Size = New System.Drawing.Size(65, 20)
    Me.txtRok.TabIndex = 4
    Me.txtRok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label6
    '
    Me.Label6.AutoSize = true
    Me.Label6.Location = New System.Drawing.Point(426, 6)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(50, 13)
    Me.Label6.TabIndex = 3
    Me.Label6.Text = "Číslo RO"
    '
    'Label7
    '
    Me.Label7.AutoSize = true
    Me.Label7.Location = New System.Drawing.Point(666, 6)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(67, 13)
    Me.Label7.TabIndex = 3
    Me.Label7.Text = "Typ operace"
    '
    'txtCisloRo
    '
    Me.txtCisloRo.Location = New System.Drawing.Point(426, 22)
    Me.txtCisloRo.Name = "txtCisloRo"
    Me.txtCisloRo.ReadOnly = true
    Me.txtCisloRo.Size = New System.Drawing.Size(103, 20)
    Me.txtCisloRo.TabIndex = 4
    Me.txtCisloRo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtTypOperace
    '
    Me.txtTypOperace.Location = New System.Drawing.Point(666, 22)
    Me.txtTypOperace.Name = "txtTypOperace"
    Me.txtTypOperace.ReadOnly = true
    Me.txtTypOperace.Size = New System.Drawing.Size(100, 20)
    Me.txtTypOperace.TabIndex = 4
    Me.txtTypOperace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label8
    '
    Me.Label8.AutoSize = true
    Me.Label8.Location = New System.Drawing.Point(547, 6)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(57, 13)
    Me.Label8.TabIndex = 3
    Me.Label8.Text = "Datum RO"
    '
    'txtDatumRo
    '
    Me.txtDatumRo.Location = New System.Drawing.Point(547, 22)
    Me.txtDatumRo.Name = "txtDatumRo"
    Me.txtDatumRo.ReadOnly = true
    Me.txtDatumRo.Size = New System.Drawing.Size(100, 20)
    Me.txtDatumRo.TabIndex = 4
    Me.txtDatumRo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label9
    '
    Me.Label9.AutoSize = true
    Me.Label9.Location = New System.Drawing.Point(880, 6)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(83, 13)
    Me.Label9.TabIndex = 3
    Me.Label9.Text = "A-hlavička číslo"
    '
    'txtAhlavickaCislo
    '
    Me.txtAhlavickaCislo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.txtAhlavickaCislo.Location = New System.Drawing.Point(880, 22)
    Me.txtAhlavickaCislo.Name = "txtAhlavickaCislo"
    Me.txtAhlavickaCislo.ReadOnly = true
    Me.txtAhlavickaCislo.Size = New System.Drawing.Size(160, 20)
    Me.txtAhlavickaCislo.TabIndex = 4
    Me.txtAhlavickaCislo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label10
    '
    Me.Label10.AutoSize = true
    Me.Label10.Location = New System.Drawing.Point(784, 6)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(75, 13)
    Me.Label10.TabIndex = 3
    Me.Label10.Text = "A-hlavička rok"
    '
    'txtAhlavickaRok
    '
    Me.txtAhlavickaRok.Location = New System.Drawing.Point(784, 22)
    Me.txtAhlavickaRok.Name = "txtAhlavickaRok"
    Me.txtAhlavickaRok.ReadOnly = true
    Me.txtAhlavickaRok.Size = New System.Drawing.Size(75, 20)
    Me.txtAhlavickaRok.TabIndex = 4
    Me.txtAhlavickaRok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label11
    '
    Me.Label11.AutoSize = true
    Me.Label11.Location = New System.Drawing.Point(12, 46)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(98, 13)
    Me.Label11.TabIndex = 3
    Me.Label11.Text = "Číslo jednací  OSS"
    '
    'txtCjOss
    '
    Me.txtCjOss.Location = New System.Drawing.Point(12, 62)
    Me.txtCjOss.Name = "txtCjOss"
    Me.txtCjOss.ReadOnly = true
    Me.txtCjOss.Size = New System.Drawing.Size(221, 20)
    Me.txtCjOss.TabIndex = 4
    Me.txtCjOss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label12
    '
    Me.Label12.AutoSize = true
    Me.Label12.Location = New System.Drawing.Point(252, 46)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(82, 13)
    Me.Label12.TabIndex = 3
    Me.Label12.Text = "Pracovník OSS"
    '
    'txtPracovnikOss
    '
    Me.txtPracovnikOss.Location = New System.Drawing.Point(252, 62)
    Me.txtPracovnikOss.Name = "txtPracovnikOss"
    Me.txtPracovnikOss.ReadOnly = true
    Me.txtPracovnikOss.Size = New System.Drawing.Size(277, 20)
    Me.txtPracovnikOss.TabIndex = 4
    Me.txtPracovnikOss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label13
    '
    Me.Label13.AutoSize = true
    Me.Label13.Location = New System.Drawing.Point(547, 46)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(113, 13)
    Me.Label13.TabIndex = 3
    Me.Label13.Text = "Číslo jednací  kapitola"
    '
    'Label14
    '
    Me.Label14.AutoSize = true
    Me.Label14.Location = New System.Drawing.Point(787, 46)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(97, 13)
    Me.Label14.TabIndex = 3
    Me.Label14.Text = "Pracovník kapitola"
    '
    'txtCjKapitola
    '
    Me.txtCjKapitola.Location = New System.Drawing.Point(547, 62)
    Me.txtCjKapitola.Name = "txtCjKapitola"
    Me.txtCjKapitola.ReadOnly = true
    Me.txtCjKapitola.Size = New System.Drawing.Size(221, 20)
    Me.txtCjKapitola.TabIndex = 4
    Me.txtCjKapitola.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtPracovnikKapitola
    '
    Me.txtPracovnikKapitola.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.txtPracovnikKapitola.Location = New System.Drawing.Point(787, 62)
    Me.txtPracovnikKapitola.Name = "txtPracovnikKapitola"
    Me.txtPracovnikKapitola.ReadOnly = true
    Me.txtPracovnikKapitola.Size = New System.Drawing.Size(253, 20)
    Me.txtPracovnikKapitola.TabIndex = 4
    Me.txtPracovnikKapitola.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label15
    '
    Me.Label15.AutoSize = true
    Me.Label15.Location = New System.Drawing.Point(12, 85)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(47, 13)
    Me.Label15.TabIndex = 3
    Me.Label15.Text = "Text RO"
    '
    'txtTextRo
    '
    Me.txtTextRo.Location = New System.Drawing.Point(12, 101)
    Me.txtTextRo.Name = "txtTextRo"
    Me.txtTextRo.ReadOnly = true
    Me.txtTextRo.Size = New System.Drawing.Size(394, 20)
    Me.txtTextRo.TabIndex = 4
    Me.txtTextRo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label16
    '
    Me.Label16.AutoSize = true
    Me.Label16.Location = New System.Drawing.Point(12, 127)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(104, 13)
    Me.Label16.TabIndex = 3
    Me.Label16.Text = "Doprovodný text RO"
    '
    'txtTextDoprovodny
    '
    Me.txtTextDoprovodny.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.txtTextDoprovodny.Location = New System.Drawing.Point(12, 143)
    Me.txtTextDoprovodny.Multiline = true
    Me.txtTextDoprovodny.Name = "txtTextDoprovodny"
    Me.txtTextDoprovodny.ReadOnly = true
    Me.txtTextDoprovodny.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtTextDoprovodny.Size = New System.Drawing.Size(1028, 39)
    Me.txtTextDoprovodny.TabIndex = 4
    '
    'Label17
    '
    Me.Label17.AutoSize = true
    Me.Label17.Location = New System.Drawing.Point(11, 185)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(82, 13)
    Me.Label17.TabIndex = 3
    Me.Label17.Text = "Datum pořízení"
    '
    'txtDatumPorizeni
    '
    Me.txtDatumPorizeni.Location = New System.Drawing.Point(11, 201)
    Me.txtDatumPorizeni.Name = "txtDatumPorizeni"
    Me.txtDatumPorizeni.ReadOnly = true
    Me.txtDatumPorizeni.Size = New System.Drawing.Size(100, 20)
    Me.txtDatumPorizeni.TabIndex = 4
    Me.txtDatumPorizeni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label18
    '
    Me.Label18.AutoSize = true
    Me.Label18.Location = New System.Drawing.Point(132, 185)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(38, 13)
    Me.Label18.TabIndex = 3
    Me.Label18.Text = "Pořídil"
    '
    'txtLoginPorizeni
    '
    Me.txtLoginPorizeni.Location = New System.Drawing.Point(132, 201)
    Me.txtLoginPorizeni.Name = "txtLoginPorizeni"
    Me.txtLoginPorizeni.ReadOnly = true
    Me.txtLoginPorizeni.Size = New System.Drawing.Size(274, 20)
    Me.txtLoginPorizeni.TabIndex = 4
    Me.txtLoginPorizeni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label19
    '
    Me.Label19.AutoSize = true
    Me.Label19.Location = New System.Drawing.Point(546, 85)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(89, 13)
    Me.Label19.TabIndex = 3
    Me.Label19.Text = "Datum přijetí RIS"
    '
    'txtDatumPrijeti
    '
    Me.txtDatumPrijeti.Location = New System.Drawing.Point(546, 101)
    Me.txtDatumPrijeti.Name = "txtDatumPrijeti"
    Me.txtDatumPrijeti.ReadOnly = true
    Me.txtDatumPrijeti.Size = New System.Drawing.Size(100, 20)
    Me.txtDatumPrijeti.TabIndex = 4
    Me.txtDatumPrijeti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label20
    '
    Me.Label20.AutoSize = true
    Me.Label20.Location = New System.Drawing.Point(667, 85)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(97, 13)
    Me.Label20.TabIndex = 3
    Me.Label20.Text = "Datum ch.evid.RIS"
    '
    'txtDatumChevid
    '
    Me.txtDatumChevid.Location = New System.Drawing.Point(667, 101)
    Me.txtDatumChevid.Name = "txtDatumChevid"
    Me.txtDatumChevid.ReadOnly = true
    Me.txtDatumChevid.Size = New System.Drawing.Size(100, 20)
    Me.txtDatumChevid.TabIndex = 4
    Me.txtDatumChevid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label21
    '
    Me.Label21.AutoSize = true
    Me.Label21.Location = New System.Drawing.Point(903, 85)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(83, 13)
    Me.Label21.TabIndex = 3
    Me.Label21.Text = "Identifikátor RIS"
    '
    'txtIdentifikatorRis
    '
    Me.txtIdentifikatorRis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.txtIdentifikatorRis.Location = New System.Drawing.Point(903, 101)
    Me.txtIdentifikatorRis.Name = "txtIdentifikatorRis"
    Me.txtIdentifikatorRis.ReadOnly = true
    Me.txtIdentifikatorRis.Size = New System.Drawing.Size(137, 20)
    Me.txtIdentifikatorRis.TabIndex = 4
    Me.txtIdentifikatorRis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label22
    '
    Me.Label22.AutoSize = true
    Me.Label22.Location = New System.Drawing.Point(427, 85)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(92, 13)
    Me.Label22.TabIndex = 3
    Me.Label22.Text = "Druh dokladu RIS"
    '
    'txtDruhDokladu
    '
    Me.txtDruhDokladu.Location = New System.Drawing.Point(427, 101)
    Me.txtDruhDokladu.Name = "txtDruhDokladu"
    Me.txtDruhDokladu.ReadOnly = true
    Me.txtDruhDokladu.Size = New System.Drawing.Size(100, 20)
    Me.txtDruhDokladu.TabIndex = 4
    Me.txtDruhDokladu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label23
    '
    Me.Label23.AutoSize = true
    Me.Label23.Location = New System.Drawing.Point(784, 85)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(90, 13)
    Me.Label23.TabIndex = 3
    Me.Label23.Text = "Číslo roz.kap.RIS"
    '
    'txtRozKapRis
    '
    Me.txtRozKapRis.Location = New System.Drawing.Point(784, 101)
    Me.txtRozKapRis.Name = "txtRozKapRis"
    Me.txtRozKapRis.ReadOnly = true
    Me.txtRozKapRis.Size = New System.Drawing.Size(100, 20)
    Me.txtRozKapRis.TabIndex = 4
    Me.txtRozKapRis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'grbCara
    '
    Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.grbCara.Location = New System.Drawing.Point(10, 227)
    Me.grbCara.Name = "grbCara"
    Me.grbCara.Size = New System.Drawing.Size(1031, 3)
    Me.grbCara.TabIndex = 5
    Me.grbCara.TabStop = false
    '
    'txtRZamRok
    '
    Me.txtRZamRok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.txtRZamRok.Location = New System.Drawing.Point(919, 201)
    Me.txtRZamRok.Name = "txtRZamRok"
    Me.txtRZamRok.ReadOnly = true
    Me.txtRZamRok.Size = New System.Drawing.Size(57, 20)
    Me.txtRZamRok.TabIndex = 6
    Me.txtRZamRok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtRZamObdobi
    '
    Me.txtRZamObdobi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.txtRZamObdobi.Location = New System.Drawing.Point(999, 201)
    Me.txtRZamObdobi.Name = "txtRZamObdobi"
    Me.txtRZamObdobi.ReadOnly = true
    Me.txtRZamObdobi.Size = New System.Drawing.Size(41, 20)
    Me.txtRZamObdobi.TabIndex = 7
    Me.txtRZamObdobi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblRZamTitle
    '
    Me.lblRZamTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.lblRZamTitle.AutoSize = true
    Me.lblRZamTitle.Location = New System.Drawing.Point(761, 185)
    Me.lblRZamTitle.Name = "lblRZamTitle"
    Me.lblRZamTitle.Size = New System.Drawing.Size(126, 13)
    Me.lblRZamTitle.TabIndex = 8
    Me.lblRZamTitle.Text = "Regulace zaměstnanosti:"
    '
    'lblRZamRok
    '
    Me.lblRZamRok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.lblRZamRok.AutoSize = true
    Me.lblRZamRok.Location = New System.Drawing.Point(922, 185)
    Me.lblRZamRok.Name = "lblRZamRok"
    Me.lblRZamRok.Size = New System.Drawing.Size(27, 13)
    Me.lblRZamRok.TabIndex = 9
    Me.lblRZamRok.Text = "Rok"
    '
    'lblRZamObdobi
    '
    Me.lblRZamObdobi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.lblRZamObdobi.AutoSize = true
    Me.lblRZamObdobi.Location = New System.Drawing.Point(998, 185)
    Me.lblRZamObdobi.Name = "lblRZamObdobi"
    Me.lblRZamObdobi.Size = New System.Drawing.Size(43, 13)
    Me.lblRZamObdobi.TabIndex = 10
    Me.lblRZamObdobi.Text = "Období"
    '
    'frmRozpoctoveOpatreniDetail
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnZavrit
    Me.ClientSize = New System.Drawing.Size(1051, 573)
    Me.Controls.Add(Me.txtRZamObdobi)
    Me.Controls.Add(Me.txtRZamRok)
    Me.Controls.Add(Me.grbCara)
    Me.Controls.Add(Me.txtRok)
    Me.Controls.Add(Me.txtAhlavickaRok)
    Me.Controls.Add(Me.txtDatumRo)
    Me.Controls.Add(Me.txtDruhDokladu)
    Me.Controls.Add(Me.txtRozKapRis)
    Me.Controls.Add(Me.txtDatumChevid)
    Me.Controls.Add(Me.txtLoginPorizeni)
    Me.Controls.Add(Me.txtIco)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label22)
    Me.Controls.Add(Me.Label23)
    Me.Controls.Add(Me.Label20)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.Label18)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.txtAhlavickaCislo)
    Me.Controls.Add(Me.txtTypOperace)
    Me.Controls.Add(Me.txtKapitola)
    Me.Controls.Add(Me.txtCisloRo)
    Me.Controls.Add(Me.txtPracovnikKapitola)
    Me.Controls.Add(Me.txtCjKapitola)
    Me.Controls.Add(Me.txtPracovnikOss)
    Me.Controls.Add(Me.txtTextDoprovodny)
    Me.Controls.Add(Me.txtIdentifikatorRis)
    Me.Controls.Add(Me.txtDatumPrijeti)
    Me.Controls.Add(Me.txtTextRo)
    Me.Controls.Add(Me.txtDatumPorizeni)
    Me.Controls.Add(Me.txtCjOss)
    Me.Controls.Add(Me.txtId)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.Label13)
    Me.Controls.Add(Me.Label16)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label21)
    Me.Controls.Add(Me.Label15)
    Me.Controls.Add(Me.Label19)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.Label17)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.tbcRopDetail)
    Me.Controls.Add(Me.btnZavrit)
    Me.Controls.Add(Me.lblRZamRok)
    Me.Controls.Add(Me.lblRZamObdobi)
    Me.Controls.Add(Me.lblRZamTitle)
    Me.MinimizeBox = false
    Me.MinimumSize = New System.Drawing.Size(800, 0)
    Me.Name = "frmRozpoctoveOpatreniDetail"
    Me.ShowInTaskbar = false
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Detail Rozpočtového opatření"
    Me.tbcRopDetail.ResumeLayout(false)
    Me.tpgRadky.ResumeLayout(false)
    CType(Me.dgvRadkyRop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpgStavy.ResumeLayout(false)
    CType(Me.dgvStavyRop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents tbcRopDetail As System.Windows.Forms.TabControl
    Friend WithEvents tpgRadky As System.Windows.Forms.TabPage
    Friend WithEvents tpgStavy As System.Windows.Forms.TabPage
    Friend WithEvents dgvRadkyRop As System.Windows.Forms.DataGridView
    Friend WithEvents dgvStavyRop As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIco As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtKapitola As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRok As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCisloRo As System.Windows.Forms.TextBox
    Friend WithEvents txtTypOperace As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDatumRo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAhlavickaCislo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAhlavickaRok As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCjOss As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPracovnikOss As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCjKapitola As System.Windows.Forms.TextBox
    Friend WithEvents txtPracovnikKapitola As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTextRo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTextDoprovodny As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDatumPorizeni As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtLoginPorizeni As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDatumPrijeti As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtDatumChevid As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIdentifikatorRis As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDruhDokladu As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtRozKapRis As System.Windows.Forms.TextBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents txtRZamRok As System.Windows.Forms.TextBox
    Friend WithEvents txtRZamObdobi As System.Windows.Forms.TextBox
    Friend WithEvents lblRZamTitle As System.Windows.Forms.Label
    Friend WithEvents lblRZamRok As System.Windows.Forms.Label
    Friend WithEvents lblRZamObdobi As System.Windows.Forms.Label
End Class
