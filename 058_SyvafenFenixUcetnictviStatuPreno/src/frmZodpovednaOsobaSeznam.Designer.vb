<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZodpovednaOsobaSeznam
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZodpovednaOsobaSeznam))
        Me.dgvZodpovedneOsoby = New System.Windows.Forms.DataGridView()
        Me.tspToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNovy = New System.Windows.Forms.ToolStripButton()
        Me.tsbDetail = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeaktivovat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbVymazat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbsAktualizovat = New System.Windows.Forms.ToolStripButton()
        Me.spcZodpovedneOsoby = New System.Windows.Forms.SplitContainer()
        Me.lblPoziceZO = New System.Windows.Forms.Label()
        Me.lblZO = New System.Windows.Forms.Label()
        Me.grbDetailZO = New System.Windows.Forms.GroupBox()
        Me.lblNeaktivni = New System.Windows.Forms.Label()
        Me.txtUzivatelFx = New System.Windows.Forms.TextBox()
        Me.txtLoginRisre = New System.Windows.Forms.TextBox()
        Me.txtFunkce = New System.Windows.Forms.TextBox()
        Me.dgvPrirazeneUJ = New System.Windows.Forms.DataGridView()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtMobil = New System.Windows.Forms.TextBox()
        Me.txtTelefon = New System.Windows.Forms.TextBox()
        Me.txtPrijmeni = New System.Windows.Forms.TextBox()
        Me.txtJmeno = New System.Windows.Forms.TextBox()
        Me.txtIdKod = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tspToolbarMenuBtns = New System.Windows.Forms.ToolStrip()
        Me.tsbMnuNovy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbMnuDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbMnuDeaktivovat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMnuVymazat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbsMnuAktualizovat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvZodpovedneOsoby, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspToolbar.SuspendLayout()
        CType(Me.spcZodpovedneOsoby, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcZodpovedneOsoby.Panel1.SuspendLayout()
        Me.spcZodpovedneOsoby.Panel2.SuspendLayout()
        Me.spcZodpovedneOsoby.SuspendLayout()
        Me.grbDetailZO.SuspendLayout()
        CType(Me.dgvPrirazeneUJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspToolbarMenuBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvZodpovedneOsoby
        '
        Me.dgvZodpovedneOsoby.AllowUserToAddRows = False
        Me.dgvZodpovedneOsoby.AllowUserToDeleteRows = False
        Me.dgvZodpovedneOsoby.AllowUserToResizeRows = False
        Me.dgvZodpovedneOsoby.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvZodpovedneOsoby.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvZodpovedneOsoby.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZodpovedneOsoby.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvZodpovedneOsoby.Location = New System.Drawing.Point(6, 20)
        Me.dgvZodpovedneOsoby.MultiSelect = False
        Me.dgvZodpovedneOsoby.Name = "dgvZodpovedneOsoby"
        Me.dgvZodpovedneOsoby.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZodpovedneOsoby.Size = New System.Drawing.Size(923, 223)
        Me.dgvZodpovedneOsoby.TabIndex = 0
        '
        'tspToolbar
        '
        Me.tspToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNovy, Me.tsbDetail, Me.tsbDeaktivovat, Me.ToolStripSeparator1, Me.tsbVymazat, Me.ToolStripSeparator2, Me.tbsAktualizovat})
        Me.tspToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tspToolbar.Name = "tspToolbar"
        Me.tspToolbar.Size = New System.Drawing.Size(936, 25)
        Me.tspToolbar.TabIndex = 1
        '
        'tsbNovy
        '
        Me.tsbNovy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNovy.Image = CType(resources.GetObject("tsbNovy.Image"), System.Drawing.Image)
        Me.tsbNovy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNovy.Name = "tsbNovy"
        Me.tsbNovy.Size = New System.Drawing.Size(23, 22)
        Me.tsbNovy.Text = "Nová"
        Me.tsbNovy.ToolTipText = "Nová"
        '
        'tsbDetail
        '
        Me.tsbDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDetail.Image = My.Resources.Resources.EditTableHS
        Me.tsbDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDetail.Name = "tsbDetail"
        Me.tsbDetail.Size = New System.Drawing.Size(23, 22)
        Me.tsbDetail.Text = "Detail"
        Me.tsbDetail.ToolTipText = "Detail"
        '
        'tsbDeaktivovat
        '
        Me.tsbDeaktivovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeaktivovat.Image = CType(resources.GetObject("tsbDeaktivovat.Image"), System.Drawing.Image)
        Me.tsbDeaktivovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeaktivovat.Name = "tsbDeaktivovat"
        Me.tsbDeaktivovat.Size = New System.Drawing.Size(23, 22)
        Me.tsbDeaktivovat.Text = "Deaktivovat"
        Me.tsbDeaktivovat.ToolTipText = "Deaktivovat"
        Me.tsbDeaktivovat.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbVymazat
        '
        Me.tsbVymazat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVymazat.Image = My.Resources.Resources.Delete
        Me.tsbVymazat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVymazat.Name = "tsbVymazat"
        Me.tsbVymazat.Size = New System.Drawing.Size(23, 22)
        Me.tsbVymazat.Text = "Vymazat"
        Me.tsbVymazat.ToolTipText = "Vymazat"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbsAktualizovat
        '
        Me.tbsAktualizovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbsAktualizovat.Image = My.Resources.Resources.Refresh
        Me.tbsAktualizovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsAktualizovat.Name = "tbsAktualizovat"
        Me.tbsAktualizovat.Size = New System.Drawing.Size(23, 22)
        Me.tbsAktualizovat.Text = "Aktualizovat seznam"
        Me.tbsAktualizovat.ToolTipText = "Aktualizovat seznam"
        '
        'spcZodpovedneOsoby
        '
        Me.spcZodpovedneOsoby.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcZodpovedneOsoby.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcZodpovedneOsoby.Location = New System.Drawing.Point(0, 28)
        Me.spcZodpovedneOsoby.Name = "spcZodpovedneOsoby"
        Me.spcZodpovedneOsoby.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcZodpovedneOsoby.Panel1
        '
        Me.spcZodpovedneOsoby.Panel1.Controls.Add(Me.dgvZodpovedneOsoby)
        Me.spcZodpovedneOsoby.Panel1.Controls.Add(Me.lblPoziceZO)
        Me.spcZodpovedneOsoby.Panel1.Controls.Add(Me.lblZO)
        '
        'spcZodpovedneOsoby.Panel2
        '
        Me.spcZodpovedneOsoby.Panel2.Controls.Add(Me.grbDetailZO)
        Me.spcZodpovedneOsoby.Size = New System.Drawing.Size(936, 485)
        Me.spcZodpovedneOsoby.SplitterDistance = 250
        Me.spcZodpovedneOsoby.TabIndex = 2
        '
        'lblPoziceZO
        '
        Me.lblPoziceZO.AutoSize = True
        Me.lblPoziceZO.Location = New System.Drawing.Point(116, 4)
        Me.lblPoziceZO.Name = "lblPoziceZO"
        Me.lblPoziceZO.Size = New System.Drawing.Size(0, 13)
        Me.lblPoziceZO.TabIndex = 1
        '
        'lblZO
        '
        Me.lblZO.AutoSize = True
        Me.lblZO.Location = New System.Drawing.Point(11, 4)
        Me.lblZO.Name = "lblZO"
        Me.lblZO.Size = New System.Drawing.Size(99, 13)
        Me.lblZO.TabIndex = 1
        Me.lblZO.Text = "Zodpovědné osoby"
        '
        'grbDetailZO
        '
        Me.grbDetailZO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbDetailZO.Controls.Add(Me.lblNeaktivni)
        Me.grbDetailZO.Controls.Add(Me.txtUzivatelFx)
        Me.grbDetailZO.Controls.Add(Me.txtLoginRisre)
        Me.grbDetailZO.Controls.Add(Me.txtFunkce)
        Me.grbDetailZO.Controls.Add(Me.dgvPrirazeneUJ)
        Me.grbDetailZO.Controls.Add(Me.txtEmail)
        Me.grbDetailZO.Controls.Add(Me.txtMobil)
        Me.grbDetailZO.Controls.Add(Me.txtTelefon)
        Me.grbDetailZO.Controls.Add(Me.txtPrijmeni)
        Me.grbDetailZO.Controls.Add(Me.txtJmeno)
        Me.grbDetailZO.Controls.Add(Me.txtIdKod)
        Me.grbDetailZO.Controls.Add(Me.Label3)
        Me.grbDetailZO.Controls.Add(Me.Label10)
        Me.grbDetailZO.Controls.Add(Me.Label1)
        Me.grbDetailZO.Controls.Add(Me.Label2)
        Me.grbDetailZO.Controls.Add(Me.Label6)
        Me.grbDetailZO.Controls.Add(Me.Label5)
        Me.grbDetailZO.Controls.Add(Me.Label9)
        Me.grbDetailZO.Controls.Add(Me.Label4)
        Me.grbDetailZO.Controls.Add(Me.Label7)
        Me.grbDetailZO.Controls.Add(Me.Label8)
        Me.grbDetailZO.Location = New System.Drawing.Point(6, 3)
        Me.grbDetailZO.Name = "grbDetailZO"
        Me.grbDetailZO.Size = New System.Drawing.Size(923, 221)
        Me.grbDetailZO.TabIndex = 33
        Me.grbDetailZO.TabStop = False
        Me.grbDetailZO.Text = "Detail Zodpovědné osoby"
        '
        'lblNeaktivni
        '
        Me.lblNeaktivni.AutoSize = True
        Me.lblNeaktivni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNeaktivni.ForeColor = System.Drawing.Color.Red
        Me.lblNeaktivni.Location = New System.Drawing.Point(13, 196)
        Me.lblNeaktivni.Name = "lblNeaktivni"
        Me.lblNeaktivni.Size = New System.Drawing.Size(116, 13)
        Me.lblNeaktivni.TabIndex = 32
        Me.lblNeaktivni.Text = "Neaktivní ZO/NZO"
        Me.lblNeaktivni.Visible = False
        '
        'txtUzivatelFx
        '
        Me.txtUzivatelFx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUzivatelFx.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtUzivatelFx.Location = New System.Drawing.Point(254, 124)
        Me.txtUzivatelFx.Name = "txtUzivatelFx"
        Me.txtUzivatelFx.ReadOnly = True
        Me.txtUzivatelFx.Size = New System.Drawing.Size(190, 20)
        Me.txtUzivatelFx.TabIndex = 31
        '
        'txtLoginRisre
        '
        Me.txtLoginRisre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLoginRisre.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtLoginRisre.Location = New System.Drawing.Point(16, 168)
        Me.txtLoginRisre.Name = "txtLoginRisre"
        Me.txtLoginRisre.ReadOnly = True
        Me.txtLoginRisre.Size = New System.Drawing.Size(220, 20)
        Me.txtLoginRisre.TabIndex = 28
        '
        'txtFunkce
        '
        Me.txtFunkce.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFunkce.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtFunkce.Location = New System.Drawing.Point(16, 125)
        Me.txtFunkce.Name = "txtFunkce"
        Me.txtFunkce.ReadOnly = True
        Me.txtFunkce.Size = New System.Drawing.Size(220, 20)
        Me.txtFunkce.TabIndex = 28
        '
        'dgvPrirazeneUJ
        '
        Me.dgvPrirazeneUJ.AllowUserToAddRows = False
        Me.dgvPrirazeneUJ.AllowUserToDeleteRows = False
        Me.dgvPrirazeneUJ.AllowUserToResizeRows = False
        Me.dgvPrirazeneUJ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrirazeneUJ.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrirazeneUJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrirazeneUJ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPrirazeneUJ.Location = New System.Drawing.Point(467, 32)
        Me.dgvPrirazeneUJ.Name = "dgvPrirazeneUJ"
        Me.dgvPrirazeneUJ.RowHeadersVisible = False
        Me.dgvPrirazeneUJ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrirazeneUJ.Size = New System.Drawing.Size(449, 183)
        Me.dgvPrirazeneUJ.TabIndex = 0
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtEmail.Location = New System.Drawing.Point(254, 79)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Size = New System.Drawing.Size(190, 20)
        Me.txtEmail.TabIndex = 26
        '
        'txtMobil
        '
        Me.txtMobil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMobil.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtMobil.Location = New System.Drawing.Point(136, 79)
        Me.txtMobil.Name = "txtMobil"
        Me.txtMobil.ReadOnly = True
        Me.txtMobil.Size = New System.Drawing.Size(100, 20)
        Me.txtMobil.TabIndex = 24
        '
        'txtTelefon
        '
        Me.txtTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTelefon.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTelefon.Location = New System.Drawing.Point(16, 79)
        Me.txtTelefon.Name = "txtTelefon"
        Me.txtTelefon.ReadOnly = True
        Me.txtTelefon.Size = New System.Drawing.Size(102, 20)
        Me.txtTelefon.TabIndex = 22
        '
        'txtPrijmeni
        '
        Me.txtPrijmeni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPrijmeni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPrijmeni.Location = New System.Drawing.Point(254, 32)
        Me.txtPrijmeni.Name = "txtPrijmeni"
        Me.txtPrijmeni.ReadOnly = True
        Me.txtPrijmeni.Size = New System.Drawing.Size(190, 20)
        Me.txtPrijmeni.TabIndex = 20
        '
        'txtJmeno
        '
        Me.txtJmeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtJmeno.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtJmeno.Location = New System.Drawing.Point(136, 32)
        Me.txtJmeno.Name = "txtJmeno"
        Me.txtJmeno.ReadOnly = True
        Me.txtJmeno.Size = New System.Drawing.Size(100, 20)
        Me.txtJmeno.TabIndex = 18
        '
        'txtIdKod
        '
        Me.txtIdKod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIdKod.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtIdKod.Location = New System.Drawing.Point(16, 32)
        Me.txtIdKod.Name = "txtIdKod"
        Me.txtIdKod.ReadOnly = True
        Me.txtIdKod.Size = New System.Drawing.Size(102, 20)
        Me.txtIdKod.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(251, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Příjmení:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(464, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Přiřazené účetní jednotky"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Identifikační kód:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(133, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Jméno:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Telefon:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(133, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Mobil:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Login RISRE:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(251, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "E-mail:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Funkce:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(251, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Uživatel Fenix:"
        '
        'tspToolbarMenuBtns
        '
        Me.tspToolbarMenuBtns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMnuNovy, Me.tsbMnuDetail, Me.tsbMnuDeaktivovat, Me.ToolStripSeparator3, Me.tsbMnuVymazat, Me.ToolStripSeparator4, Me.tbsMnuAktualizovat})
        Me.tspToolbarMenuBtns.Location = New System.Drawing.Point(0, 25)
        Me.tspToolbarMenuBtns.Name = "tspToolbarMenuBtns"
        Me.tspToolbarMenuBtns.Size = New System.Drawing.Size(936, 25)
        Me.tspToolbarMenuBtns.TabIndex = 3
        Me.tspToolbarMenuBtns.Visible = False
        '
        'tsbMnuNovy
        '
        Me.tsbMnuNovy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuNovy.Image = CType(resources.GetObject("tsbMnuNovy.Image"), System.Drawing.Image)
        Me.tsbMnuNovy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuNovy.Name = "tsbMnuNovy"
        Me.tsbMnuNovy.Padding = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.tsbMnuNovy.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuNovy.Text = "Nová"
        Me.tsbMnuNovy.ToolTipText = "Nová"
        '
        'tsbMnuDetail
        '
        Me.tsbMnuDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuDetail.Image = My.Resources.Resources.EditTableHS
        Me.tsbMnuDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuDetail.Name = "tsbMnuDetail"
        Me.tsbMnuDetail.Padding = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.tsbMnuDetail.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuDetail.Text = "Detail"
        Me.tsbMnuDetail.ToolTipText = "Detail"
        '
        'tsbMnuDeaktivovat
        '
        Me.tsbMnuDeaktivovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuDeaktivovat.Image = CType(resources.GetObject("tsbMnuDeaktivovat.Image"), System.Drawing.Image)
        Me.tsbMnuDeaktivovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuDeaktivovat.Name = "tsbMnuDeaktivovat"
        Me.tsbMnuDeaktivovat.Padding = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.tsbMnuDeaktivovat.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuDeaktivovat.Text = "Deaktivovat"
        Me.tsbMnuDeaktivovat.ToolTipText = "Deaktivovat"
        Me.tsbMnuDeaktivovat.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuVymazat
        '
        Me.tsbMnuVymazat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuVymazat.Image = My.Resources.Resources.Delete
        Me.tsbMnuVymazat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuVymazat.Name = "tsbMnuVymazat"
        Me.tsbMnuVymazat.Padding = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.tsbMnuVymazat.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuVymazat.Text = "Vymazat"
        Me.tsbMnuVymazat.ToolTipText = "Vymazat"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tbsMnuAktualizovat
        '
        Me.tbsMnuAktualizovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbsMnuAktualizovat.Image = My.Resources.Resources.Refresh
        Me.tbsMnuAktualizovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsMnuAktualizovat.Name = "tbsMnuAktualizovat"
        Me.tbsMnuAktualizovat.Padding = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.tbsMnuAktualizovat.Size = New System.Drawing.Size(23, 25)
        Me.tbsMnuAktualizovat.Text = "Aktualizovat seznam"
        Me.tbsMnuAktualizovat.ToolTipText = "Aktualizovat seznam"
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'frmZodpovednaOsobaSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 514)
        Me.Controls.Add(Me.tspToolbarMenuBtns)
        Me.Controls.Add(Me.spcZodpovedneOsoby)
        Me.Controls.Add(Me.tspToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZodpovednaOsobaSeznam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zodpovědné osoby"
        CType(Me.dgvZodpovedneOsoby, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspToolbar.ResumeLayout(False)
        Me.tspToolbar.PerformLayout()
        Me.spcZodpovedneOsoby.Panel1.ResumeLayout(False)
        Me.spcZodpovedneOsoby.Panel1.PerformLayout()
        Me.spcZodpovedneOsoby.Panel2.ResumeLayout(False)
        CType(Me.spcZodpovedneOsoby, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcZodpovedneOsoby.ResumeLayout(False)
        Me.grbDetailZO.ResumeLayout(False)
        Me.grbDetailZO.PerformLayout()
        CType(Me.dgvPrirazeneUJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspToolbarMenuBtns.ResumeLayout(False)
        Me.tspToolbarMenuBtns.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvZodpovedneOsoby As System.Windows.Forms.DataGridView
    Friend WithEvents tspToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNovy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeaktivovat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbsAktualizovat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVymazat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents spcZodpovedneOsoby As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPrirazeneUJ As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFunkce As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMobil As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPrijmeni As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtJmeno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIdKod As System.Windows.Forms.TextBox
    Friend WithEvents txtUzivatelFx As System.Windows.Forms.TextBox
    Friend WithEvents lblNeaktivni As System.Windows.Forms.Label
    Friend WithEvents grbDetailZO As System.Windows.Forms.GroupBox
    Friend WithEvents lblZO As System.Windows.Forms.Label
    Friend WithEvents lblPoziceZO As System.Windows.Forms.Label
    Friend WithEvents txtLoginRisre As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tspToolbarMenuBtns As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbMnuNovy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuDeaktivovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuVymazat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbsMnuAktualizovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
End Class
