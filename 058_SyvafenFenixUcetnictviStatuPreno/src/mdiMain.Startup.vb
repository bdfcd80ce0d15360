Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb
Imports Syvafen.Fenix.NamedPipesLibrary.Models

''' <summary>
''' Start-up of the main window (sign-in, application, licence, state restore, named pipes) and the
''' window-list members that the other parts of mdiMain and the forms call.
''' </summary>
Partial Public Class mdiMain

    ''' <summary>Prefix of the task in the aplikace table, the licence feature code and the help file name.</summary>
    Private Const ZKRATKA_APP As String = "USP"

    ''' <summary>
    ''' Set by mdiMain_Shown from the accounting units; read through the class by frmMoznosti.
    ''' </summary>
    Friend Shared JePouzitoRisre As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ChildFormList = New List(Of Form)
        JmenoApp = My.Application.Info.AssemblyName
    End Sub

    Public Function IsConnected() As Boolean
        Return Not Me.ConnInfo Is Nothing AndAlso Me.ConnInfo.UzivatelOveren = EUzivatelOveren.OK
    End Function

    Public ReadOnly Property FormIsLoaded() As Boolean
        Get
            Return mbFormIsLoaded
        End Get
    End Property

    Private Function pripojit(CommandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As ConnectionInfo
        Starter.CommandLine.SetProcessArguments(CommandLineArgs)
        Dim conn As New SpojeniDb()
        Dim conInfo As ConnectionInfo = conn.PripojitQuietlyOrWithDialog()
        ' A connection is kept only if it is open and the user is verified.
        If connectionFailed(conInfo) Then conInfo = Nothing
        Return conInfo
    End Function

    Friend Shared Function connectionFailed(connectionState As ConnectionInfo) As Boolean
        If connectionState Is Nothing Then Return True
        Return Not (connectionState.JeSpojeniOK And connectionState.UzivatelOveren = EUzivatelOveren.OK)
    End Function

    Private Sub mdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        checkIfFrameworkServicePackInstalled()

        ' Without a connection handed in, the user signs in here (quiet -px start or login dialog).
        If ConnInfo Is Nothing Then ConnInfo = pripojit(My.Application.CommandLineArgs)
        If ConnInfo Is Nothing Then
            ' ApplicationConsoleStarter sees IsConnected() False and ends without a message loop.
            Me.Close()
            Exit Sub
        End If
        ConnectionKeeper.SetConnStringIfEmpty(ConnInfo.ConnString, ConnInfo.Provider)
        SpolecneKlient.Data.Connector.Connect(ConnInfo)

        Me.tssUzivatel.Text = ConnInfo.FxUzivatel
        Me.tssServerDb.Text = ConnInfo.Database & "@" & ConnInfo.Server
        PrihlasenaOsobaUSP = Bussines.PrihlasenaOsobaUSP.DejPrihlasenouOsobu(ConnInfo.FxUzivatel)

        hlpProvider.HelpNamespace = My.Application.Info.DirectoryPath & "\" & ZKRATKA_APP & ".chm"
        MojeAplikace = SpolecneKlient.Aplikace.DejAplikaci()

        If Not ApplicationConsoleStarter.NamedPipesCmdStart Then FormStateSaver.Obnovit(Me)

        With My.Application.Info.Version
            tssVerze.Text = .Major & "." & Format(.Minor, "00") & "." & Format(.MinorRevision, "000")
        End With
        mMdiText = Nastaveni.Globalni.NazevAplikace & ", verze " & tssVerze.Text
        Me.tssObdobiUCA.Text = UcetniObdobi.VratUcetniObdobi(ConnInfo.ConnString).ToString

        mnuShowStatus.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowStatus", "1", ""))
        StatusStrip.Visible = mnuShowStatus.Checked
        mnuShowToolbar.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowToolbar", "1", ""))
        ToolStrip.Visible = mnuShowToolbar.Checked
        mnuListaOtevrenychOken.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowLOO", "1", ""))
        tsbListaOtevrenychOken.Checked = mnuListaOtevrenychOken.Checked
        tsbMnuListaOtevrenychOken.Checked = mnuListaOtevrenychOken.Checked
        tspOpenedWins.Visible = False
        mnuShowAktivniPozadi.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowDashboard", "0", ""))
        tsbShowAktivniPozadi.Checked = mnuShowAktivniPozadi.Checked
        tsbMnuShowAktivniPozadi.Checked = mnuShowAktivniPozadi.Checked

        ' The licence result is acted on in mdiMain_Shown.
        Dim lff As New SpolecneKlient.Licensing.LicenseFactory
        IsLicensed = lff.CreateFeatureLicense().IsFeatureLicensedWithCurrentKey(ZKRATKA_APP)

        If Registr.CtiPolicyReg("ZakazatWebAktualizace", "") = "1" Then mnuAktualizaceNaWebu.Visible = False

        If ApplicationConsoleStarter.NamedPipesCmdStart Then
            ' The pipes to the calling library are opened once the window is up.
            mTmrPipeForServerStarter = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
        End If

        SetMdiMainHeaderText(mMdiText)
        If mnuShowAktivniPozadi.Checked Then ShowHideDashboard(True)
        mbFormIsLoaded = True
    End Sub

    Private Sub mTmrPipeForServerStarter_Tick(sender As Object, e As EventArgs) Handles mTmrPipeForServerStarter.Tick
        mTmrPipeForServerStarter.Enabled = False
        mpStartPipeForClientAndServerLibrary()
    End Sub

    Public Sub CloseNamedPipesCmdConnection()
        If m_PipeForClientLibrary IsNot Nothing Then m_PipeForClientLibrary.CancelClientPipe(True)
        If m_PipeForServerLibrary IsNot Nothing Then m_PipeForServerLibrary.StopServerPipe(True)
    End Sub

    Friend Sub ZobrazForm(ByVal frm As Form, Optional ByVal Modalne As Boolean = False)
        ' Forms are matched by Name: an open child of the same Name is restored and focused instead.
        For Each child As Form In Me.MdiChildren
            If frm.Name = child.Name Then
                If child.WindowState = FormWindowState.Minimized Then child.WindowState = FormWindowState.Normal
                child.Focus()
                Exit Sub
            End If
        Next

        Cursor.Current = Cursors.WaitCursor
        If Modalne Then
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
        Else
            frm.MdiParent = Me
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Show()
            frm.Focus()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Public Shared Function DejPoctyRadku(dgv As DataGridView, Optional ByVal Lejbl As String = "vybráno") As String
        Return "(" & Lejbl & " " & dgv.SelectedRows.Count & " z " & dgv.Rows.Count & ")"
    End Function

    Public Shared Function DejPoziciRadku(dgv As DataGridView, Optional Lejbl As String = "pozice") As String
        If dgv.CurrentRow Is Nothing Then Return ""
        Return "(" & Lejbl & " " & dgv.CurrentRow.Index + 1 & " z " & dgv.Rows.Count & ")"
    End Function

    Friend Sub AktualizovatOpenedWinsList()
        With tspOpenedWins
            ' The strip needs both at least one tracked child and the option checked.
            .Visible = (ChildFormList.Count > 0) And mnuListaOtevrenychOken.Checked
            .Items.Clear()

            Dim anoNe As Boolean = ChildFormList.Count > 0
            tsbWinMinimalizovat.Enabled = anoNe
            tsbWinObnovit.Enabled = anoNe
            tsbWinUsporadat.Enabled = anoNe
            tsbWinZavritVse.Enabled = anoNe
            tsbMnuWinMinimalizovat.Enabled = anoNe
            tsbMnuWinObnovit.Enabled = anoNe
            tsbMnuWinUsporadat.Enabled = anoNe
            tsbMnuWinZavritVse.Enabled = anoNe

            For Each frm As Form In ChildFormList
                Dim mnu As New ButtonWithForm(String.Empty, frm.Icon.ToBitmap, frm)
                mnu.DisplayStyle = ToolStripItemDisplayStyle.Image
                mnu.ToolTipText = frm.Text
                AddHandler mnu.MouseDown, AddressOf ZobrazContextMenuOpenedWins
                .Items.Add(mnu)
            Next
        End With
    End Sub

    Private Sub ZobrazContextMenuOpenedWins(sender As Object, e As MouseEventArgs)
        Dim mnu As ButtonWithForm = CType(sender, ButtonWithForm)
        Me._Form = mnu.frm
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmsMenuOpenedWins.Show((mnu.Owner.Location.X + Me.Location.X) + mnu.Bounds.Right, (mnu.Owner.Location.Y + Me.Location.Y) + mnu.Bounds.Bottom + mnu.Bounds.Height)
        Else
            mnuFormAktivovat_Click(sender, e)
        End If
    End Sub

    Private Sub ChildFormClosed(sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ChildFormList.Remove(CType(sender, Form))
        AktualizovatOpenedWinsList()
    End Sub

    ''' <summary>
    ''' Shows the application dashboard behind the child windows, or closes it.
    ''' </summary>
    Friend Sub ShowHideDashboard(ByVal zobrazit As Boolean)
        If zobrazit Then
            If _fDash Is Nothing Then
                _fDash = New frmDashboard(frmDashboard.ETypObsahu.Infopanel, Me)
                _fDash.MdiParent = Me
                _fDash.Show()
                _fDash = DashboardFiller.NaplnObsahDashboardu(_fDash)
                _fDash.SendToBack()
            End If
        ElseIf _fDash IsNot Nothing Then
            _fDash.Close()
            _fDash = Nothing
        End If
    End Sub

#Region "Menu - Úloha, Okna"

    Private Sub VybratMajiteleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VybratMajiteleToolStripMenuItem.Click, tsbMnuVybratMajitele.Click
        ' The current owner is passed in; a Nothing result ends the application.
        Me.Majitel = Majitel.VyberMajitele(ConnInfo.ConnString, Me.Majitel)
        If Me.Majitel Is Nothing Then
            MsgBox("Není vybrán majitel - úloha bude ukončena", MsgBoxStyle.Exclamation, "Pozor")
            Application.Exit()
        Else
            tssStatus.Text = Me.Majitel.NazevOrg
            SetMdiMainHeaderText(mMdiText & " - [" & Me.Majitel.NazevOrg & "]")
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem.Click, tsbMnuSestaveniXMLPKZ.Click
        ZobrazForm(My.Forms.frmSestaveniXMLPKZ, False)
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click, tsbMnuWinUsporadat.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click, mnuFormZavritVse.Click
        ' The dashboard is an MDI child too, but stays open.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm IsNot _fDash Then ChildForm.Close()
        Next
    End Sub

    Private Sub VšeMinimalizovatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VšeMinimalizovatToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm IsNot _fDash Then ChildForm.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Private Sub VšeObnovitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VšeObnovitToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm IsNot _fDash Then ChildForm.WindowState = FormWindowState.Normal
        Next
    End Sub

    ' Context menu of the open-windows strip: _Form is the window whose button was pressed last.
    Private Sub mnuFormAktivovat_Click(sender As Object, e As EventArgs) Handles mnuFormAktivovat.Click
        If _Form IsNot Nothing Then
            If _Form.WindowState = FormWindowState.Minimized Then _Form.WindowState = FormWindowState.Normal
            _Form.Activate()
        End If
    End Sub

    Private Sub mnuFormMinimalizovat_Click(sender As Object, e As EventArgs) Handles mnuFormMinimalizovat.Click
        If _Form IsNot Nothing Then _Form.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub mnuFormObnovit_Click(sender As Object, e As EventArgs) Handles mnuFormObnovit.Click
        If _Form IsNot Nothing Then _Form.WindowState = FormWindowState.Normal
    End Sub

    Private Sub mnuFormMaximalizovat_Click(sender As Object, e As EventArgs) Handles mnuFormMaximalizovat.Click
        If _Form IsNot Nothing Then _Form.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub mnuFormZavrit_Click(sender As Object, e As EventArgs) Handles mnuFormZavrit.Click
        If _Form IsNot Nothing Then _Form.Close()
    End Sub

#End Region

#Region "Úlohy, rozpočet (RISRE), nástroje"

    Private Sub mnuSluzbyVMonitor_Click(sender As Object, e As EventArgs) Handles mnuSluzbyVMonitor.Click, tsbSluzbyVMonitor.Click, tsbMnuSluzbyVMonitor.Click
        ZobrazForm(My.Forms.frmVMonitor, False)
    End Sub

    Private Sub mnuArchivInboxu_Click(sender As Object, e As EventArgs) Handles mnuArchivInboxu.Click, tsbInboxArchiv.Click, tsbMnuInboxArchiv.Click
        ZobrazForm(New frmArchivInboxu, False)
    End Sub

    Private Sub mnuProtokolOPrenosech_Click(sender As Object, e As EventArgs) Handles mnuProtokolOPrenosech.Click, tsbProtokolOPrenosech.Click, tsbMnuProtokolOPrenosech.Click
        ZáznamyOPřenosechToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub meiNastrojeSysinfo_Click(sender As Object, e As EventArgs) Handles meiNastrojeSysinfo.Click
        ZobrazForm(New SpolecneKlient.frmSysInfo, True)
    End Sub

    Private Sub mnuRozpoctovaOpatreni_Click(sender As Object, e As EventArgs) Handles mnuRozpoctovaOpatreni.Click, tsbRozpoctovaOpatreni.Click, tsbMnuRozpoctovaOpatreni.Click
        ZobrazForm(My.Forms.frmRozpoctoveOpatreniSeznam, False)
    End Sub

    Private Sub mnuRezervaceRozpoctu_Click(sender As Object, e As EventArgs) Handles mnuRezervaceRozpoctu.Click, tsbRezervaceRozpoctu.Click, tsbMnuRezervaceRozpoctu.Click
        ZobrazForm(My.Forms.FrmRezervaceRozpoctuSeznam, False)
    End Sub

    Private Sub mnuRezervaceDavky_Click(sender As Object, e As EventArgs) Handles mnuRezervaceDavky.Click
        ZobrazForm(My.Forms.frmDavkaRezervaciSeznam, False)
    End Sub

    Private Sub mnuRozpocetStavCerpani_Click(sender As Object, e As EventArgs) Handles mnuRozpocetStavCerpani.Click, tsbRozpocetStavCerpani.Click, tsbMnuRozpocetStavCerpani.Click
        ZobrazForm(My.Forms.frmRozpocetStavCerpaniRisre, False)
    End Sub

    Private Sub mnuPreuctovaniSkutecnosti_Click(sender As Object, e As EventArgs) Handles mnuPreuctovaniSkutecnosti.Click, tsbPreuctovaniSkutecnosti.Click, tsbMnuPreuctovaniSkutecnosti.Click
        ZobrazForm(My.Forms.frmPreuctovaniSkutecnosti, False)
    End Sub

    Private Sub mnuPrenosBankovniUcet_Click(sender As Object, e As EventArgs) Handles mnuPrenosBankovniUcet.Click
        ZobrazForm(My.Forms.frmPrenosBankovniUcet, False)
    End Sub

    Private Sub mnuInboxRisre_Click(sender As Object, e As EventArgs) Handles mnuInboxRisre.Click, tsbRozpocetInboxRisre.Click, tsbMnuRozpocetInboxRisre.Click
        ZobrazForm(My.Forms.frmInboxRisre, False)
    End Sub

#End Region

#Region "Lišta tlačítek menu (ToolStripMenuBtns)"

    Private Sub tsbMnuSestaveniXML_Click(sender As Object, e As EventArgs) Handles tsbMnuSestaveniXML.Click
        mnuUlohaSestaveníXML_Click(sender, e)
    End Sub

    Private Sub tsbMnuOperZaznamy_Click(sender As Object, e As EventArgs) Handles tsbMnuOperZaznamy.Click
        SestaveníXMLOperativníchZáznamůToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMnuOdesilaniXML_Click(sender As Object, e As EventArgs) Handles tsbMnuOdesilaniXML.Click
        OdesíláníToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMnuXmlObalky_Click(sender As Object, e As EventArgs) Handles tsbMnuXmlObalky.Click
        PřehledSestavenýchObálekToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMnuInboxZO_Click(sender As Object, e As EventArgs) Handles tsbMnuInboxZO.Click
        InboxZodpovědnéOsobyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMnuPrenosyLog_Click(sender As Object, e As EventArgs) Handles tsbMnuPrenosyLog.Click
        ZáznamyOPřenosechToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMnuZodpovedneOsoby_Click(sender As Object, e As EventArgs) Handles tsbMnuZodpovedneOsoby.Click
        ZodpovědnéOsobyToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>Tooltip of every item on the menu-button bar.</summary>
    Private Sub tsbMnu_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuInboxZO.MouseEnter, tsbMnuOdesilaniXML.MouseEnter,
            tsbMnuOperZaznamy.MouseEnter, tsbMnuPrenosyLog.MouseEnter, tsbMnuPreuctovaniSkutecnosti.MouseEnter, tsbMnuRezervaceRozpoctu.MouseEnter,
            tsbMnuRozpocetInboxRisre.MouseEnter, tsbMnuRozpocetStavCerpani.MouseEnter, tsbMnuRozpoctovaOpatreni.MouseEnter, tsbMnuSestaveniXML.MouseEnter,
            tsbMnuSestaveniXMLPKZ.MouseEnter, tsbMnuXmlObalky.MouseEnter, tsbMnuZodpovedneOsoby.MouseEnter, tsbMnuInboxArchiv.MouseEnter
        ToolStripMenuBtn_SetToolTip(CType(sender, ToolStripMenuItem))
    End Sub

    Private Sub tsbMnu_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuInboxZO.MouseLeave, tsbMnuOdesilaniXML.MouseLeave,
            tsbMnuOperZaznamy.MouseLeave, tsbMnuPrenosyLog.MouseLeave, tsbMnuPreuctovaniSkutecnosti.MouseLeave, tsbMnuRezervaceRozpoctu.MouseLeave,
            tsbMnuRozpocetInboxRisre.MouseLeave, tsbMnuRozpocetStavCerpani.MouseLeave, tsbMnuRozpoctovaOpatreni.MouseLeave, tsbMnuSestaveniXML.MouseLeave,
            tsbMnuSestaveniXMLPKZ.MouseLeave, tsbMnuXmlObalky.MouseLeave, tsbMnuZodpovedneOsoby.MouseLeave, tsbMnuInboxArchiv.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

#End Region

End Class
