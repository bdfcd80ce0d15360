<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZodpovednaOsobaDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZodpovednaOsobaDetail))
        Me.tspToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNovy = New System.Windows.Forms.ToolStripButton()
        Me.tsbUlozit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeaktivovat = New System.Windows.Forms.ToolStripButton()
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton()
        Me.tbcZodpovednaOsoba = New System.Windows.Forms.TabControl()
        Me.tpgZakladniUdaje = New System.Windows.Forms.TabPage()
        Me.chkCsuisCert = New System.Windows.Forms.CheckBox()
        Me.grbCsuisCert = New System.Windows.Forms.GroupBox()
        Me.btnVerifyCert = New System.Windows.Forms.Button()
        Me.lblCertName = New System.Windows.Forms.Label()
        Me.rbtCsuisCertDb = New System.Windows.Forms.RadioButton()
        Me.rbtCsuisCertLocal = New System.Windows.Forms.RadioButton()
        Me.btnVyberCertCsuis = New System.Windows.Forms.Button()
        Me.grbSavedDecodeParams = New System.Windows.Forms.GroupBox()
        Me.chkSavedDecodeParams = New System.Windows.Forms.CheckBox()
        Me.btnGoToDecode = New System.Windows.Forms.Button()
        Me.lblNeaktivni = New System.Windows.Forms.Label()
        Me.chkNahradni = New System.Windows.Forms.CheckBox()
        Me.cboUzivatelFenix = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFunkce = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLoginRisre = New System.Windows.Forms.TextBox()
        Me.txtMobil = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTelefon = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPrijmeni = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtJmeno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdKod = New System.Windows.Forms.TextBox()
        Me.tpgUcJednotky = New System.Windows.Forms.TabPage()
        Me.lblPocetUJ = New System.Windows.Forms.Label()
        Me.lblPocetPrirazene = New System.Windows.Forms.Label()
        Me.chJenNeprirazene = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnUjVyjmout = New System.Windows.Forms.Button()
        Me.btnUjPridat = New System.Windows.Forms.Button()
        Me.dgvNeprirazeneUJ = New System.Windows.Forms.DataGridView()
        Me.dgvPrirazeneUJ = New System.Windows.Forms.DataGridView()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tspToolbarMenuBtns = New System.Windows.Forms.ToolStrip()
        Me.tsbMnuNovy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbMnuUlozit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbMnuDeaktivovat = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbMnuUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspToolbar.SuspendLayout()
        Me.tbcZodpovednaOsoba.SuspendLayout()
        Me.tpgZakladniUdaje.SuspendLayout()
        Me.grbCsuisCert.SuspendLayout()
        Me.grbSavedDecodeParams.SuspendLayout()
        Me.tpgUcJednotky.SuspendLayout()
        CType(Me.dgvNeprirazeneUJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPrirazeneUJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspToolbarMenuBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspToolbar
        '
        Me.tspToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNovy, Me.tsbUlozit, Me.tsbDeaktivovat, Me.tsbUndo})
        Me.tspToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tspToolbar.Name = "tspToolbar"
        Me.tspToolbar.Size = New System.Drawing.Size(751, 25)
        Me.tspToolbar.TabIndex = 0
        Me.tspToolbar.Text = "ToolStrip1"
        '
        'tsbNovy
        '
        Me.tsbNovy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNovy.Image = CType(resources.GetObject("tsbNovy.Image"), System.Drawing.Image)
        Me.tsbNovy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNovy.Name = "tsbNovy"
        Me.tsbNovy.Size = New System.Drawing.Size(23, 22)
        Me.tsbNovy.Text = "Nová osoba"
        '
        'tsbUlozit
        '
        Me.tsbUlozit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUlozit.Image = My.Resources.Bitmapy.Save
        Me.tsbUlozit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUlozit.Name = "tsbUlozit"
        Me.tsbUlozit.Size = New System.Drawing.Size(23, 22)
        Me.tsbUlozit.Text = "Uložit"
        '
        'tsbDeaktivovat
        '
        Me.tsbDeaktivovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeaktivovat.Image = My.Resources.Bitmapy.Deaktivuj
        Me.tsbDeaktivovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeaktivovat.Name = "tsbDeaktivovat"
        Me.tsbDeaktivovat.Size = New System.Drawing.Size(23, 22)
        Me.tsbDeaktivovat.Text = "Deaktivovat"
        '
        'tsbUndo
        '
        Me.tsbUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUndo.Image = My.Resources.Resources.Undo1
        Me.tsbUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndo.Name = "tsbUndo"
        Me.tsbUndo.Size = New System.Drawing.Size(23, 22)
        Me.tsbUndo.Text = "Zpět"
        '
        'tbcZodpovednaOsoba
        '
        Me.tbcZodpovednaOsoba.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcZodpovednaOsoba.Controls.Add(Me.tpgZakladniUdaje)
        Me.tbcZodpovednaOsoba.Controls.Add(Me.tpgUcJednotky)
        Me.tbcZodpovednaOsoba.ItemSize = New System.Drawing.Size(150, 24)
        Me.tbcZodpovednaOsoba.Location = New System.Drawing.Point(0, 28)
        Me.tbcZodpovednaOsoba.Name = "tbcZodpovednaOsoba"
        Me.tbcZodpovednaOsoba.SelectedIndex = 0
        Me.tbcZodpovednaOsoba.Size = New System.Drawing.Size(751, 430)
        Me.tbcZodpovednaOsoba.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcZodpovednaOsoba.TabIndex = 1
        '
        'tpgZakladniUdaje
        '
        Me.tpgZakladniUdaje.Controls.Add(Me.chkCsuisCert)
        Me.tpgZakladniUdaje.Controls.Add(Me.grbCsuisCert)
        Me.tpgZakladniUdaje.Controls.Add(Me.grbSavedDecodeParams)
        Me.tpgZakladniUdaje.Controls.Add(Me.lblNeaktivni)
        Me.tpgZakladniUdaje.Controls.Add(Me.chkNahradni)
        Me.tpgZakladniUdaje.Controls.Add(Me.cboUzivatelFenix)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label8)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label7)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtFunkce)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label4)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtEmail)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label11)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label5)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtLoginRisre)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtMobil)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label6)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtTelefon)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label3)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtPrijmeni)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label2)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtJmeno)
        Me.tpgZakladniUdaje.Controls.Add(Me.Label1)
        Me.tpgZakladniUdaje.Controls.Add(Me.txtIdKod)
        Me.tpgZakladniUdaje.Location = New System.Drawing.Point(4, 28)
        Me.tpgZakladniUdaje.Name = "tpgZakladniUdaje"
        Me.tpgZakladniUdaje.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgZakladniUdaje.Size = New System.Drawing.Size(743, 398)
        Me.tpgZakladniUdaje.TabIndex = 0
        Me.tpgZakladniUdaje.Text = "  Základní údaje  "
        Me.tpgZakladniUdaje.UseVisualStyleBackColor = True
        '
        'chkCsuisCert
        '
        Me.chkCsuisCert.AutoCheck = False
        Me.chkCsuisCert.AutoSize = True
        Me.chkCsuisCert.BackColor = System.Drawing.Color.Transparent
        Me.chkCsuisCert.Location = New System.Drawing.Point(30, 202)
        Me.chkCsuisCert.Name = "chkCsuisCert"
        Me.chkCsuisCert.Size = New System.Drawing.Size(319, 17)
        Me.chkCsuisCert.TabIndex = 21
        Me.chkCsuisCert.Text = "Při komunikaci s CSÚIS používat komerční klientský certifikát"
        Me.chkCsuisCert.UseVisualStyleBackColor = False
        '
        'grbCsuisCert
        '
        Me.grbCsuisCert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCsuisCert.Controls.Add(Me.btnVerifyCert)
        Me.grbCsuisCert.Controls.Add(Me.lblCertName)
        Me.grbCsuisCert.Controls.Add(Me.rbtCsuisCertDb)
        Me.grbCsuisCert.Controls.Add(Me.rbtCsuisCertLocal)
        Me.grbCsuisCert.Controls.Add(Me.btnVyberCertCsuis)
        Me.grbCsuisCert.Location = New System.Drawing.Point(16, 204)
        Me.grbCsuisCert.Name = "grbCsuisCert"
        Me.grbCsuisCert.Size = New System.Drawing.Size(709, 89)
        Me.grbCsuisCert.TabIndex = 20
        Me.grbCsuisCert.TabStop = False
        Me.grbCsuisCert.Text = "                                                                                                           "
        '
        'btnVerifyCert
        '
        Me.btnVerifyCert.Location = New System.Drawing.Point(536, 27)
        Me.btnVerifyCert.Name = "btnVerifyCert"
        Me.btnVerifyCert.Size = New System.Drawing.Size(123, 23)
        Me.btnVerifyCert.TabIndex = 6
        Me.btnVerifyCert.Text = "Ověřit certifikát ..."
        Me.btnVerifyCert.UseVisualStyleBackColor = True
        Me.btnVerifyCert.Visible = False
        '
        'lblCertName
        '
        Me.lblCertName.Location = New System.Drawing.Point(244, 53)
        Me.lblCertName.Name = "lblCertName"
        Me.lblCertName.Size = New System.Drawing.Size(462, 33)
        Me.lblCertName.TabIndex = 5
        Me.lblCertName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtCsuisCertDb
        '
        Me.rbtCsuisCertDb.AutoSize = True
        Me.rbtCsuisCertDb.Location = New System.Drawing.Point(129, 31)
        Me.rbtCsuisCertDb.Name = "rbtCsuisCertDb"
        Me.rbtCsuisCertDb.Size = New System.Drawing.Size(110, 17)
        Me.rbtCsuisCertDb.TabIndex = 4
        Me.rbtCsuisCertDb.Text = "použít z databáze"
        Me.rbtCsuisCertDb.UseVisualStyleBackColor = True
        '
        'rbtCsuisCertLocal
        '
        Me.rbtCsuisCertLocal.AutoSize = True
        Me.rbtCsuisCertLocal.Checked = True
        Me.rbtCsuisCertLocal.Location = New System.Drawing.Point(18, 31)
        Me.rbtCsuisCertLocal.Name = "rbtCsuisCertLocal"
        Me.rbtCsuisCertLocal.Size = New System.Drawing.Size(95, 17)
        Me.rbtCsuisCertLocal.TabIndex = 4
        Me.rbtCsuisCertLocal.TabStop = True
        Me.rbtCsuisCertLocal.Text = "vybírat lokálně"
        Me.rbtCsuisCertLocal.UseVisualStyleBackColor = True
        '
        'btnVyberCertCsuis
        '
        Me.btnVyberCertCsuis.Location = New System.Drawing.Point(247, 27)
        Me.btnVyberCertCsuis.Name = "btnVyberCertCsuis"
        Me.btnVyberCertCsuis.Size = New System.Drawing.Size(170, 23)
        Me.btnVyberCertCsuis.TabIndex = 3
        Me.btnVyberCertCsuis.Text = "Vybrat a uložit do databáze ..."
        Me.btnVyberCertCsuis.UseVisualStyleBackColor = True
        '
        'grbSavedDecodeParams
        '
        Me.grbSavedDecodeParams.Controls.Add(Me.chkSavedDecodeParams)
        Me.grbSavedDecodeParams.Controls.Add(Me.btnGoToDecode)
        Me.grbSavedDecodeParams.Location = New System.Drawing.Point(16, 303)
        Me.grbSavedDecodeParams.Name = "grbSavedDecodeParams"
        Me.grbSavedDecodeParams.Size = New System.Drawing.Size(709, 86)
        Me.grbSavedDecodeParams.TabIndex = 19
        Me.grbSavedDecodeParams.TabStop = False
        Me.grbSavedDecodeParams.Text = "Uložené osobní přístupové údaje"
        '
        'chkSavedDecodeParams
        '
        Me.chkSavedDecodeParams.AutoCheck = False
        Me.chkSavedDecodeParams.AutoSize = True
        Me.chkSavedDecodeParams.Location = New System.Drawing.Point(46, 37)
        Me.chkSavedDecodeParams.Name = "chkSavedDecodeParams"
        Me.chkSavedDecodeParams.Size = New System.Drawing.Size(237, 17)
        Me.chkSavedDecodeParams.TabIndex = 22
        Me.chkSavedDecodeParams.Text = "Osobní přístupové údaje uložené v databázi"
        Me.chkSavedDecodeParams.UseVisualStyleBackColor = True
        '
        'btnGoToDecode
        '
        Me.btnGoToDecode.Location = New System.Drawing.Point(417, 28)
        Me.btnGoToDecode.Name = "btnGoToDecode"
        Me.btnGoToDecode.Size = New System.Drawing.Size(242, 32)
        Me.btnGoToDecode.TabIndex = 19
        Me.btnGoToDecode.Text = "Dekódovat osobní přístupové údaje ..."
        Me.btnGoToDecode.UseVisualStyleBackColor = True
        '
        'lblNeaktivni
        '
        Me.lblNeaktivni.AutoSize = True
        Me.lblNeaktivni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNeaktivni.ForeColor = System.Drawing.Color.Red
        Me.lblNeaktivni.Location = New System.Drawing.Point(106, 174)
        Me.lblNeaktivni.Name = "lblNeaktivni"
        Me.lblNeaktivni.Size = New System.Drawing.Size(116, 13)
        Me.lblNeaktivni.TabIndex = 17
        Me.lblNeaktivni.Text = "Neaktivní ZO/NZO"
        Me.lblNeaktivni.Visible = False
        '
        'chkNahradni
        '
        Me.chkNahradni.AutoSize = True
        Me.chkNahradni.Location = New System.Drawing.Point(499, 139)
        Me.chkNahradni.Name = "chkNahradni"
        Me.chkNahradni.Size = New System.Drawing.Size(200, 17)
        Me.chkNahradni.TabIndex = 16
        Me.chkNahradni.Text = "je NÁHRADNÍ zodpovědnou osobou"
        Me.chkNahradni.UseVisualStyleBackColor = True
        Me.chkNahradni.Visible = False
        '
        'cboUzivatelFenix
        '
        Me.cboUzivatelFenix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUzivatelFenix.FormattingEnabled = True
        Me.cboUzivatelFenix.Location = New System.Drawing.Point(109, 135)
        Me.cboUzivatelFenix.Name = "cboUzivatelFenix"
        Me.cboUzivatelFenix.Size = New System.Drawing.Size(127, 21)
        Me.cboUzivatelFenix.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Uživatel Fenix:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Funkce:"
        '
        'txtFunkce
        '
        Me.txtFunkce.Location = New System.Drawing.Point(109, 98)
        Me.txtFunkce.MaxLength = 50
        Me.txtFunkce.Name = "txtFunkce"
        Me.txtFunkce.Size = New System.Drawing.Size(612, 20)
        Me.txtFunkce.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(466, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "E-mail:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(521, 61)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 20)
        Me.txtEmail.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(248, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Login RISRE:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(252, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Mobil:"
        '
        'txtLoginRisre
        '
        Me.txtLoginRisre.Location = New System.Drawing.Point(321, 135)
        Me.txtLoginRisre.MaxLength = 20
        Me.txtLoginRisre.Name = "txtLoginRisre"
        Me.txtLoginRisre.Size = New System.Drawing.Size(139, 20)
        Me.txtLoginRisre.TabIndex = 8
        '
        'txtMobil
        '
        Me.txtMobil.Location = New System.Drawing.Point(321, 61)
        Me.txtMobil.MaxLength = 15
        Me.txtMobil.Name = "txtMobil"
        Me.txtMobil.Size = New System.Drawing.Size(139, 20)
        Me.txtMobil.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Telefon:"
        '
        'txtTelefon
        '
        Me.txtTelefon.Location = New System.Drawing.Point(109, 61)
        Me.txtTelefon.MaxLength = 15
        Me.txtTelefon.Name = "txtTelefon"
        Me.txtTelefon.Size = New System.Drawing.Size(127, 20)
        Me.txtTelefon.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(466, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Příjmení:"
        '
        'txtPrijmeni
        '
        Me.txtPrijmeni.Location = New System.Drawing.Point(521, 24)
        Me.txtPrijmeni.MaxLength = 36
        Me.txtPrijmeni.Name = "txtPrijmeni"
        Me.txtPrijmeni.Size = New System.Drawing.Size(200, 20)
        Me.txtPrijmeni.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(252, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Jméno:"
        '
        'txtJmeno
        '
        Me.txtJmeno.Location = New System.Drawing.Point(321, 24)
        Me.txtJmeno.MaxLength = 20
        Me.txtJmeno.Name = "txtJmeno"
        Me.txtJmeno.Size = New System.Drawing.Size(139, 20)
        Me.txtJmeno.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Identifikační kód:"
        '
        'txtIdKod
        '
        Me.txtIdKod.Location = New System.Drawing.Point(109, 24)
        Me.txtIdKod.MaxLength = 10
        Me.txtIdKod.Name = "txtIdKod"
        Me.txtIdKod.Size = New System.Drawing.Size(127, 20)
        Me.txtIdKod.TabIndex = 0
        '
        'tpgUcJednotky
        '
        Me.tpgUcJednotky.Controls.Add(Me.lblPocetUJ)
        Me.tpgUcJednotky.Controls.Add(Me.lblPocetPrirazene)
        Me.tpgUcJednotky.Controls.Add(Me.chJenNeprirazene)
        Me.tpgUcJednotky.Controls.Add(Me.Label10)
        Me.tpgUcJednotky.Controls.Add(Me.Label9)
        Me.tpgUcJednotky.Controls.Add(Me.btnUjVyjmout)
        Me.tpgUcJednotky.Controls.Add(Me.btnUjPridat)
        Me.tpgUcJednotky.Controls.Add(Me.dgvNeprirazeneUJ)
        Me.tpgUcJednotky.Controls.Add(Me.dgvPrirazeneUJ)
        Me.tpgUcJednotky.Location = New System.Drawing.Point(4, 28)
        Me.tpgUcJednotky.Name = "tpgUcJednotky"
        Me.tpgUcJednotky.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgUcJednotky.Size = New System.Drawing.Size(743, 398)
        Me.tpgUcJednotky.TabIndex = 1
        Me.tpgUcJednotky.Text = "  Účetní jednotky "
        Me.tpgUcJednotky.UseVisualStyleBackColor = True
        '
        'lblPocetUJ
        '
        Me.lblPocetUJ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocetUJ.Location = New System.Drawing.Point(304, 14)
        Me.lblPocetUJ.Name = "lblPocetUJ"
        Me.lblPocetUJ.Size = New System.Drawing.Size(91, 13)
        Me.lblPocetUJ.TabIndex = 5
        Me.lblPocetUJ.Text = "0/0"
        Me.lblPocetUJ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPocetUJ.Visible = False
        '
        'lblPocetPrirazene
        '
        Me.lblPocetPrirazene.Location = New System.Drawing.Point(643, 11)
        Me.lblPocetPrirazene.Name = "lblPocetPrirazene"
        Me.lblPocetPrirazene.Size = New System.Drawing.Size(92, 16)
        Me.lblPocetPrirazene.TabIndex = 5
        Me.lblPocetPrirazene.Text = "0/0"
        Me.lblPocetPrirazene.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPocetPrirazene.Visible = False
        '
        'chJenNeprirazene
        '
        Me.chJenNeprirazene.AutoSize = True
        Me.chJenNeprirazene.Location = New System.Drawing.Point(12, 379)
        Me.chJenNeprirazene.Name = "chJenNeprirazene"
        Me.chJenNeprirazene.Size = New System.Drawing.Size(139, 17)
        Me.chJenNeprirazene.TabIndex = 4
        Me.chJenNeprirazene.Text = "zobrazit jen nepřiřazené"
        Me.chJenNeprirazene.UseVisualStyleBackColor = True
        Me.chJenNeprirazene.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(412, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Přiřazené účetní jednotky"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Nepřiřazené účetní jednotky"
        '
        'btnUjVyjmout
        '
        Me.btnUjVyjmout.Location = New System.Drawing.Point(334, 115)
        Me.btnUjVyjmout.Name = "btnUjVyjmout"
        Me.btnUjVyjmout.Size = New System.Drawing.Size(75, 23)
        Me.btnUjVyjmout.TabIndex = 2
        Me.btnUjVyjmout.Text = "<- Vyjmout"
        Me.btnUjVyjmout.UseVisualStyleBackColor = True
        '
        'btnUjPridat
        '
        Me.btnUjPridat.Location = New System.Drawing.Point(334, 75)
        Me.btnUjPridat.Name = "btnUjPridat"
        Me.btnUjPridat.Size = New System.Drawing.Size(75, 23)
        Me.btnUjPridat.TabIndex = 1
        Me.btnUjPridat.Text = "Přidat ->"
        Me.btnUjPridat.UseVisualStyleBackColor = True
        '
        'dgvNeprirazeneUJ
        '
        Me.dgvNeprirazeneUJ.AllowUserToAddRows = False
        Me.dgvNeprirazeneUJ.AllowUserToDeleteRows = False
        Me.dgvNeprirazeneUJ.AllowUserToResizeRows = False
        Me.dgvNeprirazeneUJ.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNeprirazeneUJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNeprirazeneUJ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvNeprirazeneUJ.Location = New System.Drawing.Point(8, 30)
        Me.dgvNeprirazeneUJ.Name = "dgvNeprirazeneUJ"
        Me.dgvNeprirazeneUJ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNeprirazeneUJ.Size = New System.Drawing.Size(319, 343)
        Me.dgvNeprirazeneUJ.TabIndex = 0
        '
        'dgvPrirazeneUJ
        '
        Me.dgvPrirazeneUJ.AllowUserToAddRows = False
        Me.dgvPrirazeneUJ.AllowUserToDeleteRows = False
        Me.dgvPrirazeneUJ.AllowUserToResizeRows = False
        Me.dgvPrirazeneUJ.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrirazeneUJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrirazeneUJ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPrirazeneUJ.Location = New System.Drawing.Point(415, 30)
        Me.dgvPrirazeneUJ.Name = "dgvPrirazeneUJ"
        Me.dgvPrirazeneUJ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrirazeneUJ.Size = New System.Drawing.Size(320, 343)
        Me.dgvPrirazeneUJ.TabIndex = 0
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'tspToolbarMenuBtns
        '
        Me.tspToolbarMenuBtns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMnuNovy, Me.tsbMnuUlozit, Me.tsbMnuDeaktivovat, Me.tsbMnuUndo})
        Me.tspToolbarMenuBtns.Location = New System.Drawing.Point(0, 25)
        Me.tspToolbarMenuBtns.Name = "tspToolbarMenuBtns"
        Me.tspToolbarMenuBtns.Size = New System.Drawing.Size(751, 25)
        Me.tspToolbarMenuBtns.TabIndex = 2
        Me.tspToolbarMenuBtns.Text = "ToolStripMenuBtns1"
        Me.tspToolbarMenuBtns.Visible = False
        '
        'tsbMnuNovy
        '
        Me.tsbMnuNovy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuNovy.Image = CType(resources.GetObject("tsbMnuNovy.Image"), System.Drawing.Image)
        Me.tsbMnuNovy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuNovy.Name = "tsbMnuNovy"
        Me.tsbMnuNovy.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.tsbMnuNovy.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuNovy.Text = "Nová osoba"
        Me.tsbMnuNovy.ToolTipText = "Nová osoba"
        '
        'tsbMnuUlozit
        '
        Me.tsbMnuUlozit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuUlozit.Image = My.Resources.Bitmapy.Save
        Me.tsbMnuUlozit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuUlozit.Name = "tsbMnuUlozit"
        Me.tsbMnuUlozit.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.tsbMnuUlozit.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuUlozit.Text = "Uložit"
        Me.tsbMnuUlozit.ToolTipText = "Uložit"
        '
        'tsbMnuDeaktivovat
        '
        Me.tsbMnuDeaktivovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuDeaktivovat.Image = My.Resources.Bitmapy.Deaktivuj
        Me.tsbMnuDeaktivovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuDeaktivovat.Name = "tsbMnuDeaktivovat"
        Me.tsbMnuDeaktivovat.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.tsbMnuDeaktivovat.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuDeaktivovat.Text = "Deaktivovat"
        Me.tsbMnuDeaktivovat.ToolTipText = "Deaktivovat"
        '
        'tsbMnuUndo
        '
        Me.tsbMnuUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuUndo.Image = My.Resources.Resources.Undo1
        Me.tsbMnuUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuUndo.Name = "tsbMnuUndo"
        Me.tsbMnuUndo.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.tsbMnuUndo.Size = New System.Drawing.Size(23, 25)
        Me.tsbMnuUndo.Text = "Zpět"
        Me.tsbMnuUndo.ToolTipText = "Zpět"
        '
        'frmZodpovednaOsobaDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 458)
        Me.Controls.Add(Me.tspToolbarMenuBtns)
        Me.Controls.Add(Me.tbcZodpovednaOsoba)
        Me.Controls.Add(Me.tspToolbar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZodpovednaOsobaDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zodpovědná osoba - "
        Me.tspToolbar.ResumeLayout(False)
        Me.tspToolbar.PerformLayout()
        Me.tbcZodpovednaOsoba.ResumeLayout(False)
        Me.tpgZakladniUdaje.ResumeLayout(False)
        Me.tpgZakladniUdaje.PerformLayout()
        Me.grbCsuisCert.ResumeLayout(False)
        Me.grbCsuisCert.PerformLayout()
        Me.grbSavedDecodeParams.ResumeLayout(False)
        Me.grbSavedDecodeParams.PerformLayout()
        Me.tpgUcJednotky.ResumeLayout(False)
        Me.tpgUcJednotky.PerformLayout()
        CType(Me.dgvNeprirazeneUJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPrirazeneUJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspToolbarMenuBtns.ResumeLayout(False)
        Me.tspToolbarMenuBtns.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNovy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUlozit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeaktivovat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbcZodpovednaOsoba As System.Windows.Forms.TabControl
    Friend WithEvents tpgZakladniUdaje As System.Windows.Forms.TabPage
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
    Friend WithEvents cboUzivatelFenix As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFunkce As System.Windows.Forms.TextBox
    Friend WithEvents chkNahradni As System.Windows.Forms.CheckBox
    Friend WithEvents tsbUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblNeaktivni As System.Windows.Forms.Label
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLoginRisre As System.Windows.Forms.TextBox
    Friend WithEvents grbSavedDecodeParams As System.Windows.Forms.GroupBox
    Friend WithEvents btnGoToDecode As System.Windows.Forms.Button
    Friend WithEvents chkSavedDecodeParams As System.Windows.Forms.CheckBox
    Friend WithEvents tspToolbarMenuBtns As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbMnuNovy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuUlozit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuDeaktivovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grbCsuisCert As System.Windows.Forms.GroupBox
    Friend WithEvents lblCertName As System.Windows.Forms.Label
    Friend WithEvents rbtCsuisCertDb As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCsuisCertLocal As System.Windows.Forms.RadioButton
    Friend WithEvents btnVyberCertCsuis As System.Windows.Forms.Button
    Friend WithEvents tpgUcJednotky As System.Windows.Forms.TabPage
    Friend WithEvents lblPocetUJ As System.Windows.Forms.Label
    Friend WithEvents lblPocetPrirazene As System.Windows.Forms.Label
    Friend WithEvents chJenNeprirazene As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnUjVyjmout As System.Windows.Forms.Button
    Friend WithEvents btnUjPridat As System.Windows.Forms.Button
    Friend WithEvents dgvNeprirazeneUJ As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPrirazeneUJ As System.Windows.Forms.DataGridView
    Friend WithEvents chkCsuisCert As System.Windows.Forms.CheckBox
    Friend WithEvents btnVerifyCert As System.Windows.Forms.Button
End Class
