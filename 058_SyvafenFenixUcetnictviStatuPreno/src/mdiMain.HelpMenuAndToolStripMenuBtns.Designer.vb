Partial Class mdiMain
    Inherits Syvafen.Fenix.SpolecneKlient.mdiPredek

    Friend WithEvents SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSestaveniXMLPKZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFenixInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmnuGDPR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniAgendovyList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniTiskAL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrenosBankovniUcet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpObsah As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpNovinky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAktualizaceNaWebu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPouzivaneKnihovny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpAbout As System.Windows.Forms.ToolStripMenuItem
#Region "Nabídka tlačítek"
    Friend WithEvents ToolStripMenuBtns As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbMnuSestaveniXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuOperZaznamy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuSestaveniXMLPKZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuOdesilaniXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuXmlObalky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuPrenosyLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuInboxZO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuInboxArchiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuRozpoctovaOpatreni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuRezervaceRozpoctu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuRozpocetStavCerpani As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuPreuctovaniSkutecnosti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuRozpocetInboxRisre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuZodpovedneOsoby As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
