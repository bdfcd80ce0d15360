<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrenosBankovniUcet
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrenosBankovniUcet))
        Me.cboIco = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.btnOdeslatDavku = New System.Windows.Forms.Button()
        Me.btnUlozitSouborIISSP = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFinancniMisto = New System.Windows.Forms.TextBox()
        Me.btnUlozitXmlObalku = New System.Windows.Forms.Button()
        Me.spcPrenosBankovniUcet1 = New System.Windows.Forms.SplitContainer()
        Me.dgvPolozky = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPocetDavky = New System.Windows.Forms.Label()
        Me.spcPrenosBankovniUcet2 = New System.Windows.Forms.SplitContainer()
        Me.rbtResultErrorsWarningsInformations = New System.Windows.Forms.RadioButton()
        Me.rbtResultErrorsWarnings = New System.Windows.Forms.RadioButton()
        Me.rbtResultAllItems = New System.Windows.Forms.RadioButton()
        Me.rbtResultErrors = New System.Windows.Forms.RadioButton()
        Me.dgvVysledek = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPocetVysledek = New System.Windows.Forms.Label()
        Me.dgvVysledekHlaseni = New System.Windows.Forms.DataGridView()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnPrerusitZpracovani = New System.Windows.Forms.Button()
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        Me.btnSeznamUlozenychDavek = New System.Windows.Forms.Button()
        Me.pnlDavkaInfo = New System.Windows.Forms.Panel()
        Me.btnNacistAktualniStav = New System.Windows.Forms.Button()
        Me.lblStavZpracovani = New System.Windows.Forms.Label()
        Me.lblZodpovednaOsobaLogin = New System.Windows.Forms.Label()
        Me.lblObalkaVytvoreno = New System.Windows.Forms.Label()
        Me.lblZodpovednaOsobaLoginPopis = New System.Windows.Forms.Label()
        Me.lblStavZpracovaniPopis = New System.Windows.Forms.Label()
        Me.lblObalkaVytvorenoPopis = New System.Windows.Forms.Label()
        Me.txtFocus = New System.Windows.Forms.TextBox()
        CType(Me.spcPrenosBankovniUcet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcPrenosBankovniUcet1.Panel1.SuspendLayout()
        Me.spcPrenosBankovniUcet1.Panel2.SuspendLayout()
        Me.spcPrenosBankovniUcet1.SuspendLayout()
        CType(Me.dgvPolozky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcPrenosBankovniUcet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcPrenosBankovniUcet2.Panel1.SuspendLayout()
        Me.spcPrenosBankovniUcet2.Panel2.SuspendLayout()
        Me.spcPrenosBankovniUcet2.SuspendLayout()
        CType(Me.dgvVysledek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVysledekHlaseni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDavkaInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboIco
        '
        Me.cboIco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIco.FormattingEnabled = True
        Me.cboIco.Location = New System.Drawing.Point(13, 27)
        Me.cboIco.Name = "cboIco"
        Me.cboIco.Size = New System.Drawing.Size(221, 21)
        Me.cboIco.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "IČO:"
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(12, 60)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(793, 4)
        Me.grbCara.TabIndex = 10
        Me.grbCara.TabStop = False
        '
        'btnOdeslatDavku
        '
        Me.btnOdeslatDavku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOdeslatDavku.Location = New System.Drawing.Point(641, 70)
        Me.btnOdeslatDavku.Name = "btnOdeslatDavku"
        Me.btnOdeslatDavku.Size = New System.Drawing.Size(161, 23)
        Me.btnOdeslatDavku.TabIndex = 15
        Me.btnOdeslatDavku.Text = "Sestavit a odeslat dávku"
        Me.btnOdeslatDavku.UseVisualStyleBackColor = True
        '
        'btnUlozitSouborIISSP
        '
        Me.btnUlozitSouborIISSP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUlozitSouborIISSP.Location = New System.Drawing.Point(170, 70)
        Me.btnUlozitSouborIISSP.Name = "btnUlozitSouborIISSP"
        Me.btnUlozitSouborIISSP.Size = New System.Drawing.Size(276, 23)
        Me.btnUlozitSouborIISSP.TabIndex = 14
        Me.btnUlozitSouborIISSP.Text = "Sestavit a uložit XML pro příjem přes portál IISSP"
        Me.btnUlozitSouborIISSP.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(793, 4)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(259, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Finanční místo:"
        '
        'txtFinancniMisto
        '
        Me.txtFinancniMisto.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtFinancniMisto.Location = New System.Drawing.Point(258, 27)
        Me.txtFinancniMisto.Name = "txtFinancniMisto"
        Me.txtFinancniMisto.ReadOnly = True
        Me.txtFinancniMisto.Size = New System.Drawing.Size(102, 20)
        Me.txtFinancniMisto.TabIndex = 18
        Me.txtFinancniMisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUlozitXmlObalku
        '
        Me.btnUlozitXmlObalku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUlozitXmlObalku.Location = New System.Drawing.Point(452, 70)
        Me.btnUlozitXmlObalku.Name = "btnUlozitXmlObalku"
        Me.btnUlozitXmlObalku.Size = New System.Drawing.Size(183, 23)
        Me.btnUlozitXmlObalku.TabIndex = 19
        Me.btnUlozitXmlObalku.Text = "Sestavit a uložit XML Obálku"
        Me.btnUlozitXmlObalku.UseVisualStyleBackColor = True
        '
        'spcPrenosBankovniUcet1
        '
        Me.spcPrenosBankovniUcet1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcPrenosBankovniUcet1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcPrenosBankovniUcet1.Location = New System.Drawing.Point(12, 111)
        Me.spcPrenosBankovniUcet1.Name = "spcPrenosBankovniUcet1"
        Me.spcPrenosBankovniUcet1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcPrenosBankovniUcet1.Panel1
        '
        Me.spcPrenosBankovniUcet1.Panel1.Controls.Add(Me.dgvPolozky)
        Me.spcPrenosBankovniUcet1.Panel1.Controls.Add(Me.Label1)
        Me.spcPrenosBankovniUcet1.Panel1.Controls.Add(Me.lblPocetDavky)
        '
        'spcPrenosBankovniUcet1.Panel2
        '
        Me.spcPrenosBankovniUcet1.Panel2.Controls.Add(Me.spcPrenosBankovniUcet2)
        Me.spcPrenosBankovniUcet1.Size = New System.Drawing.Size(790, 491)
        Me.spcPrenosBankovniUcet1.SplitterDistance = 231
        Me.spcPrenosBankovniUcet1.TabIndex = 20
        '
        'dgvPolozky
        '
        Me.dgvPolozky.AllowUserToAddRows = False
        Me.dgvPolozky.AllowUserToDeleteRows = False
        Me.dgvPolozky.AllowUserToResizeRows = False
        Me.dgvPolozky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPolozky.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPolozky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPolozky.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPolozky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPolozky.Location = New System.Drawing.Point(9, 23)
        Me.dgvPolozky.MultiSelect = False
        Me.dgvPolozky.Name = "dgvPolozky"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPolozky.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPolozky.RowHeadersVisible = False
        Me.dgvPolozky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPolozky.Size = New System.Drawing.Size(768, 201)
        Me.dgvPolozky.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Položky dávky:"
        '
        'lblPocetDavky
        '
        Me.lblPocetDavky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocetDavky.Location = New System.Drawing.Point(687, 7)
        Me.lblPocetDavky.Name = "lblPocetDavky"
        Me.lblPocetDavky.Size = New System.Drawing.Size(90, 13)
        Me.lblPocetDavky.TabIndex = 2
        Me.lblPocetDavky.Text = "---"
        Me.lblPocetDavky.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spcPrenosBankovniUcet2
        '
        Me.spcPrenosBankovniUcet2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcPrenosBankovniUcet2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcPrenosBankovniUcet2.Location = New System.Drawing.Point(-2, -5)
        Me.spcPrenosBankovniUcet2.Name = "spcPrenosBankovniUcet2"
        Me.spcPrenosBankovniUcet2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcPrenosBankovniUcet2.Panel1
        '
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.rbtResultErrorsWarningsInformations)
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.rbtResultErrorsWarnings)
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.rbtResultAllItems)
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.rbtResultErrors)
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.dgvVysledek)
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.Label3)
        Me.spcPrenosBankovniUcet2.Panel1.Controls.Add(Me.lblPocetVysledek)
        '
        'spcPrenosBankovniUcet2.Panel2
        '
        Me.spcPrenosBankovniUcet2.Panel2.Controls.Add(Me.dgvVysledekHlaseni)
        Me.spcPrenosBankovniUcet2.Size = New System.Drawing.Size(790, 259)
        Me.spcPrenosBankovniUcet2.SplitterDistance = 166
        Me.spcPrenosBankovniUcet2.TabIndex = 46
        '
        'rbtResultErrorsWarningsInformations
        '
        Me.rbtResultErrorsWarningsInformations.AutoSize = True
        Me.rbtResultErrorsWarningsInformations.Location = New System.Drawing.Point(388, 7)
        Me.rbtResultErrorsWarningsInformations.Name = "rbtResultErrorsWarningsInformations"
        Me.rbtResultErrorsWarningsInformations.Size = New System.Drawing.Size(169, 17)
        Me.rbtResultErrorsWarningsInformations.TabIndex = 27
        Me.rbtResultErrorsWarningsInformations.Text = "Chyby, varování a upozornění"
        Me.rbtResultErrorsWarningsInformations.UseVisualStyleBackColor = True
        '
        'rbtResultErrorsWarnings
        '
        Me.rbtResultErrorsWarnings.AutoSize = True
        Me.rbtResultErrorsWarnings.Checked = True
        Me.rbtResultErrorsWarnings.Location = New System.Drawing.Point(257, 7)
        Me.rbtResultErrorsWarnings.Name = "rbtResultErrorsWarnings"
        Me.rbtResultErrorsWarnings.Size = New System.Drawing.Size(109, 17)
        Me.rbtResultErrorsWarnings.TabIndex = 26
        Me.rbtResultErrorsWarnings.TabStop = True
        Me.rbtResultErrorsWarnings.Text = "Chyby a varování"
        Me.rbtResultErrorsWarnings.UseVisualStyleBackColor = True
        '
        'rbtResultAllItems
        '
        Me.rbtResultAllItems.AutoSize = True
        Me.rbtResultAllItems.Location = New System.Drawing.Point(577, 7)
        Me.rbtResultAllItems.Name = "rbtResultAllItems"
        Me.rbtResultAllItems.Size = New System.Drawing.Size(105, 17)
        Me.rbtResultAllItems.TabIndex = 25
        Me.rbtResultAllItems.Text = "Všechny položky"
        Me.rbtResultAllItems.UseVisualStyleBackColor = True
        '
        'rbtResultErrors
        '
        Me.rbtResultErrors.AutoSize = True
        Me.rbtResultErrors.Location = New System.Drawing.Point(158, 7)
        Me.rbtResultErrors.Name = "rbtResultErrors"
        Me.rbtResultErrors.Size = New System.Drawing.Size(73, 17)
        Me.rbtResultErrors.TabIndex = 24
        Me.rbtResultErrors.Text = "Jen chyby"
        Me.rbtResultErrors.UseVisualStyleBackColor = True
        '
        'dgvVysledek
        '
        Me.dgvVysledek.AllowUserToAddRows = False
        Me.dgvVysledek.AllowUserToDeleteRows = False
        Me.dgvVysledek.AllowUserToResizeRows = False
        Me.dgvVysledek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVysledek.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvVysledek.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVysledek.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvVysledek.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVysledek.Location = New System.Drawing.Point(9, 31)
        Me.dgvVysledek.MultiSelect = False
        Me.dgvVysledek.Name = "dgvVysledek"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVysledek.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvVysledek.RowHeadersVisible = False
        Me.dgvVysledek.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVysledek.Size = New System.Drawing.Size(768, 131)
        Me.dgvVysledek.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Výsledek zpracování:"
        '
        'lblPocetVysledek
        '
        Me.lblPocetVysledek.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocetVysledek.Location = New System.Drawing.Point(617, 11)
        Me.lblPocetVysledek.Name = "lblPocetVysledek"
        Me.lblPocetVysledek.Size = New System.Drawing.Size(160, 13)
        Me.lblPocetVysledek.TabIndex = 22
        Me.lblPocetVysledek.Text = "---"
        Me.lblPocetVysledek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvVysledekHlaseni
        '
        Me.dgvVysledekHlaseni.AllowUserToAddRows = False
        Me.dgvVysledekHlaseni.AllowUserToDeleteRows = False
        Me.dgvVysledekHlaseni.AllowUserToResizeRows = False
        Me.dgvVysledekHlaseni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVysledekHlaseni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvVysledekHlaseni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVysledekHlaseni.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvVysledekHlaseni.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVysledekHlaseni.Location = New System.Drawing.Point(9, 3)
        Me.dgvVysledekHlaseni.MultiSelect = False
        Me.dgvVysledekHlaseni.Name = "dgvVysledekHlaseni"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVysledekHlaseni.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvVysledekHlaseni.RowHeadersVisible = False
        Me.dgvVysledekHlaseni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVysledekHlaseni.Size = New System.Drawing.Size(768, 79)
        Me.dgvVysledekHlaseni.TabIndex = 17
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInfo.Location = New System.Drawing.Point(379, 28)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(35, 17)
        Me.lblInfo.TabIndex = 21
        Me.lblInfo.Text = "Info"
        Me.lblInfo.Visible = False
        '
        'btnPrerusitZpracovani
        '
        Me.btnPrerusitZpracovani.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrerusitZpracovani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPrerusitZpracovani.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnPrerusitZpracovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPrerusitZpracovani.ForeColor = System.Drawing.Color.White
        Me.btnPrerusitZpracovani.Location = New System.Drawing.Point(724, 22)
        Me.btnPrerusitZpracovani.Name = "btnPrerusitZpracovani"
        Me.btnPrerusitZpracovani.Size = New System.Drawing.Size(81, 23)
        Me.btnPrerusitZpracovani.TabIndex = 44
        Me.btnPrerusitZpracovani.Text = "Přerušit !"
        Me.btnPrerusitZpracovani.UseVisualStyleBackColor = False
        Me.btnPrerusitZpracovani.Visible = False
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbPrubeh.Location = New System.Drawing.Point(11, 606)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(791, 12)
        Me.pgbPrubeh.TabIndex = 45
        '
        'btnSeznamUlozenychDavek
        '
        Me.btnSeznamUlozenychDavek.Location = New System.Drawing.Point(11, 70)
        Me.btnSeznamUlozenychDavek.Name = "btnSeznamUlozenychDavek"
        Me.btnSeznamUlozenychDavek.Size = New System.Drawing.Size(115, 23)
        Me.btnSeznamUlozenychDavek.TabIndex = 46
        Me.btnSeznamUlozenychDavek.Text = "Uložené dávky ..."
        Me.btnSeznamUlozenychDavek.UseVisualStyleBackColor = True
        '
        'pnlDavkaInfo
        '
        Me.pnlDavkaInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDavkaInfo.Controls.Add(Me.btnNacistAktualniStav)
        Me.pnlDavkaInfo.Controls.Add(Me.lblStavZpracovani)
        Me.pnlDavkaInfo.Controls.Add(Me.lblZodpovednaOsobaLogin)
        Me.pnlDavkaInfo.Controls.Add(Me.lblObalkaVytvoreno)
        Me.pnlDavkaInfo.Controls.Add(Me.lblZodpovednaOsobaLoginPopis)
        Me.pnlDavkaInfo.Controls.Add(Me.lblStavZpracovaniPopis)
        Me.pnlDavkaInfo.Controls.Add(Me.lblObalkaVytvorenoPopis)
        Me.pnlDavkaInfo.Location = New System.Drawing.Point(365, 0)
        Me.pnlDavkaInfo.Name = "pnlDavkaInfo"
        Me.pnlDavkaInfo.Size = New System.Drawing.Size(439, 61)
        Me.pnlDavkaInfo.TabIndex = 47
        '
        'btnNacistAktualniStav
        '
        Me.btnNacistAktualniStav.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNacistAktualniStav.Location = New System.Drawing.Point(299, 22)
        Me.btnNacistAktualniStav.Name = "btnNacistAktualniStav"
        Me.btnNacistAktualniStav.Size = New System.Drawing.Size(121, 23)
        Me.btnNacistAktualniStav.TabIndex = 16
        Me.btnNacistAktualniStav.Text = "Načíst aktuální stav"
        Me.btnNacistAktualniStav.UseVisualStyleBackColor = True
        '
        'lblStavZpracovani
        '
        Me.lblStavZpracovani.AutoSize = True
        Me.lblStavZpracovani.Location = New System.Drawing.Point(109, 43)
        Me.lblStavZpracovani.Name = "lblStavZpracovani"
        Me.lblStavZpracovani.Size = New System.Drawing.Size(117, 13)
        Me.lblStavZpracovani.TabIndex = 9
        Me.lblStavZpracovani.Text = "Ukončeno zpracování "
        '
        'lblZodpovednaOsobaLogin
        '
        Me.lblZodpovednaOsobaLogin.AutoSize = True
        Me.lblZodpovednaOsobaLogin.Location = New System.Drawing.Point(109, 25)
        Me.lblZodpovednaOsobaLogin.Name = "lblZodpovednaOsobaLogin"
        Me.lblZodpovednaOsobaLogin.Size = New System.Drawing.Size(35, 13)
        Me.lblZodpovednaOsobaLogin.TabIndex = 8
        Me.lblZodpovednaOsobaLogin.Text = "admin"
        '
        'lblObalkaVytvoreno
        '
        Me.lblObalkaVytvoreno.AutoSize = True
        Me.lblObalkaVytvoreno.Location = New System.Drawing.Point(109, 7)
        Me.lblObalkaVytvoreno.Name = "lblObalkaVytvoreno"
        Me.lblObalkaVytvoreno.Size = New System.Drawing.Size(91, 13)
        Me.lblObalkaVytvoreno.TabIndex = 7
        Me.lblObalkaVytvoreno.Text = "11.12.2018 10:43"
        '
        'lblZodpovednaOsobaLoginPopis
        '
        Me.lblZodpovednaOsobaLoginPopis.Location = New System.Drawing.Point(1, 25)
        Me.lblZodpovednaOsobaLoginPopis.Name = "lblZodpovednaOsobaLoginPopis"
        Me.lblZodpovednaOsobaLoginPopis.Size = New System.Drawing.Size(100, 13)
        Me.lblZodpovednaOsobaLoginPopis.TabIndex = 6
        Me.lblZodpovednaOsobaLoginPopis.Text = "Vytvořil:"
        Me.lblZodpovednaOsobaLoginPopis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStavZpracovaniPopis
        '
        Me.lblStavZpracovaniPopis.Location = New System.Drawing.Point(1, 43)
        Me.lblStavZpracovaniPopis.Name = "lblStavZpracovaniPopis"
        Me.lblStavZpracovaniPopis.Size = New System.Drawing.Size(100, 13)
        Me.lblStavZpracovaniPopis.TabIndex = 5
        Me.lblStavZpracovaniPopis.Text = "Stav:"
        Me.lblStavZpracovaniPopis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblObalkaVytvorenoPopis
        '
        Me.lblObalkaVytvorenoPopis.Location = New System.Drawing.Point(1, 7)
        Me.lblObalkaVytvorenoPopis.Name = "lblObalkaVytvorenoPopis"
        Me.lblObalkaVytvorenoPopis.Size = New System.Drawing.Size(100, 13)
        Me.lblObalkaVytvorenoPopis.TabIndex = 4
        Me.lblObalkaVytvorenoPopis.Text = "Dávka vytvořena:"
        Me.lblObalkaVytvorenoPopis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFocus
        '
        Me.txtFocus.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtFocus.Location = New System.Drawing.Point(-29, -29)
        Me.txtFocus.Name = "txtFocus"
        Me.txtFocus.ReadOnly = True
        Me.txtFocus.Size = New System.Drawing.Size(21, 20)
        Me.txtFocus.TabIndex = 48
        Me.txtFocus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmPrenosBankovniUcet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 629)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.txtFocus)
        Me.Controls.Add(Me.btnSeznamUlozenychDavek)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.Controls.Add(Me.spcPrenosBankovniUcet1)
        Me.Controls.Add(Me.btnUlozitXmlObalku)
        Me.Controls.Add(Me.txtFinancniMisto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOdeslatDavku)
        Me.Controls.Add(Me.btnUlozitSouborIISSP)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.cboIco)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlDavkaInfo)
        Me.Controls.Add(Me.btnPrerusitZpracovani)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(770, 400)
        Me.Name = "frmPrenosBankovniUcet"
        Me.Text = "Zaslání dávky bankovních účtů a jejich vlastníků"
        Me.spcPrenosBankovniUcet1.Panel1.ResumeLayout(False)
        Me.spcPrenosBankovniUcet1.Panel1.PerformLayout()
        Me.spcPrenosBankovniUcet1.Panel2.ResumeLayout(False)
        CType(Me.spcPrenosBankovniUcet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPrenosBankovniUcet1.ResumeLayout(False)
        CType(Me.dgvPolozky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPrenosBankovniUcet2.Panel1.ResumeLayout(False)
        Me.spcPrenosBankovniUcet2.Panel1.PerformLayout()
        Me.spcPrenosBankovniUcet2.Panel2.ResumeLayout(False)
        CType(Me.spcPrenosBankovniUcet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPrenosBankovniUcet2.ResumeLayout(False)
        CType(Me.dgvVysledek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVysledekHlaseni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDavkaInfo.ResumeLayout(False)
        Me.pnlDavkaInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboIco As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdeslatDavku As System.Windows.Forms.Button
    Friend WithEvents btnUlozitSouborIISSP As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFinancniMisto As System.Windows.Forms.TextBox
    Friend WithEvents btnUlozitXmlObalku As System.Windows.Forms.Button
    Friend WithEvents spcPrenosBankovniUcet1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPolozky As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPocetDavky As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnPrerusitZpracovani As System.Windows.Forms.Button
    Friend WithEvents spcPrenosBankovniUcet2 As System.Windows.Forms.SplitContainer
    Friend WithEvents rbtResultErrorsWarningsInformations As System.Windows.Forms.RadioButton
    Friend WithEvents rbtResultErrorsWarnings As System.Windows.Forms.RadioButton
    Friend WithEvents rbtResultAllItems As System.Windows.Forms.RadioButton
    Friend WithEvents rbtResultErrors As System.Windows.Forms.RadioButton
    Friend WithEvents dgvVysledek As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPocetVysledek As System.Windows.Forms.Label
    Friend WithEvents dgvVysledekHlaseni As System.Windows.Forms.DataGridView
    Friend WithEvents pgbPrubeh As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSeznamUlozenychDavek As System.Windows.Forms.Button
    Friend WithEvents pnlDavkaInfo As System.Windows.Forms.Panel
    Friend WithEvents lblStavZpracovani As System.Windows.Forms.Label
    Friend WithEvents lblZodpovednaOsobaLogin As System.Windows.Forms.Label
    Friend WithEvents lblObalkaVytvoreno As System.Windows.Forms.Label
    Friend WithEvents lblZodpovednaOsobaLoginPopis As System.Windows.Forms.Label
    Friend WithEvents lblStavZpracovaniPopis As System.Windows.Forms.Label
    Friend WithEvents lblObalkaVytvorenoPopis As System.Windows.Forms.Label
    Friend WithEvents btnNacistAktualniStav As System.Windows.Forms.Button
    Friend WithEvents txtFocus As System.Windows.Forms.TextBox
End Class
