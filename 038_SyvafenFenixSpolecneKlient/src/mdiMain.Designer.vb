<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.VybratMajiteleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoOMajiteliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUlohaRestart = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ČíselníkyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.UdálostiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListaOtevrenychOken = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VšeMinimalizovatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VšeObnovitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DokumentaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UživatelskáPříručkaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpObsah = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpNovinky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAktualizaceNaWebu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.tssOddelovac1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbListaOtevrenychOken = New System.Windows.Forms.ToolStripButton
        Me.tssOddelovac2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbWinUsporadat = New System.Windows.Forms.ToolStripButton
        Me.tsbWinMinimalizovat = New System.Windows.Forms.ToolStripButton
        Me.tsbWinObnovit = New System.Windows.Forms.ToolStripButton
        Me.tsbWinZavritVse = New System.Windows.Forms.ToolStripButton
        Me.tssOddelovac3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbDokumentace = New System.Windows.Forms.ToolStripButton
        Me.tsbHelpObsah = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssVerze = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssObdobiUCA = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssUzivatel = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssServerDb = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssDatum = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssCas = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.hlpProvider = New System.Windows.Forms.HelpProvider
        Me.tspOpenedWins = New System.Windows.Forms.ToolStrip
        Me.cmsMenuOpenedWins = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuFormAktivovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormMinimalizovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormObnovit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormMaximalizovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFormZavrit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.cmsMenuOpenedWins.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ČíselníkyToolStripMenuItem, Me.ToolsMenu, Me.WindowsMenu, Me.DokumentaceToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(949, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.VybratMajiteleToolStripMenuItem, Me.InfoOMajiteliToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuUlohaRestart, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(50, 20)
        Me.FileMenu.Text = "Úlo&ha"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(164, 6)
        Me.ToolStripMenuItem5.Visible = False
        '
        'VybratMajiteleToolStripMenuItem
        '
        Me.VybratMajiteleToolStripMenuItem.Name = "VybratMajiteleToolStripMenuItem"
        Me.VybratMajiteleToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.VybratMajiteleToolStripMenuItem.Text = "&Vybrat majitele"
        Me.VybratMajiteleToolStripMenuItem.Visible = False
        '
        'InfoOMajiteliToolStripMenuItem
        '
        Me.InfoOMajiteliToolStripMenuItem.Name = "InfoOMajiteliToolStripMenuItem"
        Me.InfoOMajiteliToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.InfoOMajiteliToolStripMenuItem.Text = "&Info o majiteli"
        Me.InfoOMajiteliToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(164, 6)
        '
        'mnuUlohaRestart
        '
        Me.mnuUlohaRestart.Name = "mnuUlohaRestart"
        Me.mnuUlohaRestart.Size = New System.Drawing.Size(167, 22)
        Me.mnuUlohaRestart.Text = "&Restartovat úlohu"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ExitToolStripMenuItem.Text = "U&končit úlohu"
        '
        'ČíselníkyToolStripMenuItem
        '
        Me.ČíselníkyToolStripMenuItem.Name = "ČíselníkyToolStripMenuItem"
        Me.ČíselníkyToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ČíselníkyToolStripMenuItem.Text = "Číse&lníky"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.UdálostiToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(63, 20)
        Me.ToolsMenu.Text = "Nástro&je"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(163, 6)
        '
        'UdálostiToolStripMenuItem
        '
        Me.UdálostiToolStripMenuItem.Name = "UdálostiToolStripMenuItem"
        Me.UdálostiToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.UdálostiToolStripMenuItem.Text = "Evidence &událostí"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(163, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowToolbar, Me.mnuShowStatus, Me.mnuListaOtevrenychOken})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItem4.Text = "&Zobrazit"
        '
        'mnuShowToolbar
        '
        Me.mnuShowToolbar.Checked = True
        Me.mnuShowToolbar.CheckOnClick = True
        Me.mnuShowToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowToolbar.Name = "mnuShowToolbar"
        Me.mnuShowToolbar.Size = New System.Drawing.Size(189, 22)
        Me.mnuShowToolbar.Text = "&Toolbar"
        '
        'mnuShowStatus
        '
        Me.mnuShowStatus.Checked = True
        Me.mnuShowStatus.CheckOnClick = True
        Me.mnuShowStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowStatus.Name = "mnuShowStatus"
        Me.mnuShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.mnuShowStatus.Text = "&Status Bar"
        '
        'mnuListaOtevrenychOken
        '
        Me.mnuListaOtevrenychOken.CheckOnClick = True
        Me.mnuListaOtevrenychOken.Name = "mnuListaOtevrenychOken"
        Me.mnuListaOtevrenychOken.Size = New System.Drawing.Size(189, 22)
        Me.mnuListaOtevrenychOken.Text = "&Lišta otevřených oken"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.OptionsToolStripMenuItem.Text = "&Nastavení"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.VšeMinimalizovatToolStripMenuItem, Me.VšeObnovitToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(47, 20)
        Me.WindowsMenu.Text = "&Okna"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CascadeToolStripMenuItem.Text = "&Uspořádat"
        '
        'VšeMinimalizovatToolStripMenuItem
        '
        Me.VšeMinimalizovatToolStripMenuItem.Name = "VšeMinimalizovatToolStripMenuItem"
        Me.VšeMinimalizovatToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.VšeMinimalizovatToolStripMenuItem.Text = "Vše &minimalizovat"
        '
        'VšeObnovitToolStripMenuItem
        '
        Me.VšeObnovitToolStripMenuItem.Name = "VšeObnovitToolStripMenuItem"
        Me.VšeObnovitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.VšeObnovitToolStripMenuItem.Text = "Vše &obnovit"
        '
        'CloseAllToolStripMenuItem
        '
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
        'DokumentaceToolStripMenuItem
        '
        Me.DokumentaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UživatelskáPříručkaToolStripMenuItem1})
        Me.DokumentaceToolStripMenuItem.Name = "DokumentaceToolStripMenuItem"
        Me.DokumentaceToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.DokumentaceToolStripMenuItem.Text = "&Dokumentace"
        '
        'UživatelskáPříručkaToolStripMenuItem1
        '
        Me.UživatelskáPříručkaToolStripMenuItem1.Name = "UživatelskáPříručkaToolStripMenuItem1"
        Me.UživatelskáPříručkaToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.UživatelskáPříručkaToolStripMenuItem1.Text = "&Uživatelská příručka"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpObsah, Me.HelpIndex, Me.HelpSearch, Me.HelpNovinky, Me.mnuAktualizaceNaWebu, Me.ToolStripSeparator8, Me.HelpAbout})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(73, 20)
        Me.HelpMenu.Text = "&Nápověda"
        '
        'HelpObsah
        '
        Me.HelpObsah.Name = "HelpObsah"
        Me.HelpObsah.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.HelpObsah.Size = New System.Drawing.Size(194, 22)
        Me.HelpObsah.Text = "&Obsah"
        '
        'HelpIndex
        '
        Me.HelpIndex.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpIndex.Name = "HelpIndex"
        Me.HelpIndex.Size = New System.Drawing.Size(194, 22)
        Me.HelpIndex.Text = "&Index"
        '
        'HelpSearch
        '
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
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssOddelovac1, Me.tsbListaOtevrenychOken, Me.tssOddelovac2, Me.tsbWinUsporadat, Me.tsbWinMinimalizovat, Me.tsbWinObnovit, Me.tsbWinZavritVse, Me.tssOddelovac3, Me.tsbDokumentace, Me.tsbHelpObsah})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(949, 25)
        Me.ToolStrip.TabIndex = 6
        '
        'tssOddelovac1
        '
        Me.tssOddelovac1.Name = "tssOddelovac1"
        Me.tssOddelovac1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbListaOtevrenychOken
        '
        Me.tsbListaOtevrenychOken.CheckOnClick = True
        Me.tsbListaOtevrenychOken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbListaOtevrenychOken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbListaOtevrenychOken.Name = "tsbListaOtevrenychOken"
        Me.tsbListaOtevrenychOken.Size = New System.Drawing.Size(23, 22)
        Me.tsbListaOtevrenychOken.Text = "Lišta otevřených oken"
        '
        'tssOddelovac2
        '
        Me.tssOddelovac2.Name = "tssOddelovac2"
        Me.tssOddelovac2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbWinUsporadat
        '
        Me.tsbWinUsporadat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinUsporadat.Enabled = False
        Me.tsbWinUsporadat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinUsporadat.Name = "tsbWinUsporadat"
        Me.tsbWinUsporadat.Size = New System.Drawing.Size(23, 22)
        Me.tsbWinUsporadat.Text = "Uspořádat okna"
        '
        'tsbWinMinimalizovat
        '
        Me.tsbWinMinimalizovat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinMinimalizovat.Enabled = False
        Me.tsbWinMinimalizovat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinMinimalizovat.Name = "tsbWinMinimalizovat"
        Me.tsbWinMinimalizovat.Size = New System.Drawing.Size(23, 22)
        Me.tsbWinMinimalizovat.Text = "Minimalizovat okna"
        '
        'tsbWinObnovit
        '
        Me.tsbWinObnovit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinObnovit.Enabled = False
        Me.tsbWinObnovit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinObnovit.Name = "tsbWinObnovit"
        Me.tsbWinObnovit.Size = New System.Drawing.Size(23, 22)
        Me.tsbWinObnovit.Text = "Obnovit okna"
        '
        'tsbWinZavritVse
        '
        Me.tsbWinZavritVse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWinZavritVse.Enabled = False
        Me.tsbWinZavritVse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWinZavritVse.Name = "tsbWinZavritVse"
        Me.tsbWinZavritVse.Size = New System.Drawing.Size(23, 22)
        Me.tsbWinZavritVse.Text = "Vše zavřít"
        Me.tsbWinZavritVse.ToolTipText = "Zavřít všechna okna"
        '
        'tssOddelovac3
        '
        Me.tssOddelovac3.Name = "tssOddelovac3"
        Me.tssOddelovac3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDokumentace
        '
        Me.tsbDokumentace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDokumentace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDokumentace.Name = "tsbDokumentace"
        Me.tsbDokumentace.Size = New System.Drawing.Size(23, 22)
        Me.tsbDokumentace.Text = "Uživatelská příručka USP"
        '
        'tsbHelpObsah
        '
        Me.tsbHelpObsah.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelpObsah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelpObsah.Name = "tsbHelpObsah"
        Me.tsbHelpObsah.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelpObsah.Text = "Obsah nápovědy"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tssVerze, Me.tssObdobiUCA, Me.tssUzivatel, Me.tssServerDb, Me.tssDatum, Me.tssCas})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 603)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip.Size = New System.Drawing.Size(949, 24)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tssStatus
        '
        Me.tssStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(616, 19)
        Me.tssStatus.Spring = True
        Me.tssStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssVerze
        '
        Me.tssVerze.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssVerze.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssVerze.Name = "tssVerze"
        Me.tssVerze.Size = New System.Drawing.Size(71, 19)
        Me.tssVerze.Text = "Verze úlohy"
        Me.tssVerze.ToolTipText = "Aktuální verze úlohy"
        '
        'tssObdobiUCA
        '
        Me.tssObdobiUCA.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssObdobiUCA.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssObdobiUCA.Name = "tssObdobiUCA"
        Me.tssObdobiUCA.Size = New System.Drawing.Size(75, 19)
        Me.tssObdobiUCA.Text = "ObdobíUCA"
        Me.tssObdobiUCA.ToolTipText = "Období v účetnictví"
        '
        'tssUzivatel
        '
        Me.tssUzivatel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssUzivatel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssUzivatel.Name = "tssUzivatel"
        Me.tssUzivatel.Size = New System.Drawing.Size(52, 19)
        Me.tssUzivatel.Text = "Uživatel"
        Me.tssUzivatel.ToolTipText = "Přihlášený uživatel"
        '
        'tssServerDb
        '
        Me.tssServerDb.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssServerDb.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssServerDb.Name = "tssServerDb"
        Me.tssServerDb.Size = New System.Drawing.Size(43, 19)
        Me.tssServerDb.Text = "Server"
        Me.tssServerDb.ToolTipText = "Aktuální databáze a server"
        '
        'tssDatum
        '
        Me.tssDatum.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssDatum.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tssDatum.Name = "tssDatum"
        Me.tssDatum.Size = New System.Drawing.Size(47, 19)
        Me.tssDatum.Text = "Datum"
        Me.tssDatum.ToolTipText = "Aktuální datum"
        '
        'tssCas
        '
        Me.tssCas.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'hlpProvider
        '
        Me.hlpProvider.HelpNamespace = ""
        '
        'tspOpenedWins
        '
        Me.tspOpenedWins.Dock = System.Windows.Forms.DockStyle.Left
        Me.tspOpenedWins.Location = New System.Drawing.Point(0, 49)
        Me.tspOpenedWins.Name = "tspOpenedWins"
        Me.tspOpenedWins.Size = New System.Drawing.Size(26, 554)
        Me.tspOpenedWins.TabIndex = 9
        '
        'cmsMenuOpenedWins
        '
        Me.cmsMenuOpenedWins.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormAktivovat, Me.mnuFormMinimalizovat, Me.mnuFormObnovit, Me.mnuFormMaximalizovat, Me.mnuSeparator, Me.mnuFormZavrit})
        Me.cmsMenuOpenedWins.Name = "cmsMenuOpenedWins"
        Me.cmsMenuOpenedWins.Size = New System.Drawing.Size(151, 120)
        '
        'mnuFormAktivovat
        '
        Me.mnuFormAktivovat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFormAktivovat.Name = "mnuFormAktivovat"
        Me.mnuFormAktivovat.Size = New System.Drawing.Size(150, 22)
        Me.mnuFormAktivovat.Text = "Aktivovat"
        '
        'mnuFormMinimalizovat
        '
        Me.mnuFormMinimalizovat.Name = "mnuFormMinimalizovat"
        Me.mnuFormMinimalizovat.Size = New System.Drawing.Size(150, 22)
        Me.mnuFormMinimalizovat.Text = "Minimalizovat"
        '
        'mnuFormObnovit
        '
        Me.mnuFormObnovit.Name = "mnuFormObnovit"
        Me.mnuFormObnovit.Size = New System.Drawing.Size(150, 22)
        Me.mnuFormObnovit.Text = "Obnovit"
        '
        'mnuFormMaximalizovat
        '
        Me.mnuFormMaximalizovat.Name = "mnuFormMaximalizovat"
        Me.mnuFormMaximalizovat.Size = New System.Drawing.Size(150, 22)
        Me.mnuFormMaximalizovat.Text = "Maximalizovat"
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Size = New System.Drawing.Size(147, 6)
        '
        'mnuFormZavrit
        '
        Me.mnuFormZavrit.Name = "mnuFormZavrit"
        Me.mnuFormZavrit.Size = New System.Drawing.Size(150, 22)
        Me.mnuFormZavrit.Text = "Zavřít"
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(949, 627)
        Me.Controls.Add(Me.tspOpenedWins)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.hlpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "mdiMain"
        Me.hlpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Název úlohy"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.cmsMenuOpenedWins.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpObsah As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssUzivatel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssDatum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssCas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tssServerDb As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InfoOMajiteliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VybratMajiteleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssVerze As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UdálostiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VšeMinimalizovatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hlpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ČíselníkyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VšeObnovitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumentaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UživatelskáPříručkaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpNovinky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDokumentace As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHelpObsah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssOddelovac1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbWinUsporadat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWinMinimalizovat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWinObnovit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWinZavritVse As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssOddelovac3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspOpenedWins As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuListaOtevrenychOken As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbListaOtevrenychOken As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssOddelovac2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAktualizaceNaWebu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssObdobiUCA As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmsMenuOpenedWins As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuFormAktivovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormMinimalizovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFormZavrit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormObnovit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormMaximalizovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUlohaRestart As System.Windows.Forms.ToolStripMenuItem

End Class
