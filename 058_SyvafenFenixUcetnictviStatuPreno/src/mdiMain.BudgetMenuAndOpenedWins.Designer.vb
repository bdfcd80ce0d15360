Partial Class mdiMain
    Inherits Syvafen.Fenix.SpolecneKlient.mdiPredek

    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssObdobiUCA As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuWebAppCsuis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMenuOpenedWins As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuFormAktivovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormMinimalizovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFormZavrit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormObnovit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormMaximalizovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUlohaRestart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArchivInboxu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbInboxArchiv As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuProtokolOPrenosech As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbProtokolOPrenosech As System.Windows.Forms.ToolStripButton
    Friend WithEvents mmnuRozpocet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRozpoctovaOpatreni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRozpoctovaOpatreni As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRezervaceRozpoctu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRezervaceRozpoctu As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSluzbyVMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSluzbyVMonitor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRezervaceDavky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormZavritVse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMonitorStatniPokladny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRozpocetStavCerpani As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRozpocetStavCerpani As System.Windows.Forms.ToolStripButton
    Friend WithEvents meiNastrojeSysinfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowAktivniPozadi As ToolStripMenuItem
    Friend WithEvents mnuInboxRisre As ToolStripMenuItem
    Friend WithEvents tsbShowAktivniPozadi As ToolStripButton
    Friend WithEvents tsbRozpocetInboxRisre As ToolStripButton
    Friend WithEvents mnuPreuctovaniSkutecnosti As ToolStripMenuItem
    Friend WithEvents tsbPreuctovaniSkutecnosti As ToolStripButton
    Friend WithEvents mnuCeskeUcetniStandardy As ToolStripMenuItem
    Friend WithEvents mnuVyhlaskyMFCR As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripSeparator
    Friend WithEvents mnuSetAktivniPozadi As ToolStripMenuItem
    Friend WithEvents tmrTimerDashboard As Timer
    Friend WithEvents Timer1 As Timer
End Class
