<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPredekZpracVykazu
    Inherits Form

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
        Me.components = New System.ComponentModel.Container()
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        Me.spcKontejner = New System.Windows.Forms.SplitContainer()
        Me.txtFiltrUJ = New System.Windows.Forms.TextBox()
        Me.btnPrerusitZpracovani = New System.Windows.Forms.Button()
        Me.grbTypyCara = New System.Windows.Forms.GroupBox()
        Me.pnlTypyVykazu = New System.Windows.Forms.Panel()
        Me.lblVyberVykazy = New System.Windows.Forms.Label()
        Me.rbtTypyVykazuVybrane = New System.Windows.Forms.RadioButton()
        Me.rbtTypyVykazuAll = New System.Windows.Forms.RadioButton()
        Me.cboSor = New System.Windows.Forms.ComboBox()
        Me.rbtUjSor = New System.Windows.Forms.RadioButton()
        Me.rbtUjAll = New System.Windows.Forms.RadioButton()
        Me.cboObdobi = New System.Windows.Forms.ComboBox()
        Me.btnTypesNone = New System.Windows.Forms.Button()
        Me.btnTypesAll = New System.Windows.Forms.Button()
        Me.dgvTypyVykazu = New System.Windows.Forms.DataGridView()
        Me.btnUjNone = New System.Windows.Forms.Button()
        Me.btnUjAll = New System.Windows.Forms.Button()
        Me.lblRok = New System.Windows.Forms.Label()
        Me.cboRok = New System.Windows.Forms.ComboBox()
        Me.dgvUcetniJednotky = New System.Windows.Forms.DataGridView()
        Me.lblUJ = New System.Windows.Forms.Label()
        Me.lblPocetTypyVykazu = New System.Windows.Forms.Label()
        Me.lblPocetUj = New System.Windows.Forms.Label()
        Me.chkFiltrUJ = New System.Windows.Forms.CheckBox()
        Me.lblTypVykazu = New System.Windows.Forms.Label()
        Me.lblStatusInfo = New System.Windows.Forms.Label()
        Me.ttpPredek = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        Me.pnlTypyVykazu.SuspendLayout()
        CType(Me.dgvTypyVykazu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUcetniJednotky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbPrubeh.Location = New System.Drawing.Point(0, 552)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(923, 14)
        Me.pgbPrubeh.TabIndex = 23
        Me.pgbPrubeh.Visible = False
        '
        'spcKontejner
        '
        Me.spcKontejner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcKontejner.BackColor = System.Drawing.SystemColors.Control
        Me.spcKontejner.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcKontejner.Location = New System.Drawing.Point(0, 0)
        Me.spcKontejner.Name = "spcKontejner"
        Me.spcKontejner.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcKontejner.Panel1
        '
        Me.spcKontejner.Panel1.Controls.Add(Me.txtFiltrUJ)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnPrerusitZpracovani)
        Me.spcKontejner.Panel1.Controls.Add(Me.grbTypyCara)
        Me.spcKontejner.Panel1.Controls.Add(Me.pnlTypyVykazu)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboSor)
        Me.spcKontejner.Panel1.Controls.Add(Me.rbtUjSor)
        Me.spcKontejner.Panel1.Controls.Add(Me.rbtUjAll)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboObdobi)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnTypesNone)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnTypesAll)
        Me.spcKontejner.Panel1.Controls.Add(Me.dgvTypyVykazu)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnUjNone)
        Me.spcKontejner.Panel1.Controls.Add(Me.btnUjAll)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblRok)
        Me.spcKontejner.Panel1.Controls.Add(Me.cboRok)
        Me.spcKontejner.Panel1.Controls.Add(Me.dgvUcetniJednotky)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblUJ)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblPocetTypyVykazu)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblPocetUj)
        Me.spcKontejner.Panel1.Controls.Add(Me.chkFiltrUJ)
        Me.spcKontejner.Panel1.Controls.Add(Me.lblTypVykazu)
        Me.spcKontejner.Panel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.spcKontejner.Panel1MinSize = 108
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.lblStatusInfo)
        Me.spcKontejner.Panel2MinSize = 88
        Me.spcKontejner.Size = New System.Drawing.Size(923, 552)
        Me.spcKontejner.SplitterDistance = 257
        Me.spcKontejner.TabIndex = 26
        '
        'txtFiltrUJ
        '
        Me.txtFiltrUJ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFiltrUJ.Enabled = False
        Me.txtFiltrUJ.Location = New System.Drawing.Point(242, 35)
        Me.txtFiltrUJ.Name = "txtFiltrUJ"
        Me.txtFiltrUJ.Size = New System.Drawing.Size(161, 20)
        Me.txtFiltrUJ.TabIndex = 45
        Me.ttpPredek.SetToolTip(Me.txtFiltrUJ, "Omezí výběr účetních jednotek dle zadané hodnoty názvu nebo IČa")
        '
        'btnPrerusitZpracovani
        '
        Me.btnPrerusitZpracovani.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrerusitZpracovani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPrerusitZpracovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPrerusitZpracovani.ForeColor = System.Drawing.Color.White
        Me.btnPrerusitZpracovani.Location = New System.Drawing.Point(823, 5)
        Me.btnPrerusitZpracovani.Name = "btnPrerusitZpracovani"
        Me.btnPrerusitZpracovani.Size = New System.Drawing.Size(88, 23)
        Me.btnPrerusitZpracovani.TabIndex = 43
        Me.btnPrerusitZpracovani.Text = "Přerušit !"
        Me.ttpPredek.SetToolTip(Me.btnPrerusitZpracovani, "Přeruší zpracování vybraných řádků")
        Me.btnPrerusitZpracovani.UseVisualStyleBackColor = False
        Me.btnPrerusitZpracovani.Visible = False
        '
        'grbTypyCara
        '
        Me.grbTypyCara.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbTypyCara.Location = New System.Drawing.Point(570, 26)
        Me.grbTypyCara.Name = "grbTypyCara"
        Me.grbTypyCara.Size = New System.Drawing.Size(342, 3)
        Me.grbTypyCara.TabIndex = 42
        Me.grbTypyCara.TabStop = False
        Me.grbTypyCara.Text = "GroupBox1"
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTypyVykazu.Controls.Add(Me.lblVyberVykazy)
        Me.pnlTypyVykazu.Controls.Add(Me.rbtTypyVykazuVybrane)
        Me.pnlTypyVykazu.Controls.Add(Me.rbtTypyVykazuAll)
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(570, 5)
        Me.pnlTypyVykazu.Name = "pnlTypyVykazu"
        Me.pnlTypyVykazu.Size = New System.Drawing.Size(271, 20)
        Me.pnlTypyVykazu.TabIndex = 41
        '
        'lblVyberVykazy
        '
        Me.lblVyberVykazy.AutoSize = True
        Me.lblVyberVykazy.Location = New System.Drawing.Point(3, 3)
        Me.lblVyberVykazy.Name = "lblVyberVykazy"
        Me.lblVyberVykazy.Size = New System.Drawing.Size(103, 13)
        Me.lblVyberVykazy.TabIndex = 1
        Me.lblVyberVykazy.Text = "Vybírat typy výkazů:"
        '
        'rbtTypyVykazuVybrane
        '
        Me.rbtTypyVykazuVybrane.AutoSize = True
        Me.rbtTypyVykazuVybrane.Location = New System.Drawing.Point(183, 1)
        Me.rbtTypyVykazuVybrane.Name = "rbtTypyVykazuVybrane"
        Me.rbtTypyVykazuVybrane.Size = New System.Drawing.Size(80, 17)
        Me.rbtTypyVykazuVybrane.TabIndex = 0
        Me.rbtTypyVykazuVybrane.Text = "jen vybrané"
        Me.ttpPredek.SetToolTip(Me.rbtTypyVykazuVybrane, "Umožní vybrat, které typy výkazů budou zobrazeny")
        Me.rbtTypyVykazuVybrane.UseVisualStyleBackColor = True
        '
        'rbtTypyVykazuAll
        '
        Me.rbtTypyVykazuAll.AutoSize = True
        Me.rbtTypyVykazuAll.Checked = True
        Me.rbtTypyVykazuAll.Location = New System.Drawing.Point(112, 2)
        Me.rbtTypyVykazuAll.Name = "rbtTypyVykazuAll"
        Me.rbtTypyVykazuAll.Size = New System.Drawing.Size(65, 17)
        Me.rbtTypyVykazuAll.TabIndex = 0
        Me.rbtTypyVykazuAll.TabStop = True
        Me.rbtTypyVykazuAll.Text = "všechny"
        Me.ttpPredek.SetToolTip(Me.rbtTypyVykazuAll, "Vybere všechny typy výkazů" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(výchozí možnost)")
        Me.rbtTypyVykazuAll.UseVisualStyleBackColor = True
        '
        'cboSor
        '
        Me.cboSor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSor.Enabled = False
        Me.cboSor.FormattingEnabled = True
        Me.cboSor.Location = New System.Drawing.Point(373, 6)
        Me.cboSor.Name = "cboSor"
        Me.cboSor.Size = New System.Drawing.Size(184, 21)
        Me.cboSor.TabIndex = 39
        Me.ttpPredek.SetToolTip(Me.cboSor, "Výběr skupiny organizací")
        '
        'rbtUjSor
        '
        Me.rbtUjSor.AutoSize = True
        Me.rbtUjSor.Location = New System.Drawing.Point(288, 8)
        Me.rbtUjSor.Name = "rbtUjSor"
        Me.rbtUjSor.Size = New System.Drawing.Size(86, 17)
        Me.rbtUjSor.TabIndex = 38
        Me.rbtUjSor.Text = "jen pro SOR:"
        Me.ttpPredek.SetToolTip(Me.rbtUjSor, "Zobrazí seznam účetních jednotek omezený " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pro danou skupinu organizací")
        Me.rbtUjSor.UseVisualStyleBackColor = True
        '
        'rbtUjAll
        '
        Me.rbtUjAll.AutoSize = True
        Me.rbtUjAll.Checked = True
        Me.rbtUjAll.Location = New System.Drawing.Point(168, 8)
        Me.rbtUjAll.Name = "rbtUjAll"
        Me.rbtUjAll.Size = New System.Drawing.Size(118, 17)
        Me.rbtUjAll.TabIndex = 37
        Me.rbtUjAll.TabStop = True
        Me.rbtUjAll.Text = "Všechny ÚJ pro ZO"
        Me.ttpPredek.SetToolTip(Me.rbtUjAll, "Zobrazí seznam všech účetních jednotek pro danou " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zodpovědnou osobu nebo pro uživatele")
        Me.rbtUjAll.UseVisualStyleBackColor = True
        '
        'cboObdobi
        '
        Me.cboObdobi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboObdobi.FormattingEnabled = True
        Me.cboObdobi.Location = New System.Drawing.Point(119, 7)
        Me.cboObdobi.Name = "cboObdobi"
        Me.cboObdobi.Size = New System.Drawing.Size(41, 21)
        Me.cboObdobi.TabIndex = 36
        Me.ttpPredek.SetToolTip(Me.cboObdobi, "Období pro výběr dat")
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTypesNone.Location = New System.Drawing.Point(823, 33)
        Me.btnTypesNone.Name = "btnTypesNone"
        Me.btnTypesNone.Size = New System.Drawing.Size(88, 23)
        Me.btnTypesNone.TabIndex = 35
        Me.btnTypesNone.Text = "Žádné typy"
        Me.ttpPredek.SetToolTip(Me.btnTypesNone, "Odznačí (zruší výběr) všech" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "typů výkazu")
        Me.btnTypesNone.UseVisualStyleBackColor = True
        Me.btnTypesNone.Visible = False
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTypesAll.Location = New System.Drawing.Point(729, 33)
        Me.btnTypesAll.Name = "btnTypesAll"
        Me.btnTypesAll.Size = New System.Drawing.Size(88, 23)
        Me.btnTypesAll.TabIndex = 34
        Me.btnTypesAll.Text = "Všechny typy"
        Me.ttpPredek.SetToolTip(Me.btnTypesAll, "Označí (vybere) všechny typy výkazů " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "v seznamu")
        Me.btnTypesAll.UseVisualStyleBackColor = True
        Me.btnTypesAll.Visible = False
        '
        'dgvTypyVykazu
        '
        Me.dgvTypyVykazu.AllowUserToAddRows = False
        Me.dgvTypyVykazu.AllowUserToDeleteRows = False
        Me.dgvTypyVykazu.AllowUserToResizeRows = False
        Me.dgvTypyVykazu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTypyVykazu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTypyVykazu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTypyVykazu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTypyVykazu.Location = New System.Drawing.Point(570, 60)
        Me.dgvTypyVykazu.Name = "dgvTypyVykazu"
        Me.dgvTypyVykazu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTypyVykazu.Size = New System.Drawing.Size(341, 166)
        Me.dgvTypyVykazu.TabIndex = 33
        Me.dgvTypyVykazu.Visible = False
        '
        'btnUjNone
        '
        Me.btnUjNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUjNone.Location = New System.Drawing.Point(488, 33)
        Me.btnUjNone.Name = "btnUjNone"
        Me.btnUjNone.Size = New System.Drawing.Size(70, 23)
        Me.btnUjNone.TabIndex = 31
        Me.btnUjNone.Text = "&Žádné ÚJ"
        Me.ttpPredek.SetToolTip(Me.btnUjNone, "Odznačí (zruší výběr) všechny účetní " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "jednotky v seznamu")
        Me.btnUjNone.UseVisualStyleBackColor = True
        '
        'btnUjAll
        '
        Me.btnUjAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUjAll.Location = New System.Drawing.Point(410, 33)
        Me.btnUjAll.Name = "btnUjAll"
        Me.btnUjAll.Size = New System.Drawing.Size(72, 23)
        Me.btnUjAll.TabIndex = 32
        Me.btnUjAll.Text = "&Všechny ÚJ"
        Me.ttpPredek.SetToolTip(Me.btnUjAll, "Označí (vybere) všechny účetní " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "jednotky v seznamu")
        Me.btnUjAll.UseVisualStyleBackColor = True
        '
        'lblRok
        '
        Me.lblRok.AutoSize = True
        Me.lblRok.Location = New System.Drawing.Point(8, 9)
        Me.lblRok.Name = "lblRok"
        Me.lblRok.Size = New System.Drawing.Size(46, 13)
        Me.lblRok.TabIndex = 30
        Me.lblRok.Text = "O&bdobí:"
        '
        'cboRok
        '
        Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRok.FormattingEnabled = True
        Me.cboRok.Location = New System.Drawing.Point(58, 7)
        Me.cboRok.Name = "cboRok"
        Me.cboRok.Size = New System.Drawing.Size(55, 21)
        Me.cboRok.TabIndex = 29
        Me.ttpPredek.SetToolTip(Me.cboRok, "Rok pro výběr dat")
        '
        'dgvUcetniJednotky
        '
        Me.dgvUcetniJednotky.AllowUserToAddRows = False
        Me.dgvUcetniJednotky.AllowUserToDeleteRows = False
        Me.dgvUcetniJednotky.AllowUserToResizeRows = False
        Me.dgvUcetniJednotky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUcetniJednotky.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvUcetniJednotky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUcetniJednotky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUcetniJednotky.Location = New System.Drawing.Point(7, 60)
        Me.dgvUcetniJednotky.Name = "dgvUcetniJednotky"
        Me.dgvUcetniJednotky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUcetniJednotky.Size = New System.Drawing.Size(550, 166)
        Me.dgvUcetniJednotky.TabIndex = 26
        '
        'lblUJ
        '
        Me.lblUJ.AutoSize = True
        Me.lblUJ.Location = New System.Drawing.Point(6, 42)
        Me.lblUJ.Name = "lblUJ"
        Me.lblUJ.Size = New System.Drawing.Size(83, 13)
        Me.lblUJ.TabIndex = 27
        Me.lblUJ.Text = "Účetní jednotky"
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocetTypyVykazu.AutoSize = True
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(628, 43)
        Me.lblPocetTypyVykazu.Name = "lblPocetTypyVykazu"
        Me.lblPocetTypyVykazu.Size = New System.Drawing.Size(16, 13)
        Me.lblPocetTypyVykazu.TabIndex = 44
        Me.lblPocetTypyVykazu.Text = "( )"
        '
        'lblPocetUj
        '
        Me.lblPocetUj.AutoSize = True
        Me.lblPocetUj.Location = New System.Drawing.Point(86, 42)
        Me.lblPocetUj.Name = "lblPocetUj"
        Me.lblPocetUj.Size = New System.Drawing.Size(16, 13)
        Me.lblPocetUj.TabIndex = 44
        Me.lblPocetUj.Text = "( )"
        '
        'chkFiltrUJ
        '
        Me.chkFiltrUJ.AutoSize = True
        Me.chkFiltrUJ.Location = New System.Drawing.Point(168, 39)
        Me.chkFiltrUJ.Name = "chkFiltrUJ"
        Me.chkFiltrUJ.Size = New System.Drawing.Size(75, 17)
        Me.chkFiltrUJ.TabIndex = 46
        Me.chkFiltrUJ.Text = "Vybr&at UJ:"
        Me.ttpPredek.SetToolTip(Me.chkFiltrUJ, "Umožňuje fitrovat účetní jednotky dle názvu nebo IČa")
        Me.chkFiltrUJ.UseVisualStyleBackColor = True
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTypVykazu.AutoSize = True
        Me.lblTypVykazu.Location = New System.Drawing.Point(570, 43)
        Me.lblTypVykazu.Name = "lblTypVykazu"
        Me.lblTypVykazu.Size = New System.Drawing.Size(62, 13)
        Me.lblTypVykazu.TabIndex = 28
        Me.lblTypVykazu.Text = "Typ výkazu"
        Me.lblTypVykazu.Visible = False
        '
        'lblStatusInfo
        '
        Me.lblStatusInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusInfo.AutoSize = True
        Me.lblStatusInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblStatusInfo.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStatusInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatusInfo.Location = New System.Drawing.Point(4, 0)
        Me.lblStatusInfo.Name = "lblStatusInfo"
        Me.lblStatusInfo.Size = New System.Drawing.Size(69, 16)
        Me.lblStatusInfo.TabIndex = 40
        Me.lblStatusInfo.Text = "StatusInfo"
        Me.lblStatusInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatusInfo.Visible = False
        '
        'ttpPredek
        '
        Me.ttpPredek.IsBalloon = True
        '
        'frmPredekZpracVykazu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(923, 566)
        Me.Controls.Add(Me.spcKontejner)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.KeyPreview = True
        Me.Name = "frmPredekZpracVykazu"
        Me.Text = "frmZpracVykazuPředek"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        Me.pnlTypyVykazu.ResumeLayout(False)
        Me.pnlTypyVykazu.PerformLayout()
        CType(Me.dgvTypyVykazu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUcetniJednotky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pgbPrubeh As System.Windows.Forms.ProgressBar
    Friend WithEvents grbTypyCara As System.Windows.Forms.GroupBox
    Friend WithEvents lblVyberVykazy As System.Windows.Forms.Label
    Friend WithEvents rbtTypyVykazuVybrane As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTypyVykazuAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblStatusInfo As System.Windows.Forms.Label
    Friend WithEvents cboSor As System.Windows.Forms.ComboBox
    Friend WithEvents rbtUjSor As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUjAll As System.Windows.Forms.RadioButton
    Friend WithEvents cboObdobi As System.Windows.Forms.ComboBox
    Friend WithEvents btnUjNone As System.Windows.Forms.Button
    Friend WithEvents btnUjAll As System.Windows.Forms.Button
    Friend WithEvents lblRok As System.Windows.Forms.Label
    Friend WithEvents cboRok As System.Windows.Forms.ComboBox
    Friend WithEvents lblUJ As System.Windows.Forms.Label
    Friend WithEvents dgvUcetniJednotky As System.Windows.Forms.DataGridView
    Protected Friend WithEvents spcKontejner As System.Windows.Forms.SplitContainer
    Friend WithEvents ttpPredek As System.Windows.Forms.ToolTip
    Friend WithEvents btnPrerusitZpracovani As System.Windows.Forms.Button
    Friend WithEvents lblPocetUj As System.Windows.Forms.Label
    Friend WithEvents txtFiltrUJ As System.Windows.Forms.TextBox
    Friend WithEvents chkFiltrUJ As System.Windows.Forms.CheckBox
    Protected Friend WithEvents pnlTypyVykazu As System.Windows.Forms.Panel
    Protected Friend WithEvents btnTypesNone As System.Windows.Forms.Button
    Protected Friend WithEvents btnTypesAll As System.Windows.Forms.Button
    Protected Friend WithEvents dgvTypyVykazu As System.Windows.Forms.DataGridView
    Protected Friend WithEvents lblTypVykazu As System.Windows.Forms.Label
    Protected Friend WithEvents lblPocetTypyVykazu As System.Windows.Forms.Label
End Class
