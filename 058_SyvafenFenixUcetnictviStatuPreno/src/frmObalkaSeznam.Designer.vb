<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObalkaSeznam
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObalkaSeznam))
        Me.dgvObalky = New System.Windows.Forms.DataGridView()
        Me.btnUlozitObalku = New System.Windows.Forms.Button()
        Me.btnZobrazitObalku = New System.Windows.Forms.Button()
        Me.btnZobrazitZpravu = New System.Windows.Forms.Button()
        Me.btnSifrovatOdeslat = New System.Windows.Forms.Button()
        Me.spcObalky = New System.Windows.Forms.SplitContainer()
        Me.dtpFiltrDen = New System.Windows.Forms.DateTimePicker()
        Me.btnDoplnitStavy = New System.Windows.Forms.Button()
        Me.cboStavObalky = New System.Windows.Forms.ComboBox()
        Me.lblStavObalky = New System.Windows.Forms.Label()
        Me.lblPoctyObalky = New System.Windows.Forms.Label()
        Me.chkJenDatum = New System.Windows.Forms.CheckBox()
        Me.pnStavZpracovani = New System.Windows.Forms.Panel()
        Me.lblStavZpracovani = New System.Windows.Forms.Label()
        Me.lblVybranaObalka = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbcObalkaSouvislosti = New System.Windows.Forms.TabControl()
        Me.TabAkce = New System.Windows.Forms.TabPage()
        Me.dgvAkce = New System.Windows.Forms.DataGridView()
        Me.TabZpravy = New System.Windows.Forms.TabPage()
        Me.gbAktualizace = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkNeprectene = New System.Windows.Forms.CheckBox()
        Me.cboVytoreniZpravy = New System.Windows.Forms.ComboBox()
        Me.btnAktualizovatZInboxu = New System.Windows.Forms.Button()
        Me.btnDetailZpravy = New System.Windows.Forms.Button()
        Me.dgvZpravy = New System.Windows.Forms.DataGridView()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNaplnitSeznamObalek = New System.Windows.Forms.Button()
        Me.btnSifrovatUlozit = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblNaplnSeznamIndikator = New System.Windows.Forms.Label()
        Me.btnZobrazUcVykaz = New System.Windows.Forms.Button()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvObalky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcObalky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcObalky.Panel1.SuspendLayout()
        Me.spcObalky.Panel2.SuspendLayout()
        Me.spcObalky.SuspendLayout()
        Me.pnStavZpracovani.SuspendLayout()
        Me.tbcObalkaSouvislosti.SuspendLayout()
        Me.TabAkce.SuspendLayout()
        CType(Me.dgvAkce, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabZpravy.SuspendLayout()
        Me.gbAktualizace.SuspendLayout()
        CType(Me.dgvZpravy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazUcVykaz)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnNaplnitSeznamObalek)
        Me.spcKontejner.Panel2.Controls.Add(Me.spcObalky)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblNaplnSeznamIndikator)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSifrovatOdeslat)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnUlozitObalku)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazitZpravu)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSifrovatUlozit)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazitObalku)
        Me.spcKontejner.Size = New System.Drawing.Size(1003, 531)
        Me.spcKontejner.SplitterDistance = 212
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(650, 5)
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Location = New System.Drawing.Point(903, 33)
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Location = New System.Drawing.Point(809, 33)
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Location = New System.Drawing.Point(650, 43)
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(708, 43)
        '
        'dgvObalky
        '
        Me.dgvObalky.AllowUserToAddRows = False
        Me.dgvObalky.AllowUserToDeleteRows = False
        Me.dgvObalky.AllowUserToResizeRows = False
        Me.dgvObalky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvObalky.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvObalky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvObalky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvObalky.Location = New System.Drawing.Point(0, 52)
        Me.dgvObalky.MultiSelect = False
        Me.dgvObalky.Name = "dgvObalky"
        Me.dgvObalky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvObalky.Size = New System.Drawing.Size(495, 215)
        Me.dgvObalky.TabIndex = 41
        '
        'btnUlozitObalku
        '
        Me.btnUlozitObalku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUlozitObalku.Location = New System.Drawing.Point(609, 5)
        Me.btnUlozitObalku.Name = "btnUlozitObalku"
        Me.btnUlozitObalku.Size = New System.Drawing.Size(120, 23)
        Me.btnUlozitObalku.TabIndex = 42
        Me.btnUlozitObalku.Text = "&Uložit obálku XML"
        Me.ttpToolTip.SetToolTip(Me.btnUlozitObalku, "Uloží do souboru XML obálku s vloženým XML výkazem")
        Me.btnUlozitObalku.UseVisualStyleBackColor = True
        '
        'btnZobrazitObalku
        '
        Me.btnZobrazitObalku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitObalku.Location = New System.Drawing.Point(483, 5)
        Me.btnZobrazitObalku.Name = "btnZobrazitObalku"
        Me.btnZobrazitObalku.Size = New System.Drawing.Size(120, 23)
        Me.btnZobrazitObalku.TabIndex = 42
        Me.btnZobrazitObalku.Text = "Zobrazit obálku &XML"
        Me.ttpToolTip.SetToolTip(Me.btnZobrazitObalku, "Zobrazí komunikační obálku s vloženým XML výkazem")
        Me.btnZobrazitObalku.UseVisualStyleBackColor = True
        '
        'btnZobrazitZpravu
        '
        Me.btnZobrazitZpravu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitZpravu.Location = New System.Drawing.Point(357, 5)
        Me.btnZobrazitZpravu.Name = "btnZobrazitZpravu"
        Me.btnZobrazitZpravu.Size = New System.Drawing.Size(120, 23)
        Me.btnZobrazitZpravu.TabIndex = 42
        Me.btnZobrazitZpravu.Text = "Zobrazit &zprávu XML"
        Me.ttpToolTip.SetToolTip(Me.btnZobrazitZpravu, "Zobrazí XML výkaz")
        Me.btnZobrazitZpravu.UseVisualStyleBackColor = True
        '
        'btnSifrovatOdeslat
        '
        Me.btnSifrovatOdeslat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSifrovatOdeslat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSifrovatOdeslat.Location = New System.Drawing.Point(861, 5)
        Me.btnSifrovatOdeslat.Name = "btnSifrovatOdeslat"
        Me.btnSifrovatOdeslat.Size = New System.Drawing.Size(132, 23)
        Me.btnSifrovatOdeslat.TabIndex = 43
        Me.btnSifrovatOdeslat.Text = "Zašifrovat a &odeslat"
        Me.ttpToolTip.SetToolTip(Me.btnSifrovatOdeslat, "Odešle do CSÚIS zašifrovanou komunikační obálku s výkazem")
        Me.btnSifrovatOdeslat.UseVisualStyleBackColor = True
        '
        'spcObalky
        '
        Me.spcObalky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcObalky.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcObalky.Location = New System.Drawing.Point(5, 32)
        Me.spcObalky.Name = "spcObalky"
        '
        'spcObalky.Panel1
        '
        Me.spcObalky.Panel1.Controls.Add(Me.dtpFiltrDen)
        Me.spcObalky.Panel1.Controls.Add(Me.btnDoplnitStavy)
        Me.spcObalky.Panel1.Controls.Add(Me.cboStavObalky)
        Me.spcObalky.Panel1.Controls.Add(Me.dgvObalky)
        Me.spcObalky.Panel1.Controls.Add(Me.lblStavObalky)
        Me.spcObalky.Panel1.Controls.Add(Me.lblPoctyObalky)
        Me.spcObalky.Panel1.Controls.Add(Me.chkJenDatum)
        '
        'spcObalky.Panel2
        '
        Me.spcObalky.Panel2.Controls.Add(Me.pnStavZpracovani)
        Me.spcObalky.Panel2.Controls.Add(Me.lblVybranaObalka)
        Me.spcObalky.Panel2.Controls.Add(Me.Label1)
        Me.spcObalky.Panel2.Controls.Add(Me.tbcObalkaSouvislosti)
        Me.spcObalky.Size = New System.Drawing.Size(993, 277)
        Me.spcObalky.SplitterDistance = 503
        Me.spcObalky.TabIndex = 44
        '
        'dtpFiltrDen
        '
        Me.dtpFiltrDen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFiltrDen.Enabled = False
        Me.dtpFiltrDen.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFiltrDen.Location = New System.Drawing.Point(406, 23)
        Me.dtpFiltrDen.Name = "dtpFiltrDen"
        Me.dtpFiltrDen.Size = New System.Drawing.Size(89, 20)
        Me.dtpFiltrDen.TabIndex = 47
        '
        'btnDoplnitStavy
        '
        Me.btnDoplnitStavy.Location = New System.Drawing.Point(133, -3)
        Me.btnDoplnitStavy.Name = "btnDoplnitStavy"
        Me.btnDoplnitStavy.Size = New System.Drawing.Size(132, 23)
        Me.btnDoplnitStavy.TabIndex = 44
        Me.btnDoplnitStavy.Text = "Zjistit a doplnit stavy"
        Me.btnDoplnitStavy.UseVisualStyleBackColor = True
        Me.btnDoplnitStavy.Visible = False
        '
        'cboStavObalky
        '
        Me.cboStavObalky.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStavObalky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStavObalky.FormattingEnabled = True
        Me.cboStavObalky.Location = New System.Drawing.Point(3, 23)
        Me.cboStavObalky.Name = "cboStavObalky"
        Me.cboStavObalky.Size = New System.Drawing.Size(324, 21)
        Me.cboStavObalky.TabIndex = 42
        '
        'lblStavObalky
        '
        Me.lblStavObalky.AutoSize = True
        Me.lblStavObalky.Location = New System.Drawing.Point(3, 7)
        Me.lblStavObalky.Name = "lblStavObalky"
        Me.lblStavObalky.Size = New System.Drawing.Size(120, 13)
        Me.lblStavObalky.TabIndex = 43
        Me.lblStavObalky.Text = "Stav zpracování obálky"
        '
        'lblPoctyObalky
        '
        Me.lblPoctyObalky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPoctyObalky.Location = New System.Drawing.Point(322, 5)
        Me.lblPoctyObalky.Name = "lblPoctyObalky"
        Me.lblPoctyObalky.Size = New System.Drawing.Size(173, 13)
        Me.lblPoctyObalky.TabIndex = 45
        Me.lblPoctyObalky.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkJenDatum
        '
        Me.chkJenDatum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkJenDatum.AutoSize = True
        Me.chkJenDatum.Location = New System.Drawing.Point(335, 25)
        Me.chkJenDatum.Name = "chkJenDatum"
        Me.chkJenDatum.Size = New System.Drawing.Size(75, 17)
        Me.chkJenDatum.TabIndex = 46
        Me.chkJenDatum.Text = "jen datum:"
        Me.chkJenDatum.UseVisualStyleBackColor = True
        '
        'pnStavZpracovani
        '
        Me.pnStavZpracovani.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnStavZpracovani.AutoSize = True
        Me.pnStavZpracovani.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnStavZpracovani.BackColor = System.Drawing.Color.Transparent
        Me.pnStavZpracovani.Controls.Add(Me.lblStavZpracovani)
        Me.pnStavZpracovani.Location = New System.Drawing.Point(415, 29)
        Me.pnStavZpracovani.Margin = New System.Windows.Forms.Padding(0)
        Me.pnStavZpracovani.MinimumSize = New System.Drawing.Size(65, 20)
        Me.pnStavZpracovani.Name = "pnStavZpracovani"
        Me.pnStavZpracovani.Size = New System.Drawing.Size(65, 20)
        Me.pnStavZpracovani.TabIndex = 5
        '
        'lblStavZpracovani
        '
        Me.lblStavZpracovani.AutoSize = True
        Me.lblStavZpracovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStavZpracovani.Location = New System.Drawing.Point(0, 4)
        Me.lblStavZpracovani.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStavZpracovani.Name = "lblStavZpracovani"
        Me.lblStavZpracovani.Size = New System.Drawing.Size(65, 13)
        Me.lblStavZpracovani.TabIndex = 4
        Me.lblStavZpracovani.Text = "Vytvořena"
        Me.lblStavZpracovani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVybranaObalka
        '
        Me.lblVybranaObalka.AutoSize = True
        Me.lblVybranaObalka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVybranaObalka.ForeColor = System.Drawing.Color.Navy
        Me.lblVybranaObalka.Location = New System.Drawing.Point(110, 7)
        Me.lblVybranaObalka.Name = "lblVybranaObalka"
        Me.lblVybranaObalka.Size = New System.Drawing.Size(19, 13)
        Me.lblVybranaObalka.TabIndex = 2
        Me.lblVybranaObalka.Text = "---"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Obálka s výkazem:"
        '
        'tbcObalkaSouvislosti
        '
        Me.tbcObalkaSouvislosti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcObalkaSouvislosti.Controls.Add(Me.TabAkce)
        Me.tbcObalkaSouvislosti.Controls.Add(Me.TabZpravy)
        Me.tbcObalkaSouvislosti.Location = New System.Drawing.Point(4, 30)
        Me.tbcObalkaSouvislosti.Name = "tbcObalkaSouvislosti"
        Me.tbcObalkaSouvislosti.SelectedIndex = 0
        Me.tbcObalkaSouvislosti.Size = New System.Drawing.Size(480, 245)
        Me.tbcObalkaSouvislosti.TabIndex = 3
        '
        'TabAkce
        '
        Me.TabAkce.Controls.Add(Me.dgvAkce)
        Me.TabAkce.Location = New System.Drawing.Point(4, 22)
        Me.TabAkce.Name = "TabAkce"
        Me.TabAkce.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAkce.Size = New System.Drawing.Size(472, 219)
        Me.TabAkce.TabIndex = 0
        Me.TabAkce.Text = "Akce s obálkou"
        Me.TabAkce.UseVisualStyleBackColor = True
        '
        'dgvAkce
        '
        Me.dgvAkce.AllowUserToAddRows = False
        Me.dgvAkce.AllowUserToDeleteRows = False
        Me.dgvAkce.AllowUserToResizeRows = False
        Me.dgvAkce.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAkce.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAkce.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAkce.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAkce.Location = New System.Drawing.Point(0, 0)
        Me.dgvAkce.MultiSelect = False
        Me.dgvAkce.Name = "dgvAkce"
        Me.dgvAkce.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAkce.Size = New System.Drawing.Size(471, 216)
        Me.dgvAkce.TabIndex = 1
        '
        'TabZpravy
        '
        Me.TabZpravy.Controls.Add(Me.gbAktualizace)
        Me.TabZpravy.Controls.Add(Me.btnDetailZpravy)
        Me.TabZpravy.Controls.Add(Me.dgvZpravy)
        Me.TabZpravy.Location = New System.Drawing.Point(4, 22)
        Me.TabZpravy.Name = "TabZpravy"
        Me.TabZpravy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZpravy.Size = New System.Drawing.Size(472, 219)
        Me.TabZpravy.TabIndex = 1
        Me.TabZpravy.Text = "Zprávy z inboxu"
        Me.TabZpravy.UseVisualStyleBackColor = True
        '
        'gbAktualizace
        '
        Me.gbAktualizace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAktualizace.Controls.Add(Me.Label3)
        Me.gbAktualizace.Controls.Add(Me.chkNeprectene)
        Me.gbAktualizace.Controls.Add(Me.cboVytoreniZpravy)
        Me.gbAktualizace.Controls.Add(Me.btnAktualizovatZInboxu)
        Me.gbAktualizace.Location = New System.Drawing.Point(0, 168)
        Me.gbAktualizace.Name = "gbAktualizace"
        Me.gbAktualizace.Size = New System.Drawing.Size(470, 41)
        Me.gbAktualizace.TabIndex = 3
        Me.gbAktualizace.TabStop = False
        Me.gbAktualizace.Text = "Aktualizovat z inboxu zprávy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Vytvořené"
        '
        'chkNeprectene
        '
        Me.chkNeprectene.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNeprectene.AutoSize = True
        Me.chkNeprectene.Checked = True
        Me.chkNeprectene.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNeprectene.Location = New System.Drawing.Point(287, 18)
        Me.chkNeprectene.Name = "chkNeprectene"
        Me.chkNeprectene.Size = New System.Drawing.Size(101, 17)
        Me.chkNeprectene.TabIndex = 3
        Me.chkNeprectene.Text = "Jen nepřečtené"
        Me.chkNeprectene.UseVisualStyleBackColor = True
        Me.chkNeprectene.Visible = False
        '
        'cboVytoreniZpravy
        '
        Me.cboVytoreniZpravy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboVytoreniZpravy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVytoreniZpravy.FormattingEnabled = True
        Me.cboVytoreniZpravy.Items.AddRange(New Object() {"Dnes", "Posledních 7 dní", "Posledních 30 dní", "Všechny"})
        Me.cboVytoreniZpravy.Location = New System.Drawing.Point(62, 14)
        Me.cboVytoreniZpravy.Name = "cboVytoreniZpravy"
        Me.cboVytoreniZpravy.Size = New System.Drawing.Size(217, 21)
        Me.cboVytoreniZpravy.TabIndex = 2
        '
        'btnAktualizovatZInboxu
        '
        Me.btnAktualizovatZInboxu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAktualizovatZInboxu.Location = New System.Drawing.Point(391, 15)
        Me.btnAktualizovatZInboxu.Name = "btnAktualizovatZInboxu"
        Me.btnAktualizovatZInboxu.Size = New System.Drawing.Size(73, 23)
        Me.btnAktualizovatZInboxu.TabIndex = 1
        Me.btnAktualizovatZInboxu.Text = "&Aktualizovat"
        Me.btnAktualizovatZInboxu.UseVisualStyleBackColor = True
        '
        'btnDetailZpravy
        '
        Me.btnDetailZpravy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDetailZpravy.Location = New System.Drawing.Point(-36, 193)
        Me.btnDetailZpravy.Name = "btnDetailZpravy"
        Me.btnDetailZpravy.Size = New System.Drawing.Size(88, 23)
        Me.btnDetailZpravy.TabIndex = 2
        Me.btnDetailZpravy.Text = "Detail zprávy ..."
        Me.btnDetailZpravy.UseVisualStyleBackColor = True
        Me.btnDetailZpravy.Visible = False
        '
        'dgvZpravy
        '
        Me.dgvZpravy.AllowUserToAddRows = False
        Me.dgvZpravy.AllowUserToDeleteRows = False
        Me.dgvZpravy.AllowUserToOrderColumns = True
        Me.dgvZpravy.AllowUserToResizeRows = False
        Me.dgvZpravy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvZpravy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvZpravy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZpravy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvZpravy.Location = New System.Drawing.Point(0, 0)
        Me.dgvZpravy.Name = "dgvZpravy"
        Me.dgvZpravy.RowHeadersVisible = False
        Me.dgvZpravy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZpravy.Size = New System.Drawing.Size(471, 167)
        Me.dgvZpravy.TabIndex = 0
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'btnNaplnitSeznamObalek
        '
        Me.btnNaplnitSeznamObalek.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnNaplnitSeznamObalek.Location = New System.Drawing.Point(9, 5)
        Me.btnNaplnitSeznamObalek.Name = "btnNaplnitSeznamObalek"
        Me.btnNaplnitSeznamObalek.Size = New System.Drawing.Size(132, 23)
        Me.btnNaplnitSeznamObalek.TabIndex = 46
        Me.btnNaplnitSeznamObalek.Text = "Naplnit seznam"
        Me.ttpToolTip.SetToolTip(Me.btnNaplnitSeznamObalek, "Naplní seznam existujících komunikačních obálek podle nastaveného fitru")
        Me.btnNaplnitSeznamObalek.UseVisualStyleBackColor = True
        '
        'btnSifrovatUlozit
        '
        Me.btnSifrovatUlozit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSifrovatUlozit.Location = New System.Drawing.Point(735, 5)
        Me.btnSifrovatUlozit.Name = "btnSifrovatUlozit"
        Me.btnSifrovatUlozit.Size = New System.Drawing.Size(120, 23)
        Me.btnSifrovatUlozit.TabIndex = 45
        Me.btnSifrovatUlozit.Text = "Zaši&frovat a uložit"
        Me.ttpToolTip.SetToolTip(Me.btnSifrovatUlozit, "Zašifruje komunikační obálku a uloží ji do souboru XM6")
        Me.btnSifrovatUlozit.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Location = New System.Drawing.Point(5, 531)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(1000, 13)
        Me.lblStatus.TabIndex = 27
        Me.lblStatus.Text = " V tomto okně nelze provádět hromadné akce s existujícími obálkami "
        '
        'lblNaplnSeznamIndikator
        '
        Me.lblNaplnSeznamIndikator.AutoSize = True
        Me.lblNaplnSeznamIndikator.Font = New System.Drawing.Font("Wingdings", 14.0!)
        Me.lblNaplnSeznamIndikator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNaplnSeznamIndikator.Location = New System.Drawing.Point(138, 8)
        Me.lblNaplnSeznamIndikator.Name = "lblNaplnSeznamIndikator"
        Me.lblNaplnSeznamIndikator.Size = New System.Drawing.Size(30, 21)
        Me.lblNaplnSeznamIndikator.TabIndex = 47
        Me.lblNaplnSeznamIndikator.Text = "ç"
        '
        'btnZobrazUcVykaz
        '
        Me.btnZobrazUcVykaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazUcVykaz.Location = New System.Drawing.Point(231, 5)
        Me.btnZobrazUcVykaz.Name = "btnZobrazUcVykaz"
        Me.btnZobrazUcVykaz.Size = New System.Drawing.Size(120, 23)
        Me.btnZobrazUcVykaz.TabIndex = 48
        Me.btnZobrazUcVykaz.Text = "Zobrazit úč.výkaz"
        Me.btnZobrazUcVykaz.UseVisualStyleBackColor = True
        '
        'frmObalkaSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1005, 545)
        Me.Controls.Add(Me.lblStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmObalkaSeznam"
        Me.Text = "Přehled komunikačních obálek"
        Me.Controls.SetChildIndex(Me.lblStatus, 0)
        Me.Controls.SetChildIndex(Me.spcKontejner, 0)
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvObalky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcObalky.Panel1.ResumeLayout(False)
        Me.spcObalky.Panel1.PerformLayout()
        Me.spcObalky.Panel2.ResumeLayout(False)
        Me.spcObalky.Panel2.PerformLayout()
        CType(Me.spcObalky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcObalky.ResumeLayout(False)
        Me.pnStavZpracovani.ResumeLayout(False)
        Me.pnStavZpracovani.PerformLayout()
        Me.tbcObalkaSouvislosti.ResumeLayout(False)
        Me.TabAkce.ResumeLayout(False)
        CType(Me.dgvAkce, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabZpravy.ResumeLayout(False)
        Me.gbAktualizace.ResumeLayout(False)
        Me.gbAktualizace.PerformLayout()
        CType(Me.dgvZpravy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvObalky As System.Windows.Forms.DataGridView
    Friend WithEvents btnUlozitObalku As System.Windows.Forms.Button
    Friend WithEvents btnZobrazitObalku As System.Windows.Forms.Button
    Friend WithEvents btnZobrazitZpravu As System.Windows.Forms.Button
    Friend WithEvents btnSifrovatOdeslat As System.Windows.Forms.Button
    Friend WithEvents spcObalky As System.Windows.Forms.SplitContainer
    Friend WithEvents lblVybranaObalka As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnSifrovatUlozit As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tbcObalkaSouvislosti As System.Windows.Forms.TabControl
    Friend WithEvents TabAkce As System.Windows.Forms.TabPage
    Friend WithEvents dgvAkce As System.Windows.Forms.DataGridView
    Friend WithEvents TabZpravy As System.Windows.Forms.TabPage
    Friend WithEvents dgvZpravy As System.Windows.Forms.DataGridView
    Friend WithEvents lblStavZpracovani As System.Windows.Forms.Label
    Friend WithEvents pnStavZpracovani As System.Windows.Forms.Panel
    Friend WithEvents btnAktualizovatZInboxu As System.Windows.Forms.Button
    Friend WithEvents btnDetailZpravy As System.Windows.Forms.Button
    Friend WithEvents gbAktualizace As System.Windows.Forms.GroupBox
    Friend WithEvents cboVytoreniZpravy As System.Windows.Forms.ComboBox
    Friend WithEvents chkNeprectene As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboStavObalky As System.Windows.Forms.ComboBox
    Friend WithEvents lblStavObalky As System.Windows.Forms.Label
    Friend WithEvents btnDoplnitStavy As System.Windows.Forms.Button
    Friend WithEvents btnNaplnitSeznamObalek As System.Windows.Forms.Button
    Friend WithEvents lblNaplnSeznamIndikator As System.Windows.Forms.Label
    Friend WithEvents lblPoctyObalky As System.Windows.Forms.Label
    Friend WithEvents dtpFiltrDen As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkJenDatum As System.Windows.Forms.CheckBox
    Friend WithEvents btnZobrazUcVykaz As System.Windows.Forms.Button

End Class
