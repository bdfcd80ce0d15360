Partial Class mdiMain
    Inherits Fenix.SpolecneKlient.mdiPredek

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.mmnuUloha = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUlohaSestaveníXML = New System.Windows.Forms.ToolStripMenuItem
        Me.SestaveniXMLOperativnichZaznamuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PřehledVýkazůToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PřehleddávekOSestaveníXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.OdesíláníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PřehledSestavenýchObálekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PřehledDávekOdesláníXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZáznamyOPřenosechToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.InboxZodpovědnéOsobyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivInboxu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSluzbyVMonitor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.VybratMajiteleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoOMajiteliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUlohaRestart = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuRozpocet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRozpoctovaOpatreni = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRezervaceRozpoctu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRozpocetStavCerpani = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPreuctovaniSkutecnosti = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRezervaceDavky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrenosBankovniUcet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInboxRisre = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuCiselniky = New System.Windows.Forms.ToolStripMenuItem
        Me.ZodpovědnéOsobyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TypyVýkazůToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuNastroje = New System.Windows.Forms.ToolStripMenuItem
        Me.NacteniZeSouboruToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VýstupTextůPřToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVystupJasu = New System.Windows.Forms.ToolStripMenuItem
        Me.PřehledNačtenýchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWebAppCsuis = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMonitorStatniPokladny = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.UdálostiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProtokolOPrenosech = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.SprávaHeselToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.meiNastrojeSysinfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListaOtevrenychOken = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowAktivniPozadi = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetAktivniPozadi = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuOkna = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VšeMinimalizovatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VšeObnovitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuGDPR = New System.Windows.Forms.ToolStripMenuItem
        Me.mniAgendovyList = New System.Windows.Forms.ToolStripMenuItem
        Me.mniTiskAL = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuDokumentace = New System.Windows.Forms.ToolStripMenuItem
        Me.UživatelskáPříručkaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WebStatniPokladnyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCeskeUcetniStandardy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVyhlaskyMFCR = New System.Windows.Forms.ToolStripMenuItem
        Me.mmnuNapoveda = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpObsah = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpNovinky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAktualizaceNaWebu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPouzivaneKnihovny = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFenixInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.tsbSestaveniXML = New System.Windows.Forms.ToolStripButton
        Me.tsbOperZaznamy = New System.Windows.Forms.ToolStripButton
        Me.tsbSestaveniXMLPKZ = New System.Windows.Forms.ToolStripButton
        Me.tsbXmlZpravy = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbOdesilaniXML = New System.Windows.Forms.ToolStripButton
        Me.tsbXmlObalky = New System.Windows.Forms.ToolStripButton
        Me.tsbPrenosyLog = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbInboxZO = New System.Windows.Forms.ToolStripButton
        Me.tsbInboxArchiv = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbRozpoctovaOpatreni = New System.Windows.Forms.ToolStripButton
        Me.tsbRezervaceRozpoctu = New System.Windows.Forms.ToolStripButton
        Me.tsbRozpocetStavCerpani = New System.Windows.Forms.ToolStripButton
        Me.tsbPreuctovaniSkutecnosti = New System.Windows.Forms.ToolStripButton
        Me.tsbRozpocetInboxRisre = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbZodpovedneOsoby = New System.Windows.Forms.ToolStripButton
        Me.tsbUdalosti = New System.Windows.Forms.ToolStripButton
        Me.tsbProtokolOPrenosech = New System.Windows.Forms.ToolStripButton
        Me.tsbSluzbyVMonitor = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbNacteniXML = New System.Windows.Forms.ToolStripButton
        Me.tsbVystupTextuPrilohy = New System.Windows.Forms.ToolStripButton
        Me.tsbVystupJasu = New System.Windows.Forms.ToolStripButton
        Me.tsbPrehledNactenych = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMoznosti = New System.Windows.Forms.ToolStripButton
        Me.tsbVybratMajitele = New System.Windows.Forms.ToolStripButton
        Me.tslZodpovednaOsoba = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbListaOtevrenychOken = New System.Windows.Forms.ToolStripButton
        Me.tsbShowAktivniPozadi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbWinUsporadat = New System.Windows.Forms.ToolStripButton
        Me.tsbWinMinimalizovat = New System.Windows.Forms.ToolStripButton
        Me.tsbWinObnovit = New System.Windows.Forms.ToolStripButton
        Me.tsbWinZavritVse = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbDokumentace = New System.Windows.Forms.ToolStripButton
        Me.tsbWebSP = New System.Windows.Forms.ToolStripButton
        Me.tsbHelpObsah = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssVerze = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssObdobiUCA = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssUzivatel = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssServerDb = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssDatum = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssCas = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrTimerCas = New System.Windows.Forms.Timer(Me.components)
        Me.hlpProvider = New System.Windows.Forms.HelpProvider
        Me.tspOpenedWins = New System.Windows.Forms.ToolStrip
        Me.cmsMenuOpenedWins = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuFormAktivovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormMinimalizovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormObnovit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormMaximalizovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFormZavrit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormZavritVse = New System.Windows.Forms.ToolStripMenuItem
        Me.imlIkony = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrTimerDashboard = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuBtns = New System.Windows.Forms.ToolStrip
        Me.tsbMnuSestaveniXML = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuOperZaznamy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuSestaveniXMLPKZ = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuXmlZpravy = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuOdesilaniXML = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuXmlObalky = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuPrenosyLog = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuInboxZO = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuInboxArchiv = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuRozpoctovaOpatreni = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuRezervaceRozpoctu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuRozpocetStavCerpani = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuPreuctovaniSkutecnosti = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuRozpocetInboxRisre = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuZodpovedneOsoby = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuUdalosti = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuProtokolOPrenosech = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuSluzbyVMonitor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuNacteniXML = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuVystupTextuPrilohy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuVystupJasu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuPrehledNactenych = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuMoznosti = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuVybratMajitele = New System.Windows.Forms.ToolStripMenuItem
        Me.tslMnuZodpovednaOsoba = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuListaOtevrenychOken = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuShowAktivniPozadi = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuWinUsporadat = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuWinMinimalizovat = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuWinObnovit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuWinZavritVse = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMnuDokumentace = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuWebSP = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMnuHelpObsah = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.cmsMenuOpenedWins.SuspendLayout()
        Me.ToolStripMenuBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmnuUloha, Me.mmnuRozpocet, Me.mmnuCiselniky, Me.mmnuNastroje, Me.mmnuOkna, Me.mmnuGDPR, Me.mmnuDokumentace, Me.mmnuNapoveda, Me.mnuFenixInfo})
        Me.MenuStrip.Location = New System.Drawing.Point(26, 0)
        Me.MenuStrip.MdiWindowListItem = Me.mmnuOkna
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(659, 24)
        Me.MenuStrip.Stretch = False
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'mmnuUloha
        '
        Me.mmnuUloha.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUlohaSestaveníXML, Me.SestaveniXMLOperativnichZaznamuToolStripMenuItem, Me.SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem, Me.PřehledVýkazůToolStripMenuItem, Me.PřehleddávekOSestaveníXMLToolStripMenuItem, Me.ToolStripMenuItem6, Me.OdesíláníToolStripMenuItem, Me.PřehledSestavenýchObálekToolStripMenuItem, Me.PřehledDávekOdesláníXMLToolStripMenuItem, Me.ZáznamyOPřenosechToolStripMenuItem, Me.ToolStripMenuItem1, Me.InboxZodpovědnéOsobyToolStripMenuItem, Me.mnuArchivInboxu, Me.mnuSluzbyVMonitor, Me.ToolStripMenuItem5, Me.VybratMajiteleToolStripMenuItem, Me.InfoOMajiteliToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuUlohaRestart, Me.ExitToolStripMenuItem})
        Me.mmnuUloha.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.mmnuUloha.Name = "mmnuUloha"
        Me.mmnuUloha.Size = New System.Drawing.Size(50, 20)
        Me.mmnuUloha.Text = "Úlo&ha"
        '
        'mnuUlohaSestaveníXML
        '
        Me.mnuUlohaSestaveníXML.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Sestaveni
        Me.mnuUlohaSestaveníXML.Name = "mnuUlohaSestaveníXML"
        Me.mnuUlohaSestaveníXML.Size = New System.Drawing.Size(350, 22)
        Me.mnuUlohaSestaveníXML.Text = "&Sestavení XML výkazů"
        '
        'SestaveniXMLOperativnichZaznamuToolStripMenuItem
        '
        Me.SestaveniXMLOperativnichZaznamuToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.OperZaznamy
        Me.SestaveniXMLOperativnichZaznamuToolStripMenuItem.Name = "SestaveniXMLOperativnichZaznamuToolStripMenuItem"
        Me.SestaveniXMLOperativnichZaznamuToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.SestaveniXMLOperativnichZaznamuToolStripMenuItem.Text = "Sestavení XML &operativních záznamů"
        '
        'SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem
        '
        Me.SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PomocneKonsolidacniZaznamy
        Me.SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem.Name = "SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem"
        Me.SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem.Text = "Sestavení XML &pomocných konsolidačních záznamů"
        '
        'PřehledVýkazůToolStripMenuItem
        '
        Me.PřehledVýkazůToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.SeznamZprav
        Me.PřehledVýkazůToolStripMenuItem.Name = "PřehledVýkazůToolStripMenuItem"
        Me.PřehledVýkazůToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.PřehledVýkazůToolStripMenuItem.Text = "&Přehled sestavených XML výkazů"
        '
        'PřehleddávekOSestaveníXMLToolStripMenuItem
        '
        Me.PřehleddávekOSestaveníXMLToolStripMenuItem.Name = "PřehleddávekOSestaveníXMLToolStripMenuItem"
        Me.PřehleddávekOSestaveníXMLToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.PřehleddávekOSestaveníXMLToolStripMenuItem.Text = "Přehled &dávek sestavení XML"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(347, 6)
        '
        'OdesíláníToolStripMenuItem
        '
        Me.OdesíláníToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Odesilani
        Me.OdesíláníToolStripMenuItem.Name = "OdesíláníToolStripMenuItem"
        Me.OdesíláníToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.OdesíláníToolStripMenuItem.Text = "Odesílání XML výkazů do &CSÚIS"
        '
        'PřehledSestavenýchObálekToolStripMenuItem
        '
        Me.PřehledSestavenýchObálekToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.SeznamObalek
        Me.PřehledSestavenýchObálekToolStripMenuItem.Name = "PřehledSestavenýchObálekToolStripMenuItem"
        Me.PřehledSestavenýchObálekToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.PřehledSestavenýchObálekToolStripMenuItem.Text = "Přehled komunikačních o&bálek"
        '
        'PřehledDávekOdesláníXMLToolStripMenuItem
        '
        Me.PřehledDávekOdesláníXMLToolStripMenuItem.Name = "PřehledDávekOdesláníXMLToolStripMenuItem"
        Me.PřehledDávekOdesláníXMLToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.PřehledDávekOdesláníXMLToolStripMenuItem.Text = "Přehled &dávek odeslání XML"
        '
        'ZáznamyOPřenosechToolStripMenuItem
        '
        Me.ZáznamyOPřenosechToolStripMenuItem.Name = "ZáznamyOPřenosechToolStripMenuItem"
        Me.ZáznamyOPřenosechToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.ZáznamyOPřenosechToolStripMenuItem.Text = "&Záznamy o přenosech"
        Me.ZáznamyOPřenosechToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(347, 6)
        '
        'InboxZodpovědnéOsobyToolStripMenuItem
        '
        Me.InboxZodpovědnéOsobyToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.FillDownHS
        Me.InboxZodpovědnéOsobyToolStripMenuItem.Name = "InboxZodpovědnéOsobyToolStripMenuItem"
        Me.InboxZodpovědnéOsobyToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.InboxZodpovědnéOsobyToolStripMenuItem.Text = "&Inbox zodpovědné osoby"
        '
        'mnuArchivInboxu
        '
        Me.mnuArchivInboxu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ArchivInboxu
        Me.mnuArchivInboxu.Name = "mnuArchivInboxu"
        Me.mnuArchivInboxu.Size = New System.Drawing.Size(350, 22)
        Me.mnuArchivInboxu.Text = "&Archiv Inboxu"
        '
        'mnuSluzbyVMonitor
        '
        Me.mnuSluzbyVMonitor.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.VMonitor
        Me.mnuSluzbyVMonitor.Name = "mnuSluzbyVMonitor"
        Me.mnuSluzbyVMonitor.Size = New System.Drawing.Size(350, 22)
        Me.mnuSluzbyVMonitor.Text = "Služby V-&Monitor"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(347, 6)
        Me.ToolStripMenuItem5.Visible = False
        '
        'VybratMajiteleToolStripMenuItem
        '
        Me.VybratMajiteleToolStripMenuItem.Name = "VybratMajiteleToolStripMenuItem"
        Me.VybratMajiteleToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.VybratMajiteleToolStripMenuItem.Text = "&Vybrat majitele"
        Me.VybratMajiteleToolStripMenuItem.Visible = False
        '
        'InfoOMajiteliToolStripMenuItem
        '
        Me.InfoOMajiteliToolStripMenuItem.Name = "InfoOMajiteliToolStripMenuItem"
        Me.InfoOMajiteliToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.InfoOMajiteliToolStripMenuItem.Text = "&Info o majiteli"
        Me.InfoOMajiteliToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(347, 6)
        '
        'mnuUlohaRestart
        '
        Me.mnuUlohaRestart.Name = "mnuUlohaRestart"
        Me.mnuUlohaRestart.Size = New System.Drawing.Size(350, 22)
        Me.mnuUlohaRestart.Text = "&Restartovat úlohu"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Konec
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.ExitToolStripMenuItem.Text = "U&končit úlohu"
        '
        'mmnuRozpocet
        '
        Me.mmnuRozpocet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRozpoctovaOpatreni, Me.mnuRezervaceRozpoctu, Me.mnuRozpocetStavCerpani, Me.mnuPreuctovaniSkutecnosti, Me.ToolStripMenuItem2, Me.mnuRezervaceDavky, Me.mnuPrenosBankovniUcet, Me.mnuInboxRisre})
        Me.mmnuRozpocet.Name = "mmnuRozpocet"
        Me.mmnuRozpocet.Size = New System.Drawing.Size(68, 20)
        Me.mmnuRozpocet.Text = "&Rozpočet"
        '
        'mnuRozpoctovaOpatreni
        '
        Me.mnuRozpoctovaOpatreni.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Rozpocet
        Me.mnuRozpoctovaOpatreni.Name = "mnuRozpoctovaOpatreni"
        Me.mnuRozpoctovaOpatreni.Size = New System.Drawing.Size(327, 22)
        Me.mnuRozpoctovaOpatreni.Text = "Rozpočtová &opatření"
        '
        'mnuRezervaceRozpoctu
        '
        Me.mnuRezervaceRozpoctu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.RezervaceRozpoctu
        Me.mnuRezervaceRozpoctu.Name = "mnuRezervaceRozpoctu"
        Me.mnuRezervaceRozpoctu.Size = New System.Drawing.Size(327, 22)
        Me.mnuRezervaceRozpoctu.Text = "&Rezervace rozpočtu"
        '
        'mnuRozpocetStavCerpani
        '
        Me.mnuRozpocetStavCerpani.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.RozpocetCerpani
        Me.mnuRozpocetStavCerpani.Name = "mnuRozpocetStavCerpani"
        Me.mnuRozpocetStavCerpani.Size = New System.Drawing.Size(327, 22)
        Me.mnuRozpocetStavCerpani.Text = "&Stav a čerpání rozpočtu"
        '
        'mnuPreuctovaniSkutecnosti
        '
        Me.mnuPreuctovaniSkutecnosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PreuctSkut
        Me.mnuPreuctovaniSkutecnosti.Name = "mnuPreuctovaniSkutecnosti"
        Me.mnuPreuctovaniSkutecnosti.Size = New System.Drawing.Size(327, 22)
        Me.mnuPreuctovaniSkutecnosti.Text = "Přeúčtování skutečnosti"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(324, 6)
        '
        'mnuRezervaceDavky
        '
        Me.mnuRezervaceDavky.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.DavkaRezervace
        Me.mnuRezervaceDavky.Name = "mnuRezervaceDavky"
        Me.mnuRezervaceDavky.Size = New System.Drawing.Size(327, 22)
        Me.mnuRezervaceDavky.Text = "&Dávky rezervací"
        '
        'mnuPrenosBankovniUcet
        '
        Me.mnuPrenosBankovniUcet.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PrenosBankovniUcet
        Me.mnuPrenosBankovniUcet.Name = "mnuPrenosBankovniUcet"
        Me.mnuPrenosBankovniUcet.Size = New System.Drawing.Size(327, 22)
        Me.mnuPrenosBankovniUcet.Text = "Zaslání dávky bankovních účtů a jejich vlastníků"
        '
        'mnuInboxRisre
        '
        Me.mnuInboxRisre.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.InboxRisre
        Me.mnuInboxRisre.Name = "mnuInboxRisre"
        Me.mnuInboxRisre.Size = New System.Drawing.Size(327, 22)
        Me.mnuInboxRisre.Text = "&Inbox RISRE"
        Me.mnuInboxRisre.Visible = False
        '
        'mmnuCiselniky
        '
        Me.mmnuCiselniky.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZodpovědnéOsobyToolStripMenuItem, Me.TypyVýkazůToolStripMenuItem})
        Me.mmnuCiselniky.Name = "mmnuCiselniky"
        Me.mmnuCiselniky.Size = New System.Drawing.Size(66, 20)
        Me.mmnuCiselniky.Text = "Číse&lníky"
        '
        'ZodpovědnéOsobyToolStripMenuItem
        '
        Me.ZodpovědnéOsobyToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ZoNzo
        Me.ZodpovědnéOsobyToolStripMenuItem.Name = "ZodpovědnéOsobyToolStripMenuItem"
        Me.ZodpovědnéOsobyToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ZodpovědnéOsobyToolStripMenuItem.Text = "&Zodpovědné osoby"
        '
        'TypyVýkazůToolStripMenuItem
        '
        Me.TypyVýkazůToolStripMenuItem.Name = "TypyVýkazůToolStripMenuItem"
        Me.TypyVýkazůToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.TypyVýkazůToolStripMenuItem.Text = "Typy &výkazů"
        '
        'mmnuNastroje
        '
        Me.mmnuNastroje.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NacteniZeSouboruToolStripMenuItem, Me.VýstupTextůPřToolStripMenuItem, Me.mnuVystupJasu, Me.PřehledNačtenýchToolStripMenuItem, Me.mnuWebAppCsuis, Me.mnuMonitorStatniPokladny, Me.ToolStripMenuItem7, Me.UdálostiToolStripMenuItem, Me.mnuProtokolOPrenosech, Me.ToolStripMenuItem3, Me.SprávaHeselToolStripMenuItem, Me.meiNastrojeSysinfo, Me.ToolStripMenuItem4, Me.OptionsToolStripMenuItem})
        Me.mmnuNastroje.Name = "mmnuNastroje"
        Me.mmnuNastroje.Size = New System.Drawing.Size(63, 20)
        Me.mmnuNastroje.Text = "Nástro&je"
        '
        'NacteniZeSouboruToolStripMenuItem
        '
        Me.NacteniZeSouboruToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.OpenSelectedItemHS
        Me.NacteniZeSouboruToolStripMenuItem.Name = "NacteniZeSouboruToolStripMenuItem"
        Me.NacteniZeSouboruToolStripMenuItem.Size = New System.Drawing.Size(253, 26)
        Me.NacteniZeSouboruToolStripMenuItem.Text = "Načtení doručených &XML výkazů"
        '
        'VýstupTextůPřToolStripMenuItem
        '
        Me.VýstupTextůPřToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web_StyleSheet
        Me.VýstupTextůPřToolStripMenuItem.Name = "VýstupTextůPřToolStripMenuItem"
        Me.VýstupTextůPřToolStripMenuItem.Size = New System.Drawing.Size(253, 26)
        Me.VýstupTextůPřToolStripMenuItem.Text = "&Výstup obratů a textů přílohy"
        '
        'mnuVystupJasu
        '
        Me.mnuVystupJasu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.VystupJasu
        Me.mnuVystupJasu.Name = "mnuVystupJasu"
        Me.mnuVystupJasu.Size = New System.Drawing.Size(253, 26)
        Me.mnuVystupJasu.Text = "Výstup speciálních výkazů"
        '
        'PřehledNačtenýchToolStripMenuItem
        '
        Me.PřehledNačtenýchToolStripMenuItem.Name = "PřehledNačtenýchToolStripMenuItem"
        Me.PřehledNačtenýchToolStripMenuItem.Size = New System.Drawing.Size(253, 26)
        Me.PřehledNačtenýchToolStripMenuItem.Text = "Přehled načtených"
        Me.PřehledNačtenýchToolStripMenuItem.Visible = False
        '
        'mnuWebAppCsuis
        '
        Me.mnuWebAppCsuis.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web1
        Me.mnuWebAppCsuis.Name = "mnuWebAppCsuis"
        Me.mnuWebAppCsuis.Size = New System.Drawing.Size(253, 26)
        Me.mnuWebAppCsuis.Text = "&Portál CSUIS"
        '
        'mnuMonitorStatniPokladny
        '
        Me.mnuMonitorStatniPokladny.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Monitor
        Me.mnuMonitorStatniPokladny.Name = "mnuMonitorStatniPokladny"
        Me.mnuMonitorStatniPokladny.Size = New System.Drawing.Size(253, 26)
        Me.mnuMonitorStatniPokladny.Text = "&Monitor státní pokladny na webu"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(250, 6)
        '
        'UdálostiToolStripMenuItem
        '
        Me.UdálostiToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.SychronizeListHS
        Me.UdálostiToolStripMenuItem.Name = "UdálostiToolStripMenuItem"
        Me.UdálostiToolStripMenuItem.Size = New System.Drawing.Size(253, 26)
        Me.UdálostiToolStripMenuItem.Text = "Evidence &událostí"
        '
        'mnuProtokolOPrenosech
        '
        Me.mnuProtokolOPrenosech.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PrenosZaznam
        Me.mnuProtokolOPrenosech.Name = "mnuProtokolOPrenosech"
        Me.mnuProtokolOPrenosech.Size = New System.Drawing.Size(253, 26)
        Me.mnuProtokolOPrenosech.Text = "&Protokol o přenosech"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(250, 6)
        '
        'SprávaHeselToolStripMenuItem
        '
        Me.SprávaHeselToolStripMenuItem.Name = "SprávaHeselToolStripMenuItem"
        Me.SprávaHeselToolStripMenuItem.Size = New System.Drawing.Size(253, 26)
        Me.SprávaHeselToolStripMenuItem.Text = "&Správa hesel"
        Me.SprávaHeselToolStripMenuItem.Visible = False
        '
        'meiNastrojeSysinfo
        '
        Me.meiNastrojeSysinfo.Name = "meiNastrojeSysinfo"
        Me.meiNastrojeSysinfo.Size = New System.Drawing.Size(253, 26)
        Me.meiNastrojeSysinfo.Text = "Systémové &informace"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowToolbar, Me.mnuShowStatus, Me.mnuListaOtevrenychOken, Me.mnuShowAktivniPozadi, Me.mnuSetAktivniPozadi})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(253, 26)
        Me.ToolStripMenuItem4.Text = "&Zobrazit"
        '
        'mnuShowToolbar
        '
        Me.mnuShowToolbar.Checked = True
        Me.mnuShowToolbar.CheckOnClick = True
        Me.mnuShowToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowToolbar.Name = "mnuShowToolbar"
        Me.mnuShowToolbar.Size = New System.Drawing.Size(287, 22)
        Me.mnuShowToolbar.Text = "&Toolbar"
        '
        'mnuShowStatus
        '
        Me.mnuShowStatus.Checked = True
        Me.mnuShowStatus.CheckOnClick = True
        Me.mnuShowStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowStatus.Name = "mnuShowStatus"
        Me.mnuShowStatus.Size = New System.Drawing.Size(287, 22)
        Me.mnuShowStatus.Text = "&Status Bar"
        '
        'mnuListaOtevrenychOken
        '
        Me.mnuListaOtevrenychOken.CheckOnClick = True
        Me.mnuListaOtevrenychOken.Name = "mnuListaOtevrenychOken"
        Me.mnuListaOtevrenychOken.Size = New System.Drawing.Size(287, 22)
        Me.mnuListaOtevrenychOken.Text = "&Lišta otevřených oken"
        '
        'mnuShowAktivniPozadi
        '
        Me.mnuShowAktivniPozadi.Checked = True
        Me.mnuShowAktivniPozadi.CheckOnClick = True
        Me.mnuShowAktivniPozadi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowAktivniPozadi.Name = "mnuShowAktivniPozadi"
        Me.mnuShowAktivniPozadi.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuShowAktivniPozadi.Size = New System.Drawing.Size(287, 22)
        Me.mnuShowAktivniPozadi.Text = "&Aktivní plocha"
        '
        'mnuSetAktivniPozadi
        '
        Me.mnuSetAktivniPozadi.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.NastaveniPozadiPlochy
        Me.mnuSetAktivniPozadi.Name = "mnuSetAktivniPozadi"
        Me.mnuSetAktivniPozadi.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuSetAktivniPozadi.Size = New System.Drawing.Size(287, 22)
        Me.mnuSetAktivniPozadi.Text = "Nastavení aktivní plochy"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PropertiesHS1
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(253, 26)
        Me.OptionsToolStripMenuItem.Text = "&Nastavení"
        '
        'mmnuOkna
        '
        Me.mmnuOkna.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.VšeMinimalizovatToolStripMenuItem, Me.VšeObnovitToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.mmnuOkna.Name = "mmnuOkna"
        Me.mmnuOkna.Size = New System.Drawing.Size(47, 20)
        Me.mmnuOkna.Text = "&Okna"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WUsporadat
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CascadeToolStripMenuItem.Text = "&Uspořádat"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        Me.TileVerticalToolStripMenuItem.Visible = False
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        Me.TileHorizontalToolStripMenuItem.Visible = False
        '
        'VšeMinimalizovatToolStripMenuItem
        '
        Me.VšeMinimalizovatToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WMinimalizovatVse
        Me.VšeMinimalizovatToolStripMenuItem.Name = "VšeMinimalizovatToolStripMenuItem"
        Me.VšeMinimalizovatToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.VšeMinimalizovatToolStripMenuItem.Text = "Vše &minimalizovat"
        '
        'VšeObnovitToolStripMenuItem
        '
        Me.VšeObnovitToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WObnovit
        Me.VšeObnovitToolStripMenuItem.Name = "VšeObnovitToolStripMenuItem"
        Me.VšeObnovitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.VšeObnovitToolStripMenuItem.Text = "Vše &obnovit"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WZavritVse
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CloseAllToolStripMenuItem.Text = "Vše &zavřít"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        Me.ArrangeIconsToolStripMenuItem.Visible = False
        '
        'mmnuGDPR
        '
        Me.mmnuGDPR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniAgendovyList, Me.mniTiskAL})
        Me.mmnuGDPR.Name = "mmnuGDPR"
        Me.mmnuGDPR.Size = New System.Drawing.Size(49, 20)
        Me.mmnuGDPR.Text = "&GDPR"
        '
        'mniAgendovyList
        '
        Me.mniAgendovyList.Name = "mniAgendovyList"
        Me.mniAgendovyList.Size = New System.Drawing.Size(200, 22)
        Me.mniAgendovyList.Text = "Agendový list ..."
        '
        'mniTiskAL
        '
        Me.mniTiskAL.Name = "mniTiskAL"
        Me.mniTiskAL.Size = New System.Drawing.Size(200, 22)
        Me.mniTiskAL.Text = "Tisk agendového listu ..."
        '
        'mmnuDokumentace
        '
        Me.mmnuDokumentace.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UživatelskáPříručkaToolStripMenuItem1, Me.WebStatniPokladnyToolStripMenuItem, Me.ToolStripMenuItem8, Me.mnuCeskeUcetniStandardy, Me.mnuVyhlaskyMFCR})
        Me.mmnuDokumentace.Name = "mmnuDokumentace"
        Me.mmnuDokumentace.Size = New System.Drawing.Size(93, 20)
        Me.mmnuDokumentace.Text = "&Dokumentace"
        '
        'UživatelskáPříručkaToolStripMenuItem1
        '
        Me.UživatelskáPříručkaToolStripMenuItem1.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Book_openHS
        Me.UživatelskáPříručkaToolStripMenuItem1.Name = "UživatelskáPříručkaToolStripMenuItem1"
        Me.UživatelskáPříručkaToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.UživatelskáPříručkaToolStripMenuItem1.Text = "&Uživatelská příručka USP"
        '
        'WebStatniPokladnyToolStripMenuItem
        '
        Me.WebStatniPokladnyToolStripMenuItem.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web
        Me.WebStatniPokladnyToolStripMenuItem.Name = "WebStatniPokladnyToolStripMenuItem"
        Me.WebStatniPokladnyToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.WebStatniPokladnyToolStripMenuItem.Text = "&Web Státní pokladny"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(199, 6)
        '
        'mnuCeskeUcetniStandardy
        '
        Me.mnuCeskeUcetniStandardy.Name = "mnuCeskeUcetniStandardy"
        Me.mnuCeskeUcetniStandardy.Size = New System.Drawing.Size(202, 22)
        Me.mnuCeskeUcetniStandardy.Text = "České účetní standardy"
        '
        'mnuVyhlaskyMFCR
        '
        Me.mnuVyhlaskyMFCR.Name = "mnuVyhlaskyMFCR"
        Me.mnuVyhlaskyMFCR.Size = New System.Drawing.Size(202, 22)
        Me.mnuVyhlaskyMFCR.Text = "Vyhlášky MFČR"
        '
        'mmnuNapoveda
        '
        Me.mmnuNapoveda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpObsah, Me.HelpIndex, Me.HelpSearch, Me.HelpNovinky, Me.mnuAktualizaceNaWebu, Me.ToolStripSeparator12, Me.mnuPouzivaneKnihovny, Me.ToolStripSeparator8, Me.HelpAbout})
        Me.mmnuNapoveda.Name = "mmnuNapoveda"
        Me.mmnuNapoveda.Size = New System.Drawing.Size(73, 20)
        Me.mmnuNapoveda.Text = "&Nápověda"
        '
        'HelpObsah
        '
        Me.HelpObsah.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Help
        Me.HelpObsah.Name = "HelpObsah"
        Me.HelpObsah.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.HelpObsah.Size = New System.Drawing.Size(194, 22)
        Me.HelpObsah.Text = "&Obsah"
        '
        'HelpIndex
        '
        Me.HelpIndex.Image = CType(resources.GetObject("HelpIndex.Image"), System.Drawing.Image)
        Me.HelpIndex.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpIndex.Name = "HelpIndex"
        Me.HelpIndex.Size = New System.Drawing.Size(194, 22)
        Me.HelpIndex.Text = "&Index"
        '
        'HelpSearch
        '
        Me.HelpSearch.Image = CType(resources.GetObject("HelpSearch.Image"), System.Drawing.Image)
        Me.HelpSearch.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpSearch.Name = "HelpSearch"
        Me.HelpSearch.Size = New System.Drawing.Size(194, 22)
        Me.HelpSearch.Text = "&Hledání"
        Me.HelpSearch.Visible = False
        '
        'HelpNovinky
        '
        Me.HelpNovinky.Name = "HelpNovinky"
        Me.HelpNovinky.Size = New System.Drawing.Size(194, 22)
        Me.HelpNovinky.Text = "&Novinky ve verzi"
        '
        'mnuAktualizaceNaWebu
        '
        Me.mnuAktualizaceNaWebu.Name = "mnuAktualizaceNaWebu"
        Me.mnuAktualizaceNaWebu.Size = New System.Drawing.Size(194, 22)
        Me.mnuAktualizaceNaWebu.Text = "Aktualizace na &webu ..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(191, 6)
        '
        'mnuPouzivaneKnihovny
        '
        Me.mnuPouzivaneKnihovny.Name = "mnuPouzivaneKnihovny"
        Me.mnuPouzivaneKnihovny.Size = New System.Drawing.Size(194, 22)
        Me.mnuPouzivaneKnihovny.Text = "&Používané knihovny"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(191, 6)
        '
        'HelpAbout
        '
        Me.HelpAbout.Name = "HelpAbout"
        Me.HelpAbout.Size = New System.Drawing.Size(194, 22)
        Me.HelpAbout.Text = "O &aplikaci"
        '
        'mnuFenixInfo
        '
        Me.mnuFenixInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuFenixInfo.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.FenixInfo_IconNewPost
        Me.mnuFenixInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFenixInfo.Name = "mnuFenixInfo"
        Me.mnuFenixInfo.Size = New System.Drawing.Size(28, 20)
        Me.mnuFenixInfo.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSestaveniXML, Me.tsbOperZaznamy, Me.tsbSestaveniXMLPKZ, Me.tsbXmlZpravy, Me.ToolStripSeparator1, Me.tsbOdesilaniXML, Me.tsbXmlObalky, Me.tsbPrenosyLog, Me.ToolStripSeparator6, Me.tsbInboxZO, Me.tsbInboxArchiv, Me.ToolStripSeparator2, Me.tsbRozpoctovaOpatreni, Me.tsbRezervaceRozpoctu, Me.tsbRozpocetStavCerpani, Me.tsbPreuctovaniSkutecnosti, Me.tsbRozpocetInboxRisre, Me.ToolStripSeparator11, Me.tsbZodpovedneOsoby, Me.tsbUdalosti, Me.tsbProtokolOPrenosech, Me.tsbSluzbyVMonitor, Me.ToolStripSeparator3, Me.tsbNacteniXML, Me.tsbVystupTextuPrilohy, Me.tsbVystupJasu, Me.tsbPrehledNactenych, Me.ToolStripSeparator4, Me.tsbMoznosti, Me.tsbVybratMajitele, Me.tslZodpovednaOsoba, Me.ToolStripSeparator7, Me.tsbListaOtevrenychOken, Me.tsbShowAktivniPozadi, Me.ToolStripSeparator10, Me.tsbWinUsporadat, Me.tsbWinMinimalizovat, Me.tsbWinObnovit, Me.tsbWinZavritVse, Me.ToolStripSeparator9, Me.tsbDokumentace, Me.tsbWebSP, Me.tsbHelpObsah, Me.toolStripSeparator})
        Me.ToolStrip.Location = New System.Drawing.Point(26, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(659, 27)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.TabStop = True
        '
        'tsbSestaveniXML
        '
        Me.tsbSestaveniXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSestaveniXML.Image = CType(resources.GetObject("tsbSestaveniXML.Image"), System.Drawing.Image)
        Me.tsbSestaveniXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSestaveniXML.Name = "tsbSestaveniXML"
        Me.tsbSestaveniXML.Size = New System.Drawing.Size(24, 24)
        Me.tsbSestaveniXML.Text = "Sestavení XML výkazů"
        '
        'tsbOperZaznamy
        '
        Me.tsbOperZaznamy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOperZaznamy.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Legend
        Me.tsbOperZaznamy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOperZaznamy.Name = "tsbOperZaznamy"
        Me.tsbOperZaznamy.Size = New System.Drawing.Size(24, 24)
        Me.tsbOperZaznamy.Text = "Sestavení XML operativních záznamů"
        '
        'tsbSestaveniXMLPKZ
        '
        Me.tsbSestaveniXMLPKZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSestaveniXMLPKZ.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PomocneKonsolidacniZaznamy
        Me.tsbSestaveniXMLPKZ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSestaveniXMLPKZ.Name = "tsbSestaveniXMLPKZ"
        Me.tsbSestaveniXMLPKZ.Size = New System.Drawing.Size(24, 24)
        Me.tsbSestaveniXMLPKZ.Text = "Sestavení XML pomocných konsolidačních záznamů"
        '
        'tsbXmlZpravy
        '
        Me.tsbXmlZpravy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbXmlZpravy.Image = CType(resources.GetObject("tsbXmlZpravy.Image"), System.Drawing.Image)
        Me.tsbXmlZpravy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbXmlZpravy.Name = "tsbXmlZpravy"
        Me.tsbXmlZpravy.Size = New System.Drawing.Size(24, 24)
        Me.tsbXmlZpravy.Text = "Přehled sestavených XML výkazů"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'tsbOdesilaniXML
        '
        Me.tsbOdesilaniXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOdesilaniXML.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.eps_closed1
        Me.tsbOdesilaniXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOdesilaniXML.Name = "tsbOdesilaniXML"
        Me.tsbOdesilaniXML.Size = New System.Drawing.Size(24, 24)
        Me.tsbOdesilaniXML.Text = "Odesílání XML do CSÚIS"
        '
        'tsbXmlObalky
        '
        Me.tsbXmlObalky.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbXmlObalky.Image = CType(resources.GetObject("tsbXmlObalky.Image"), System.Drawing.Image)
        Me.tsbXmlObalky.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbXmlObalky.Name = "tsbXmlObalky"
        Me.tsbXmlObalky.Size = New System.Drawing.Size(24, 24)
        Me.tsbXmlObalky.Text = "Přehled komunikačních obálek"
        '
        'tsbPrenosyLog
        '
        Me.tsbPrenosyLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrenosyLog.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ShowRulelines
        Me.tsbPrenosyLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrenosyLog.Name = "tsbPrenosyLog"
        Me.tsbPrenosyLog.Size = New System.Drawing.Size(24, 24)
        Me.tsbPrenosyLog.Text = "Záznamy o přenosech"
        Me.tsbPrenosyLog.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'tsbInboxZO
        '
        Me.tsbInboxZO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInboxZO.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.FillDown
        Me.tsbInboxZO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInboxZO.Name = "tsbInboxZO"
        Me.tsbInboxZO.Size = New System.Drawing.Size(24, 24)
        Me.tsbInboxZO.Text = "Inbox Zodpovědné Osoby"
        '
        'tsbInboxArchiv
        '
        Me.tsbInboxArchiv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInboxArchiv.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ArchivInboxu
        Me.tsbInboxArchiv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInboxArchiv.Name = "tsbInboxArchiv"
        Me.tsbInboxArchiv.Size = New System.Drawing.Size(24, 24)
        Me.tsbInboxArchiv.Text = "Archiv Inboxu"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'tsbRozpoctovaOpatreni
        '
        Me.tsbRozpoctovaOpatreni.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRozpoctovaOpatreni.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Rozpocet
        Me.tsbRozpoctovaOpatreni.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRozpoctovaOpatreni.Name = "tsbRozpoctovaOpatreni"
        Me.tsbRozpoctovaOpatreni.Size = New System.Drawing.Size(24, 24)
        Me.tsbRozpoctovaOpatreni.ToolTipText = "Rozpočtová opatření"
        '
        'tsbRezervaceRozpoctu
        '
        Me.tsbRezervaceRozpoctu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRezervaceRozpoctu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.RezervaceRozpoctu
        Me.tsbRezervaceRozpoctu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRezervaceRozpoctu.Name = "tsbRezervaceRozpoctu"
        Me.tsbRezervaceRozpoctu.Size = New System.Drawing.Size(24, 24)
        Me.tsbRezervaceRozpoctu.Text = "Rezervace rozpočtu"
        '
        'tsbRozpocetStavCerpani
        '
        Me.tsbRozpocetStavCerpani.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRozpocetStavCerpani.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.RozpocetCerpani
        Me.tsbRozpocetStavCerpani.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRozpocetStavCerpani.Name = "tsbRozpocetStavCerpani"
        Me.tsbRozpocetStavCerpani.Size = New System.Drawing.Size(24, 24)
        Me.tsbRozpocetStavCerpani.Text = "Stav a čerpání rozpočtu"
        '
        'tsbPreuctovaniSkutecnosti
        '
        Me.tsbPreuctovaniSkutecnosti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreuctovaniSkutecnosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PreuctSkut
        Me.tsbPreuctovaniSkutecnosti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreuctovaniSkutecnosti.Name = "tsbPreuctovaniSkutecnosti"
        Me.tsbPreuctovaniSkutecnosti.Size = New System.Drawing.Size(24, 24)
        Me.tsbPreuctovaniSkutecnosti.Text = "Přeúčtování skutečnosti"
        '
        'tsbRozpocetInboxRisre
        '
        Me.tsbRozpocetInboxRisre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRozpocetInboxRisre.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.InboxRisre
        Me.tsbRozpocetInboxRisre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRozpocetInboxRisre.Name = "tsbRozpocetInboxRisre"
        Me.tsbRozpocetInboxRisre.Size = New System.Drawing.Size(24, 24)
        Me.tsbRozpocetInboxRisre.Text = "Inbox RISRE"
        Me.tsbRozpocetInboxRisre.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 27)
        '
        'tsbZodpovedneOsoby
        '
        Me.tsbZodpovedneOsoby.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZodpovedneOsoby.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ZoNzo
        Me.tsbZodpovedneOsoby.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZodpovedneOsoby.Name = "tsbZodpovedneOsoby"
        Me.tsbZodpovedneOsoby.Size = New System.Drawing.Size(24, 24)
        Me.tsbZodpovedneOsoby.Text = "Zodpovědné osoby"
        '
        'tsbUdalosti
        '
        Me.tsbUdalosti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUdalosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.SychronizeListHS
        Me.tsbUdalosti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUdalosti.Name = "tsbUdalosti"
        Me.tsbUdalosti.Size = New System.Drawing.Size(24, 24)
        Me.tsbUdalosti.Text = "Přehled událostí"
        '
        'tsbProtokolOPrenosech
        '
        Me.tsbProtokolOPrenosech.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProtokolOPrenosech.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PrenosZaznam
        Me.tsbProtokolOPrenosech.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProtokolOPrenosech.Name = "tsbProtokolOPrenosech"
        Me.tsbProtokolOPrenosech.Size = New System.Drawing.Size(24, 24)
        Me.tsbProtokolOPrenosech.Text = "Protokol o přenosech"
        '
        'tsbSluzbyVMonitor
        '
        Me.tsbSluzbyVMonitor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSluzbyVMonitor.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.VMonitor
        Me.tsbSluzbyVMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSluzbyVMonitor.Name = "tsbSluzbyVMonitor"
        Me.tsbSluzbyVMonitor.Size = New System.Drawing.Size(24, 24)
        Me.tsbSluzbyVMonitor.Text = "Služby V-Monitor"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'tsbNacteniXML
        '
        Me.tsbNacteniXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNacteniXML.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.OpenSelectedItemHS
        Me.tsbNacteniXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNacteniXML.Name = "tsbNacteniXML"
        Me.tsbNacteniXML.Size = New System.Drawing.Size(24, 24)
        Me.tsbNacteniXML.Text = "ToolStripButton1"
        Me.tsbNacteniXML.ToolTipText = "Načtení XML souborů"
        '
        'tsbVystupTextuPrilohy
        '
        Me.tsbVystupTextuPrilohy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVystupTextuPrilohy.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web_StyleSheet
        Me.tsbVystupTextuPrilohy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVystupTextuPrilohy.Name = "tsbVystupTextuPrilohy"
        Me.tsbVystupTextuPrilohy.Size = New System.Drawing.Size(24, 24)
        Me.tsbVystupTextuPrilohy.Text = "ToolStripButton1"
        Me.tsbVystupTextuPrilohy.ToolTipText = "Výstup textů přílohy (dávka 56)"
        '
        'tsbVystupJasu
        '
        Me.tsbVystupJasu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVystupJasu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.VystupJasu
        Me.tsbVystupJasu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVystupJasu.Name = "tsbVystupJasu"
        Me.tsbVystupJasu.Size = New System.Drawing.Size(24, 24)
        Me.tsbVystupJasu.Text = "Výstup speciálních výkazů"
        Me.tsbVystupJasu.ToolTipText = "Výstup speciálních výkazů"
        '
        'tsbPrehledNactenych
        '
        Me.tsbPrehledNactenych.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrehledNactenych.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ImportXMLHS
        Me.tsbPrehledNactenych.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrehledNactenych.Name = "tsbPrehledNactenych"
        Me.tsbPrehledNactenych.Size = New System.Drawing.Size(24, 24)
        Me.tsbPrehledNactenych.Text = "Přehled načtených XML"
        Me.tsbPrehledNactenych.ToolTipText = "Přehled načtených XML"
        Me.tsbPrehledNactenych.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'tsbMoznosti
        '
        Me.tsbMoznosti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMoznosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PropertiesHS
        Me.tsbMoznosti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMoznosti.Name = "tsbMoznosti"
        Me.tsbMoznosti.Size = New System.Drawing.Size(24, 24)
        Me.tsbMoznosti.Text = "Možnosti nastavení"
        '
        'tsbVybratMajitele
        '
        Me.tsbVybratMajitele.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVybratMajitele.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Home
        Me.tsbVybratMajitele.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVybratMajitele.Name = "tsbVybratMajitele"
        Me.tsbVybratMajitele.Size = New System.Drawing.Size(24, 24)
        Me.tsbVybratMajitele.Text = "Vybrat majitele"
        Me.tsbVybratMajitele.Visible = False
        '
        'tslZodpovednaOsoba
        '
        Me.tslZodpovednaOsoba.Name = "tslZodpovednaOsoba"
        Me.tslZodpovednaOsoba.Size = New System.Drawing.Size(26, 24)
        Me.tslZodpovednaOsoba.Text = "ZO:"
        Me.tslZodpovednaOsoba.ToolTipText = "Přihlášená Zodpovědná osoba"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 27)
        '
        'tsbListaOtevrenychOken
        '
        Me.tsbListaOtevrenychOken.CheckOnClick = True
        Me.tsbListaOtevrenychOken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbListaOtevrenychOken.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ListaOtevOken
        Me.tsbListaOtevrenychOken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbListaOtevrenychOken.Name = "tsbListaOtevrenychOken"
        Me.tsbListaOtevrenychOken.Size = New System.Drawing.Size(24, 24)
        Me.tsbListaOtevrenychOken.Text = "Lišta otevřených oken"
        '
        'tsbShowAktivniPozadi
        '
        Me.tsbShowAktivniPozadi.CheckOnClick = True
        Me.tsbShowAktivniPozadi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowAktivniPozadi.Image = CType(resources.GetObject("tsbShowAktivniPozadi.Image"), System.Drawing.Image)
        Me.tsbShowAktivniPozadi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowAktivniPozadi.Name = "tsbShowAktivniPozadi"
        Me.tsbShowAktivniPozadi.Size = New System.Drawing.Size(24, 24)
        Me.tsbShowAktivniPozadi.Text = "Zapíná/vypíná Aktivní plochu"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 27)
        '
        'tsbWinUsporadat
        '
        Me.tsbWinUsporadat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinUsporadat.Enabled = False
        Me.tsbWinUsporadat.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WUsporadat
        Me.tsbWinUsporadat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinUsporadat.Name = "tsbWinUsporadat"
        Me.tsbWinUsporadat.Size = New System.Drawing.Size(24, 24)
        Me.tsbWinUsporadat.Text = "Uspořádat okna"
        '
        'tsbWinMinimalizovat
        '
        Me.tsbWinMinimalizovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinMinimalizovat.Enabled = False
        Me.tsbWinMinimalizovat.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WMinimalizovatVse
        Me.tsbWinMinimalizovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinMinimalizovat.Name = "tsbWinMinimalizovat"
        Me.tsbWinMinimalizovat.Size = New System.Drawing.Size(24, 24)
        Me.tsbWinMinimalizovat.Text = "Minimalizovat okna"
        '
        'tsbWinObnovit
        '
        Me.tsbWinObnovit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinObnovit.Enabled = False
        Me.tsbWinObnovit.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WObnovit
        Me.tsbWinObnovit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinObnovit.Name = "tsbWinObnovit"
        Me.tsbWinObnovit.Size = New System.Drawing.Size(24, 24)
        Me.tsbWinObnovit.Text = "Obnovit okna"
        '
        'tsbWinZavritVse
        '
        Me.tsbWinZavritVse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinZavritVse.Enabled = False
        Me.tsbWinZavritVse.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WZavritVse
        Me.tsbWinZavritVse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinZavritVse.Name = "tsbWinZavritVse"
        Me.tsbWinZavritVse.Size = New System.Drawing.Size(24, 24)
        Me.tsbWinZavritVse.Text = "Vše zavřít"
        Me.tsbWinZavritVse.ToolTipText = "Zavřít všechna okna"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 27)
        '
        'tsbDokumentace
        '
        Me.tsbDokumentace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDokumentace.Image = CType(resources.GetObject("tsbDokumentace.Image"), System.Drawing.Image)
        Me.tsbDokumentace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDokumentace.Name = "tsbDokumentace"
        Me.tsbDokumentace.Size = New System.Drawing.Size(24, 24)
        Me.tsbDokumentace.Text = "Uživatelská příručka USP"
        '
        'tsbWebSP
        '
        Me.tsbWebSP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWebSP.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web
        Me.tsbWebSP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWebSP.Name = "tsbWebSP"
        Me.tsbWebSP.Size = New System.Drawing.Size(24, 24)
        Me.tsbWebSP.Text = "Web Státní pokladny"
        '
        'tsbHelpObsah
        '
        Me.tsbHelpObsah.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelpObsah.DoubleClickEnabled = True
        Me.tsbHelpObsah.Image = CType(resources.GetObject("tsbHelpObsah.Image"), System.Drawing.Image)
        Me.tsbHelpObsah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelpObsah.Name = "tsbHelpObsah"
        Me.tsbHelpObsah.Size = New System.Drawing.Size(24, 24)
        Me.tsbHelpObsah.Text = "Obsah nápovědy"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'StatusStrip
        '
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tssVerze, Me.tssObdobiUCA, Me.tssUzivatel, Me.tssServerDb, Me.tssDatum, Me.tssCas})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 89)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip.Size = New System.Drawing.Size(685, 24)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tssStatus
        '
        Me.tssStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(361, 19)
        Me.tssStatus.Spring = True
        Me.tssStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssVerze
        '
        Me.tssVerze.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssVerze.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssVerze.Name = "tssVerze"
        Me.tssVerze.Size = New System.Drawing.Size(62, 19)
        Me.tssVerze.Text = "Verze USP"
        Me.tssVerze.ToolTipText = "Aktuální verze úlohy"
        '
        'tssObdobiUCA
        '
        Me.tssObdobiUCA.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssObdobiUCA.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssObdobiUCA.Name = "tssObdobiUCA"
        Me.tssObdobiUCA.Size = New System.Drawing.Size(75, 19)
        Me.tssObdobiUCA.Text = "ObdobíUCA"
        Me.tssObdobiUCA.ToolTipText = "Období v účetnictví"
        '
        'tssUzivatel
        '
        Me.tssUzivatel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssUzivatel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssUzivatel.Name = "tssUzivatel"
        Me.tssUzivatel.Size = New System.Drawing.Size(52, 19)
        Me.tssUzivatel.Text = "Uživatel"
        Me.tssUzivatel.ToolTipText = "Přihlášený uživatel"
        '
        'tssServerDb
        '
        Me.tssServerDb.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssServerDb.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssServerDb.Name = "tssServerDb"
        Me.tssServerDb.Size = New System.Drawing.Size(43, 19)
        Me.tssServerDb.Text = "Server"
        Me.tssServerDb.ToolTipText = "Aktuální databáze a server"
        '
        'tssDatum
        '
        Me.tssDatum.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssDatum.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssDatum.Name = "tssDatum"
        Me.tssDatum.Size = New System.Drawing.Size(47, 19)
        Me.tssDatum.Text = "Datum"
        Me.tssDatum.ToolTipText = "Aktuální datum"
        '
        'tssCas
        '
        Me.tssCas.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssCas.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssCas.Name = "tssCas"
        Me.tssCas.Size = New System.Drawing.Size(30, 19)
        Me.tssCas.Text = "Čas"
        Me.tssCas.ToolTipText = "Aktuální čas"
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        '
        'tmrTimerCas
        '
        Me.tmrTimerCas.Enabled = True
        Me.tmrTimerCas.Interval = 500
        '
        'hlpProvider
        '
        Me.hlpProvider.HelpNamespace = ""
        '
        'tspOpenedWins
        '
        Me.tspOpenedWins.Dock = System.Windows.Forms.DockStyle.Left
        Me.tspOpenedWins.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspOpenedWins.Location = New System.Drawing.Point(0, 0)
        Me.tspOpenedWins.Name = "tspOpenedWins"
        Me.tspOpenedWins.Size = New System.Drawing.Size(26, 89)
        Me.tspOpenedWins.TabIndex = 9
        '
        'cmsMenuOpenedWins
        '
        Me.cmsMenuOpenedWins.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenuOpenedWins.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormAktivovat, Me.mnuFormMinimalizovat, Me.mnuFormObnovit, Me.mnuFormMaximalizovat, Me.mnuSeparator, Me.mnuFormZavrit, Me.mnuFormZavritVse})
        Me.cmsMenuOpenedWins.Name = "cmsMenuOpenedWins"
        Me.cmsMenuOpenedWins.Size = New System.Drawing.Size(152, 142)
        '
        'mnuFormAktivovat
        '
        Me.mnuFormAktivovat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFormAktivovat.Name = "mnuFormAktivovat"
        Me.mnuFormAktivovat.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormAktivovat.Text = "Aktivovat"
        '
        'mnuFormMinimalizovat
        '
        Me.mnuFormMinimalizovat.Name = "mnuFormMinimalizovat"
        Me.mnuFormMinimalizovat.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormMinimalizovat.Text = "Minimalizovat"
        '
        'mnuFormObnovit
        '
        Me.mnuFormObnovit.Name = "mnuFormObnovit"
        Me.mnuFormObnovit.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormObnovit.Text = "Obnovit"
        '
        'mnuFormMaximalizovat
        '
        Me.mnuFormMaximalizovat.Name = "mnuFormMaximalizovat"
        Me.mnuFormMaximalizovat.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormMaximalizovat.Text = "Maximalizovat"
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Size = New System.Drawing.Size(148, 6)
        '
        'mnuFormZavrit
        '
        Me.mnuFormZavrit.Name = "mnuFormZavrit"
        Me.mnuFormZavrit.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormZavrit.Text = "Zavřít"
        '
        'mnuFormZavritVse
        '
        Me.mnuFormZavritVse.Name = "mnuFormZavritVse"
        Me.mnuFormZavritVse.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormZavritVse.Text = "Zavřít vše"
        '
        'imlIkony
        '
        Me.imlIkony.ImageStream = CType(resources.GetObject("imlIkony.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIkony.TransparentColor = System.Drawing.Color.Transparent
        Me.imlIkony.Images.SetKeyName(0, "Sestaveni.bmp")
        Me.imlIkony.Images.SetKeyName(1, "OperZaznamy.bmp")
        Me.imlIkony.Images.SetKeyName(2, "SeznamZprav.bmp")
        Me.imlIkony.Images.SetKeyName(3, "Odesilani.bmp")
        Me.imlIkony.Images.SetKeyName(4, "SeznamObalek.bmp")
        Me.imlIkony.Images.SetKeyName(5, "Inbox.bmp")
        Me.imlIkony.Images.SetKeyName(6, "ZoNzo.bmp")
        Me.imlIkony.Images.SetKeyName(7, "SeznamUdalosti.bmp")
        Me.imlIkony.Images.SetKeyName(8, "NacteniXML.bmp")
        Me.imlIkony.Images.SetKeyName(9, "VystupDavky.bmp")
        Me.imlIkony.Images.SetKeyName(10, "VystupJasu.bmp")
        Me.imlIkony.Images.SetKeyName(11, "ArchivInboxu.bmp")
        Me.imlIkony.Images.SetKeyName(12, "PrenosZaznam.bmp")
        Me.imlIkony.Images.SetKeyName(13, "Rozpocet.bmp")
        Me.imlIkony.Images.SetKeyName(14, "RezervaceRozpoctu.png")
        Me.imlIkony.Images.SetKeyName(15, "VMonitor.png")
        Me.imlIkony.Images.SetKeyName(16, "DavkaRezervace.png")
        Me.imlIkony.Images.SetKeyName(17, "RozpocetCerpani.png")
        Me.imlIkony.Images.SetKeyName(18, "InboxRisre.png")
        Me.imlIkony.Images.SetKeyName(19, "PreuctSkut.png")
        Me.imlIkony.Images.SetKeyName(20, "PomocneKonsolidacniZaznamy.bmp")
        Me.imlIkony.Images.SetKeyName(21, "PrenosBankovniUcet.bmp")
        '
        'tmrTimerDashboard
        '
        Me.tmrTimerDashboard.Enabled = True
        Me.tmrTimerDashboard.Interval = 60000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'ToolStripMenuBtns
        '
        Me.ToolStripMenuBtns.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripMenuBtns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMnuSestaveniXML, Me.tsbMnuOperZaznamy, Me.tsbMnuSestaveniXMLPKZ, Me.tsbMnuXmlZpravy, Me.ToolStripSeparator13, Me.tsbMnuOdesilaniXML, Me.tsbMnuXmlObalky, Me.tsbMnuPrenosyLog, Me.ToolStripSeparator14, Me.tsbMnuInboxZO, Me.tsbMnuInboxArchiv, Me.ToolStripSeparator15, Me.tsbMnuRozpoctovaOpatreni, Me.tsbMnuRezervaceRozpoctu, Me.tsbMnuRozpocetStavCerpani, Me.tsbMnuPreuctovaniSkutecnosti, Me.tsbMnuRozpocetInboxRisre, Me.ToolStripSeparator16, Me.tsbMnuZodpovedneOsoby, Me.tsbMnuUdalosti, Me.tsbMnuProtokolOPrenosech, Me.tsbMnuSluzbyVMonitor, Me.ToolStripSeparator17, Me.tsbMnuNacteniXML, Me.tsbMnuVystupTextuPrilohy, Me.tsbMnuVystupJasu, Me.tsbMnuPrehledNactenych, Me.ToolStripSeparator18, Me.tsbMnuMoznosti, Me.tsbMnuVybratMajitele, Me.tslMnuZodpovednaOsoba, Me.ToolStripSeparator19, Me.tsbMnuListaOtevrenychOken, Me.tsbMnuShowAktivniPozadi, Me.ToolStripSeparator20, Me.tsbMnuWinUsporadat, Me.tsbMnuWinMinimalizovat, Me.tsbMnuWinObnovit, Me.tsbMnuWinZavritVse, Me.ToolStripSeparator21, Me.tsbMnuDokumentace, Me.tsbMnuWebSP, Me.tsbMnuHelpObsah, Me.ToolStripSeparator22})
        Me.ToolStripMenuBtns.Location = New System.Drawing.Point(26, 51)
        Me.ToolStripMenuBtns.Name = "ToolStripMenuBtns"
        Me.ToolStripMenuBtns.Size = New System.Drawing.Size(1221, 25)
        Me.ToolStripMenuBtns.TabIndex = 10
        Me.ToolStripMenuBtns.TabStop = True
        Me.ToolStripMenuBtns.Visible = False
        '
        'tsbMnuSestaveniXML
        '
        Me.tsbMnuSestaveniXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuSestaveniXML.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsbMnuSestaveniXML.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Sestaveni
        Me.tsbMnuSestaveniXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuSestaveniXML.Name = "tsbMnuSestaveniXML"
        Me.tsbMnuSestaveniXML.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuSestaveniXML.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuSestaveniXML.Text = "Sestavení XML výkazů"
        Me.tsbMnuSestaveniXML.ToolTipText = "Sestavení XML výkazů"
        '
        'tsbMnuOperZaznamy
        '
        Me.tsbMnuOperZaznamy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuOperZaznamy.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsbMnuOperZaznamy.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Legend
        Me.tsbMnuOperZaznamy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuOperZaznamy.Name = "tsbMnuOperZaznamy"
        Me.tsbMnuOperZaznamy.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuOperZaznamy.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuOperZaznamy.Text = "Sestavení XML operativních záznamů"
        Me.tsbMnuOperZaznamy.ToolTipText = "Sestavení XML operativních záznamů"
        '
        'tsbMnuSestaveniXMLPKZ
        '
        Me.tsbMnuSestaveniXMLPKZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuSestaveniXMLPKZ.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsbMnuSestaveniXMLPKZ.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PomocneKonsolidacniZaznamy
        Me.tsbMnuSestaveniXMLPKZ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuSestaveniXMLPKZ.Name = "tsbMnuSestaveniXMLPKZ"
        Me.tsbMnuSestaveniXMLPKZ.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuSestaveniXMLPKZ.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuSestaveniXMLPKZ.Text = "Sestavení XML pomocných konsolidačních záznamů"
        Me.tsbMnuSestaveniXMLPKZ.ToolTipText = "Sestavení XML pomocných konsolidačních záznamů"
        '
        'tsbMnuXmlZpravy
        '
        Me.tsbMnuXmlZpravy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuXmlZpravy.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsbMnuXmlZpravy.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.SeznamZprav
        Me.tsbMnuXmlZpravy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuXmlZpravy.Name = "tsbMnuXmlZpravy"
        Me.tsbMnuXmlZpravy.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuXmlZpravy.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuXmlZpravy.Text = "Přehled sestavených XML výkazů"
        Me.tsbMnuXmlZpravy.ToolTipText = "Přehled sestavených XML výkazů"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuOdesilaniXML
        '
        Me.tsbMnuOdesilaniXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuOdesilaniXML.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.eps_closed1
        Me.tsbMnuOdesilaniXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuOdesilaniXML.Name = "tsbMnuOdesilaniXML"
        Me.tsbMnuOdesilaniXML.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuOdesilaniXML.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuOdesilaniXML.Text = "Odesílání XML do CSÚIS"
        Me.tsbMnuOdesilaniXML.ToolTipText = "Odesílání XML do CSÚIS"
        '
        'tsbMnuXmlObalky
        '
        Me.tsbMnuXmlObalky.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuXmlObalky.Image = CType(resources.GetObject("tsbMnuXmlObalky.Image"), System.Drawing.Image)
        Me.tsbMnuXmlObalky.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuXmlObalky.Name = "tsbMnuXmlObalky"
        Me.tsbMnuXmlObalky.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuXmlObalky.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuXmlObalky.Text = "Přehled komunikačních obálek"
        Me.tsbMnuXmlObalky.ToolTipText = "Přehled komunikačních obálek"
        '
        'tsbMnuPrenosyLog
        '
        Me.tsbMnuPrenosyLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuPrenosyLog.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ShowRulelines
        Me.tsbMnuPrenosyLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuPrenosyLog.Name = "tsbMnuPrenosyLog"
        Me.tsbMnuPrenosyLog.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuPrenosyLog.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuPrenosyLog.Text = "Záznamy o přenosech"
        Me.tsbMnuPrenosyLog.ToolTipText = "Záznamy o přenosech"
        Me.tsbMnuPrenosyLog.Visible = False
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuInboxZO
        '
        Me.tsbMnuInboxZO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuInboxZO.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.FillDown
        Me.tsbMnuInboxZO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuInboxZO.Name = "tsbMnuInboxZO"
        Me.tsbMnuInboxZO.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuInboxZO.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuInboxZO.Text = "Inbox Zodpovědné Osoby"
        Me.tsbMnuInboxZO.ToolTipText = "Inbox Zodpovědné Osoby"
        '
        'tsbMnuInboxArchiv
        '
        Me.tsbMnuInboxArchiv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuInboxArchiv.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ArchivInboxu
        Me.tsbMnuInboxArchiv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuInboxArchiv.Name = "tsbMnuInboxArchiv"
        Me.tsbMnuInboxArchiv.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuInboxArchiv.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuInboxArchiv.Text = "Archiv Inboxu"
        Me.tsbMnuInboxArchiv.ToolTipText = "Archiv Inboxu"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuRozpoctovaOpatreni
        '
        Me.tsbMnuRozpoctovaOpatreni.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuRozpoctovaOpatreni.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Rozpocet
        Me.tsbMnuRozpoctovaOpatreni.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuRozpoctovaOpatreni.Name = "tsbMnuRozpoctovaOpatreni"
        Me.tsbMnuRozpoctovaOpatreni.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuRozpoctovaOpatreni.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuRozpoctovaOpatreni.Text = "Rozpočtová opatření"
        Me.tsbMnuRozpoctovaOpatreni.ToolTipText = "Rozpočtová opatření"
        '
        'tsbMnuRezervaceRozpoctu
        '
        Me.tsbMnuRezervaceRozpoctu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuRezervaceRozpoctu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.RezervaceRozpoctu
        Me.tsbMnuRezervaceRozpoctu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuRezervaceRozpoctu.Name = "tsbMnuRezervaceRozpoctu"
        Me.tsbMnuRezervaceRozpoctu.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuRezervaceRozpoctu.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuRezervaceRozpoctu.Text = "Rezervace rozpočtu"
        Me.tsbMnuRezervaceRozpoctu.ToolTipText = "Rezervace rozpočtu"
        '
        'tsbMnuRozpocetStavCerpani
        '
        Me.tsbMnuRozpocetStavCerpani.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuRozpocetStavCerpani.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.RozpocetCerpani
        Me.tsbMnuRozpocetStavCerpani.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuRozpocetStavCerpani.Name = "tsbMnuRozpocetStavCerpani"
        Me.tsbMnuRozpocetStavCerpani.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuRozpocetStavCerpani.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuRozpocetStavCerpani.Text = "Stav a čerpání rozpočtu"
        Me.tsbMnuRozpocetStavCerpani.ToolTipText = "Stav a čerpání rozpočtu"
        '
        'tsbMnuPreuctovaniSkutecnosti
        '
        Me.tsbMnuPreuctovaniSkutecnosti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuPreuctovaniSkutecnosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PreuctSkut
        Me.tsbMnuPreuctovaniSkutecnosti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuPreuctovaniSkutecnosti.Name = "tsbMnuPreuctovaniSkutecnosti"
        Me.tsbMnuPreuctovaniSkutecnosti.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuPreuctovaniSkutecnosti.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuPreuctovaniSkutecnosti.Text = "Přeúčtování skutečnosti"
        Me.tsbMnuPreuctovaniSkutecnosti.ToolTipText = "Přeúčtování skutečnosti"
        '
        'tsbMnuRozpocetInboxRisre
        '
        Me.tsbMnuRozpocetInboxRisre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuRozpocetInboxRisre.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.InboxRisre
        Me.tsbMnuRozpocetInboxRisre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuRozpocetInboxRisre.Name = "tsbMnuRozpocetInboxRisre"
        Me.tsbMnuRozpocetInboxRisre.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuRozpocetInboxRisre.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuRozpocetInboxRisre.Text = "Inbox RISRE"
        Me.tsbMnuRozpocetInboxRisre.ToolTipText = "Inbox RISRE"
        Me.tsbMnuRozpocetInboxRisre.Visible = False
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuZodpovedneOsoby
        '
        Me.tsbMnuZodpovedneOsoby.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuZodpovedneOsoby.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ZoNzo
        Me.tsbMnuZodpovedneOsoby.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuZodpovedneOsoby.Name = "tsbMnuZodpovedneOsoby"
        Me.tsbMnuZodpovedneOsoby.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuZodpovedneOsoby.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuZodpovedneOsoby.Text = "Zodpovědné osoby"
        Me.tsbMnuZodpovedneOsoby.ToolTipText = "Zodpovědné osoby"
        '
        'tsbMnuUdalosti
        '
        Me.tsbMnuUdalosti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuUdalosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.SychronizeListHS
        Me.tsbMnuUdalosti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuUdalosti.Name = "tsbMnuUdalosti"
        Me.tsbMnuUdalosti.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuUdalosti.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuUdalosti.Text = "Přehled událostí"
        Me.tsbMnuUdalosti.ToolTipText = "Přehled událostí"
        '
        'tsbMnuProtokolOPrenosech
        '
        Me.tsbMnuProtokolOPrenosech.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuProtokolOPrenosech.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PrenosZaznam
        Me.tsbMnuProtokolOPrenosech.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuProtokolOPrenosech.Name = "tsbMnuProtokolOPrenosech"
        Me.tsbMnuProtokolOPrenosech.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuProtokolOPrenosech.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuProtokolOPrenosech.Text = "Protokol o přenosech"
        Me.tsbMnuProtokolOPrenosech.ToolTipText = "Protokol o přenosech"
        '
        'tsbMnuSluzbyVMonitor
        '
        Me.tsbMnuSluzbyVMonitor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuSluzbyVMonitor.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.VMonitor
        Me.tsbMnuSluzbyVMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuSluzbyVMonitor.Name = "tsbMnuSluzbyVMonitor"
        Me.tsbMnuSluzbyVMonitor.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuSluzbyVMonitor.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuSluzbyVMonitor.Text = "Služby V-Monitor"
        Me.tsbMnuSluzbyVMonitor.ToolTipText = "Služby V-Monitor"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuNacteniXML
        '
        Me.tsbMnuNacteniXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuNacteniXML.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.OpenSelectedItemHS
        Me.tsbMnuNacteniXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuNacteniXML.Name = "tsbMnuNacteniXML"
        Me.tsbMnuNacteniXML.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuNacteniXML.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuNacteniXML.Text = "Načtení XML souborů"
        Me.tsbMnuNacteniXML.ToolTipText = "Načtení XML souborů"
        '
        'tsbMnuVystupTextuPrilohy
        '
        Me.tsbMnuVystupTextuPrilohy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuVystupTextuPrilohy.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web_StyleSheet
        Me.tsbMnuVystupTextuPrilohy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuVystupTextuPrilohy.Name = "tsbMnuVystupTextuPrilohy"
        Me.tsbMnuVystupTextuPrilohy.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuVystupTextuPrilohy.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuVystupTextuPrilohy.Text = "Výstup textů přílohy (dávka 56)"
        Me.tsbMnuVystupTextuPrilohy.ToolTipText = "Výstup textů přílohy (dávka 56)"
        '
        'tsbMnuVystupJasu
        '
        Me.tsbMnuVystupJasu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuVystupJasu.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.VystupJasu
        Me.tsbMnuVystupJasu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuVystupJasu.Name = "tsbMnuVystupJasu"
        Me.tsbMnuVystupJasu.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuVystupJasu.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuVystupJasu.Text = "Výstup speciálních výkazů"
        Me.tsbMnuVystupJasu.ToolTipText = "Výstup speciálních výkazů"
        '
        'tsbMnuPrehledNactenych
        '
        Me.tsbMnuPrehledNactenych.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuPrehledNactenych.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ImportXMLHS
        Me.tsbMnuPrehledNactenych.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuPrehledNactenych.Name = "tsbMnuPrehledNactenych"
        Me.tsbMnuPrehledNactenych.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuPrehledNactenych.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuPrehledNactenych.Text = "Přehled načtených XML"
        Me.tsbMnuPrehledNactenych.ToolTipText = "Přehled načtených XML"
        Me.tsbMnuPrehledNactenych.Visible = False
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuMoznosti
        '
        Me.tsbMnuMoznosti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuMoznosti.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.PropertiesHS
        Me.tsbMnuMoznosti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuMoznosti.Name = "tsbMnuMoznosti"
        Me.tsbMnuMoznosti.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuMoznosti.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuMoznosti.Text = "Možnosti nastavení"
        Me.tsbMnuMoznosti.ToolTipText = "Možnosti nastavení"
        '
        'tsbMnuVybratMajitele
        '
        Me.tsbMnuVybratMajitele.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuVybratMajitele.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Home
        Me.tsbMnuVybratMajitele.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuVybratMajitele.Name = "tsbMnuVybratMajitele"
        Me.tsbMnuVybratMajitele.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuVybratMajitele.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuVybratMajitele.Text = "Vybrat majitele"
        Me.tsbMnuVybratMajitele.ToolTipText = "Vybrat majitele"
        Me.tsbMnuVybratMajitele.Visible = False
        '
        'tslMnuZodpovednaOsoba
        '
        Me.tslMnuZodpovednaOsoba.Name = "tslMnuZodpovednaOsoba"
        Me.tslMnuZodpovednaOsoba.Size = New System.Drawing.Size(26, 22)
        Me.tslMnuZodpovednaOsoba.Text = "ZO:"
        Me.tslMnuZodpovednaOsoba.ToolTipText = "Přihlášená Zodpovědná osoba"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuListaOtevrenychOken
        '
        Me.tsbMnuListaOtevrenychOken.CheckOnClick = True
        Me.tsbMnuListaOtevrenychOken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuListaOtevrenychOken.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.ListaOtevOken
        Me.tsbMnuListaOtevrenychOken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuListaOtevrenychOken.Name = "tsbMnuListaOtevrenychOken"
        Me.tsbMnuListaOtevrenychOken.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuListaOtevrenychOken.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuListaOtevrenychOken.Text = "Lišta otevřených oken"
        Me.tsbMnuListaOtevrenychOken.ToolTipText = "Lišta otevřených oken"
        '
        'tsbMnuShowAktivniPozadi
        '
        Me.tsbMnuShowAktivniPozadi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsbMnuShowAktivniPozadi.CheckOnClick = True
        Me.tsbMnuShowAktivniPozadi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuShowAktivniPozadi.Image = CType(resources.GetObject("tsbMnuShowAktivniPozadi.Image"), System.Drawing.Image)
        Me.tsbMnuShowAktivniPozadi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuShowAktivniPozadi.Name = "tsbMnuShowAktivniPozadi"
        Me.tsbMnuShowAktivniPozadi.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuShowAktivniPozadi.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuShowAktivniPozadi.Text = "Zapíná/vypíná Aktivní plochu"
        Me.tsbMnuShowAktivniPozadi.ToolTipText = "Zapíná/vypíná Aktivní plochu"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuWinUsporadat
        '
        Me.tsbMnuWinUsporadat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuWinUsporadat.Enabled = False
        Me.tsbMnuWinUsporadat.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WUsporadat
        Me.tsbMnuWinUsporadat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuWinUsporadat.Name = "tsbMnuWinUsporadat"
        Me.tsbMnuWinUsporadat.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuWinUsporadat.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuWinUsporadat.Text = "Uspořádat okna"
        Me.tsbMnuWinUsporadat.ToolTipText = "Uspořádat okna"
        '
        'tsbMnuWinMinimalizovat
        '
        Me.tsbMnuWinMinimalizovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuWinMinimalizovat.Enabled = False
        Me.tsbMnuWinMinimalizovat.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WMinimalizovatVse
        Me.tsbMnuWinMinimalizovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuWinMinimalizovat.Name = "tsbMnuWinMinimalizovat"
        Me.tsbMnuWinMinimalizovat.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuWinMinimalizovat.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuWinMinimalizovat.Text = "Minimalizovat okna"
        Me.tsbMnuWinMinimalizovat.ToolTipText = "Minimalizovat okna"
        '
        'tsbMnuWinObnovit
        '
        Me.tsbMnuWinObnovit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuWinObnovit.Enabled = False
        Me.tsbMnuWinObnovit.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WObnovit
        Me.tsbMnuWinObnovit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuWinObnovit.Name = "tsbMnuWinObnovit"
        Me.tsbMnuWinObnovit.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuWinObnovit.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuWinObnovit.Text = "Obnovit okna"
        Me.tsbMnuWinObnovit.ToolTipText = "Obnovit okna"
        '
        'tsbMnuWinZavritVse
        '
        Me.tsbMnuWinZavritVse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuWinZavritVse.Enabled = False
        Me.tsbMnuWinZavritVse.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.WZavritVse
        Me.tsbMnuWinZavritVse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuWinZavritVse.Name = "tsbMnuWinZavritVse"
        Me.tsbMnuWinZavritVse.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuWinZavritVse.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuWinZavritVse.Text = "Vše zavřít"
        Me.tsbMnuWinZavritVse.ToolTipText = "Zavřít všechna okna"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMnuDokumentace
        '
        Me.tsbMnuDokumentace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuDokumentace.Image = CType(resources.GetObject("tsbMnuDokumentace.Image"), System.Drawing.Image)
        Me.tsbMnuDokumentace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuDokumentace.Name = "tsbMnuDokumentace"
        Me.tsbMnuDokumentace.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuDokumentace.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuDokumentace.Text = "Uživatelská příručka USP"
        Me.tsbMnuDokumentace.ToolTipText = "Uživatelská příručka USP"
        '
        'tsbMnuWebSP
        '
        Me.tsbMnuWebSP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuWebSP.Image = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.My.Resources.Resources.Web
        Me.tsbMnuWebSP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuWebSP.Name = "tsbMnuWebSP"
        Me.tsbMnuWebSP.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuWebSP.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuWebSP.Text = "Web Státní pokladny"
        Me.tsbMnuWebSP.ToolTipText = "Web Státní pokladny"
        '
        'tsbMnuHelpObsah
        '
        Me.tsbMnuHelpObsah.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMnuHelpObsah.DoubleClickEnabled = True
        Me.tsbMnuHelpObsah.Image = CType(resources.GetObject("tsbMnuHelpObsah.Image"), System.Drawing.Image)
        Me.tsbMnuHelpObsah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMnuHelpObsah.Name = "tsbMnuHelpObsah"
        Me.tsbMnuHelpObsah.Padding = New System.Windows.Forms.Padding(0)
        Me.tsbMnuHelpObsah.Size = New System.Drawing.Size(24, 25)
        Me.tsbMnuHelpObsah.Text = "Obsah nápovědy"
        Me.tsbMnuHelpObsah.ToolTipText = "Obsah nápovědy"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(685, 113)
        Me.Controls.Add(Me.ToolStripMenuBtns)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.tspOpenedWins)
        Me.Controls.Add(Me.StatusStrip)
        Me.hlpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "mdiMain"
        Me.hlpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Přenosy do účetnictví státu"
        Me.Controls.SetChildIndex(Me.StatusStrip, 0)
        Me.Controls.SetChildIndex(Me.tspOpenedWins, 0)
        Me.Controls.SetChildIndex(Me.MenuStrip, 0)
        Me.Controls.SetChildIndex(Me.ToolStrip, 0)
        Me.Controls.SetChildIndex(Me.ToolStripMenuBtns, 0)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.cmsMenuOpenedWins.ResumeLayout(False)
        Me.ToolStripMenuBtns.ResumeLayout(False)
        Me.ToolStripMenuBtns.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
