' Main MDI window of the client: it signs the user in, fills the status bar and title, checks the
' licence and hosts the child windows. Load builds a connection, or uses one set beforehand, then
' shares it through ConnectionKeeper and Data.Connector; Shown ends the program when the licence
' check in Load failed, and FormClosed saves the window state, disconnects and exits. Every child
' that is activated is recorded in ChildFormList, and the strip of open windows is rebuilt from
' that list whenever a child appears or closes. Toolbar buttons mostly reuse the menu handlers,
' and view toggles are stored in the registry as "1" or "0".
Imports System.Windows.Forms
Imports System.Security
Imports System.Diagnostics
Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports eduScriptsSql

Imports SpojeniDb
Imports Syvafen.Fenix.Common.Helpers
Imports System.Collections.Generic

Public Class mdiMain

    ''' <summary>
    ''' Supplies the toolbar images by resource file name; LoadPictures uses it from the
    ''' constructor.
    ''' </summary>
    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper()

    ' public: datamembers
    Friend ConnInfo As ConnectionInfo
    Friend Majitel As Majitel
    Friend PrihlasenaOsoba As PrihlasenaOsoba

    Friend JmenoApp As String = My.Application.Info.AssemblyName
    ' private: datamembers
    Private MojeAplikace As Aplikace
    ''' <summary>
    ''' Starts as True and is only set in Load, so the Shown check passes when Load exits before
    ''' reaching the licence check.
    ''' </summary>
    Private IsLicensed As Boolean = True
    ''' <summary>
    ''' Children in the order of their first activation. Entries are added in MdiChildActivate and
    ''' removed when the child closes.
    ''' </summary>
    Private ChildFormList As New List(Of Form)

    ''' <summary>
    ''' The child whose strip button was last right-clicked; the context menu commands act on it.
    ''' </summary>
    Private _Form As Form

    ''' <summary>
    ''' The abbreviation names the help file, the manual PDF and the licensed feature. It also picks
    ''' the application record that Load fetches.
    ''' </summary>
    Public Sub New(zkratkaApp As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadPictures()

        Me._zkratkaApp = zkratkaApp
        Dim child As New Form()
        AddHandler child.FormClosed, AddressOf Child_FormClosed

    End Sub

    Private Sub LoadPictures()

        tsbListaOtevrenychOken.Image = mEmbeddedResourcesHelper.GetResourceImage("ListaOtevOken.bmp")
        tsbWinUsporadat.Image = mEmbeddedResourcesHelper.GetResourceImage("WUsporadat.jpg")
        tsbWinMinimalizovat.Image = mEmbeddedResourcesHelper.GetResourceImage("WMinimalizovatVse.jpg")
        tsbWinObnovit.Image = mEmbeddedResourcesHelper.GetResourceImage("WObnovit.jpg")
        tsbWinZavritVse.Image = mEmbeddedResourcesHelper.GetResourceImage("WZavritVse.jpg")
        tsbDokumentace.Image = mEmbeddedResourcesHelper.GetResourceImage("BookOpen.png")
        tsbHelpObsah.Image = mEmbeddedResourcesHelper.GetResourceImage("Help.png")
        HelpIndex.Image = mEmbeddedResourcesHelper.GetResourceImage("HelpIndex.png")
        HelpSearch.Image = mEmbeddedResourcesHelper.GetResourceImage("HelpSearch.png")

    End Sub

    Public Function IsConnected() As Boolean
        ' True only when a connection exists and its user was verified; JeSpojeniOK is not checked
        ' here, unlike in connectionFailed.
        Return Not Me.ConnInfo Is Nothing AndAlso Me.ConnInfo.UzivatelOveren = EUzivatelOveren.OK
    End Function

    ''' <summary>
    ''' Shows a form unless a child with the same Name is already open. In that case the existing
    ''' child is restored from minimized and focused, and frm is not shown.
    ''' </summary>
    Private Sub ZobrazForm(ByVal frm As Form, Optional ByVal Modalne As Boolean = False)
        Dim iPoradi As Integer

        ' Matching is by Name, not by instance, so two different instances of one form class count
        ' as the same window.
        For iPoradi = 0 To Me.MdiChildren.Length - 1
            If frm.Name = Me.MdiChildren(iPoradi).Name Then
                If Me.MdiChildren(iPoradi).WindowState = FormWindowState.Minimized Then
                    Me.MdiChildren(iPoradi).WindowState = FormWindowState.Normal
                End If
                Me.MdiChildren(iPoradi).Focus()
                Exit Sub
            End If
        Next iPoradi

        Cursor.Current = Cursors.WaitCursor
        If Modalne Then
            frm.StartPosition = FormStartPosition.CenterParent
            ' The modal path does not make the form an MDI child and disposes it once the dialog
            ' returns.
            frm.ShowDialog()
            frm.Dispose()
        Else
            frm.MdiParent = Me
            frm.StartPosition = FormStartPosition.CenterScreen
            With frm
                .Show()
                .Focus()
            End With
        End If
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub VybratMajiteleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VybratMajiteleToolStripMenuItem.Click
        ' The current owner is passed in, and a Nothing result is treated as no choice and ends
        ' the whole application.
        Me.Majitel = Majitel.VyberMajitele(ConnInfo.ConnString, Me.Majitel)
        If Me.Majitel Is Nothing Then
            MsgBox("Není vybrán majitel - úloha bude ukončena", MsgBoxStyle.Exclamation, "Pozor")
            Application.Exit()
        Else
            tssStatus.Text = Me.Majitel.NazevOrg
            ' This keeps the title up to and including the first "- " and appends the owner name
            ' in brackets. If the title has no "- ", the whole title is kept and " - " is added
            ' before the bracket.
            If InStr(Me.Text, "- ") > 0 Then
                ' InStr is 1-based: for "ABC - [Old]" it returns 5, Left keeps 6 characters "ABC -
                ' ", and the result is "ABC - [New]".
                Me.Text = Microsoft.VisualBasic.Left(Me.Text, InStr(Me.Text, "- ") + 1) & "[" & Me.Majitel.NazevOrg & "]"
            Else
                Me.Text = Me.Text & " - [" & Me.Majitel.NazevOrg & "]"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the open-windows strip from ChildFormList, one icon button per child with its title
    ''' as tooltip. The strip is shown only when at least one child exists and the menu option is
    ''' checked. The four window buttons are enabled on the same count.
    ''' </summary>
    Friend Sub AktualizovatOpenedWinsList()
        Dim btnPaddingWidth As Integer = 0

        With tspOpenedWins
            .Visible = (ChildFormList.Count > 0) And mnuListaOtevrenychOken.Checked
            ' Clearing first keeps the strip free of buttons for children that have since closed.
            .Items.Clear()

            Dim anoNe As Boolean = ChildFormList.Count > 0
            tsbWinMinimalizovat.Enabled = anoNe
            tsbWinObnovit.Enabled = anoNe
            tsbWinUsporadat.Enabled = anoNe
            tsbWinZavritVse.Enabled = anoNe


            Dim mnu As ButtonWithForm = Nothing
            For Each frm As Form In ChildFormList
                ' The button keeps a reference to its form, which the right-click handler reads
                ' back.
                mnu = New ButtonWithForm(String.Empty, frm.Icon.ToBitmap, frm)
                If mnu IsNot Nothing Then
                    AddHandler mnu.MouseDown, AddressOf ZobrazContextMenuOpenedWins
                    mnu.ToolTipText = frm.Text
                    .Items.Add(mnu)
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Only a right click matters: it remembers the button's form in _Form and opens the context
    ''' menu near the button.
    ''' </summary>
    Private Sub ZobrazContextMenuOpenedWins(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim mnu As ButtonWithForm = CType(sender, ButtonWithForm)
            Me._Form = mnu.frm

            ' Strip position plus window position plus button bounds, pushed down one more button
            ' height, gives a rough screen point below the button.
            cmsMenuOpenedWins.Show((mnu.Owner.Location.X + Me.Location.X) + mnu.Bounds.Right, (mnu.Owner.Location.Y + Me.Location.Y) + mnu.Bounds.Bottom + mnu.Bounds.Height)
        End If
    End Sub

    Private Sub Child_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        AktualizovatOpenedWinsList()

    End Sub

    ''' <summary>
    ''' Gives e.g. "(vybráno 3 z 10)" for 3 selected rows out of 10; the label word can be replaced.
    ''' </summary>
    Public Shared Function DejPoctyRadku(dgv As DataGridView, Optional ByVal Lejbl As String = "vybráno") As String
        Return "(" & Lejbl & " " & dgv.SelectedRows.Count & " z " & dgv.Rows.Count & ")"
    End Function

    ''' <summary>
    ''' Shows the current row 1-based: index 4 of 10 rows gives "(pozice 5 z 10)"; with no current
    ''' row it returns an empty string.
    ''' </summary>
    Public Shared Function DejPoziciRadku(dgv As DataGridView, Optional Lejbl As String = "pozice") As String
        If dgv.CurrentRow Is Nothing Then Return ""
        Return "(" & Lejbl & " " & dgv.CurrentRow.Index + 1 & " z " & dgv.Rows.Count & ")"
    End Function

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim saveDlg As New SaveFileDialog()
        saveDlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        saveDlg.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If saveDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim FileName As String = saveDlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' Closing the main window leads to FormClosed, which ends the whole application.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' Each close raises FormClosed, which removes the child from ChildFormList and
            ' rebuilds the strip.
            ChildForm.Close()
        Next
    End Sub

    Private Sub VšeMinimalizovatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VšeMinimalizovatToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Private Sub VšeObnovitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VšeObnovitToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.WindowState = FormWindowState.Normal
        Next
    End Sub

    ''' <summary>
    ''' Hands the command line to Starter before connecting, so the quiet start can use its
    ''' arguments. It returns Nothing whenever connectionFailed reports a failure, so callers only
    ''' test for Nothing.
    ''' </summary>
    Private Function pripojit(CommandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As ConnectionInfo
        Starter.CommandLine.SetProcessArguments(CommandLineArgs)
        Dim conn As New SpojeniDb()
        Dim conInfo As ConnectionInfo = conn.PripojitQuietlyOrWithDialog()
        If connectionFailed(conInfo) Then
            conInfo = Nothing
        End If
        Return conInfo
    End Function

    Private Function connectionFailed(connectionState As ConnectionInfo) As Boolean
        If connectionState Is Nothing Then
            Return True
        Else
            ' Fails unless both the connection is up and the user is verified.
            Return Not (connectionState.JeSpojeniOK And connectionState.UzivatelOveren = EUzivatelOveren.OK)
        End If
    End Function

    ''' <summary>
    ''' Attached in MdiChildActivate to each child once; it keeps ChildFormList and the strip in
    ''' step with closed windows.
    ''' </summary>
    Private Sub ChildFormClosed(sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Dim frm As Form = CType(sender, Form)

        ChildFormList.Remove(frm)

        AktualizovatOpenedWinsList()

    End Sub

    Private _zkratkaApp As String

    Private Sub mdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The leading backslash lets this be appended to the application directory to form the
        ' help file path.
        Dim namespaces As String = "\" & _zkratkaApp & ".chm"

        ' Toto by muselo byt zruseno z kontroly SP u .Net frameworku
        checkIfFrameworkServicePackInstalled()

        'obnovit
        ' Without a connection handed in, the user signs in here (quiet start or login dialog).
        If ConnInfo Is Nothing Then ConnInfo = pripojit(My.Application.CommandLineArgs)
        If ConnInfo Is Nothing Then
            ' Without a connection the window closes before any status, licence or registry work.
            Me.Close()
            Exit Sub
        End If
        ' Only sets the shared connection string when none is set yet, so a value set earlier
        ' wins.
        ConnectionKeeper.SetConnStringIfEmpty(ConnInfo.ConnString, ConnInfo.Provider)

        Me.tssUzivatel.Text = ConnInfo.FxUzivatel
        Me.tssServerDb.Text = ConnInfo.Database & "@" & ConnInfo.Server
        ' The window is shown here, before the person, application record, state restore and
        ' licence are loaded.
        Me.Show()

        Me.PrihlasenaOsoba = PrihlasenaOsoba.DejPrihlasenouOsobu(ConnInfo.FxUzivatel)

        hlpProvider.HelpNamespace = My.Application.Info.DirectoryPath & namespaces
        MojeAplikace = Aplikace.DejAplikaci(_zkratkaApp)

        ' Restores the saved window state; FormClosed saves it again with Ulozit.
        FormStateSaver.Obnovit(Me)

        Dim lic As Global.Syvafen.Fenix.SpolecneKlient.Licensing.License
        With My.Application.Info.Version
            ' Major 1, Minor 2, MinorRevision 3 gives "1.02.003"; the title then becomes the
            ' upper-cased assembly name plus ", verze 1.02.003".
            tssVerze.Text = .Major & "." & Format(.Minor, "00") & "." & Format(.MinorRevision, "000")
            Me.Text = UCase(My.Application.Info.AssemblyName) & ", verze " & tssVerze.Text
        End With
        Me.tssObdobiUCA.Text = UcetniObdobi.VratUcetniObdobi(ConnInfo.ConnString).ToString

        ' The default "1" makes a missing value read as True, so the status bar, toolbar and
        ' window strip start visible or checked.
        mnuShowStatus.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowStatus", "1", ""))
        StatusStrip.Visible = mnuShowStatus.Checked
        mnuShowToolbar.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowToolbar", "1", ""))
        ToolStrip.Visible = mnuShowToolbar.Checked
        mnuListaOtevrenychOken.Checked = CBool(Registr.CtiReg(My.Application.Info.AssemblyName, "ShowLOO", "1", ""))
        tsbListaOtevrenychOken.Checked = mnuListaOtevrenychOken.Checked
        ' The strip stays hidden until the first child activates and AktualizovatOpenedWinsList
        ' sets its visibility.
        tspOpenedWins.Visible = False


        ' The licence factory is created only after this connect.
        Data.Connector.Connect(ConnInfo)

        Dim lff As Global.Syvafen.Fenix.SpolecneKlient.Licensing.LicenseFactory = New Global.Syvafen.Fenix.SpolecneKlient.Licensing.LicenseFactory
        lic = lff.CreateFeatureLicense()

        ' SUUS / 433 / Může se na licenci kontrolovat jen jedna verze úlohy (nezávislá na značce)     
        IsLicensed = lic.IsFeatureLicensedWithCurrentKey(_zkratkaApp)

        ' Schovat položku pro aktualizaci na webu
        If Registr.CtiPolicyReg("ZakazatWebAktualizace", "") = "1" Then
            ' A policy value of exactly "1" hides the web update item; any other value leaves it
            ' visible.
            mnuAktualizaceNaWebu.Visible = False
        End If
    End Sub

    Private Sub mdiMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The licence result from Load is acted on only here, once the window is on screen: the
        ' title is marked, a message is shown, then the data connection is dropped and the
        ' application exits.
        If Not IsLicensed Then
            Me.Text += " !!! NELICENCOVANÁ INSTALACE !!!"
            MsgBox("POZOR - K provozování úlohy " & _zkratkaApp & " chybí licenční klíč!" & vbCrLf & _
                         "Úloha bude ukončena ...", MsgBoxStyle.Critical, "Neplatná licence")
            Data.Connector.Disconnect()
            Application.Exit()
        End If
    End Sub

    Private Shared Sub checkIfFrameworkServicePackInstalled()

        ' Reads the Increment value of the .NET Framework 2.0 setup key and warns when it is below
        ' 1433; a missing value defaults to "0" and so also warns. This only warns and does not
        ' stop the start.
        If CType(My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v2.0.50727", "Increment", "0"), Integer) < 1433 Then
            MsgBox("Na tomto PC pravděpodobně není instalován Service Pack pro .Net Framework 2.0" & vbCrLf & _
                   "Je důrazně doporučeno instalovat minimálně Service Pack 1  pro .Net Framework 2.0, " & vbCrLf & _
                   "jinak některé součásti programu nemusí pracovat správně", MsgBoxStyle.Critical, "Pozor")

        End If
    End Sub

    Private Sub mdiMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'ulozit
        FormStateSaver.Ulozit(Me)
        Data.Connector.Disconnect()
        ' Closing the main window ends the whole process, not just this form.
        Application.Exit()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'Display current time on StatusStripStatusLabel.
        tssCas.Text = Microsoft.VisualBasic.Format(Now, "HH:mm:ss")
        'Display current date on StatusStripStatusLabel.
        tssDatum.Text = Microsoft.VisualBasic.Format(Now, "d.MMMM yyyy")
    End Sub

    Private Sub mdiMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If


        ' Contains keeps a child from being added twice and from getting a second FormClosed
        ' handler on later activations.
        If Not ChildFormList.Contains(frm) Then
            ChildFormList.Add(frm)
            AddHandler frm.FormClosed, AddressOf ChildFormClosed
        End If

        ' Rebuilt on every activation, also for children already in the list.
        AktualizovatOpenedWinsList()

    End Sub

    Private Sub UdálostiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UdálostiToolStripMenuItem.Click
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpAbout.Click
        Dim frm As New frmAboutOld()
        ' Shown modally, so ZobrazForm disposes it once the dialog closes.
        ZobrazForm(frm, True)
    End Sub

    Private Sub tsbVybratMajitele_Click(sender As System.Object, e As System.EventArgs)
        VybratMajiteleToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbUdalosti_Click(sender As System.Object, e As System.EventArgs)
        UdálostiToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMoznosti_Click(sender As System.Object, e As System.EventArgs)
        OptionsToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Looks for "&lt;abbreviation&gt;_up.pdf" in the current directory, then in three relative doc
    ''' folders, and opens the first one found. Relative paths resolve against the working
    ''' directory, not the program folder.
    ''' </summary>
    Private Sub UživatelskáPříručkaToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles UživatelskáPříručkaToolStripMenuItem1.Click
        Dim fn As String
        Dim fc As String
        Dim pi As System.Diagnostics.ProcessStartInfo

        fn = _zkratkaApp & "_up.pdf"
        fc = Microsoft.VisualBasic.FileSystem.CurDir & "\" & fn
        pi = New System.Diagnostics.ProcessStartInfo
        pi.WindowStyle = ProcessWindowStyle.Maximized

        Try
            Cursor = Cursors.WaitCursor
            If System.IO.File.Exists(fc) Then
                pi.FileName = fc
                System.Diagnostics.Process.Start(pi)
            Else
                'ulohy v IN.eZAK
                fc = "..\..\..\doc\" & fn
                If System.IO.File.Exists(fc) Then
                    pi.FileName = fc
                    System.Diagnostics.Process.Start(pi)
                Else
                    'ulohy v DiY
                    fc = "..\..\doc\" & fn
                    If System.IO.File.Exists(fc) Then
                        pi.FileName = fc
                        System.Diagnostics.Process.Start(pi)
                    Else
                        'ulohy v CURP
                        fc = "doc\" & fn
                        If System.IO.File.Exists(fc) Then
                            pi.FileName = fc
                            System.Diagnostics.Process.Start(pi)
                        Else
                            'test
                            fc = "..\doc\" & fn
                            ' The last path is started without an existence check, so a missing
                            ' file lands in the Catch, which names this path.
                            pi.FileName = fc
                            System.Diagnostics.Process.Start(pi)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Nebylo možno otevřít soubor " & fc & vbCrLf & "(" & ex.Message & ")", MsgBoxStyle.Exclamation, "Pozor")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each time the menu opens, all its items are enabled or disabled by whether any child is
    ''' open.
    ''' </summary>
    Private Sub WindowsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WindowsMenu.Click
        Dim anyChildOpen As Boolean = MdiChildren.Length > 0
        For Each mi As ToolStripItem In WindowsMenu.DropDownItems
            mi.Enabled = anyChildOpen
        Next
    End Sub

    Private Sub WebStátníPokladnyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.statnipokladna.cz")
    End Sub

    Private Sub HelpObsah_Click(sender As Object, e As EventArgs) Handles HelpObsah.Click
        ' All help commands use the .chm path set in Load, so they depend on Load having run.
        Help.ShowHelp(Me, hlpProvider.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    Private Sub HelpNovinky_Click(sender As Object, e As EventArgs) Handles HelpNovinky.Click
        Help.ShowHelp(Me, hlpProvider.HelpNamespace)
    End Sub

    Private Sub HelpIndex_Click(sender As Object, e As EventArgs) Handles HelpIndex.Click
        Help.ShowHelp(Me, hlpProvider.HelpNamespace, HelpNavigator.Index)
    End Sub

    Private Sub HelpSearch_Click(sender As Object, e As EventArgs) Handles HelpSearch.Click
        Help.ShowHelp(Me, hlpProvider.HelpNamespace, HelpNavigator.Find)
    End Sub

    Private Sub tsbDokumentace_Click(sender As Object, e As EventArgs) Handles tsbDokumentace.Click
        UživatelskáPříručkaToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub tsbHelpObsah_Click(sender As Object, e As EventArgs) Handles tsbHelpObsah.Click
        HelpObsah_Click(sender, e)
    End Sub

    Private Sub tsbWinUsporadat_Click(sender As Object, e As EventArgs) Handles tsbWinUsporadat.Click
        ' The arrange button cascades the children; it does not tile them.
        CascadeToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWinMinimalizovat_Click(sender As Object, e As EventArgs) Handles tsbWinMinimalizovat.Click
        VšeMinimalizovatToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWinObnovit_Click(sender As Object, e As EventArgs) Handles tsbWinObnovit.Click
        VšeObnovitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWinZavritVse_Click(sender As Object, e As EventArgs) Handles tsbWinZavritVse.Click
        CloseAllToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWebSP_Click(sender As Object, e As EventArgs)
        WebStátníPokladnyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub mnuListaOtevrenychOken_Click(sender As Object, e As EventArgs) Handles mnuListaOtevrenychOken.Click

        tsbListaOtevrenychOken.Checked = mnuListaOtevrenychOken.Checked
        ' Menu and toolbar button mirror each other; the setting is stored as the string "1" or
        ' "0", the form Load reads back with CBool.
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowLOO", CStr(IIf(mnuListaOtevrenychOken.Checked, "1", "0")), Microsoft.Win32.RegistryValueKind.String, "")
        AktualizovatOpenedWinsList()

    End Sub

    Private Sub tsbListaOtevrenychOken_Click(sender As Object, e As EventArgs) Handles tsbListaOtevrenychOken.Click

        ' Same as the menu handler, with the roles reversed.
        mnuListaOtevrenychOken.Checked = tsbListaOtevrenychOken.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowLOO", CStr(IIf(mnuListaOtevrenychOken.Checked, "1", "0")), Microsoft.Win32.RegistryValueKind.String, "")
        AktualizovatOpenedWinsList()

    End Sub

    Private Sub mnuShowToolbar_Click(sender As Object, e As EventArgs) Handles mnuShowToolbar.Click

        ToolStrip.Visible = mnuShowToolbar.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowToolbar", CStr(IIf(mnuShowToolbar.Checked, "1", "0")), Microsoft.Win32.RegistryValueKind.String, "")

    End Sub

    Private Sub mnuShowStatus_Click(sender As Object, e As EventArgs) Handles mnuShowStatus.Click

        StatusStrip.Visible = mnuShowStatus.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowStatus", CStr(IIf(mnuShowStatus.Checked, "1", "0")), Microsoft.Win32.RegistryValueKind.String, "")

    End Sub

    Private Sub mnuAktualizaceNaWebu_Click(sender As Object, e As EventArgs) Handles mnuAktualizaceNaWebu.Click
        Process.Start("http://updates.example/software/verze691/GoToUpdates.html")
    End Sub

    Private Sub mnuUlohaRestart_Click(sender As Object, e As EventArgs) Handles mnuUlohaRestart.Click
        ' Runs the exit path, so the window closes and FormClosed ends the application.
        ExitToolsStripMenuItem_Click(sender, e)
    End Sub

    Private Sub mnuFormAktivovat_Click(sender As Object, e As EventArgs) Handles mnuFormAktivovat.Click
        ' _Form comes from the last right-click on the window strip; each command checks for
        ' Nothing before using it.
        If _Form IsNot Nothing Then
            _Form.WindowState = FormWindowState.Normal
            _Form.Focus()
        End If
    End Sub

    Private Sub mnuFormMinimalizovat_Click(sender As Object, e As EventArgs) Handles mnuFormMinimalizovat.Click
        If _Form IsNot Nothing Then
            _Form.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub mnuFormObnovit_Click(sender As Object, e As EventArgs) Handles mnuFormObnovit.Click
        If _Form IsNot Nothing Then
            _Form.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub mnuFormMaximalizovat_Click(sender As Object, e As EventArgs) Handles mnuFormMaximalizovat.Click
        If _Form IsNot Nothing Then
            _Form.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub mnuFormZavrit_Click(sender As Object, e As EventArgs) Handles mnuFormZavrit.Click
        If _Form IsNot Nothing Then
            ' A FormClosing handler can cancel Close, so the form is taken off the list only when
            ' it really got disposed. ChildFormClosed may already have removed it, and then Remove
            ' just finds nothing.
            _Form.Close()
            If _Form.IsDisposed Then
                ChildFormList.Remove(_Form)
                AktualizovatOpenedWinsList()
                _Form = Nothing
            End If
        End If
    End Sub

End Class
