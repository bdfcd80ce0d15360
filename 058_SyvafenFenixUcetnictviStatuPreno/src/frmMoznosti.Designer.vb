<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoznosti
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
        Me.components = New System.ComponentModel.Container
        Me.tbcMoznosti = New System.Windows.Forms.TabControl
        Me.tpgGlobalni = New System.Windows.Forms.TabPage
        Me.pnlTabUrlCsuisCipher = New System.Windows.Forms.Panel
        Me.btnTabUrlCsuisCipher = New System.Windows.Forms.Button
        Me.pnlTabUrlCsuisCertifikat = New System.Windows.Forms.Panel
        Me.btnTabUrlCsuisCertifikat = New System.Windows.Forms.Button
        Me.tbcUrlCsuis = New System.Windows.Forms.TabControl
        Me.tabUrlCsuisCipher = New System.Windows.Forms.TabPage
        Me.txtUrlInboxCipher = New System.Windows.Forms.TextBox
        Me.txtUrlCsuisCipher = New System.Windows.Forms.TextBox
        Me.tabUrlCsuisCertifikat = New System.Windows.Forms.TabPage
        Me.txtUrlInboxCertifikat = New System.Windows.Forms.TextBox
        Me.txtUrlCsuisCertifikat = New System.Windows.Forms.TextBox
        Me.grbProxy = New System.Windows.Forms.GroupBox
        Me.chkProxyNTLM = New System.Windows.Forms.CheckBox
        Me.txtProxyPwd = New System.Windows.Forms.TextBox
        Me.lblProxyPwd = New System.Windows.Forms.Label
        Me.txtProxyLogin = New System.Windows.Forms.TextBox
        Me.lblProxyLogin = New System.Windows.Forms.Label
        Me.txtProxyAdresa = New System.Windows.Forms.TextBox
        Me.lblProxyAdresa = New System.Windows.Forms.Label
        Me.chkPouzitProxy = New System.Windows.Forms.CheckBox
        Me.grbRok2011plus = New System.Windows.Forms.GroupBox
        Me.chkHodnotaTis2011 = New System.Windows.Forms.CheckBox
        Me.grbRok2010 = New System.Windows.Forms.GroupBox
        Me.chkHodnotaKc = New System.Windows.Forms.CheckBox
        Me.nudTimeoutCSUIS = New System.Windows.Forms.NumericUpDown
        Me.nudWsSleep = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.chkVykazyDoGXML = New System.Windows.Forms.CheckBox
        Me.chkZakazatCSUIS = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tpgLokalni = New System.Windows.Forms.TabPage
        Me.btnOtherEmailSettings = New System.Windows.Forms.Button
        Me.btnEmailFilesToZip = New System.Windows.Forms.Button
        Me.chkPreferThunderbird = New System.Windows.Forms.CheckBox
        Me.btnBackgroundPicture = New System.Windows.Forms.Button
        Me.chkBackgroundPicture = New System.Windows.Forms.CheckBox
        Me.btnSoapFolderOpen = New System.Windows.Forms.Button
        Me.chkSaveSoap = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grbCara1 = New System.Windows.Forms.GroupBox
        Me.txtSaveSoapPath = New System.Windows.Forms.TextBox
        Me.btnBrowseForSaveSoap = New System.Windows.Forms.Button
        Me.pnlGridColor = New System.Windows.Forms.Panel
        Me.btnSetColor = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkIgnoreOutlook = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.rbtEmailOtevrit = New System.Windows.Forms.RadioButton
        Me.rbtEmailOdeslat = New System.Windows.Forms.RadioButton
        Me.chkMaxOpenWindow = New System.Windows.Forms.CheckBox
        Me.grbZip = New System.Windows.Forms.GroupBox
        Me.rbtZip7Zip = New System.Windows.Forms.RadioButton
        Me.rbtZipWinzip = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtZipPath = New System.Windows.Forms.TextBox
        Me.btnBrowseForZip = New System.Windows.Forms.Button
        Me.chkPodepisovatXml = New System.Windows.Forms.CheckBox
        Me.rbtInboxLoginHeslo = New System.Windows.Forms.RadioButton
        Me.rbtInboxPCS = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkUkazovatDavkuZpracovani = New System.Windows.Forms.CheckBox
        Me.chkUkazovatDavkuSestaveni = New System.Windows.Forms.CheckBox
        Me.chkNevkladatIC = New System.Windows.Forms.CheckBox
        Me.txtEmailJasu = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtEmailVykaz = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.tpgRisre = New System.Windows.Forms.TabPage
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.grbRisreCertSign = New System.Windows.Forms.GroupBox
        Me.lblKlientCertSign = New System.Windows.Forms.Label
        Me.cboKlientCertSign = New System.Windows.Forms.ComboBox
        Me.grbRisreCertServ = New System.Windows.Forms.GroupBox
        Me.lblCertName = New System.Windows.Forms.Label
        Me.rbtRisreCertDb = New System.Windows.Forms.RadioButton
        Me.rbtRisreCertLocal = New System.Windows.Forms.RadioButton
        Me.btnVyberCertRisre = New System.Windows.Forms.Button
        Me.grbRisreUrl = New System.Windows.Forms.GroupBox
        Me.txtRisUrlBase = New System.Windows.Forms.TextBox
        Me.rbtRisreUrlVlastni = New System.Windows.Forms.RadioButton
        Me.rbtRisreUrlProvozni = New System.Windows.Forms.RadioButton
        Me.rbtRisreUrlTestovaci = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtRisUrlRezerAkt = New System.Windows.Forms.TextBox
        Me.txtRisUrlRezer = New System.Windows.Forms.TextBox
        Me.txtRisUrlRopInfo = New System.Windows.Forms.TextBox
        Me.txtRisUrlRop = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnPouzit = New System.Windows.Forms.Button
        Me.btnStorno = New System.Windows.Forms.Button
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtFocus = New System.Windows.Forms.TextBox
        Me.btnResetUrlInboxCertifikat = New System.Windows.Forms.Button
        Me.btnResetUrlCsuisCertifikat = New System.Windows.Forms.Button
        Me.btnResetUrlCsuisCipher = New System.Windows.Forms.Button
        Me.btnResetUrlInboxCipher = New System.Windows.Forms.Button
        Me.tbcMoznosti.SuspendLayout()
        Me.tpgGlobalni.SuspendLayout()
        Me.pnlTabUrlCsuisCipher.SuspendLayout()
        Me.pnlTabUrlCsuisCertifikat.SuspendLayout()
        Me.tbcUrlCsuis.SuspendLayout()
        Me.tabUrlCsuisCipher.SuspendLayout()
        Me.tabUrlCsuisCertifikat.SuspendLayout()
        Me.grbProxy.SuspendLayout()
        Me.grbRok2011plus.SuspendLayout()
        Me.grbRok2010.SuspendLayout()
        CType(Me.nudTimeoutCSUIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWsSleep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgLokalni.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grbZip.SuspendLayout()
        Me.tpgRisre.SuspendLayout()
        Me.grbRisreCertSign.SuspendLayout()
        Me.grbRisreCertServ.SuspendLayout()
        Me.grbRisreUrl.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcMoznosti
        '
        Me.tbcMoznosti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcMoznosti.Controls.Add(Me.tpgGlobalni)
        Me.tbcMoznosti.Controls.Add(Me.tpgLokalni)
        Me.tbcMoznosti.Controls.Add(Me.tpgRisre)
        Me.tbcMoznosti.ItemSize = New System.Drawing.Size(96, 24)
        Me.tbcMoznosti.Location = New System.Drawing.Point(2, 2)
        Me.tbcMoznosti.Name = "tbcMoznosti"
        Me.tbcMoznosti.SelectedIndex = 0
        Me.tbcMoznosti.Size = New System.Drawing.Size(608, 428)
        Me.tbcMoznosti.TabIndex = 0
        '
        'tpgGlobalni
        '
        Me.tpgGlobalni.Controls.Add(Me.pnlTabUrlCsuisCipher)
        Me.tpgGlobalni.Controls.Add(Me.pnlTabUrlCsuisCertifikat)
        Me.tpgGlobalni.Controls.Add(Me.tbcUrlCsuis)
        Me.tpgGlobalni.Controls.Add(Me.grbProxy)
        Me.tpgGlobalni.Controls.Add(Me.grbRok2011plus)
        Me.tpgGlobalni.Controls.Add(Me.grbRok2010)
        Me.tpgGlobalni.Controls.Add(Me.nudTimeoutCSUIS)
        Me.tpgGlobalni.Controls.Add(Me.nudWsSleep)
        Me.tpgGlobalni.Controls.Add(Me.Label7)
        Me.tpgGlobalni.Controls.Add(Me.Label6)
        Me.tpgGlobalni.Controls.Add(Me.grbCara)
        Me.tpgGlobalni.Controls.Add(Me.chkVykazyDoGXML)
        Me.tpgGlobalni.Controls.Add(Me.chkZakazatCSUIS)
        Me.tpgGlobalni.Controls.Add(Me.Label2)
        Me.tpgGlobalni.Controls.Add(Me.Label1)
        Me.tpgGlobalni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tpgGlobalni.Location = New System.Drawing.Point(4, 28)
        Me.tpgGlobalni.Name = "tpgGlobalni"
        Me.tpgGlobalni.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgGlobalni.Size = New System.Drawing.Size(600, 396)
        Me.tpgGlobalni.TabIndex = 1
        Me.tpgGlobalni.Text = "  Globální nastavení"
        Me.tpgGlobalni.UseVisualStyleBackColor = True
        '
        'pnlTabUrlCsuisCipher
        '
        Me.pnlTabUrlCsuisCipher.CausesValidation = False
        Me.pnlTabUrlCsuisCipher.Controls.Add(Me.btnTabUrlCsuisCipher)
        Me.pnlTabUrlCsuisCipher.Location = New System.Drawing.Point(401, 13)
        Me.pnlTabUrlCsuisCipher.Name = "pnlTabUrlCsuisCipher"
        Me.pnlTabUrlCsuisCipher.Size = New System.Drawing.Size(78, 18)
        Me.pnlTabUrlCsuisCipher.TabIndex = 15
        '
        'btnTabUrlCsuisCipher
        '
        Me.btnTabUrlCsuisCipher.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTabUrlCsuisCipher.Location = New System.Drawing.Point(-4, -2)
        Me.btnTabUrlCsuisCipher.Name = "btnTabUrlCsuisCipher"
        Me.btnTabUrlCsuisCipher.Size = New System.Drawing.Size(86, 22)
        Me.btnTabUrlCsuisCipher.TabIndex = 16
        Me.btnTabUrlCsuisCipher.Text = "Šifrování"
        Me.btnTabUrlCsuisCipher.UseVisualStyleBackColor = False
        '
        'pnlTabUrlCsuisCertifikat
        '
        Me.pnlTabUrlCsuisCertifikat.Controls.Add(Me.btnTabUrlCsuisCertifikat)
        Me.pnlTabUrlCsuisCertifikat.Location = New System.Drawing.Point(483, 14)
        Me.pnlTabUrlCsuisCertifikat.Name = "pnlTabUrlCsuisCertifikat"
        Me.pnlTabUrlCsuisCertifikat.Size = New System.Drawing.Size(78, 18)
        Me.pnlTabUrlCsuisCertifikat.TabIndex = 14
        '
        'btnTabUrlCsuisCertifikat
        '
        Me.btnTabUrlCsuisCertifikat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTabUrlCsuisCertifikat.Location = New System.Drawing.Point(-4, -2)
        Me.btnTabUrlCsuisCertifikat.Name = "btnTabUrlCsuisCertifikat"
        Me.btnTabUrlCsuisCertifikat.Size = New System.Drawing.Size(86, 22)
        Me.btnTabUrlCsuisCertifikat.TabIndex = 16
        Me.btnTabUrlCsuisCertifikat.Text = "Certifikát"
        Me.btnTabUrlCsuisCertifikat.UseVisualStyleBackColor = False
        '
        'tbcUrlCsuis
        '
        Me.tbcUrlCsuis.Controls.Add(Me.tabUrlCsuisCipher)
        Me.tbcUrlCsuis.Controls.Add(Me.tabUrlCsuisCertifikat)
        Me.tbcUrlCsuis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tbcUrlCsuis.ItemSize = New System.Drawing.Size(80, 20)
        Me.tbcUrlCsuis.Location = New System.Drawing.Point(134, 9)
        Me.tbcUrlCsuis.Name = "tbcUrlCsuis"
        Me.tbcUrlCsuis.SelectedIndex = 0
        Me.tbcUrlCsuis.Size = New System.Drawing.Size(450, 85)
        Me.tbcUrlCsuis.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcUrlCsuis.TabIndex = 13
        '
        'tabUrlCsuisCipher
        '
        Me.tabUrlCsuisCipher.Controls.Add(Me.btnResetUrlInboxCipher)
        Me.tabUrlCsuisCipher.Controls.Add(Me.btnResetUrlCsuisCipher)
        Me.tabUrlCsuisCipher.Controls.Add(Me.txtUrlInboxCipher)
        Me.tabUrlCsuisCipher.Controls.Add(Me.txtUrlCsuisCipher)
        Me.tabUrlCsuisCipher.Location = New System.Drawing.Point(4, 24)
        Me.tabUrlCsuisCipher.Name = "tabUrlCsuisCipher"
        Me.tabUrlCsuisCipher.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUrlCsuisCipher.Size = New System.Drawing.Size(442, 57)
        Me.tabUrlCsuisCipher.TabIndex = 0
        Me.tabUrlCsuisCipher.Text = "Šifrování"
        Me.tabUrlCsuisCipher.UseVisualStyleBackColor = True
        '
        'txtUrlInboxCipher
        '
        Me.txtUrlInboxCipher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrlInboxCipher.Location = New System.Drawing.Point(3, 33)
        Me.txtUrlInboxCipher.MaxLength = 200
        Me.txtUrlInboxCipher.Name = "txtUrlInboxCipher"
        Me.txtUrlInboxCipher.Size = New System.Drawing.Size(410, 20)
        Me.txtUrlInboxCipher.TabIndex = 7
        '
        'txtUrlCsuisCipher
        '
        Me.txtUrlCsuisCipher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrlCsuisCipher.Location = New System.Drawing.Point(3, 8)
        Me.txtUrlCsuisCipher.MaxLength = 200
        Me.txtUrlCsuisCipher.Name = "txtUrlCsuisCipher"
        Me.txtUrlCsuisCipher.Size = New System.Drawing.Size(410, 20)
        Me.txtUrlCsuisCipher.TabIndex = 6
        '
        'tabUrlCsuisCertifikat
        '
        Me.tabUrlCsuisCertifikat.Controls.Add(Me.btnResetUrlInboxCertifikat)
        Me.tabUrlCsuisCertifikat.Controls.Add(Me.txtUrlInboxCertifikat)
        Me.tabUrlCsuisCertifikat.Controls.Add(Me.btnResetUrlCsuisCertifikat)
        Me.tabUrlCsuisCertifikat.Controls.Add(Me.txtUrlCsuisCertifikat)
        Me.tabUrlCsuisCertifikat.Location = New System.Drawing.Point(4, 24)
        Me.tabUrlCsuisCertifikat.Name = "tabUrlCsuisCertifikat"
        Me.tabUrlCsuisCertifikat.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUrlCsuisCertifikat.Size = New System.Drawing.Size(442, 57)
        Me.tabUrlCsuisCertifikat.TabIndex = 1
        Me.tabUrlCsuisCertifikat.Text = "Certifikát"
        Me.tabUrlCsuisCertifikat.UseVisualStyleBackColor = True
        '
        'txtUrlInboxCertifikat
        '
        Me.txtUrlInboxCertifikat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrlInboxCertifikat.Location = New System.Drawing.Point(3, 33)
        Me.txtUrlInboxCertifikat.MaxLength = 200
        Me.txtUrlInboxCertifikat.Name = "txtUrlInboxCertifikat"
        Me.txtUrlInboxCertifikat.Size = New System.Drawing.Size(410, 20)
        Me.txtUrlInboxCertifikat.TabIndex = 9
        '
        'txtUrlCsuisCertifikat
        '
        Me.txtUrlCsuisCertifikat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrlCsuisCertifikat.Location = New System.Drawing.Point(3, 8)
        Me.txtUrlCsuisCertifikat.MaxLength = 200
        Me.txtUrlCsuisCertifikat.Name = "txtUrlCsuisCertifikat"
        Me.txtUrlCsuisCertifikat.Size = New System.Drawing.Size(410, 20)
        Me.txtUrlCsuisCertifikat.TabIndex = 8
        '
        'grbProxy
        '
        Me.grbProxy.Controls.Add(Me.chkProxyNTLM)
        Me.grbProxy.Controls.Add(Me.txtProxyPwd)
        Me.grbProxy.Controls.Add(Me.lblProxyPwd)
        Me.grbProxy.Controls.Add(Me.txtProxyLogin)
        Me.grbProxy.Controls.Add(Me.lblProxyLogin)
        Me.grbProxy.Controls.Add(Me.txtProxyAdresa)
        Me.grbProxy.Controls.Add(Me.lblProxyAdresa)
        Me.grbProxy.Controls.Add(Me.chkPouzitProxy)
        Me.grbProxy.Location = New System.Drawing.Point(13, 134)
        Me.grbProxy.Name = "grbProxy"
        Me.grbProxy.Size = New System.Drawing.Size(571, 111)
        Me.grbProxy.TabIndex = 10
        Me.grbProxy.TabStop = False
        Me.grbProxy.Text = "    "
        '
        'chkProxyNTLM
        '
        Me.chkProxyNTLM.AutoSize = True
        Me.chkProxyNTLM.Enabled = False
        Me.chkProxyNTLM.Location = New System.Drawing.Point(145, 86)
        Me.chkProxyNTLM.Name = "chkProxyNTLM"
        Me.chkProxyNTLM.Size = New System.Drawing.Size(196, 17)
        Me.chkProxyNTLM.TabIndex = 7
        Me.chkProxyNTLM.Text = "Použít integrované ověření (NTLM)"
        Me.chkProxyNTLM.UseVisualStyleBackColor = True
        '
        'txtProxyPwd
        '
        Me.txtProxyPwd.Enabled = False
        Me.txtProxyPwd.Location = New System.Drawing.Point(388, 55)
        Me.txtProxyPwd.Name = "txtProxyPwd"
        Me.txtProxyPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtProxyPwd.Size = New System.Drawing.Size(153, 20)
        Me.txtProxyPwd.TabIndex = 6
        '
        'lblProxyPwd
        '
        Me.lblProxyPwd.AutoSize = True
        Me.lblProxyPwd.Enabled = False
        Me.lblProxyPwd.Location = New System.Drawing.Point(318, 58)
        Me.lblProxyPwd.Name = "lblProxyPwd"
        Me.lblProxyPwd.Size = New System.Drawing.Size(64, 13)
        Me.lblProxyPwd.TabIndex = 5
        Me.lblProxyPwd.Text = "Proxy heslo:"
        '
        'txtProxyLogin
        '
        Me.txtProxyLogin.Enabled = False
        Me.txtProxyLogin.Location = New System.Drawing.Point(145, 55)
        Me.txtProxyLogin.Name = "txtProxyLogin"
        Me.txtProxyLogin.Size = New System.Drawing.Size(153, 20)
        Me.txtProxyLogin.TabIndex = 4
        '
        'lblProxyLogin
        '
        Me.lblProxyLogin.AutoSize = True
        Me.lblProxyLogin.Enabled = False
        Me.lblProxyLogin.Location = New System.Drawing.Point(31, 58)
        Me.lblProxyLogin.Name = "lblProxyLogin"
        Me.lblProxyLogin.Size = New System.Drawing.Size(61, 13)
        Me.lblProxyLogin.TabIndex = 3
        Me.lblProxyLogin.Text = "Proxy login:"
        '
        'txtProxyAdresa
        '
        Me.txtProxyAdresa.Enabled = False
        Me.txtProxyAdresa.Location = New System.Drawing.Point(145, 22)
        Me.txtProxyAdresa.Name = "txtProxyAdresa"
        Me.txtProxyAdresa.Size = New System.Drawing.Size(396, 20)
        Me.txtProxyAdresa.TabIndex = 2
        '
        'lblProxyAdresa
        '
        Me.lblProxyAdresa.AutoSize = True
        Me.lblProxyAdresa.Enabled = False
        Me.lblProxyAdresa.Location = New System.Drawing.Point(31, 25)
        Me.lblProxyAdresa.Name = "lblProxyAdresa"
        Me.lblProxyAdresa.Size = New System.Drawing.Size(71, 13)
        Me.lblProxyAdresa.TabIndex = 1
        Me.lblProxyAdresa.Text = "Adresa proxy:"
        '
        'chkPouzitProxy
        '
        Me.chkPouzitProxy.AutoSize = True
        Me.chkPouzitProxy.Location = New System.Drawing.Point(15, -1)
        Me.chkPouzitProxy.Name = "chkPouzitProxy"
        Me.chkPouzitProxy.Size = New System.Drawing.Size(237, 17)
        Me.chkPouzitProxy.TabIndex = 0
        Me.chkPouzitProxy.Text = "použít pro&xy pro přístup k webovým službám"
        Me.chkPouzitProxy.UseVisualStyleBackColor = True
        '
        'grbRok2011plus
        '
        Me.grbRok2011plus.Controls.Add(Me.chkHodnotaTis2011)
        Me.grbRok2011plus.Location = New System.Drawing.Point(295, 283)
        Me.grbRok2011plus.Name = "grbRok2011plus"
        Me.grbRok2011plus.Size = New System.Drawing.Size(289, 64)
        Me.grbRok2011plus.TabIndex = 10
        Me.grbRok2011plus.TabStop = False
        Me.grbRok2011plus.Text = "Nastavení pro rok 2011 a vyšší"
        '
        'chkHodnotaTis2011
        '
        Me.chkHodnotaTis2011.AutoSize = True
        Me.chkHodnotaTis2011.Location = New System.Drawing.Point(18, 28)
        Me.chkHodnotaTis2011.Name = "chkHodnotaTis2011"
        Me.chkHodnotaTis2011.Size = New System.Drawing.Size(256, 17)
        Me.chkHodnotaTis2011.TabIndex = 0
        Me.chkHodnotaTis2011.Text = "Do výkazů dosazovat částky v tisících místo Kč"
        Me.chkHodnotaTis2011.UseVisualStyleBackColor = True
        '
        'grbRok2010
        '
        Me.grbRok2010.Controls.Add(Me.chkHodnotaKc)
        Me.grbRok2010.Location = New System.Drawing.Point(6, 283)
        Me.grbRok2010.Name = "grbRok2010"
        Me.grbRok2010.Size = New System.Drawing.Size(275, 64)
        Me.grbRok2010.TabIndex = 9
        Me.grbRok2010.TabStop = False
        Me.grbRok2010.Text = "Nastavení pro rok 2010"
        '
        'chkHodnotaKc
        '
        Me.chkHodnotaKc.AutoSize = True
        Me.chkHodnotaKc.Location = New System.Drawing.Point(18, 28)
        Me.chkHodnotaKc.Name = "chkHodnotaKc"
        Me.chkHodnotaKc.Size = New System.Drawing.Size(246, 17)
        Me.chkHodnotaKc.TabIndex = 0
        Me.chkHodnotaKc.Text = "Do výkazů dosazovat částky v Kč místo tisíců"
        Me.chkHodnotaKc.UseVisualStyleBackColor = True
        '
        'nudTimeoutCSUIS
        '
        Me.nudTimeoutCSUIS.Location = New System.Drawing.Point(158, 102)
        Me.nudTimeoutCSUIS.Maximum = New Decimal(New Integer() {1200, 0, 0, 0})
        Me.nudTimeoutCSUIS.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudTimeoutCSUIS.Name = "nudTimeoutCSUIS"
        Me.nudTimeoutCSUIS.Size = New System.Drawing.Size(60, 20)
        Me.nudTimeoutCSUIS.TabIndex = 5
        Me.nudTimeoutCSUIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTimeoutCSUIS.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudWsSleep
        '
        Me.nudWsSleep.Location = New System.Drawing.Point(517, 102)
        Me.nudWsSleep.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudWsSleep.Name = "nudWsSleep"
        Me.nudWsSleep.Size = New System.Drawing.Size(60, 20)
        Me.nudWsSleep.TabIndex = 7
        Me.nudWsSleep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(357, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Prodleva mezi zprávami  [s] :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "&Timeout pro odesílání  [s] :"
        '
        'grbCara
        '
        Me.grbCara.Location = New System.Drawing.Point(11, 250)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(574, 4)
        Me.grbCara.TabIndex = 5
        Me.grbCara.TabStop = False
        '
        'chkVykazyDoGXML
        '
        Me.chkVykazyDoGXML.AutoSize = True
        Me.chkVykazyDoGXML.Location = New System.Drawing.Point(11, 260)
        Me.chkVykazyDoGXML.Name = "chkVykazyDoGXML"
        Me.chkVykazyDoGXML.Size = New System.Drawing.Size(321, 17)
        Me.chkVykazyDoGXML.TabIndex = 8
        Me.chkVykazyDoGXML.Text = "Výkazy XML při ukládání do souboru vkládat do &GXML obálky"
        Me.chkVykazyDoGXML.UseVisualStyleBackColor = True
        '
        'chkZakazatCSUIS
        '
        Me.chkZakazatCSUIS.AutoSize = True
        Me.chkZakazatCSUIS.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.chkZakazatCSUIS.Location = New System.Drawing.Point(360, 260)
        Me.chkZakazatCSUIS.Name = "chkZakazatCSUIS"
        Me.chkZakazatCSUIS.Size = New System.Drawing.Size(194, 17)
        Me.chkZakazatCSUIS.TabIndex = 3
        Me.chkZakazatCSUIS.Text = "Zakázat přímé odesílání do CSÚIS"
        Me.chkZakazatCSUIS.UseVisualStyleBackColor = True
        Me.chkZakazatCSUIS.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "URL pro službu &Inbox:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "URL pro službu &CSÚIS:"
        '
        'tpgLokalni
        '
        Me.tpgLokalni.Controls.Add(Me.btnOtherEmailSettings)
        Me.tpgLokalni.Controls.Add(Me.btnEmailFilesToZip)
        Me.tpgLokalni.Controls.Add(Me.chkPreferThunderbird)
        Me.tpgLokalni.Controls.Add(Me.btnBackgroundPicture)
        Me.tpgLokalni.Controls.Add(Me.chkBackgroundPicture)
        Me.tpgLokalni.Controls.Add(Me.btnSoapFolderOpen)
        Me.tpgLokalni.Controls.Add(Me.chkSaveSoap)
        Me.tpgLokalni.Controls.Add(Me.GroupBox1)
        Me.tpgLokalni.Controls.Add(Me.grbCara1)
        Me.tpgLokalni.Controls.Add(Me.txtSaveSoapPath)
        Me.tpgLokalni.Controls.Add(Me.btnBrowseForSaveSoap)
        Me.tpgLokalni.Controls.Add(Me.pnlGridColor)
        Me.tpgLokalni.Controls.Add(Me.btnSetColor)
        Me.tpgLokalni.Controls.Add(Me.Label8)
        Me.tpgLokalni.Controls.Add(Me.chkIgnoreOutlook)
        Me.tpgLokalni.Controls.Add(Me.Panel1)
        Me.tpgLokalni.Controls.Add(Me.chkMaxOpenWindow)
        Me.tpgLokalni.Controls.Add(Me.grbZip)
        Me.tpgLokalni.Controls.Add(Me.chkPodepisovatXml)
        Me.tpgLokalni.Controls.Add(Me.rbtInboxLoginHeslo)
        Me.tpgLokalni.Controls.Add(Me.rbtInboxPCS)
        Me.tpgLokalni.Controls.Add(Me.Label3)
        Me.tpgLokalni.Controls.Add(Me.chkUkazovatDavkuZpracovani)
        Me.tpgLokalni.Controls.Add(Me.chkUkazovatDavkuSestaveni)
        Me.tpgLokalni.Controls.Add(Me.chkNevkladatIC)
        Me.tpgLokalni.Controls.Add(Me.txtEmailJasu)
        Me.tpgLokalni.Controls.Add(Me.Label9)
        Me.tpgLokalni.Controls.Add(Me.txtEmailVykaz)
        Me.tpgLokalni.Controls.Add(Me.lblEmail)
        Me.tpgLokalni.Location = New System.Drawing.Point(4, 28)
        Me.tpgLokalni.Name = "tpgLokalni"
        Me.tpgLokalni.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgLokalni.Size = New System.Drawing.Size(600, 396)
        Me.tpgLokalni.TabIndex = 0
        Me.tpgLokalni.Text = "  Lokální nastavení"
        Me.tpgLokalni.UseVisualStyleBackColor = True
        '
        'btnOtherEmailSettings
        '
        Me.btnOtherEmailSettings.ForeColor = System.Drawing.Color.Red
        Me.btnOtherEmailSettings.Location = New System.Drawing.Point(423, 40)
        Me.btnOtherEmailSettings.Name = "btnOtherEmailSettings"
        Me.btnOtherEmailSettings.Size = New System.Drawing.Size(161, 23)
        Me.btnOtherEmailSettings.TabIndex = 25
        Me.btnOtherEmailSettings.Text = "Další nastavení pro e-maily ..."
        Me.btnOtherEmailSettings.UseVisualStyleBackColor = True
        Me.btnOtherEmailSettings.Visible = False
        '
        'btnEmailFilesToZip
        '
        Me.btnEmailFilesToZip.Location = New System.Drawing.Point(423, 11)
        Me.btnEmailFilesToZip.Name = "btnEmailFilesToZip"
        Me.btnEmailFilesToZip.Size = New System.Drawing.Size(161, 23)
        Me.btnEmailFilesToZip.TabIndex = 24
        Me.btnEmailFilesToZip.Text = "Soubory do ZIP archivu ..."
        Me.btnEmailFilesToZip.UseVisualStyleBackColor = True
        '
        'chkPreferThunderbird
        '
        Me.chkPreferThunderbird.AutoSize = True
        Me.chkPreferThunderbird.Location = New System.Drawing.Point(459, 97)
        Me.chkPreferThunderbird.Name = "chkPreferThunderbird"
        Me.chkPreferThunderbird.Size = New System.Drawing.Size(132, 17)
        Me.chkPreferThunderbird.TabIndex = 23
        Me.chkPreferThunderbird.Text = "Preferovat Thundebird"
        Me.chkPreferThunderbird.UseVisualStyleBackColor = True
        '
        'btnBackgroundPicture
        '
        Me.btnBackgroundPicture.Location = New System.Drawing.Point(505, 294)
        Me.btnBackgroundPicture.Name = "btnBackgroundPicture"
        Me.btnBackgroundPicture.Size = New System.Drawing.Size(64, 23)
        Me.btnBackgroundPicture.TabIndex = 22
        Me.btnBackgroundPicture.Text = "Vybrat ..."
        Me.btnBackgroundPicture.UseVisualStyleBackColor = True
        Me.btnBackgroundPicture.Visible = False
        '
        'chkBackgroundPicture
        '
        Me.chkBackgroundPicture.AutoSize = True
        Me.chkBackgroundPicture.Location = New System.Drawing.Point(350, 298)
        Me.chkBackgroundPicture.Name = "chkBackgroundPicture"
        Me.chkBackgroundPicture.Size = New System.Drawing.Size(149, 17)
        Me.chkBackgroundPicture.TabIndex = 21
        Me.chkBackgroundPicture.Text = "obrázek na pozadí plochy"
        Me.chkBackgroundPicture.UseVisualStyleBackColor = True
        Me.chkBackgroundPicture.Visible = False
        '
        'btnSoapFolderOpen
        '
        Me.btnSoapFolderOpen.Location = New System.Drawing.Point(492, 353)
        Me.btnSoapFolderOpen.Name = "btnSoapFolderOpen"
        Me.btnSoapFolderOpen.Size = New System.Drawing.Size(25, 23)
        Me.btnSoapFolderOpen.TabIndex = 20
        Me.btnSoapFolderOpen.Text = "..."
        Me.btnSoapFolderOpen.UseVisualStyleBackColor = True
        '
        'chkSaveSoap
        '
        Me.chkSaveSoap.AutoSize = True
        Me.chkSaveSoap.Location = New System.Drawing.Point(11, 334)
        Me.chkSaveSoap.Name = "chkSaveSoap"
        Me.chkSaveSoap.Size = New System.Drawing.Size(483, 17)
        Me.chkSaveSoap.TabIndex = 19
        Me.chkSaveSoap.Text = "ukládat odesílané &SOAP zprávy (zapnutí této volby je platné jen do příštího spuš" & _
            "tění  aplikace) :"
        Me.chkSaveSoap.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(11, 323)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(565, 4)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'grbCara1
        '
        Me.grbCara1.Location = New System.Drawing.Point(11, 123)
        Me.grbCara1.Name = "grbCara1"
        Me.grbCara1.Size = New System.Drawing.Size(565, 4)
        Me.grbCara1.TabIndex = 18
        Me.grbCara1.TabStop = False
        '
        'txtSaveSoapPath
        '
        Me.txtSaveSoapPath.Enabled = False
        Me.txtSaveSoapPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSaveSoapPath.Location = New System.Drawing.Point(11, 355)
        Me.txtSaveSoapPath.Name = "txtSaveSoapPath"
        Me.txtSaveSoapPath.ReadOnly = True
        Me.txtSaveSoapPath.Size = New System.Drawing.Size(478, 20)
        Me.txtSaveSoapPath.TabIndex = 3
        '
        'btnBrowseForSaveSoap
        '
        Me.btnBrowseForSaveSoap.Enabled = False
        Me.btnBrowseForSaveSoap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnBrowseForSaveSoap.Location = New System.Drawing.Point(520, 353)
        Me.btnBrowseForSaveSoap.Name = "btnBrowseForSaveSoap"
        Me.btnBrowseForSaveSoap.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowseForSaveSoap.TabIndex = 10
        Me.btnBrowseForSaveSoap.Text = "Na&listovat"
        Me.btnBrowseForSaveSoap.UseVisualStyleBackColor = True
        '
        'pnlGridColor
        '
        Me.pnlGridColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGridColor.Location = New System.Drawing.Point(139, 296)
        Me.pnlGridColor.Name = "pnlGridColor"
        Me.pnlGridColor.Size = New System.Drawing.Size(80, 19)
        Me.pnlGridColor.TabIndex = 14
        '
        'btnSetColor
        '
        Me.btnSetColor.Location = New System.Drawing.Point(225, 294)
        Me.btnSetColor.Name = "btnSetColor"
        Me.btnSetColor.Size = New System.Drawing.Size(75, 23)
        Me.btnSetColor.TabIndex = 15
        Me.btnSetColor.Text = " Vy&brat ..."
        Me.btnSetColor.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 298)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Barva pozadí seznamů:"
        '
        'chkIgnoreOutlook
        '
        Me.chkIgnoreOutlook.AutoSize = True
        Me.chkIgnoreOutlook.Location = New System.Drawing.Point(330, 98)
        Me.chkIgnoreOutlook.Name = "chkIgnoreOutlook"
        Me.chkIgnoreOutlook.Size = New System.Drawing.Size(130, 17)
        Me.chkIgnoreOutlook.TabIndex = 6
        Me.chkIgnoreOutlook.Text = "Ignorovat MS Outlook"
        Me.chkIgnoreOutlook.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.rbtEmailOtevrit)
        Me.Panel1.Controls.Add(Me.rbtEmailOdeslat)
        Me.Panel1.Location = New System.Drawing.Point(330, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(239, 20)
        Me.Panel1.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Sestavený e-mail:"
        '
        'rbtEmailOtevrit
        '
        Me.rbtEmailOtevrit.AutoSize = True
        Me.rbtEmailOtevrit.Location = New System.Drawing.Point(165, 2)
        Me.rbtEmailOtevrit.Name = "rbtEmailOtevrit"
        Me.rbtEmailOtevrit.Size = New System.Drawing.Size(57, 17)
        Me.rbtEmailOtevrit.TabIndex = 2
        Me.rbtEmailOtevrit.Text = "otevřít"
        Me.rbtEmailOtevrit.UseVisualStyleBackColor = True
        '
        'rbtEmailOdeslat
        '
        Me.rbtEmailOdeslat.AutoSize = True
        Me.rbtEmailOdeslat.Checked = True
        Me.rbtEmailOdeslat.Location = New System.Drawing.Point(100, 2)
        Me.rbtEmailOdeslat.Name = "rbtEmailOdeslat"
        Me.rbtEmailOdeslat.Size = New System.Drawing.Size(59, 17)
        Me.rbtEmailOdeslat.TabIndex = 1
        Me.rbtEmailOdeslat.TabStop = True
        Me.rbtEmailOdeslat.Text = "odeslat"
        Me.rbtEmailOdeslat.UseVisualStyleBackColor = True
        '
        'chkMaxOpenWindow
        '
        Me.chkMaxOpenWindow.AutoSize = True
        Me.chkMaxOpenWindow.Location = New System.Drawing.Point(13, 156)
        Me.chkMaxOpenWindow.Name = "chkMaxOpenWindow"
        Me.chkMaxOpenWindow.Size = New System.Drawing.Size(181, 17)
        Me.chkMaxOpenWindow.TabIndex = 8
        Me.chkMaxOpenWindow.Text = "Ma&ximalizovat okna při otevírání"
        Me.chkMaxOpenWindow.UseVisualStyleBackColor = True
        '
        'grbZip
        '
        Me.grbZip.Controls.Add(Me.rbtZip7Zip)
        Me.grbZip.Controls.Add(Me.rbtZipWinzip)
        Me.grbZip.Controls.Add(Me.Label4)
        Me.grbZip.Controls.Add(Me.txtZipPath)
        Me.grbZip.Controls.Add(Me.btnBrowseForZip)
        Me.grbZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbZip.Location = New System.Drawing.Point(11, 202)
        Me.grbZip.Name = "grbZip"
        Me.grbZip.Size = New System.Drawing.Size(573, 84)
        Me.grbZip.TabIndex = 12
        Me.grbZip.TabStop = False
        Me.grbZip.Text = "Typ a umístění nástroje pro přístup k ZIP archivu"
        '
        'rbtZip7Zip
        '
        Me.rbtZip7Zip.AutoSize = True
        Me.rbtZip7Zip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZip7Zip.Location = New System.Drawing.Point(154, 25)
        Me.rbtZip7Zip.Name = "rbtZip7Zip"
        Me.rbtZip7Zip.Size = New System.Drawing.Size(47, 17)
        Me.rbtZip7Zip.TabIndex = 2
        Me.rbtZip7Zip.Text = "7-zip"
        Me.rbtZip7Zip.UseVisualStyleBackColor = True
        '
        'rbtZipWinzip
        '
        Me.rbtZipWinzip.AutoSize = True
        Me.rbtZipWinzip.Checked = True
        Me.rbtZipWinzip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipWinzip.Location = New System.Drawing.Point(79, 25)
        Me.rbtZipWinzip.Name = "rbtZipWinzip"
        Me.rbtZipWinzip.Size = New System.Drawing.Size(59, 17)
        Me.rbtZipWinzip.TabIndex = 1
        Me.rbtZipWinzip.TabStop = True
        Me.rbtZipWinzip.Text = "WinZip"
        Me.rbtZipWinzip.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Používat: "
        '
        'txtZipPath
        '
        Me.txtZipPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtZipPath.Location = New System.Drawing.Point(6, 55)
        Me.txtZipPath.Name = "txtZipPath"
        Me.txtZipPath.ReadOnly = True
        Me.txtZipPath.Size = New System.Drawing.Size(481, 20)
        Me.txtZipPath.TabIndex = 3
        Me.ttpToolTip.SetToolTip(Me.txtZipPath, "Cesta ke zvolenému nástroji pro přístup k ZIP archivu")
        '
        'btnBrowseForZip
        '
        Me.btnBrowseForZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnBrowseForZip.Location = New System.Drawing.Point(493, 55)
        Me.btnBrowseForZip.Name = "btnBrowseForZip"
        Me.btnBrowseForZip.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowseForZip.TabIndex = 10
        Me.btnBrowseForZip.Text = "Na&listovat"
        Me.btnBrowseForZip.UseVisualStyleBackColor = True
        '
        'chkPodepisovatXml
        '
        Me.chkPodepisovatXml.AutoSize = True
        Me.chkPodepisovatXml.Location = New System.Drawing.Point(13, 133)
        Me.chkPodepisovatXml.Name = "chkPodepisovatXml"
        Me.chkPodepisovatXml.Size = New System.Drawing.Size(271, 17)
        Me.chkPodepisovatXml.TabIndex = 7
        Me.chkPodepisovatXml.Text = "Vkládat digitální podpis při konverzi výkazu do XML"
        Me.chkPodepisovatXml.UseVisualStyleBackColor = True
        '
        'rbtInboxLoginHeslo
        '
        Me.rbtInboxLoginHeslo.AutoSize = True
        Me.rbtInboxLoginHeslo.Location = New System.Drawing.Point(379, 179)
        Me.rbtInboxLoginHeslo.Name = "rbtInboxLoginHeslo"
        Me.rbtInboxLoginHeslo.Size = New System.Drawing.Size(134, 17)
        Me.rbtInboxLoginHeslo.TabIndex = 11
        Me.rbtInboxLoginHeslo.Text = "Login a heslo ZO/NZO"
        Me.rbtInboxLoginHeslo.UseVisualStyleBackColor = True
        '
        'rbtInboxPCS
        '
        Me.rbtInboxPCS.AutoSize = True
        Me.rbtInboxPCS.Checked = True
        Me.rbtInboxPCS.Location = New System.Drawing.Point(165, 179)
        Me.rbtInboxPCS.Name = "rbtInboxPCS"
        Me.rbtInboxPCS.Size = New System.Drawing.Size(208, 17)
        Me.rbtInboxPCS.TabIndex = 10
        Me.rbtInboxPCS.TabStop = True
        Me.rbtInboxPCS.Text = "cestu a heslo k PersonalCodesStorage"
        Me.rbtInboxPCS.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Pro přístup k Inboxu zadávat:"
        '
        'chkUkazovatDavkuZpracovani
        '
        Me.chkUkazovatDavkuZpracovani.AutoSize = True
        Me.chkUkazovatDavkuZpracovani.Location = New System.Drawing.Point(12, 40)
        Me.chkUkazovatDavkuZpracovani.Name = "chkUkazovatDavkuZpracovani"
        Me.chkUkazovatDavkuZpracovani.Size = New System.Drawing.Size(275, 17)
        Me.chkUkazovatDavkuZpracovani.TabIndex = 1
        Me.chkUkazovatDavkuZpracovani.Text = "Zobrazovat dávku po dokončení zpracování obálek"
        Me.chkUkazovatDavkuZpracovani.UseVisualStyleBackColor = True
        '
        'chkUkazovatDavkuSestaveni
        '
        Me.chkUkazovatDavkuSestaveni.AutoSize = True
        Me.chkUkazovatDavkuSestaveni.Location = New System.Drawing.Point(12, 17)
        Me.chkUkazovatDavkuSestaveni.Name = "chkUkazovatDavkuSestaveni"
        Me.chkUkazovatDavkuSestaveni.Size = New System.Drawing.Size(295, 17)
        Me.chkUkazovatDavkuSestaveni.TabIndex = 0
        Me.chkUkazovatDavkuSestaveni.Text = "Zobrazovat dávku po dokončení sestavení XML výkazů"
        Me.chkUkazovatDavkuSestaveni.UseVisualStyleBackColor = True
        '
        'chkNevkladatIC
        '
        Me.chkNevkladatIC.AutoSize = True
        Me.chkNevkladatIC.ForeColor = System.Drawing.Color.Red
        Me.chkNevkladatIC.Location = New System.Drawing.Point(299, 40)
        Me.chkNevkladatIC.Name = "chkNevkladatIC"
        Me.chkNevkladatIC.Size = New System.Drawing.Size(292, 17)
        Me.chkNevkladatIC.TabIndex = 2
        Me.chkNevkladatIC.Text = "při ukládání obálky NEVKLÁDAT Identifikátor Celistvosti"
        Me.chkNevkladatIC.UseVisualStyleBackColor = True
        Me.chkNevkladatIC.Visible = False
        '
        'txtEmailJasu
        '
        Me.txtEmailJasu.Location = New System.Drawing.Point(158, 96)
        Me.txtEmailJasu.MaxLength = 50
        Me.txtEmailJasu.Name = "txtEmailJasu"
        Me.txtEmailJasu.Size = New System.Drawing.Size(156, 20)
        Me.txtEmailJasu.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "E-mail pro odesílání &JASU:"
        '
        'txtEmailVykaz
        '
        Me.txtEmailVykaz.Location = New System.Drawing.Point(158, 70)
        Me.txtEmailVykaz.MaxLength = 50
        Me.txtEmailVykaz.Name = "txtEmailVykaz"
        Me.txtEmailVykaz.Size = New System.Drawing.Size(156, 20)
        Me.txtEmailVykaz.TabIndex = 3
        Me.ttpToolTip.SetToolTip(Me.txtEmailVykaz, "Emailová adresa pro odesílání výkazů")
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(10, 73)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(141, 13)
        Me.lblEmail.TabIndex = 2
        Me.lblEmail.Text = "&E-mail pro odesílání výkazů:"
        '
        'tpgRisre
        '
        Me.tpgRisre.Controls.Add(Me.CheckBox1)
        Me.tpgRisre.Controls.Add(Me.grbRisreCertSign)
        Me.tpgRisre.Controls.Add(Me.grbRisreCertServ)
        Me.tpgRisre.Controls.Add(Me.grbRisreUrl)
        Me.tpgRisre.Location = New System.Drawing.Point(4, 28)
        Me.tpgRisre.Name = "tpgRisre"
        Me.tpgRisre.Size = New System.Drawing.Size(600, 396)
        Me.tpgRisre.TabIndex = 2
        Me.tpgRisre.Text = "Nastavení RISRe"
        Me.tpgRisre.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 368)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(366, 17)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "při zjištění stavu ROP v RISRE kopírovat  ROP do schválených v EKIS"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'grbRisreCertSign
        '
        Me.grbRisreCertSign.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbRisreCertSign.Controls.Add(Me.lblKlientCertSign)
        Me.grbRisreCertSign.Controls.Add(Me.cboKlientCertSign)
        Me.grbRisreCertSign.Location = New System.Drawing.Point(6, 295)
        Me.grbRisreCertSign.Name = "grbRisreCertSign"
        Me.grbRisreCertSign.Size = New System.Drawing.Size(586, 67)
        Me.grbRisreCertSign.TabIndex = 5
        Me.grbRisreCertSign.TabStop = False
        Me.grbRisreCertSign.Text = "Nastavení klientského podpisového certifikátu"
        '
        'lblKlientCertSign
        '
        Me.lblKlientCertSign.AutoSize = True
        Me.lblKlientCertSign.Location = New System.Drawing.Point(27, 29)
        Me.lblKlientCertSign.Name = "lblKlientCertSign"
        Me.lblKlientCertSign.Size = New System.Drawing.Size(176, 13)
        Me.lblKlientCertSign.TabIndex = 1
        Me.lblKlientCertSign.Text = "Rezervace podepisovat algoritmem:"
        '
        'cboKlientCertSign
        '
        Me.cboKlientCertSign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKlientCertSign.FormattingEnabled = True
        Me.cboKlientCertSign.Location = New System.Drawing.Point(212, 26)
        Me.cboKlientCertSign.Name = "cboKlientCertSign"
        Me.cboKlientCertSign.Size = New System.Drawing.Size(121, 21)
        Me.cboKlientCertSign.TabIndex = 0
        '
        'grbRisreCertServ
        '
        Me.grbRisreCertServ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbRisreCertServ.Controls.Add(Me.lblCertName)
        Me.grbRisreCertServ.Controls.Add(Me.rbtRisreCertDb)
        Me.grbRisreCertServ.Controls.Add(Me.rbtRisreCertLocal)
        Me.grbRisreCertServ.Controls.Add(Me.btnVyberCertRisre)
        Me.grbRisreCertServ.Location = New System.Drawing.Point(6, 195)
        Me.grbRisreCertServ.Name = "grbRisreCertServ"
        Me.grbRisreCertServ.Size = New System.Drawing.Size(586, 93)
        Me.grbRisreCertServ.TabIndex = 4
        Me.grbRisreCertServ.TabStop = False
        Me.grbRisreCertServ.Text = "Nastavení serverového autentizačního certifikátu"
        '
        'lblCertName
        '
        Me.lblCertName.Location = New System.Drawing.Point(244, 51)
        Me.lblCertName.Name = "lblCertName"
        Me.lblCertName.Size = New System.Drawing.Size(328, 33)
        Me.lblCertName.TabIndex = 5
        Me.lblCertName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtRisreCertDb
        '
        Me.rbtRisreCertDb.AutoSize = True
        Me.rbtRisreCertDb.Location = New System.Drawing.Point(131, 31)
        Me.rbtRisreCertDb.Name = "rbtRisreCertDb"
        Me.rbtRisreCertDb.Size = New System.Drawing.Size(110, 17)
        Me.rbtRisreCertDb.TabIndex = 4
        Me.rbtRisreCertDb.Text = "použít z databáze"
        Me.rbtRisreCertDb.UseVisualStyleBackColor = True
        '
        'rbtRisreCertLocal
        '
        Me.rbtRisreCertLocal.AutoSize = True
        Me.rbtRisreCertLocal.Checked = True
        Me.rbtRisreCertLocal.Location = New System.Drawing.Point(9, 31)
        Me.rbtRisreCertLocal.Name = "rbtRisreCertLocal"
        Me.rbtRisreCertLocal.Size = New System.Drawing.Size(116, 17)
        Me.rbtRisreCertLocal.TabIndex = 4
        Me.rbtRisreCertLocal.TabStop = True
        Me.rbtRisreCertLocal.Text = "vždy vybrat lokálně"
        Me.rbtRisreCertLocal.UseVisualStyleBackColor = True
        '
        'btnVyberCertRisre
        '
        Me.btnVyberCertRisre.Location = New System.Drawing.Point(247, 25)
        Me.btnVyberCertRisre.Name = "btnVyberCertRisre"
        Me.btnVyberCertRisre.Size = New System.Drawing.Size(170, 23)
        Me.btnVyberCertRisre.TabIndex = 3
        Me.btnVyberCertRisre.Text = "Vybrat a uložit do databáze ..."
        Me.btnVyberCertRisre.UseVisualStyleBackColor = True
        '
        'grbRisreUrl
        '
        Me.grbRisreUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbRisreUrl.Controls.Add(Me.txtRisUrlBase)
        Me.grbRisreUrl.Controls.Add(Me.rbtRisreUrlVlastni)
        Me.grbRisreUrl.Controls.Add(Me.rbtRisreUrlProvozni)
        Me.grbRisreUrl.Controls.Add(Me.rbtRisreUrlTestovaci)
        Me.grbRisreUrl.Controls.Add(Me.Label14)
        Me.grbRisreUrl.Controls.Add(Me.Label13)
        Me.grbRisreUrl.Controls.Add(Me.Label12)
        Me.grbRisreUrl.Controls.Add(Me.Label11)
        Me.grbRisreUrl.Controls.Add(Me.Label10)
        Me.grbRisreUrl.Controls.Add(Me.txtRisUrlRezerAkt)
        Me.grbRisreUrl.Controls.Add(Me.txtRisUrlRezer)
        Me.grbRisreUrl.Controls.Add(Me.txtRisUrlRopInfo)
        Me.grbRisreUrl.Controls.Add(Me.txtRisUrlRop)
        Me.grbRisreUrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbRisreUrl.Location = New System.Drawing.Point(6, 3)
        Me.grbRisreUrl.Name = "grbRisreUrl"
        Me.grbRisreUrl.Size = New System.Drawing.Size(586, 186)
        Me.grbRisreUrl.TabIndex = 2
        Me.grbRisreUrl.TabStop = False
        Me.grbRisreUrl.Text = "URL služeb RISRe"
        '
        'txtRisUrlBase
        '
        Me.txtRisUrlBase.Location = New System.Drawing.Point(127, 39)
        Me.txtRisUrlBase.Name = "txtRisUrlBase"
        Me.txtRisUrlBase.Size = New System.Drawing.Size(445, 20)
        Me.txtRisUrlBase.TabIndex = 11
        '
        'rbtRisreUrlVlastni
        '
        Me.rbtRisreUrlVlastni.AutoSize = True
        Me.rbtRisreUrlVlastni.Location = New System.Drawing.Point(283, 16)
        Me.rbtRisreUrlVlastni.Name = "rbtRisreUrlVlastni"
        Me.rbtRisreUrlVlastni.Size = New System.Drawing.Size(58, 17)
        Me.rbtRisreUrlVlastni.TabIndex = 2
        Me.rbtRisreUrlVlastni.Text = "Vlastní"
        Me.rbtRisreUrlVlastni.UseVisualStyleBackColor = True
        '
        'rbtRisreUrlProvozni
        '
        Me.rbtRisreUrlProvozni.AutoSize = True
        Me.rbtRisreUrlProvozni.Checked = True
        Me.rbtRisreUrlProvozni.Location = New System.Drawing.Point(209, 16)
        Me.rbtRisreUrlProvozni.Name = "rbtRisreUrlProvozni"
        Me.rbtRisreUrlProvozni.Size = New System.Drawing.Size(68, 17)
        Me.rbtRisreUrlProvozni.TabIndex = 1
        Me.rbtRisreUrlProvozni.TabStop = True
        Me.rbtRisreUrlProvozni.Text = "Provozní"
        Me.rbtRisreUrlProvozni.UseVisualStyleBackColor = True
        '
        'rbtRisreUrlTestovaci
        '
        Me.rbtRisreUrlTestovaci.AutoSize = True
        Me.rbtRisreUrlTestovaci.Location = New System.Drawing.Point(129, 16)
        Me.rbtRisreUrlTestovaci.Name = "rbtRisreUrlTestovaci"
        Me.rbtRisreUrlTestovaci.Size = New System.Drawing.Size(74, 17)
        Me.rbtRisreUrlTestovaci.TabIndex = 0
        Me.rbtRisreUrlTestovaci.Text = "Testovací"
        Me.rbtRisreUrlTestovaci.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Základní URL:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Aktualizace rezervace:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Vytvoření rezervace:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Informace o  ROP:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Požadavek ROP:"
        '
        'txtRisUrlRezerAkt
        '
        Me.txtRisUrlRezerAkt.Enabled = False
        Me.txtRisUrlRezerAkt.Location = New System.Drawing.Point(127, 154)
        Me.txtRisUrlRezerAkt.Name = "txtRisUrlRezerAkt"
        Me.txtRisUrlRezerAkt.Size = New System.Drawing.Size(445, 20)
        Me.txtRisUrlRezerAkt.TabIndex = 10
        '
        'txtRisUrlRezer
        '
        Me.txtRisUrlRezer.Enabled = False
        Me.txtRisUrlRezer.Location = New System.Drawing.Point(127, 128)
        Me.txtRisUrlRezer.Name = "txtRisUrlRezer"
        Me.txtRisUrlRezer.Size = New System.Drawing.Size(445, 20)
        Me.txtRisUrlRezer.TabIndex = 8
        '
        'txtRisUrlRopInfo
        '
        Me.txtRisUrlRopInfo.Enabled = False
        Me.txtRisUrlRopInfo.Location = New System.Drawing.Point(127, 102)
        Me.txtRisUrlRopInfo.Name = "txtRisUrlRopInfo"
        Me.txtRisUrlRopInfo.Size = New System.Drawing.Size(445, 20)
        Me.txtRisUrlRopInfo.TabIndex = 6
        '
        'txtRisUrlRop
        '
        Me.txtRisUrlRop.Enabled = False
        Me.txtRisUrlRop.Location = New System.Drawing.Point(127, 76)
        Me.txtRisUrlRop.Name = "txtRisUrlRop"
        Me.txtRisUrlRop.Size = New System.Drawing.Size(445, 20)
        Me.txtRisUrlRop.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(336, 436)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 28)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnPouzit
        '
        Me.btnPouzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPouzit.Location = New System.Drawing.Point(427, 436)
        Me.btnPouzit.Name = "btnPouzit"
        Me.btnPouzit.Size = New System.Drawing.Size(85, 28)
        Me.btnPouzit.TabIndex = 2
        Me.btnPouzit.Text = "Použít"
        Me.btnPouzit.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(518, 436)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(85, 28)
        Me.btnStorno.TabIndex = 3
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'txtFocus
        '
        Me.txtFocus.Location = New System.Drawing.Point(197, 364)
        Me.txtFocus.Name = "txtFocus"
        Me.txtFocus.Size = New System.Drawing.Size(111, 20)
        Me.txtFocus.TabIndex = 17
        '
        'btnResetUrlInboxCertifikat
        '
        Me.btnResetUrlInboxCertifikat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetUrlInboxCertifikat.Image = My.Resources.Resources.Synchronize_grey_14x
        Me.btnResetUrlInboxCertifikat.Location = New System.Drawing.Point(415, 31)
        Me.btnResetUrlInboxCertifikat.Name = "btnResetUrlInboxCertifikat"
        Me.btnResetUrlInboxCertifikat.Size = New System.Drawing.Size(24, 24)
        Me.btnResetUrlInboxCertifikat.TabIndex = 17
        Me.btnResetUrlInboxCertifikat.TabStop = False
        Me.ttpToolTip.SetToolTip(Me.btnResetUrlInboxCertifikat, "      Resetovat do výchozího nastavení")
        Me.btnResetUrlInboxCertifikat.UseVisualStyleBackColor = True
        '
        'btnResetUrlCsuisCertifikat
        '
        Me.btnResetUrlCsuisCertifikat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetUrlCsuisCertifikat.Image = My.Resources.Resources.Synchronize_grey_14x
        Me.btnResetUrlCsuisCertifikat.Location = New System.Drawing.Point(415, 6)
        Me.btnResetUrlCsuisCertifikat.Name = "btnResetUrlCsuisCertifikat"
        Me.btnResetUrlCsuisCertifikat.Size = New System.Drawing.Size(24, 24)
        Me.btnResetUrlCsuisCertifikat.TabIndex = 16
        Me.btnResetUrlCsuisCertifikat.TabStop = False
        Me.ttpToolTip.SetToolTip(Me.btnResetUrlCsuisCertifikat, "      Resetovat do výchozího nastavení")
        Me.btnResetUrlCsuisCertifikat.UseVisualStyleBackColor = True
        '
        'btnResetUrlCsuisCipher
        '
        Me.btnResetUrlCsuisCipher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetUrlCsuisCipher.Image = My.Resources.Resources.Synchronize_grey_14x
        Me.btnResetUrlCsuisCipher.Location = New System.Drawing.Point(415, 6)
        Me.btnResetUrlCsuisCipher.Name = "btnResetUrlCsuisCipher"
        Me.btnResetUrlCsuisCipher.Size = New System.Drawing.Size(24, 24)
        Me.btnResetUrlCsuisCipher.TabIndex = 17
        Me.btnResetUrlCsuisCipher.TabStop = False
        Me.ttpToolTip.SetToolTip(Me.btnResetUrlCsuisCipher, "      Resetovat do výchozího nastavení")
        Me.btnResetUrlCsuisCipher.UseVisualStyleBackColor = True
        '
        'btnResetUrlInboxCipher
        '
        Me.btnResetUrlInboxCipher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetUrlInboxCipher.Image = My.Resources.Resources.Synchronize_grey_14x
        Me.btnResetUrlInboxCipher.Location = New System.Drawing.Point(415, 31)
        Me.btnResetUrlInboxCipher.Name = "btnResetUrlInboxCipher"
        Me.btnResetUrlInboxCipher.Size = New System.Drawing.Size(24, 24)
        Me.btnResetUrlInboxCipher.TabIndex = 18
        Me.btnResetUrlInboxCipher.TabStop = False
        Me.ttpToolTip.SetToolTip(Me.btnResetUrlInboxCipher, "      Resetovat do výchozího nastavení")
        Me.btnResetUrlInboxCipher.UseVisualStyleBackColor = True
        '
        'frmMoznosti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(610, 471)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnPouzit)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tbcMoznosti)
        Me.Controls.Add(Me.txtFocus)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMoznosti"
        Me.ShowInTaskbar = False
        Me.Text = "Nastavení"
        Me.tbcMoznosti.ResumeLayout(False)
        Me.tpgGlobalni.ResumeLayout(False)
        Me.tpgGlobalni.PerformLayout()
        Me.pnlTabUrlCsuisCipher.ResumeLayout(False)
        Me.pnlTabUrlCsuisCertifikat.ResumeLayout(False)
        Me.tbcUrlCsuis.ResumeLayout(False)
        Me.tabUrlCsuisCipher.ResumeLayout(False)
        Me.tabUrlCsuisCipher.PerformLayout()
        Me.tabUrlCsuisCertifikat.ResumeLayout(False)
        Me.tabUrlCsuisCertifikat.PerformLayout()
        Me.grbProxy.ResumeLayout(False)
        Me.grbProxy.PerformLayout()
        Me.grbRok2011plus.ResumeLayout(False)
        Me.grbRok2011plus.PerformLayout()
        Me.grbRok2010.ResumeLayout(False)
        Me.grbRok2010.PerformLayout()
        CType(Me.nudTimeoutCSUIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWsSleep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgLokalni.ResumeLayout(False)
        Me.tpgLokalni.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grbZip.ResumeLayout(False)
        Me.grbZip.PerformLayout()
        Me.tpgRisre.ResumeLayout(False)
        Me.tpgRisre.PerformLayout()
        Me.grbRisreCertSign.ResumeLayout(False)
        Me.grbRisreCertSign.PerformLayout()
        Me.grbRisreCertServ.ResumeLayout(False)
        Me.grbRisreCertServ.PerformLayout()
        Me.grbRisreUrl.ResumeLayout(False)
        Me.grbRisreUrl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbcMoznosti As System.Windows.Forms.TabControl
    Friend WithEvents tpgLokalni As System.Windows.Forms.TabPage
    Friend WithEvents tpgGlobalni As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnPouzit As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents txtEmailVykaz As System.Windows.Forms.TextBox
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents chkNevkladatIC As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkUkazovatDavkuZpracovani As System.Windows.Forms.CheckBox
    Friend WithEvents chkUkazovatDavkuSestaveni As System.Windows.Forms.CheckBox
    Friend WithEvents chkZakazatCSUIS As System.Windows.Forms.CheckBox
    Friend WithEvents chkHodnotaKc As System.Windows.Forms.CheckBox
    Friend WithEvents chkVykazyDoGXML As System.Windows.Forms.CheckBox
    Friend WithEvents rbtInboxLoginHeslo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtInboxPCS As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkPodepisovatXml As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseForZip As System.Windows.Forms.Button
    Friend WithEvents txtZipPath As System.Windows.Forms.TextBox
    Friend WithEvents grbZip As System.Windows.Forms.GroupBox
    Friend WithEvents rbtZip7Zip As System.Windows.Forms.RadioButton
    Friend WithEvents rbtZipWinzip As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkMaxOpenWindow As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtEmailOtevrit As System.Windows.Forms.RadioButton
    Friend WithEvents rbtEmailOdeslat As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreOutlook As System.Windows.Forms.CheckBox
    Friend WithEvents nudTimeoutCSUIS As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWsSleep As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents pnlGridColor As System.Windows.Forms.Panel
    Friend WithEvents btnSetColor As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEmailJasu As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grbCara1 As System.Windows.Forms.GroupBox
    Friend WithEvents grbRok2010 As System.Windows.Forms.GroupBox
    Friend WithEvents grbRok2011plus As System.Windows.Forms.GroupBox
    Friend WithEvents chkHodnotaTis2011 As System.Windows.Forms.CheckBox
    Friend WithEvents grbProxy As System.Windows.Forms.GroupBox
    Friend WithEvents txtProxyAdresa As System.Windows.Forms.TextBox
    Friend WithEvents lblProxyAdresa As System.Windows.Forms.Label
    Friend WithEvents chkPouzitProxy As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblProxyPwd As System.Windows.Forms.Label
    Friend WithEvents txtProxyLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblProxyLogin As System.Windows.Forms.Label
    Friend WithEvents chkProxyNTLM As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveSoap As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSaveSoapPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseForSaveSoap As System.Windows.Forms.Button
    Friend WithEvents btnSoapFolderOpen As System.Windows.Forms.Button
    Friend WithEvents tpgRisre As System.Windows.Forms.TabPage
    Friend WithEvents grbRisreUrl As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRisUrlRop As System.Windows.Forms.TextBox
    Friend WithEvents rbtRisreUrlVlastni As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRisreUrlProvozni As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRisreUrlTestovaci As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRisUrlRezerAkt As System.Windows.Forms.TextBox
    Friend WithEvents txtRisUrlRezer As System.Windows.Forms.TextBox
    Friend WithEvents txtRisUrlRopInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnVyberCertRisre As System.Windows.Forms.Button
    Friend WithEvents grbRisreCertServ As System.Windows.Forms.GroupBox
    Friend WithEvents rbtRisreCertDb As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRisreCertLocal As System.Windows.Forms.RadioButton
    Friend WithEvents lblCertName As System.Windows.Forms.Label
    Friend WithEvents grbRisreCertSign As System.Windows.Forms.GroupBox
    Friend WithEvents lblKlientCertSign As System.Windows.Forms.Label
    Friend WithEvents cboKlientCertSign As System.Windows.Forms.ComboBox
    Friend WithEvents txtRisUrlBase As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkBackgroundPicture As System.Windows.Forms.CheckBox
    Friend WithEvents btnBackgroundPicture As System.Windows.Forms.Button
    Friend WithEvents chkPreferThunderbird As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmailFilesToZip As System.Windows.Forms.Button
    Friend WithEvents btnOtherEmailSettings As System.Windows.Forms.Button
    Friend WithEvents tbcUrlCsuis As System.Windows.Forms.TabControl
    Friend WithEvents tabUrlCsuisCipher As System.Windows.Forms.TabPage
    Friend WithEvents txtUrlInboxCipher As System.Windows.Forms.TextBox
    Friend WithEvents txtUrlCsuisCipher As System.Windows.Forms.TextBox
    Friend WithEvents tabUrlCsuisCertifikat As System.Windows.Forms.TabPage
    Friend WithEvents txtUrlInboxCertifikat As System.Windows.Forms.TextBox
    Friend WithEvents txtUrlCsuisCertifikat As System.Windows.Forms.TextBox
    Friend WithEvents pnlTabUrlCsuisCertifikat As System.Windows.Forms.Panel
    Friend WithEvents btnTabUrlCsuisCertifikat As System.Windows.Forms.Button
    Friend WithEvents pnlTabUrlCsuisCipher As System.Windows.Forms.Panel
    Friend WithEvents btnTabUrlCsuisCipher As System.Windows.Forms.Button
    Friend WithEvents txtFocus As System.Windows.Forms.TextBox
    Friend WithEvents btnResetUrlCsuisCertifikat As System.Windows.Forms.Button
    Friend WithEvents btnResetUrlInboxCertifikat As System.Windows.Forms.Button
    Friend WithEvents btnResetUrlInboxCipher As System.Windows.Forms.Button
    Friend WithEvents btnResetUrlCsuisCipher As System.Windows.Forms.Button
End Class
