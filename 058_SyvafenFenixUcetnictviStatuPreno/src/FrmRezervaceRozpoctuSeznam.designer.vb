<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRezervaceRozpoctuSeznam
    Inherits frmPredekZpracVykazu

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRezervaceRozpoctuSeznam))
        Me.dgvRezervaceSeznam = New System.Windows.Forms.DataGridView()
        Me.spcRezervace = New System.Windows.Forms.SplitContainer()
        Me.btnDavkaRezAktualizace = New System.Windows.Forms.Button()
        Me.btnDavkaRezUzavreni = New System.Windows.Forms.Button()
        Me.btnVykazyAll = New System.Windows.Forms.Button()
        Me.btnVykazyNone = New System.Windows.Forms.Button()
        Me.btnDavkaRezZalozeni = New System.Windows.Forms.Button()
        Me.btnInfoORezervaci = New System.Windows.Forms.Button()
        Me.btnUzavritRezervaci = New System.Windows.Forms.Button()
        Me.btnRucniVstup = New System.Windows.Forms.Button()
        Me.btnDetailRezervace = New System.Windows.Forms.Button()
        Me.btnAktualizovatRezervaci = New System.Windows.Forms.Button()
        Me.btnOdeslatRezervaci = New System.Windows.Forms.Button()
        Me.lblPolozkyRezervace = New System.Windows.Forms.Label()
        Me.dgvPolozkyRezervace = New System.Windows.Forms.DataGridView()
        Me.cboStavRezervaceFiltr = New System.Windows.Forms.ComboBox()
        Me.lblStavRezervaceFiltr = New System.Windows.Forms.Label()
        Me.cboKnihaFiltr = New System.Windows.Forms.ComboBox()
        Me.lblKnihaFiltr = New System.Windows.Forms.Label()
        Me.dgvSpravciRozpoctu = New System.Windows.Forms.DataGridView()
        Me.lblSpravciRozpoctu = New System.Windows.Forms.Label()
        Me.btnSrpAll = New System.Windows.Forms.Button()
        Me.btnSrpNone = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboStavRezervaceEkisFiltr = New System.Windows.Forms.ComboBox()
        Me.lblCisloEkis = New System.Windows.Forms.Label()
        Me.lblIdentifRis = New System.Windows.Forms.Label()
        Me.txtCisloEkisFiltr = New System.Windows.Forms.TextBox()
        Me.txtIdentifRisFiltr = New System.Windows.Forms.TextBox()
        Me.lblStavRezervaceEkisFiltr = New System.Windows.Forms.Label()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvRezervaceSeznam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcRezervace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcRezervace.Panel1.SuspendLayout()
        Me.spcRezervace.Panel2.SuspendLayout()
        Me.spcRezervace.SuspendLayout()
        CType(Me.dgvPolozkyRezervace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSpravciRozpoctu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        Me.spcKontejner.Panel1.Controls.Add(Me.lblStavRezervaceEkisFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboStavRezervaceEkisFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.dgvSpravciRozpoctu)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboKnihaFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblKnihaFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnSrpAll)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnSrpNone)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblSpravciRozpoctu)
        Me.spcKontejner.Panel1.Controls.Add(Me.txtIdentifRisFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.txtCisloEkisFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblCisloEkis)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboStavRezervaceFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblStavRezervaceFiltr)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblIdentifRis)
        Me.spcKontejner.Panel2.Controls.Add(Me.spcRezervace)
        Me.spcKontejner.Size = New System.Drawing.Size(1202, 620)
        Me.spcKontejner.SplitterDistance = 191
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(1163, 2)
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Location = New System.Drawing.Point(1416, 30)
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Location = New System.Drawing.Point(1322, 30)
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Location = New System.Drawing.Point(1168, 66)
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(869, 43)
        '
        'dgvRezervaceSeznam
        '
        Me.dgvRezervaceSeznam.AllowUserToResizeRows = False
        Me.dgvRezervaceSeznam.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRezervaceSeznam.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRezervaceSeznam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRezervaceSeznam.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRezervaceSeznam.Location = New System.Drawing.Point(4, 35)
        Me.dgvRezervaceSeznam.Name = "dgvRezervaceSeznam"
        Me.dgvRezervaceSeznam.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRezervaceSeznam.Size = New System.Drawing.Size(1189, 169)
        Me.dgvRezervaceSeznam.TabIndex = 41
        '
        'spcRezervace
        '
        Me.spcRezervace.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcRezervace.Location = New System.Drawing.Point(3, 3)
        Me.spcRezervace.Name = "spcRezervace"
        Me.spcRezervace.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcRezervace.Panel1
        '
        Me.spcRezervace.Panel1.Controls.Add(Me.btnDavkaRezAktualizace)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnDavkaRezUzavreni)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnVykazyAll)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnVykazyNone)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnDavkaRezZalozeni)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnInfoORezervaci)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnUzavritRezervaci)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnRucniVstup)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnDetailRezervace)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnAktualizovatRezervaci)
        Me.spcRezervace.Panel1.Controls.Add(Me.btnOdeslatRezervaci)
        Me.spcRezervace.Panel1.Controls.Add(Me.dgvRezervaceSeznam)
        '
        'spcRezervace.Panel2
        '
        Me.spcRezervace.Panel2.Controls.Add(Me.lblPolozkyRezervace)
        Me.spcRezervace.Panel2.Controls.Add(Me.dgvPolozkyRezervace)
        Me.spcRezervace.Size = New System.Drawing.Size(1195, 415)
        Me.spcRezervace.SplitterDistance = 205
        Me.spcRezervace.TabIndex = 42
        '
        'btnDavkaRezAktualizace
        '
        Me.btnDavkaRezAktualizace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDavkaRezAktualizace.Enabled = False
        Me.btnDavkaRezAktualizace.Location = New System.Drawing.Point(271, 6)
        Me.btnDavkaRezAktualizace.Name = "btnDavkaRezAktualizace"
        Me.btnDavkaRezAktualizace.Size = New System.Drawing.Size(90, 23)
        Me.btnDavkaRezAktualizace.TabIndex = 54
        Me.btnDavkaRezAktualizace.Text = "Dávka aktual."
        Me.ttpToolTip.SetToolTip(Me.btnDavkaRezAktualizace, "Vytvoření XML s dávkou pro aktualizaci rezervací")
        Me.btnDavkaRezAktualizace.UseVisualStyleBackColor = True
        Me.btnDavkaRezAktualizace.Visible = False
        '
        'btnDavkaRezUzavreni
        '
        Me.btnDavkaRezUzavreni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDavkaRezUzavreni.Location = New System.Drawing.Point(623, 6)
        Me.btnDavkaRezUzavreni.Name = "btnDavkaRezUzavreni"
        Me.btnDavkaRezUzavreni.Size = New System.Drawing.Size(90, 23)
        Me.btnDavkaRezUzavreni.TabIndex = 53
        Me.btnDavkaRezUzavreni.Text = "Dávka uzav."
        Me.ttpToolTip.SetToolTip(Me.btnDavkaRezUzavreni, "Vytvoření XML s dávkou pro uzavření rezervací")
        Me.btnDavkaRezUzavreni.UseVisualStyleBackColor = True
        '
        'btnVykazyAll
        '
        Me.btnVykazyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyAll.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnVykazyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyAll.Location = New System.Drawing.Point(367, 6)
        Me.btnVykazyAll.Name = "btnVykazyAll"
        Me.btnVykazyAll.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyAll.TabIndex = 52
        Me.btnVykazyAll.Text = "Všechny"
        Me.btnVykazyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyAll, "Vybere všechny rezervace v seznamu")
        Me.btnVykazyAll.UseVisualStyleBackColor = True
        '
        'btnVykazyNone
        '
        Me.btnVykazyNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyNone.Image = My.Resources.Resources.RighsRestrictedHS
        Me.btnVykazyNone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyNone.Location = New System.Drawing.Point(447, 6)
        Me.btnVykazyNone.Name = "btnVykazyNone"
        Me.btnVykazyNone.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyNone.TabIndex = 51
        Me.btnVykazyNone.Text = "Žádné "
        Me.btnVykazyNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyNone, "Zruší výběr všech rezervací v seznamu")
        Me.btnVykazyNone.UseVisualStyleBackColor = True
        '
        'btnDavkaRezZalozeni
        '
        Me.btnDavkaRezZalozeni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDavkaRezZalozeni.Location = New System.Drawing.Point(527, 6)
        Me.btnDavkaRezZalozeni.Name = "btnDavkaRezZalozeni"
        Me.btnDavkaRezZalozeni.Size = New System.Drawing.Size(90, 23)
        Me.btnDavkaRezZalozeni.TabIndex = 48
        Me.btnDavkaRezZalozeni.Text = "&Dávka založení"
        Me.ttpToolTip.SetToolTip(Me.btnDavkaRezZalozeni, "Vytvoření XML s dávkou pro založení rezervací")
        Me.btnDavkaRezZalozeni.UseVisualStyleBackColor = True
        '
        'btnInfoORezervaci
        '
        Me.btnInfoORezervaci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInfoORezervaci.Location = New System.Drawing.Point(891, 6)
        Me.btnInfoORezervaci.Name = "btnInfoORezervaci"
        Me.btnInfoORezervaci.Size = New System.Drawing.Size(70, 23)
        Me.btnInfoORezervaci.TabIndex = 47
        Me.btnInfoORezervaci.Text = "Načíst"
        Me.ttpToolTip.SetToolTip(Me.btnInfoORezervaci, "Načte z RISRE stav rezervace a aktualizuje lokální data")
        Me.btnInfoORezervaci.UseVisualStyleBackColor = True
        '
        'btnUzavritRezervaci
        '
        Me.btnUzavritRezervaci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUzavritRezervaci.Location = New System.Drawing.Point(1123, 6)
        Me.btnUzavritRezervaci.Name = "btnUzavritRezervaci"
        Me.btnUzavritRezervaci.Size = New System.Drawing.Size(70, 23)
        Me.btnUzavritRezervaci.TabIndex = 44
        Me.btnUzavritRezervaci.Text = "Uzavřít"
        Me.ttpToolTip.SetToolTip(Me.btnUzavritRezervaci, "Odešle požadavek na uzavření rezervace v RISRE")
        Me.btnUzavritRezervaci.UseVisualStyleBackColor = True
        '
        'btnRucniVstup
        '
        Me.btnRucniVstup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRucniVstup.Location = New System.Drawing.Point(719, 6)
        Me.btnRucniVstup.Name = "btnRucniVstup"
        Me.btnRucniVstup.Size = New System.Drawing.Size(90, 23)
        Me.btnRucniVstup.TabIndex = 46
        Me.btnRucniVstup.Text = " Ruční vstup ..."
        Me.ttpToolTip.SetToolTip(Me.btnRucniVstup, "Umožňuje ručně zadat stav rezervace a identifikátor RISRE")
        Me.btnRucniVstup.UseVisualStyleBackColor = True
        '
        'btnDetailRezervace
        '
        Me.btnDetailRezervace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetailRezervace.Location = New System.Drawing.Point(815, 6)
        Me.btnDetailRezervace.Name = "btnDetailRezervace"
        Me.btnDetailRezervace.Size = New System.Drawing.Size(70, 23)
        Me.btnDetailRezervace.TabIndex = 45
        Me.btnDetailRezervace.Text = " Detail ..."
        Me.ttpToolTip.SetToolTip(Me.btnDetailRezervace, "Zobrazí detail lokálně uložené rezervace")
        Me.btnDetailRezervace.UseVisualStyleBackColor = True
        '
        'btnAktualizovatRezervaci
        '
        Me.btnAktualizovatRezervaci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAktualizovatRezervaci.Location = New System.Drawing.Point(1043, 6)
        Me.btnAktualizovatRezervaci.Name = "btnAktualizovatRezervaci"
        Me.btnAktualizovatRezervaci.Size = New System.Drawing.Size(73, 23)
        Me.btnAktualizovatRezervaci.TabIndex = 43
        Me.btnAktualizovatRezervaci.Text = "Aktualizovat"
        Me.ttpToolTip.SetToolTip(Me.btnAktualizovatRezervaci, "Odeslání upravené rezervace do RISRE")
        Me.btnAktualizovatRezervaci.UseVisualStyleBackColor = True
        '
        'btnOdeslatRezervaci
        '
        Me.btnOdeslatRezervaci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOdeslatRezervaci.Location = New System.Drawing.Point(967, 6)
        Me.btnOdeslatRezervaci.Name = "btnOdeslatRezervaci"
        Me.btnOdeslatRezervaci.Size = New System.Drawing.Size(70, 23)
        Me.btnOdeslatRezervaci.TabIndex = 42
        Me.btnOdeslatRezervaci.Text = "Založit"
        Me.ttpToolTip.SetToolTip(Me.btnOdeslatRezervaci, "Odeslání nové rezervace do RISRE")
        Me.btnOdeslatRezervaci.UseVisualStyleBackColor = True
        '
        'lblPolozkyRezervace
        '
        Me.lblPolozkyRezervace.AutoSize = True
        Me.lblPolozkyRezervace.Location = New System.Drawing.Point(5, 2)
        Me.lblPolozkyRezervace.Name = "lblPolozkyRezervace"
        Me.lblPolozkyRezervace.Size = New System.Drawing.Size(94, 13)
        Me.lblPolozkyRezervace.TabIndex = 42
        Me.lblPolozkyRezervace.Text = "Položky rezervace"
        '
        'dgvPolozkyRezervace
        '
        Me.dgvPolozkyRezervace.AllowUserToResizeRows = False
        Me.dgvPolozkyRezervace.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPolozkyRezervace.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPolozkyRezervace.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPolozkyRezervace.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPolozkyRezervace.Location = New System.Drawing.Point(3, 20)
        Me.dgvPolozkyRezervace.MultiSelect = False
        Me.dgvPolozkyRezervace.Name = "dgvPolozkyRezervace"
        Me.dgvPolozkyRezervace.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPolozkyRezervace.Size = New System.Drawing.Size(1189, 183)
        Me.dgvPolozkyRezervace.TabIndex = 41
        '
        'cboStavRezervaceFiltr
        '
        Me.cboStavRezervaceFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStavRezervaceFiltr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStavRezervaceFiltr.FormattingEnabled = True
        Me.cboStavRezervaceFiltr.Location = New System.Drawing.Point(853, 6)
        Me.cboStavRezervaceFiltr.Name = "cboStavRezervaceFiltr"
        Me.cboStavRezervaceFiltr.Size = New System.Drawing.Size(144, 21)
        Me.cboStavRezervaceFiltr.TabIndex = 1
        Me.ttpToolTip.SetToolTip(Me.cboStavRezervaceFiltr, "Výběrový filtr dle stavu rezervace")
        '
        'lblStavRezervaceFiltr
        '
        Me.lblStavRezervaceFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStavRezervaceFiltr.AutoSize = True
        Me.lblStavRezervaceFiltr.Location = New System.Drawing.Point(765, 10)
        Me.lblStavRezervaceFiltr.Name = "lblStavRezervaceFiltr"
        Me.lblStavRezervaceFiltr.Size = New System.Drawing.Size(82, 13)
        Me.lblStavRezervaceFiltr.TabIndex = 0
        Me.lblStavRezervaceFiltr.Text = "Stav &rezervace:"
        '
        'cboKnihaFiltr
        '
        Me.cboKnihaFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboKnihaFiltr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKnihaFiltr.FormattingEnabled = True
        Me.cboKnihaFiltr.Location = New System.Drawing.Point(853, 52)
        Me.cboKnihaFiltr.Name = "cboKnihaFiltr"
        Me.cboKnihaFiltr.Size = New System.Drawing.Size(144, 21)
        Me.cboKnihaFiltr.TabIndex = 3
        Me.ttpToolTip.SetToolTip(Me.cboKnihaFiltr, "Výběrový filtr dle knihy rezervací")
        '
        'lblKnihaFiltr
        '
        Me.lblKnihaFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKnihaFiltr.AutoSize = True
        Me.lblKnihaFiltr.Location = New System.Drawing.Point(810, 55)
        Me.lblKnihaFiltr.Name = "lblKnihaFiltr"
        Me.lblKnihaFiltr.Size = New System.Drawing.Size(37, 13)
        Me.lblKnihaFiltr.TabIndex = 2
        Me.lblKnihaFiltr.Text = "Kni&ha:"
        '
        'dgvSpravciRozpoctu
        '
        Me.dgvSpravciRozpoctu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSpravciRozpoctu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSpravciRozpoctu.Location = New System.Drawing.Point(768, 94)
        Me.dgvSpravciRozpoctu.Name = "dgvSpravciRozpoctu"
        Me.dgvSpravciRozpoctu.Size = New System.Drawing.Size(427, 93)
        Me.dgvSpravciRozpoctu.TabIndex = 47
        Me.ttpToolTip.SetToolTip(Me.dgvSpravciRozpoctu, "Výběrový filtr dle správců rozpočtu")
        '
        'lblSpravciRozpoctu
        '
        Me.lblSpravciRozpoctu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpravciRozpoctu.AutoSize = True
        Me.lblSpravciRozpoctu.Location = New System.Drawing.Point(767, 78)
        Me.lblSpravciRozpoctu.Name = "lblSpravciRozpoctu"
        Me.lblSpravciRozpoctu.Size = New System.Drawing.Size(90, 13)
        Me.lblSpravciRozpoctu.TabIndex = 48
        Me.lblSpravciRozpoctu.Text = "Správci rozpočtu:"
        '
        'btnSrpAll
        '
        Me.btnSrpAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSrpAll.Location = New System.Drawing.Point(1040, 66)
        Me.btnSrpAll.Name = "btnSrpAll"
        Me.btnSrpAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSrpAll.TabIndex = 49
        Me.btnSrpAll.Text = "Všichni SRP"
        Me.ttpToolTip.SetToolTip(Me.btnSrpAll, "Vybere všechny správce rozpočtu")
        Me.btnSrpAll.UseVisualStyleBackColor = True
        '
        'btnSrpNone
        '
        Me.btnSrpNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSrpNone.Location = New System.Drawing.Point(1121, 66)
        Me.btnSrpNone.Name = "btnSrpNone"
        Me.btnSrpNone.Size = New System.Drawing.Size(75, 23)
        Me.btnSrpNone.TabIndex = 49
        Me.btnSrpNone.Text = "Žádní SRP"
        Me.ttpToolTip.SetToolTip(Me.btnSrpNone, "Odznačí všechny správce rozpočtu")
        Me.btnSrpNone.UseVisualStyleBackColor = True
        '
        'cboStavRezervaceEkisFiltr
        '
        Me.cboStavRezervaceEkisFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStavRezervaceEkisFiltr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStavRezervaceEkisFiltr.FormattingEnabled = True
        Me.cboStavRezervaceEkisFiltr.Location = New System.Drawing.Point(853, 29)
        Me.cboStavRezervaceEkisFiltr.Name = "cboStavRezervaceEkisFiltr"
        Me.cboStavRezervaceEkisFiltr.Size = New System.Drawing.Size(144, 21)
        Me.cboStavRezervaceEkisFiltr.TabIndex = 50
        Me.ttpToolTip.SetToolTip(Me.cboStavRezervaceEkisFiltr, "Výběrový filtr dle stavu rezervace")
        '
        'lblCisloEkis
        '
        Me.lblCisloEkis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCisloEkis.AutoSize = True
        Me.lblCisloEkis.Location = New System.Drawing.Point(1006, 35)
        Me.lblCisloEkis.Name = "lblCisloEkis"
        Me.lblCisloEkis.Size = New System.Drawing.Size(61, 13)
        Me.lblCisloEkis.TabIndex = 4
        Me.lblCisloEkis.Text = "Číslo &EKIS:"
        '
        'lblIdentifRis
        '
        Me.lblIdentifRis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIdentifRis.AutoSize = True
        Me.lblIdentifRis.Location = New System.Drawing.Point(1007, 8)
        Me.lblIdentifRis.Name = "lblIdentifRis"
        Me.lblIdentifRis.Size = New System.Drawing.Size(60, 13)
        Me.lblIdentifRis.TabIndex = 7
        Me.lblIdentifRis.Text = "&Identif.RIS:"
        '
        'txtCisloEkisFiltr
        '
        Me.txtCisloEkisFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCisloEkisFiltr.Location = New System.Drawing.Point(1073, 32)
        Me.txtCisloEkisFiltr.Name = "txtCisloEkisFiltr"
        Me.txtCisloEkisFiltr.Size = New System.Drawing.Size(122, 20)
        Me.txtCisloEkisFiltr.TabIndex = 5
        '
        'txtIdentifRisFiltr
        '
        Me.txtIdentifRisFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdentifRisFiltr.Location = New System.Drawing.Point(1073, 6)
        Me.txtIdentifRisFiltr.Name = "txtIdentifRisFiltr"
        Me.txtIdentifRisFiltr.Size = New System.Drawing.Size(122, 20)
        Me.txtIdentifRisFiltr.TabIndex = 8
        '
        'lblStavRezervaceEkisFiltr
        '
        Me.lblStavRezervaceEkisFiltr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStavRezervaceEkisFiltr.AutoSize = True
        Me.lblStavRezervaceEkisFiltr.Location = New System.Drawing.Point(788, 34)
        Me.lblStavRezervaceEkisFiltr.Name = "lblStavRezervaceEkisFiltr"
        Me.lblStavRezervaceEkisFiltr.Size = New System.Drawing.Size(59, 13)
        Me.lblStavRezervaceEkisFiltr.TabIndex = 51
        Me.lblStavRezervaceEkisFiltr.Text = "Stav &EKIS:"
        '
        'frmRezervaceRozpoctuSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1202, 634)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRezervaceRozpoctuSeznam"
        Me.Text = "Rezervace rozpočtu"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvRezervaceSeznam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcRezervace.Panel1.ResumeLayout(False)
        Me.spcRezervace.Panel2.ResumeLayout(False)
        Me.spcRezervace.Panel2.PerformLayout()
        CType(Me.spcRezervace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcRezervace.ResumeLayout(False)
        CType(Me.dgvPolozkyRezervace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSpravciRozpoctu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRezervaceSeznam As System.Windows.Forms.DataGridView
    Friend WithEvents spcRezervace As System.Windows.Forms.SplitContainer
    Friend WithEvents lblPolozkyRezervace As System.Windows.Forms.Label
    Friend WithEvents dgvPolozkyRezervace As System.Windows.Forms.DataGridView
    Friend WithEvents btnAktualizovatRezervaci As System.Windows.Forms.Button
    Friend WithEvents btnOdeslatRezervaci As System.Windows.Forms.Button
    Friend WithEvents btnDetailRezervace As System.Windows.Forms.Button
    Friend WithEvents btnRucniVstup As System.Windows.Forms.Button
    Friend WithEvents lblStavRezervaceFiltr As System.Windows.Forms.Label
    Friend WithEvents cboStavRezervaceFiltr As System.Windows.Forms.ComboBox
    Friend WithEvents btnUzavritRezervaci As System.Windows.Forms.Button
    Friend WithEvents cboKnihaFiltr As System.Windows.Forms.ComboBox
    Friend WithEvents lblKnihaFiltr As System.Windows.Forms.Label
    Friend WithEvents dgvSpravciRozpoctu As System.Windows.Forms.DataGridView
    Friend WithEvents lblSpravciRozpoctu As System.Windows.Forms.Label
    Friend WithEvents btnSrpNone As System.Windows.Forms.Button
    Friend WithEvents btnSrpAll As System.Windows.Forms.Button
    Friend WithEvents btnInfoORezervaci As System.Windows.Forms.Button
    Friend WithEvents btnDavkaRezZalozeni As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnVykazyAll As Button
    Friend WithEvents btnVykazyNone As Button
    Friend WithEvents btnDavkaRezAktualizace As Button
    Friend WithEvents btnDavkaRezUzavreni As Button
    Friend WithEvents lblCisloEkis As Label
    Friend WithEvents txtCisloEkisFiltr As TextBox
    Friend WithEvents lblIdentifRis As Label
    Friend WithEvents txtIdentifRisFiltr As TextBox
    Friend WithEvents lblStavRezervaceEkisFiltr As Label
    Friend WithEvents cboStavRezervaceEkisFiltr As ComboBox
End Class
