<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNastaveni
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNastaveni))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.chkPouzivatCroseus = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.txtCert = New System.Windows.Forms.TextBox()
        Me.btnCertVyber = New System.Windows.Forms.Button()
        Me.btnCertOdstranit = New System.Windows.Forms.Button()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.txtIdentifZdrojovehoSystemu = New System.Windows.Forms.TextBox()
        Me.lblZdrojovySystem = New System.Windows.Forms.Label()
        Me.picNastaveni = New System.Windows.Forms.PictureBox()
        Me.txtOrgJednotka = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbtAutentLoginPwd = New System.Windows.Forms.RadioButton()
        Me.rbtAutentCertif = New System.Windows.Forms.RadioButton()
        Me.lblCertWarning = New System.Windows.Forms.Label()
        Me.nudCertWarning = New System.Windows.Forms.NumericUpDown()
        Me.lblDni = New System.Windows.Forms.Label()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.lblVerze = New System.Windows.Forms.Label()
        Me.dtpOdeDne = New System.Windows.Forms.DateTimePicker()
        Me.lblOdeDne = New System.Windows.Forms.Label()
        Me.lblIcoMajitele = New System.Windows.Forms.Label()
        Me.cmbBezpecnostniProtokol = New System.Windows.Forms.ComboBox()
        Me.lblProtokol = New System.Windows.Forms.Label()
        Me.chkObj = New System.Windows.Forms.CheckBox()
        Me.chkKdf = New System.Windows.Forms.CheckBox()
        Me.chkKdd = New System.Windows.Forms.CheckBox()
        CType(Me.picNastaveni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCertWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(587, 457)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(100, 31)
        Me.btnOk.TabIndex = 24
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(695, 457)
        Me.btnStorno.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(100, 31)
        Me.btnStorno.TabIndex = 25
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'chkPouzivatCroseus
        '
        Me.chkPouzivatCroseus.AutoSize = True
        Me.chkPouzivatCroseus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPouzivatCroseus.Location = New System.Drawing.Point(171, 46)
        Me.chkPouzivatCroseus.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPouzivatCroseus.Name = "chkPouzivatCroseus"
        Me.chkPouzivatCroseus.Size = New System.Drawing.Size(301, 29)
        Me.chkPouzivatCroseus.TabIndex = 0
        Me.chkPouzivatCroseus.Text = "používat vazbu na &Croseus "
        Me.chkPouzivatCroseus.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 134)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "&URL webové služby:"
        '
        'txtUrl
        '
        Me.txtUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrl.Enabled = False
        Me.txtUrl.Location = New System.Drawing.Point(171, 130)
        Me.txtUrl.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUrl.MaxLength = 512
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(620, 22)
        Me.txtUrl.TabIndex = 5
        '
        'txtCert
        '
        Me.txtCert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCert.Enabled = False
        Me.txtCert.Location = New System.Drawing.Point(299, 276)
        Me.txtCert.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCert.Multiline = True
        Me.txtCert.Name = "txtCert"
        Me.txtCert.ReadOnly = True
        Me.txtCert.Size = New System.Drawing.Size(493, 73)
        Me.txtCert.TabIndex = 16
        '
        'btnCertVyber
        '
        Me.btnCertVyber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCertVyber.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCertVyber.Enabled = False
        Me.btnCertVyber.Location = New System.Drawing.Point(584, 357)
        Me.btnCertVyber.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCertVyber.Name = "btnCertVyber"
        Me.btnCertVyber.Size = New System.Drawing.Size(100, 28)
        Me.btnCertVyber.TabIndex = 19
        Me.btnCertVyber.Text = "&Vybrat ..."
        Me.btnCertVyber.UseVisualStyleBackColor = True
        '
        'btnCertOdstranit
        '
        Me.btnCertOdstranit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCertOdstranit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCertOdstranit.Enabled = False
        Me.btnCertOdstranit.Location = New System.Drawing.Point(692, 357)
        Me.btnCertOdstranit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCertOdstranit.Name = "btnCertOdstranit"
        Me.btnCertOdstranit.Size = New System.Drawing.Size(100, 28)
        Me.btnCertOdstranit.TabIndex = 20
        Me.btnCertOdstranit.Text = "O&dstranit"
        Me.btnCertOdstranit.UseVisualStyleBackColor = True
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(16, 446)
        Me.grbCara.Margin = New System.Windows.Forms.Padding(4)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Padding = New System.Windows.Forms.Padding(4)
        Me.grbCara.Size = New System.Drawing.Size(781, 5)
        Me.grbCara.TabIndex = 7
        Me.grbCara.TabStop = False
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Location = New System.Drawing.Point(365, 233)
        Me.lblLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(44, 16)
        Me.lblLogin.TabIndex = 11
        Me.lblLogin.Text = "&Login:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(574, 233)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "&Pasword:"
        '
        'txtLogin
        '
        Me.txtLogin.Enabled = False
        Me.txtLogin.Location = New System.Drawing.Point(421, 229)
        Me.txtLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogin.MaxLength = 25
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(135, 22)
        Me.txtLogin.TabIndex = 12
        '
        'txtPwd
        '
        Me.txtPwd.Enabled = False
        Me.txtPwd.Location = New System.Drawing.Point(656, 229)
        Me.txtPwd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPwd.MaxLength = 25
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(135, 22)
        Me.txtPwd.TabIndex = 14
        '
        'txtIdentifZdrojovehoSystemu
        '
        Me.txtIdentifZdrojovehoSystemu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdentifZdrojovehoSystemu.Enabled = False
        Me.txtIdentifZdrojovehoSystemu.Location = New System.Drawing.Point(171, 171)
        Me.txtIdentifZdrojovehoSystemu.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIdentifZdrojovehoSystemu.MaxLength = 50
        Me.txtIdentifZdrojovehoSystemu.Name = "txtIdentifZdrojovehoSystemu"
        Me.txtIdentifZdrojovehoSystemu.Size = New System.Drawing.Size(168, 22)
        Me.txtIdentifZdrojovehoSystemu.TabIndex = 7
        '
        'lblZdrojovySystem
        '
        Me.lblZdrojovySystem.AutoSize = True
        Me.lblZdrojovySystem.Location = New System.Drawing.Point(7, 175)
        Me.lblZdrojovySystem.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZdrojovySystem.Name = "lblZdrojovySystem"
        Me.lblZdrojovySystem.Size = New System.Drawing.Size(147, 16)
        Me.lblZdrojovySystem.TabIndex = 6
        Me.lblZdrojovySystem.Text = "&ID zdrojového systému:"
        '
        'picNastaveni
        '
        Me.picNastaveni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picNastaveni.Image = My.Resources.Resources.base_cog_32
        Me.picNastaveni.Location = New System.Drawing.Point(16, 15)
        Me.picNastaveni.Margin = New System.Windows.Forms.Padding(4)
        Me.picNastaveni.Name = "picNastaveni"
        Me.picNastaveni.Size = New System.Drawing.Size(59, 54)
        Me.picNastaveni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNastaveni.TabIndex = 15
        Me.picNastaveni.TabStop = False
        '
        'txtOrgJednotka
        '
        Me.txtOrgJednotka.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgJednotka.Enabled = False
        Me.txtOrgJednotka.Location = New System.Drawing.Point(623, 171)
        Me.txtOrgJednotka.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrgJednotka.MaxLength = 50
        Me.txtOrgJednotka.Name = "txtOrgJednotka"
        Me.txtOrgJednotka.Size = New System.Drawing.Size(168, 22)
        Me.txtOrgJednotka.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(459, 175)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Or&ganizační jednotka:"
        '
        'rbtAutentLoginPwd
        '
        Me.rbtAutentLoginPwd.AutoSize = True
        Me.rbtAutentLoginPwd.Checked = True
        Me.rbtAutentLoginPwd.Enabled = False
        Me.rbtAutentLoginPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtAutentLoginPwd.Location = New System.Drawing.Point(17, 228)
        Me.rbtAutentLoginPwd.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtAutentLoginPwd.Name = "rbtAutentLoginPwd"
        Me.rbtAutentLoginPwd.Size = New System.Drawing.Size(302, 26)
        Me.rbtAutentLoginPwd.TabIndex = 10
        Me.rbtAutentLoginPwd.TabStop = True
        Me.rbtAutentLoginPwd.Text = "Autentizace loginem a heslem:"
        Me.rbtAutentLoginPwd.UseVisualStyleBackColor = True
        '
        'rbtAutentCertif
        '
        Me.rbtAutentCertif.AutoSize = True
        Me.rbtAutentCertif.Enabled = False
        Me.rbtAutentCertif.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtAutentCertif.Location = New System.Drawing.Point(17, 274)
        Me.rbtAutentCertif.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtAutentCertif.Name = "rbtAutentCertif"
        Me.rbtAutentCertif.Size = New System.Drawing.Size(225, 26)
        Me.rbtAutentCertif.TabIndex = 15
        Me.rbtAutentCertif.Text = "Autentizace certifikátem:"
        Me.rbtAutentCertif.UseVisualStyleBackColor = True
        '
        'lblCertWarning
        '
        Me.lblCertWarning.AutoSize = True
        Me.lblCertWarning.Location = New System.Drawing.Point(149, 364)
        Me.lblCertWarning.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCertWarning.Name = "lblCertWarning"
        Me.lblCertWarning.Size = New System.Drawing.Size(280, 16)
        Me.lblCertWarning.TabIndex = 17
        Me.lblCertWarning.Text = "Před vypršením certifikátu varovat v předstihu:"
        '
        'nudCertWarning
        '
        Me.nudCertWarning.Enabled = False
        Me.nudCertWarning.Location = New System.Drawing.Point(463, 361)
        Me.nudCertWarning.Margin = New System.Windows.Forms.Padding(4)
        Me.nudCertWarning.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudCertWarning.Name = "nudCertWarning"
        Me.nudCertWarning.Size = New System.Drawing.Size(56, 22)
        Me.nudCertWarning.TabIndex = 18
        Me.nudCertWarning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCertWarning.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'lblDni
        '
        Me.lblDni.AutoSize = True
        Me.lblDni.Location = New System.Drawing.Point(527, 364)
        Me.lblDni.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDni.Name = "lblDni"
        Me.lblDni.Size = New System.Drawing.Size(26, 16)
        Me.lblDni.TabIndex = 22
        Me.lblDni.Text = "dní"
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTest.Location = New System.Drawing.Point(479, 457)
        Me.btnTest.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(100, 31)
        Me.btnTest.TabIndex = 23
        Me.btnTest.Text = " &Test ..."
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'lblVerze
        '
        Me.lblVerze.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVerze.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblVerze.Location = New System.Drawing.Point(536, 9)
        Me.lblVerze.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerze.Name = "lblVerze"
        Me.lblVerze.Size = New System.Drawing.Size(259, 17)
        Me.lblVerze.TabIndex = 25
        Me.lblVerze.Text = "AAAA ----"
        Me.lblVerze.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpOdeDne
        '
        Me.dtpOdeDne.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dtpOdeDne.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOdeDne.Location = New System.Drawing.Point(552, 47)
        Me.dtpOdeDne.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpOdeDne.Name = "dtpOdeDne"
        Me.dtpOdeDne.Size = New System.Drawing.Size(145, 27)
        Me.dtpOdeDne.TabIndex = 26
        Me.dtpOdeDne.Visible = False
        '
        'lblOdeDne
        '
        Me.lblOdeDne.AutoSize = True
        Me.lblOdeDne.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOdeDne.Location = New System.Drawing.Point(457, 47)
        Me.lblOdeDne.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOdeDne.Name = "lblOdeDne"
        Me.lblOdeDne.Size = New System.Drawing.Size(96, 25)
        Me.lblOdeDne.TabIndex = 27
        Me.lblOdeDne.Text = "ode dne:"
        Me.lblOdeDne.Visible = False
        '
        'lblIcoMajitele
        '
        Me.lblIcoMajitele.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIcoMajitele.AutoSize = True
        Me.lblIcoMajitele.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblIcoMajitele.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcoMajitele.Location = New System.Drawing.Point(97, 15)
        Me.lblIcoMajitele.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIcoMajitele.Name = "lblIcoMajitele"
        Me.lblIcoMajitele.Size = New System.Drawing.Size(292, 25)
        Me.lblIcoMajitele.TabIndex = 28
        Me.lblIcoMajitele.Text = "Konfigurace pro majitele IČO "
        Me.lblIcoMajitele.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBezpecnostniProtokol
        '
        Me.cmbBezpecnostniProtokol.FormattingEnabled = True
        Me.cmbBezpecnostniProtokol.Items.AddRange(New Object() {"Defaultní (dle nastavení v registrech)", "Všechny", "Specifies the Secure Socket Layer (SSL) 3.0", "Specifies the Transport Layer Security (TLS) 1.0", "Specifies the Transport Layer Security (TLS) 1.1", "Specifies the Transport Layer Security (TLS) 1.2", "Specifies the Transport Layer Security (TLS) 1.3"})
        Me.cmbBezpecnostniProtokol.Location = New System.Drawing.Point(299, 408)
        Me.cmbBezpecnostniProtokol.Name = "cmbBezpecnostniProtokol"
        Me.cmbBezpecnostniProtokol.Size = New System.Drawing.Size(495, 24)
        Me.cmbBezpecnostniProtokol.TabIndex = 22
        '
        'lblProtokol
        '
        Me.lblProtokol.AutoSize = True
        Me.lblProtokol.Location = New System.Drawing.Point(146, 411)
        Me.lblProtokol.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProtokol.Name = "lblProtokol"
        Me.lblProtokol.Size = New System.Drawing.Size(144, 16)
        Me.lblProtokol.TabIndex = 21
        Me.lblProtokol.Text = "Bezpečnostní protokol:"
        '
        'chkObj
        '
        Me.chkObj.AutoSize = True
        Me.chkObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkObj.Location = New System.Drawing.Point(171, 83)
        Me.chkObj.Margin = New System.Windows.Forms.Padding(4)
        Me.chkObj.Name = "chkObj"
        Me.chkObj.Size = New System.Drawing.Size(127, 26)
        Me.chkObj.TabIndex = 1
        Me.chkObj.Text = "Objednávky"
        Me.chkObj.UseVisualStyleBackColor = True
        '
        'chkKdf
        '
        Me.chkKdf.AutoSize = True
        Me.chkKdf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkKdf.Location = New System.Drawing.Point(306, 83)
        Me.chkKdf.Margin = New System.Windows.Forms.Padding(4)
        Me.chkKdf.Name = "chkKdf"
        Me.chkKdf.Size = New System.Drawing.Size(140, 26)
        Me.chkKdf.TabIndex = 2
        Me.chkKdf.Text = "Faktury došlé"
        Me.chkKdf.UseVisualStyleBackColor = True
        '
        'chkKdd
        '
        Me.chkKdd.AutoSize = True
        Me.chkKdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkKdd.Location = New System.Drawing.Point(454, 83)
        Me.chkKdd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkKdd.Name = "chkKdd"
        Me.chkKdd.Size = New System.Drawing.Size(155, 26)
        Me.chkKdd.TabIndex = 3
        Me.chkKdd.Text = "Faktury vydané"
        Me.chkKdd.UseVisualStyleBackColor = True
        '
        'frmNastaveni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(805, 501)
        Me.Controls.Add(Me.chkKdd)
        Me.Controls.Add(Me.chkKdf)
        Me.Controls.Add(Me.chkObj)
        Me.Controls.Add(Me.lblProtokol)
        Me.Controls.Add(Me.cmbBezpecnostniProtokol)
        Me.Controls.Add(Me.lblIcoMajitele)
        Me.Controls.Add(Me.dtpOdeDne)
        Me.Controls.Add(Me.lblOdeDne)
        Me.Controls.Add(Me.lblVerze)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.lblDni)
        Me.Controls.Add(Me.nudCertWarning)
        Me.Controls.Add(Me.lblCertWarning)
        Me.Controls.Add(Me.rbtAutentCertif)
        Me.Controls.Add(Me.rbtAutentLoginPwd)
        Me.Controls.Add(Me.picNastaveni)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblZdrojovySystem)
        Me.Controls.Add(Me.txtOrgJednotka)
        Me.Controls.Add(Me.txtIdentifZdrojovehoSystemu)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnCertOdstranit)
        Me.Controls.Add(Me.btnCertVyber)
        Me.Controls.Add(Me.txtCert)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkPouzivatCroseus)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNastaveni"
        Me.ShowInTaskbar = False
        Me.Text = "Vazba Croseus - Nastavení"
        CType(Me.picNastaveni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCertWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents chkPouzivatCroseus As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents txtCert As System.Windows.Forms.TextBox
    Friend WithEvents btnCertVyber As System.Windows.Forms.Button
    Friend WithEvents btnCertOdstranit As System.Windows.Forms.Button
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentifZdrojovehoSystemu As System.Windows.Forms.TextBox
    Friend WithEvents lblZdrojovySystem As System.Windows.Forms.Label
    Friend WithEvents picNastaveni As System.Windows.Forms.PictureBox
    Friend WithEvents txtOrgJednotka As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtAutentLoginPwd As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAutentCertif As System.Windows.Forms.RadioButton
    Friend WithEvents lblCertWarning As System.Windows.Forms.Label
    Friend WithEvents nudCertWarning As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDni As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lblVerze As System.Windows.Forms.Label
    Friend WithEvents dtpOdeDne As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOdeDne As System.Windows.Forms.Label
    Friend WithEvents lblIcoMajitele As System.Windows.Forms.Label
    Friend WithEvents cmbBezpecnostniProtokol As System.Windows.Forms.ComboBox
    Friend WithEvents lblProtokol As System.Windows.Forms.Label
    Friend WithEvents chkObj As System.Windows.Forms.CheckBox
    Friend WithEvents chkKdf As System.Windows.Forms.CheckBox
    Friend WithEvents chkKdd As System.Windows.Forms.CheckBox
End Class
