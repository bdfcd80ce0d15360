Partial Class mdiMain
    Inherits Syvafen.Fenix.SpolecneKlient.mdiPredek

    Friend WithEvents tsbNacteniXML As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrehledNactenych As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NacteniZeSouboruToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PřehledNačtenýchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUlohaSestaveníXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PřehledVýkazůToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PřehleddávekOSestaveníXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OdesíláníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PřehledSestavenýchObálekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PřehledDávekOdesláníXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZáznamyOPřenosechToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InboxZodpovědnéOsobyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SprávaHeselToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VšeObnovitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VýstupTextůPřToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbVystupTextuPrilohy As System.Windows.Forms.ToolStripButton
    Friend WithEvents SestaveniXMLOperativnichZaznamuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmnuDokumentace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UživatelskáPříručkaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebStatniPokladnyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDokumentace As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHelpObsah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOperZaznamy As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuVystupJasu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbVystupJasu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbWinUsporadat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWinMinimalizovat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWinObnovit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWinZavritVse As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbWebSP As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspOpenedWins As System.Windows.Forms.ToolStrip
    Friend WithEvents imlIkony As System.Windows.Forms.ImageList
    Friend WithEvents mnuListaOtevrenychOken As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbListaOtevrenychOken As System.Windows.Forms.ToolStripButton
End Class
