<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysInfo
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
		Me.tbcSysInfo = New System.Windows.Forms.TabControl()
		Me.tpgApp = New System.Windows.Forms.TabPage()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.lblApp = New System.Windows.Forms.Label()
		Me.txtAlokPamet = New System.Windows.Forms.TextBox()
		Me.txtSlozka = New System.Windows.Forms.TextBox()
		Me.txtTitul = New System.Windows.Forms.TextBox()
		Me.txtProdukt = New System.Windows.Forms.TextBox()
		Me.txtCoypright = New System.Windows.Forms.TextBox()
		Me.txtPopis = New System.Windows.Forms.TextBox()
		Me.txtFirma = New System.Windows.Forms.TextBox()
		Me.txtVerze = New System.Windows.Forms.TextBox()
		Me.txtJmeno = New System.Windows.Forms.TextBox()
		Me.tpgDatabase = New System.Windows.Forms.TabPage()
		Me.rtbDbUpresneni = New System.Windows.Forms.RichTextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtDbVelikost = New System.Windows.Forms.TextBox()
		Me.txtDbDatabase = New System.Windows.Forms.TextBox()
		Me.txtDbServer = New System.Windows.Forms.TextBox()
		Me.txtDbTyp = New System.Windows.Forms.TextBox()
		Me.tpgProstredi = New System.Windows.Forms.TabPage()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.txtFormatCasu = New System.Windows.Forms.TextBox()
		Me.txtFormatData = New System.Windows.Forms.TextBox()
		Me.txtKultura = New System.Windows.Forms.TextBox()
		Me.txtNetFwk = New System.Windows.Forms.TextBox()
		Me.txtDomena = New System.Windows.Forms.TextBox()
		Me.txtOsVerze = New System.Windows.Forms.TextBox()
		Me.txtVolnaPamet = New System.Windows.Forms.TextBox()
		Me.txtFyzickaPamet = New System.Windows.Forms.TextBox()
		Me.txtRozliseni = New System.Windows.Forms.TextBox()
		Me.txtUzivatel = New System.Windows.Forms.TextBox()
		Me.txtDokumenty = New System.Windows.Forms.TextBox()
		Me.txtOsNazev = New System.Windows.Forms.TextBox()
		Me.txtPocitac = New System.Windows.Forms.TextBox()
		Me.tbcSysInfo.SuspendLayout()
		Me.tpgApp.SuspendLayout()
		Me.tpgDatabase.SuspendLayout()
		Me.tpgProstredi.SuspendLayout()
		Me.SuspendLayout()
		'
		'tbcSysInfo
		'
		Me.tbcSysInfo.Controls.Add(Me.tpgApp)
		Me.tbcSysInfo.Controls.Add(Me.tpgDatabase)
		Me.tbcSysInfo.Controls.Add(Me.tpgProstredi)
		Me.tbcSysInfo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tbcSysInfo.ItemSize = New System.Drawing.Size(100, 24)
		Me.tbcSysInfo.Location = New System.Drawing.Point(0, 0)
		Me.tbcSysInfo.Name = "tbcSysInfo"
		Me.tbcSysInfo.SelectedIndex = 0
		Me.tbcSysInfo.Size = New System.Drawing.Size(629, 282)
		Me.tbcSysInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
		Me.tbcSysInfo.TabIndex = 0
		'
		'tpgApp
		'
		Me.tpgApp.Controls.Add(Me.Label11)
		Me.tpgApp.Controls.Add(Me.Label7)
		Me.tpgApp.Controls.Add(Me.Label10)
		Me.tpgApp.Controls.Add(Me.Label5)
		Me.tpgApp.Controls.Add(Me.Label9)
		Me.tpgApp.Controls.Add(Me.Label6)
		Me.tpgApp.Controls.Add(Me.Label8)
		Me.tpgApp.Controls.Add(Me.Label12)
		Me.tpgApp.Controls.Add(Me.lblApp)
		Me.tpgApp.Controls.Add(Me.txtAlokPamet)
		Me.tpgApp.Controls.Add(Me.txtSlozka)
		Me.tpgApp.Controls.Add(Me.txtTitul)
		Me.tpgApp.Controls.Add(Me.txtProdukt)
		Me.tpgApp.Controls.Add(Me.txtCoypright)
		Me.tpgApp.Controls.Add(Me.txtPopis)
		Me.tpgApp.Controls.Add(Me.txtFirma)
		Me.tpgApp.Controls.Add(Me.txtVerze)
		Me.tpgApp.Controls.Add(Me.txtJmeno)
		Me.tpgApp.Location = New System.Drawing.Point(4, 28)
		Me.tpgApp.Name = "tpgApp"
		Me.tpgApp.Padding = New System.Windows.Forms.Padding(3)
		Me.tpgApp.Size = New System.Drawing.Size(621, 250)
		Me.tpgApp.TabIndex = 0
		Me.tpgApp.Text = "Aplikace"
		Me.tpgApp.UseVisualStyleBackColor = True
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(18, 200)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(61, 13)
		Me.Label11.TabIndex = 1
		Me.Label11.Text = "Alok.paměť"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(18, 94)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(30, 13)
		Me.Label7.TabIndex = 1
		Me.Label7.Text = "Titul:"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(18, 147)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(47, 13)
		Me.Label10.TabIndex = 1
		Me.Label10.Text = "Produkt:"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(18, 41)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(35, 13)
		Me.Label5.TabIndex = 1
		Me.Label5.Text = "Firma:"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(18, 174)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(42, 13)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "Složka:"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(18, 68)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(54, 13)
		Me.Label6.TabIndex = 1
		Me.Label6.Text = "Copyright:"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(18, 121)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(36, 13)
		Me.Label8.TabIndex = 1
		Me.Label8.Text = "Popis:"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(318, 15)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(37, 13)
		Me.Label12.TabIndex = 1
		Me.Label12.Text = "Verze:"
		'
		'lblApp
		'
		Me.lblApp.AutoSize = True
		Me.lblApp.Location = New System.Drawing.Point(18, 15)
		Me.lblApp.Name = "lblApp"
		Me.lblApp.Size = New System.Drawing.Size(38, 13)
		Me.lblApp.TabIndex = 1
		Me.lblApp.Text = "Úloha:"
		'
		'txtAlokPamet
		'
		Me.txtAlokPamet.Location = New System.Drawing.Point(105, 197)
		Me.txtAlokPamet.Name = "txtAlokPamet"
		Me.txtAlokPamet.ReadOnly = True
		Me.txtAlokPamet.Size = New System.Drawing.Size(496, 20)
		Me.txtAlokPamet.TabIndex = 0
		'
		'txtSlozka
		'
		Me.txtSlozka.Location = New System.Drawing.Point(105, 171)
		Me.txtSlozka.Name = "txtSlozka"
		Me.txtSlozka.ReadOnly = True
		Me.txtSlozka.Size = New System.Drawing.Size(496, 20)
		Me.txtSlozka.TabIndex = 0
		'
		'txtTitul
		'
		Me.txtTitul.Location = New System.Drawing.Point(105, 91)
		Me.txtTitul.Name = "txtTitul"
		Me.txtTitul.ReadOnly = True
		Me.txtTitul.Size = New System.Drawing.Size(496, 20)
		Me.txtTitul.TabIndex = 0
		'
		'txtProdukt
		'
		Me.txtProdukt.Location = New System.Drawing.Point(105, 144)
		Me.txtProdukt.Name = "txtProdukt"
		Me.txtProdukt.ReadOnly = True
		Me.txtProdukt.Size = New System.Drawing.Size(496, 20)
		Me.txtProdukt.TabIndex = 0
		'
		'txtCoypright
		'
		Me.txtCoypright.Location = New System.Drawing.Point(105, 65)
		Me.txtCoypright.Name = "txtCoypright"
		Me.txtCoypright.ReadOnly = True
		Me.txtCoypright.Size = New System.Drawing.Size(496, 20)
		Me.txtCoypright.TabIndex = 0
		'
		'txtPopis
		'
		Me.txtPopis.Location = New System.Drawing.Point(105, 118)
		Me.txtPopis.Name = "txtPopis"
		Me.txtPopis.ReadOnly = True
		Me.txtPopis.Size = New System.Drawing.Size(496, 20)
		Me.txtPopis.TabIndex = 0
		'
		'txtFirma
		'
		Me.txtFirma.Location = New System.Drawing.Point(105, 38)
		Me.txtFirma.Name = "txtFirma"
		Me.txtFirma.ReadOnly = True
		Me.txtFirma.Size = New System.Drawing.Size(496, 20)
		Me.txtFirma.TabIndex = 0
		'
		'txtVerze
		'
		Me.txtVerze.Location = New System.Drawing.Point(405, 12)
		Me.txtVerze.Name = "txtVerze"
		Me.txtVerze.ReadOnly = True
		Me.txtVerze.Size = New System.Drawing.Size(196, 20)
		Me.txtVerze.TabIndex = 0
		'
		'txtJmeno
		'
		Me.txtJmeno.Location = New System.Drawing.Point(105, 12)
		Me.txtJmeno.Name = "txtJmeno"
		Me.txtJmeno.ReadOnly = True
		Me.txtJmeno.Size = New System.Drawing.Size(196, 20)
		Me.txtJmeno.TabIndex = 0
		'
		'tpgDatabase
		'
		Me.tpgDatabase.Controls.Add(Me.rtbDbUpresneni)
		Me.tpgDatabase.Controls.Add(Me.Label4)
		Me.tpgDatabase.Controls.Add(Me.Label26)
		Me.tpgDatabase.Controls.Add(Me.Label3)
		Me.tpgDatabase.Controls.Add(Me.Label2)
		Me.tpgDatabase.Controls.Add(Me.Label1)
		Me.tpgDatabase.Controls.Add(Me.txtDbVelikost)
		Me.tpgDatabase.Controls.Add(Me.txtDbDatabase)
		Me.tpgDatabase.Controls.Add(Me.txtDbServer)
		Me.tpgDatabase.Controls.Add(Me.txtDbTyp)
		Me.tpgDatabase.Location = New System.Drawing.Point(4, 28)
		Me.tpgDatabase.Name = "tpgDatabase"
		Me.tpgDatabase.Padding = New System.Windows.Forms.Padding(3)
		Me.tpgDatabase.Size = New System.Drawing.Size(621, 250)
		Me.tpgDatabase.TabIndex = 1
		Me.tpgDatabase.Text = "Databáze"
		Me.tpgDatabase.UseVisualStyleBackColor = True
		'
		'rtbDbUpresneni
		'
		Me.rtbDbUpresneni.Location = New System.Drawing.Point(79, 95)
		Me.rtbDbUpresneni.Name = "rtbDbUpresneni"
		Me.rtbDbUpresneni.ReadOnly = True
		Me.rtbDbUpresneni.Size = New System.Drawing.Size(522, 134)
		Me.rtbDbUpresneni.TabIndex = 4
		Me.rtbDbUpresneni.Text = ""
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(12, 97)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(61, 13)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "Upřesnění:"
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.Location = New System.Drawing.Point(317, 72)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(94, 13)
		Me.Label26.TabIndex = 3
		Me.Label26.Text = "Velikost databáze:"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(12, 71)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(56, 13)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Databáze:"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(12, 45)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(41, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Server:"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(12, 19)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(28, 13)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Typ:"
		'
		'txtDbVelikost
		'
		Me.txtDbVelikost.Location = New System.Drawing.Point(430, 69)
		Me.txtDbVelikost.Name = "txtDbVelikost"
		Me.txtDbVelikost.ReadOnly = True
		Me.txtDbVelikost.Size = New System.Drawing.Size(171, 20)
		Me.txtDbVelikost.TabIndex = 2
		'
		'txtDbDatabase
		'
		Me.txtDbDatabase.Location = New System.Drawing.Point(79, 68)
		Me.txtDbDatabase.Name = "txtDbDatabase"
		Me.txtDbDatabase.ReadOnly = True
		Me.txtDbDatabase.Size = New System.Drawing.Size(229, 20)
		Me.txtDbDatabase.TabIndex = 2
		'
		'txtDbServer
		'
		Me.txtDbServer.Location = New System.Drawing.Point(79, 42)
		Me.txtDbServer.Name = "txtDbServer"
		Me.txtDbServer.ReadOnly = True
		Me.txtDbServer.Size = New System.Drawing.Size(229, 20)
		Me.txtDbServer.TabIndex = 2
		'
		'txtDbTyp
		'
		Me.txtDbTyp.Location = New System.Drawing.Point(79, 16)
		Me.txtDbTyp.Name = "txtDbTyp"
		Me.txtDbTyp.ReadOnly = True
		Me.txtDbTyp.Size = New System.Drawing.Size(229, 20)
		Me.txtDbTyp.TabIndex = 2
		'
		'tpgProstredi
		'
		Me.tpgProstredi.Controls.Add(Me.Label20)
		Me.tpgProstredi.Controls.Add(Me.Label13)
		Me.tpgProstredi.Controls.Add(Me.Label19)
		Me.tpgProstredi.Controls.Add(Me.Label14)
		Me.tpgProstredi.Controls.Add(Me.Label25)
		Me.tpgProstredi.Controls.Add(Me.Label18)
		Me.tpgProstredi.Controls.Add(Me.Label23)
		Me.tpgProstredi.Controls.Add(Me.Label15)
		Me.tpgProstredi.Controls.Add(Me.Label24)
		Me.tpgProstredi.Controls.Add(Me.Label22)
		Me.tpgProstredi.Controls.Add(Me.Label17)
		Me.tpgProstredi.Controls.Add(Me.Label21)
		Me.tpgProstredi.Controls.Add(Me.Label16)
		Me.tpgProstredi.Controls.Add(Me.txtFormatCasu)
		Me.tpgProstredi.Controls.Add(Me.txtFormatData)
		Me.tpgProstredi.Controls.Add(Me.txtKultura)
		Me.tpgProstredi.Controls.Add(Me.txtNetFwk)
		Me.tpgProstredi.Controls.Add(Me.txtDomena)
		Me.tpgProstredi.Controls.Add(Me.txtOsVerze)
		Me.tpgProstredi.Controls.Add(Me.txtVolnaPamet)
		Me.tpgProstredi.Controls.Add(Me.txtFyzickaPamet)
		Me.tpgProstredi.Controls.Add(Me.txtRozliseni)
		Me.tpgProstredi.Controls.Add(Me.txtUzivatel)
		Me.tpgProstredi.Controls.Add(Me.txtDokumenty)
		Me.tpgProstredi.Controls.Add(Me.txtOsNazev)
		Me.tpgProstredi.Controls.Add(Me.txtPocitac)
		Me.tpgProstredi.Location = New System.Drawing.Point(4, 28)
		Me.tpgProstredi.Name = "tpgProstredi"
		Me.tpgProstredi.Size = New System.Drawing.Size(621, 250)
		Me.tpgProstredi.TabIndex = 2
		Me.tpgProstredi.Text = "Prostředí"
		Me.tpgProstredi.UseVisualStyleBackColor = True
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(329, 118)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(68, 13)
		Me.Label20.TabIndex = 8
		Me.Label20.Text = "Formát času:"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(12, 95)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(43, 13)
		Me.Label13.TabIndex = 8
		Me.Label13.Text = "Kultura:"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(12, 121)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(66, 13)
		Me.Label19.TabIndex = 9
		Me.Label19.Text = "Formát data:"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(329, 43)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(55, 13)
		Me.Label14.TabIndex = 9
		Me.Label14.Text = "Verze OS:"
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.Location = New System.Drawing.Point(329, 17)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(53, 13)
		Me.Label25.TabIndex = 10
		Me.Label25.Text = "Net Fwk.:"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(329, 69)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(50, 13)
		Me.Label18.TabIndex = 10
		Me.Label18.Text = "Doména:"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Location = New System.Drawing.Point(12, 174)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(92, 13)
		Me.Label23.TabIndex = 10
		Me.Label23.Text = "Rozlišení displeje:"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(12, 43)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(90, 13)
		Me.Label15.TabIndex = 10
		Me.Label15.Text = "Operační systém:"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Location = New System.Drawing.Point(331, 200)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(70, 13)
		Me.Label24.TabIndex = 11
		Me.Label24.Text = "Volná paměť:"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Location = New System.Drawing.Point(12, 200)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(79, 13)
		Me.Label22.TabIndex = 11
		Me.Label22.Text = "Fyzická paměť:"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(12, 69)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(48, 13)
		Me.Label17.TabIndex = 11
		Me.Label17.Text = "Uživatel:"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(12, 148)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(64, 13)
		Me.Label21.TabIndex = 11
		Me.Label21.Text = "Dokumenty:"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Location = New System.Drawing.Point(12, 17)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(48, 13)
		Me.Label16.TabIndex = 11
		Me.Label16.Text = "Počítač:"
		'
		'txtFormatCasu
		'
		Me.txtFormatCasu.Location = New System.Drawing.Point(403, 114)
		Me.txtFormatCasu.Name = "txtFormatCasu"
		Me.txtFormatCasu.ReadOnly = True
		Me.txtFormatCasu.Size = New System.Drawing.Size(205, 20)
		Me.txtFormatCasu.TabIndex = 5
		'
		'txtFormatData
		'
		Me.txtFormatData.Location = New System.Drawing.Point(108, 118)
		Me.txtFormatData.Name = "txtFormatData"
		Me.txtFormatData.ReadOnly = True
		Me.txtFormatData.Size = New System.Drawing.Size(215, 20)
		Me.txtFormatData.TabIndex = 4
		'
		'txtKultura
		'
		Me.txtKultura.Location = New System.Drawing.Point(108, 92)
		Me.txtKultura.Name = "txtKultura"
		Me.txtKultura.ReadOnly = True
		Me.txtKultura.Size = New System.Drawing.Size(215, 20)
		Me.txtKultura.TabIndex = 5
		'
		'txtNetFwk
		'
		Me.txtNetFwk.Location = New System.Drawing.Point(403, 14)
		Me.txtNetFwk.Name = "txtNetFwk"
		Me.txtNetFwk.ReadOnly = True
		Me.txtNetFwk.Size = New System.Drawing.Size(205, 20)
		Me.txtNetFwk.TabIndex = 6
		'
		'txtDomena
		'
		Me.txtDomena.Location = New System.Drawing.Point(403, 66)
		Me.txtDomena.Name = "txtDomena"
		Me.txtDomena.ReadOnly = True
		Me.txtDomena.Size = New System.Drawing.Size(205, 20)
		Me.txtDomena.TabIndex = 6
		'
		'txtOsVerze
		'
		Me.txtOsVerze.Location = New System.Drawing.Point(403, 40)
		Me.txtOsVerze.Name = "txtOsVerze"
		Me.txtOsVerze.ReadOnly = True
		Me.txtOsVerze.Size = New System.Drawing.Size(205, 20)
		Me.txtOsVerze.TabIndex = 4
		'
		'txtVolnaPamet
		'
		Me.txtVolnaPamet.Location = New System.Drawing.Point(403, 197)
		Me.txtVolnaPamet.Name = "txtVolnaPamet"
		Me.txtVolnaPamet.ReadOnly = True
		Me.txtVolnaPamet.Size = New System.Drawing.Size(205, 20)
		Me.txtVolnaPamet.TabIndex = 7
		'
		'txtFyzickaPamet
		'
		Me.txtFyzickaPamet.Location = New System.Drawing.Point(108, 197)
		Me.txtFyzickaPamet.Name = "txtFyzickaPamet"
		Me.txtFyzickaPamet.ReadOnly = True
		Me.txtFyzickaPamet.Size = New System.Drawing.Size(215, 20)
		Me.txtFyzickaPamet.TabIndex = 7
		'
		'txtRozliseni
		'
		Me.txtRozliseni.Location = New System.Drawing.Point(108, 171)
		Me.txtRozliseni.Name = "txtRozliseni"
		Me.txtRozliseni.ReadOnly = True
		Me.txtRozliseni.Size = New System.Drawing.Size(215, 20)
		Me.txtRozliseni.TabIndex = 6
		'
		'txtUzivatel
		'
		Me.txtUzivatel.Location = New System.Drawing.Point(108, 66)
		Me.txtUzivatel.Name = "txtUzivatel"
		Me.txtUzivatel.ReadOnly = True
		Me.txtUzivatel.Size = New System.Drawing.Size(215, 20)
		Me.txtUzivatel.TabIndex = 7
		'
		'txtDokumenty
		'
		Me.txtDokumenty.Location = New System.Drawing.Point(108, 145)
		Me.txtDokumenty.Name = "txtDokumenty"
		Me.txtDokumenty.ReadOnly = True
		Me.txtDokumenty.Size = New System.Drawing.Size(500, 20)
		Me.txtDokumenty.TabIndex = 7
		'
		'txtOsNazev
		'
		Me.txtOsNazev.Location = New System.Drawing.Point(108, 40)
		Me.txtOsNazev.Name = "txtOsNazev"
		Me.txtOsNazev.ReadOnly = True
		Me.txtOsNazev.Size = New System.Drawing.Size(215, 20)
		Me.txtOsNazev.TabIndex = 6
		'
		'txtPocitac
		'
		Me.txtPocitac.Location = New System.Drawing.Point(108, 14)
		Me.txtPocitac.Name = "txtPocitac"
		Me.txtPocitac.ReadOnly = True
		Me.txtPocitac.Size = New System.Drawing.Size(215, 20)
		Me.txtPocitac.TabIndex = 7
		'
		'frmSysInfo
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(629, 282)
		Me.Controls.Add(Me.tbcSysInfo)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSysInfo"
		Me.ShowInTaskbar = False
		Me.Text = "Systémové informace"
		Me.tbcSysInfo.ResumeLayout(False)
		Me.tpgApp.ResumeLayout(False)
		Me.tpgApp.PerformLayout()
		Me.tpgDatabase.ResumeLayout(False)
		Me.tpgDatabase.PerformLayout()
		Me.tpgProstredi.ResumeLayout(False)
		Me.tpgProstredi.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents tbcSysInfo As System.Windows.Forms.TabControl
    Friend WithEvents tpgApp As System.Windows.Forms.TabPage
    Friend WithEvents tpgDatabase As System.Windows.Forms.TabPage
    Friend WithEvents tpgProstredi As System.Windows.Forms.TabPage
    Friend WithEvents lblApp As System.Windows.Forms.Label
    Friend WithEvents txtJmeno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDbDatabase As System.Windows.Forms.TextBox
    Friend WithEvents txtDbServer As System.Windows.Forms.TextBox
    Friend WithEvents txtDbTyp As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAlokPamet As System.Windows.Forms.TextBox
    Friend WithEvents txtSlozka As System.Windows.Forms.TextBox
    Friend WithEvents txtTitul As System.Windows.Forms.TextBox
    Friend WithEvents txtProdukt As System.Windows.Forms.TextBox
    Friend WithEvents txtCoypright As System.Windows.Forms.TextBox
    Friend WithEvents txtPopis As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVerze As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtKultura As System.Windows.Forms.TextBox
    Friend WithEvents txtOsVerze As System.Windows.Forms.TextBox
    Friend WithEvents txtOsNazev As System.Windows.Forms.TextBox
    Friend WithEvents txtPocitac As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFormatCasu As System.Windows.Forms.TextBox
    Friend WithEvents txtFormatData As System.Windows.Forms.TextBox
    Friend WithEvents txtDomena As System.Windows.Forms.TextBox
    Friend WithEvents txtUzivatel As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtVolnaPamet As System.Windows.Forms.TextBox
    Friend WithEvents txtFyzickaPamet As System.Windows.Forms.TextBox
    Friend WithEvents txtRozliseni As System.Windows.Forms.TextBox
    Friend WithEvents txtDokumenty As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNetFwk As System.Windows.Forms.TextBox
    Friend WithEvents rtbDbUpresneni As System.Windows.Forms.RichTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDbVelikost As System.Windows.Forms.TextBox
End Class
