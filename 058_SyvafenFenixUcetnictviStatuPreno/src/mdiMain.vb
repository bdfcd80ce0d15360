' Declares the fields of the main MDI form: its menu items, a named-pipe server and client with a
' Windows Forms timer, load flags, and the connection, Majitel and PrihlasenaOsobaUSP objects.
' Only declarations appear here, so every field starts at its type's default, Nothing or False,
' until some code assigns it.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.DataVseobecne
Imports Syvafen.Fenix.SpolecneKlient.Utils
Imports Syvafen.Fenix.SpolecneKlient.Enumy
Imports Syvafen.Fenix.SpolecneKlient.FormHelpers
Imports Syvafen.Fenix.SpolecneKlient.VseobecneFunkce
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.SpravceDat
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Enumy
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.VseobecneFunkce
Imports System.Threading
Imports Syvafen.Fenix.NamedPipesLibrary.Models


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mdiMain
    Inherits Syvafen.Fenix.SpolecneKlient.mdiPredek

    ''' <summary>
    ''' In the Windows Forms designer pattern, this container gathers non-visual components so that
    ''' they can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind these menu items' events. Reassigning a field moves
    ''' those handlers to the new object.
    ''' </summary>
    Friend WithEvents tsbMnuUdalosti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuProtokolOPrenosech As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuSluzbyVMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuNacteniXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuVystupTextuPrilohy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuVystupJasu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuPrehledNactenych As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuMoznosti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuVybratMajitele As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslMnuZodpovednaOsoba As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuListaOtevrenychOken As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuShowAktivniPozadi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuWinUsporadat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuWinMinimalizovat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuWinObnovit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuWinZavritVse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuDokumentace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuWebSP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMnuHelpObsah As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMnuXmlZpravy As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This field is Public and lacks WithEvents, so no Handles clause can attach to the server.
    ''' Its events would need AddHandler instead.
    ''' </summary>
    Public m_PipeForServerLibrary As NamedPipeServer
    Friend WithEvents m_PipeForClientLibrary As NamedPipeClient
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents mTmrPipeForServerStarter As System.Windows.Forms.Timer
    Private mMdiText As String
    ''' <summary>
    ''' Visual Basic initialises Boolean fields to False. These flags stay False until code sets
    ''' them.
    ''' </summary>
    Private mbFormIsLoaded As Boolean
    Private mbLoad As Boolean
    Private mbNamedPipesCmdIsStarted As Boolean
    Friend ConnInfo As Syvafen.Fenix.SpolecneKlient.SpojeniDb.ConnectionInfo
    Friend Majitel As Syvafen.Fenix.SpolecneKlient.Majitel
    Friend PrihlasenaOsobaUSP As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.PrihlasenaOsobaUSP
    Friend JmenoApp As String
    ''' <summary>
    ''' Shared means every mdiMain instance sees one value. Setting it from one instance changes it
    ''' for all of them.
    ''' </summary>
    Friend Shared MojeAplikace As Syvafen.Fenix.SpolecneKlient.Aplikace
    Private IsLicensed As Boolean
    ''' <summary>
    ''' This list is Nothing until it is created, so adding to it first requires assigning a new
    ''' list.
    ''' </summary>
    Private ChildFormList As List(Of Form)
    Private _Form As Form

End Class
