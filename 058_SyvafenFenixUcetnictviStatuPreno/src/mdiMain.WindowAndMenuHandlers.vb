' Main MDI window logic: menu, toolbar and status-bar handlers that open child forms, gate some
' actions on the signed-in responsible person, and switch items on or off. On Shown, the window
' sets item visibility from the accounting-unit data and ends the application if no licence is
' present. On FormClosed, it saves the window state, logs the exit, disconnects and exits. Toolbar
' buttons forward to the matching menu handlers, so behaviour lives in one place. View toggles
' keep the menu item, toolbar button and toolbar-menu copy in step and save the choice to the
' registry.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Windows.Forms


Partial Public Class mdiMain
    Inherits mdiPredek




    ''' <summary>
    ''' Runs once, when the window is first shown. Visibility is set before the licence check, so
    ''' the window is already configured when the unlicensed message box appears.
    ''' </summary>
    Private Sub mdiMain_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The result is stored in JePouzitoRisre as well, so other code can read it; every item
        ' set below follows this one flag.
        Dim vJeUlozenoRisre As Boolean = UcetniJednotkaList.ExistujiUjOssNeboPC
        JePouzitoRisre = vJeUlozenoRisre
        SestaveniXMLOperativnichZaznamuToolStripMenuItem.Visible = vJeUlozenoRisre
        tsbOperZaznamy.Visible = vJeUlozenoRisre
        tsbMnuOperZaznamy.Visible = vJeUlozenoRisre

        ' The budget menu and its toolbar buttons read the field just assigned, so they always
        ' match the operative-records items above.
        mmnuRozpocet.Visible = JePouzitoRisre
        tsbRozpoctovaOpatreni.Visible = JePouzitoRisre
        tsbMnuRozpoctovaOpatreni.Visible = JePouzitoRisre
        tsbRezervaceRozpoctu.Visible = JePouzitoRisre
        tsbMnuRezervaceRozpoctu.Visible = JePouzitoRisre
        tsbPreuctovaniSkutecnosti.Visible = JePouzitoRisre
        tsbMnuPreuctovaniSkutecnosti.Visible = JePouzitoRisre

        ' The inbox items are hidden in every case, whatever the flag is.
        tsbRozpocetInboxRisre.Visible = False
        tsbMnuRozpocetInboxRisre.Visible = False
        mnuInboxRisre.Visible = False

        ''Kontrola licence.
        If Not IsLicensed Then

            ' The title gets the warning before the modal box appears, so it stays visible while
            ' the user reads the message.
            SetMdiMainHeaderText(mMdiText + " !!! NELICENCOVANÁ INSTALACE !!!")
            MsgBox("POZOR - K provozování úlohy USP chybí licenční oprávnění" & Chr(160) & "!" + vbCrLf + "Úloha bude ukončena ...", MsgBoxStyle.Critical, "Neplatná licence")

            ' The event is logged only when ConnectionKeeper reports a configured connection.
            ' Writing the log without one is not attempted here.
            If ConnectionKeeper.JeNastaven Then UdalostList.ZapisUdalost("Chybějící licence - ukončeno", Udalost.ETypUdalosti.Informace, 0)
            ' Disconnects before exiting, the same order as in mdiMain_FormClosed. Exit Sub below
            ' ensures no other code in this handler runs after the exit request.
            SpolecneKlient.Data.Connector.Disconnect()
            ApplicationConsoleStarter.ExitApplication
            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' Reads the "Increment" value of the given registry key, with "0" as the default when it is
    ''' absent, and converts it with CInt. A value below 1433 shows a critical warning but does not
    ''' stop the program.
    ''' </summary>
    Private Shared Sub checkIfFrameworkServicePackInstalled()
        If CInt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v2.0.50727", "Increment", "0")) < 1433 Then
            MsgBox("Na tomto PC pravděpodobně není instalován Service Pack pro .Net Framework 2.0" & vbCrLf & _
            "Je důrazně doporučeno instalovat minimálně Service Pack 1  pro .Net Framework 2.0, " & vbCrLf & _
            "jinak některé součásti programu nemusí pracovat správně", MsgBoxStyle.Critical, "Pozor")
        End If
    End Sub

    ''' <summary>
    ''' Shutdown sequence for a normal close: save layout, log, disconnect, then exit the
    ''' application.
    ''' </summary>
    Private Sub mdiMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Pokud neni spusteno jako server, ulozim si pozici
        If Not ApplicationConsoleStarter.NamedPipesCmdStart Then
            ' Window position is saved only for interactive starts; when
            ' ApplicationConsoleStarter.NamedPipesCmdStart is set, the saved layout is left
            ' unchanged.
            FormStateSaver.Ulozit(Me)
        End If


        ' As on the unlicensed path, the log entry needs ConnectionKeeper.JeNastaven; the
        ' disconnect and exit run either way.
        If ConnectionKeeper.JeNastaven Then UdalostList.ZapisUdalost("Řádné ukončení programu", Udalost.ETypUdalosti.Informace, 0)
        SpolecneKlient.Data.Connector.Disconnect()
        ApplicationConsoleStarter.ExitApplication
        Exit Sub

    End Sub


    ''' <summary>
    ''' Handles ticks from both tmrTimerCas and Timer1. Each tick rewrites the clock and date panels
    ''' from the current time, for example "14:05:09" and "3.března 2024" under a Czech culture,
    ''' since "MMMM" gives the full month name.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimerCas.Tick, Timer1.Tick
        tssCas.Text = Format(Now, "HH:mm:ss")
        tssDatum.Text = Format(Now, "d.MMMM yyyy")
    End Sub

    ''' <summary>
    ''' Registers each MDI child the first time it is activated and refreshes the open-windows list
    ''' on every activation.
    ''' </summary>
    Private Sub mdiMain_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' Fires with no active child too, for example after the last child closes; there is
        ' nothing to register then.
        If Me.ActiveMdiChild Is Nothing Then Exit Sub
        ' The Contains check keeps one list entry and one FormClosed subscription per child.
        ' Without it, each re-activation would add another handler, and ChildFormClosed would run
        ' several times for one close.
        If Not ChildFormList.Contains(Me.ActiveMdiChild) Then
            ChildFormList.Add(Me.ActiveMdiChild)
            AddHandler Me.ActiveMdiChild.FormClosed, AddressOf ChildFormClosed
        End If
        ' Called even when the child is already known, so that a change of active window is
        ' reflected in the list.
        Call AktualizovatOpenedWinsList()

    End Sub


#Region "3 - potomci Fenixu"

    ''' <summary>
    ''' Refreshes the dashboard only while one exists. The filler's return value replaces _fDash, so
    ''' whatever it returns, including Nothing, becomes the current dashboard.
    ''' </summary>
    Private Sub tmrTimerDashboard_Tick(sender As Object, e As EventArgs) Handles tmrTimerDashboard.Tick
        If _fDash IsNot Nothing Then _fDash = DashboardFiller.NaplnObsahDashboardu(_fDash)

    End Sub

#End Region


#Region "Menu - Úlohy"

    Private Sub UdálostiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UdálostiToolStripMenuItem.Click
        ' The My.Forms default instance is passed, so repeated clicks target the same form object
        ' and not a new one.
        ZobrazForm(My.Forms.frmUdalostiSeznam, False)
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Created anew on each click with this window as its argument and shown modally; execution
        ' waits here until the dialog closes.
        Dim vMoznosti As frmMoznosti = New frmMoznosti(Me)
        vMoznosti.StartPosition = FormStartPosition.CenterParent
        vMoznosti.ShowDialog()
    End Sub

    Private Sub ZáznamyOPřenosechToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZáznamyOPřenosechToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmPrenosyLog, False)
    End Sub

#End Region


#Region "Menu - Nápověda"

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpAbout.Click
        ' A fresh About form is built per click, and its title label is set from the global
        ' application-name setting.
        Dim fAbout As SpolecneKlient.frmAbout = New Syvafen.Fenix.SpolecneKlient.frmAbout()
        fAbout.lblNazevApp.Text = Bussines.Nastaveni.Globalni.NazevAplikace
        ZobrazForm(fAbout, True)
        ' The instance is disposed once ZobrazForm returns and is never reused.
        fAbout.Dispose()
    End Sub

#End Region


#Region "Pomocná menu - seznamy"

    ''' <summary>
    ''' Toolbar shortcut; it reuses the menu handler for owner selection with the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub tsbVybratMajitele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbVybratMajitele.Click
        VybratMajiteleToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbZodpovedneOsoby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZodpovedneOsoby.Click
        ZodpovědnéOsobyToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "Okna vlastních činností"

#Region "Odeslání výkazů"
    ''' <summary>
    ''' A new batch-list instance per click, filtered to XML batches.
    ''' </summary>
    Private Sub PřehleddávekOSestaveníXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřehleddávekOSestaveníXMLToolStripMenuItem.Click
        Dim fDavky As New frmDavkaSeznam
        fDavky.TypKZobrazeni = Bussines.Davka.ETypDavky.EXml
        ' The enum member name (for example "EXml") is added to the form's Name, so the XML list
        ' and the envelope list opened below carry different names.
        fDavky.Name &= fDavky.TypKZobrazeni.ToString
        ZobrazForm(fDavky, False)
    End Sub

    ''' <summary>
    ''' Rule used by several handlers here: only a signed-in responsible person may open this, and
    ''' an inactive one is refused with a warning. Anyone else gets an access-denied message showing
    ''' their login.
    ''' </summary>
    Private Sub PřehledDávekOdesláníXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřehledDávekOdesláníXMLToolStripMenuItem.Click
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            If PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
                MsgBox("Přihlášená zodpovědná osoba " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny() & vbCrLf & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
                ' Exit Sub leaves before any form is created, so an inactive responsible person
                ' never reaches the list.
                Exit Sub
            End If
            Dim fDavky As New frmDavkaSeznam
            ' Same form class as the XML list above, but filtered to envelope batches; the Name
            ' suffix becomes "EObalky".
            fDavky.TypKZobrazeni = Bussines.Davka.ETypDavky.EObalky
            fDavky.Name &= fDavky.TypKZobrazeni.ToString
            ZobrazForm(fDavky, False)
        Else
            MsgBox("Přihlášená osoba (" & PrihlasenaOsobaUSP.UzivatelFx.Login & ") není Zodpovědnou Osobou", MsgBoxStyle.Exclamation, "Přístup odepřen")
        End If
    End Sub

    ''' <summary>
    ''' Despite the method name, this toolbar button opens the assembled-envelopes list, not a batch
    ''' list.
    ''' </summary>
    Private Sub tsbDavkyOdeslani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbXmlObalky.Click
        PřehledSestavenýchObálekToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbSestaveniXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSestaveniXML.Click
        mnuUlohaSestaveníXML_Click(sender, e)
    End Sub

    Private Sub tsbSestaveniXMLPKZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSestaveniXMLPKZ.Click
        SestaveniXMLPomocnychKonsolidacnichZaznamuToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Despite the method name, this button opens the report list.
    ''' </summary>
    Private Sub tsbDavkySestaveni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbXmlZpravy.Click
        PřehledVýkazůToolStripMenuItem_Click(sender, e)
    End Sub

#End Region


#Region "Inbox"
    ''' <summary>
    ''' Same responsible-person gate as the batch envelope list; it opens the shared inbox form
    ''' instance.
    ''' </summary>
    Private Sub InboxZodpovědnéOsobyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InboxZodpovědnéOsobyToolStripMenuItem.Click
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            If PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
                MsgBox("Přihlášená zodpovědná osoba " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny() & vbCrLf & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
            ZobrazForm(My.Forms.frmInbox, False)
        Else
            MsgBox("Přihlášená osoba (" & PrihlasenaOsobaUSP.UzivatelFx.Login & ") není Zodpovědnou Osobou", MsgBoxStyle.Exclamation, "Přístup odepřen")
        End If
    End Sub

#End Region

#Region "Odesílání"

    ''' <summary>
    ''' Same gate again, in front of the XML sending form.
    ''' </summary>
    Private Sub OdesíláníToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OdesíláníToolStripMenuItem.Click
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            If PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
                MsgBox("Přihlášená zodpovědná osoba " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny() & vbCrLf & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
            ZobrazForm(My.Forms.frmOdesilaniXML, False)
        Else
            MsgBox("Přihlášená osoba (" & PrihlasenaOsobaUSP.UzivatelFx.Login & ") není Zodpovědnou Osobou", MsgBoxStyle.Exclamation, "Přístup odepřen")
        End If
    End Sub

    ''' <summary>
    ''' Toolbar forward; it inherits the responsible-person check because it calls the menu handler
    ''' rather than opening the form itself.
    ''' </summary>
    Private Sub tsbOdesilaniXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOdesilaniXML.Click
        OdesíláníToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbInboxZO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInboxZO.Click
        InboxZodpovědnéOsobyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbPrenosyLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrenosyLog.Click
        ZáznamyOPřenosechToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbUdalosti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUdalosti.Click
        UdálostiToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbMoznosti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMoznosti.Click
        OptionsToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "Sestavení obálek"
    ''' <summary>
    ''' The report list has no responsible-person check, unlike the envelope list below.
    ''' </summary>
    Private Sub PřehledVýkazůToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřehledVýkazůToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmZpravaSeznam, False)
    End Sub

    ''' <summary>
    ''' Same responsible-person gate, in front of the envelope list.
    ''' </summary>
    Private Sub PřehledSestavenýchObálekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřehledSestavenýchObálekToolStripMenuItem.Click
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            If PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
                MsgBox("Přihlášená zodpovědná osoba " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny() & vbCrLf & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
            ZobrazForm(My.Forms.frmObalkaSeznam, False)
        Else
            MsgBox("Přihlášená osoba (" & PrihlasenaOsobaUSP.UzivatelFx.Login & ") není Zodpovědnou Osobou", MsgBoxStyle.Exclamation, "Přístup odepřen")
        End If
    End Sub

#End Region

#Region "Menu - Pomoc "
    ''' <summary>
    ''' Opens the user manual at a fixed web address through the system's default handler for that
    ''' address.
    ''' </summary>
    Private Sub UživatelskáPříručkaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UživatelskáPříručkaToolStripMenuItem1.Click
        Process.Start("https://docs.vendor.example/doc/cs/index.php?title=%C3%9A%C4%8Detnictv%C3%AD_st%C3%A1tu-p%C5%99enosy_-_U%C5%BEivatelsk%C3%A1_p%C5%99%C3%ADru%C4%8Dka")
    End Sub

#End Region

#Region "Načtení XML"
    ''' <summary>
    ''' Opens the XML import form. NacteniZeSouboruToolStripMenuItem_Click below handles the same
    ''' menu click and opens the same default instance.
    ''' </summary>
    Private Sub NačteníZeSouboruToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NacteniZeSouboruToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmNacteniXML, False)
    End Sub

    Private Sub tsbNacteniXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNacteniXML.Click
        NačteníZeSouboruToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards to the loaded-items handler, so this button does exactly what that menu item does.
    ''' </summary>
    Private Sub tsbPrehledNactenych_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrehledNactenych.Click
        PřehledNačtenýchToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "Menu - Číselníky"
    ''' <summary>
    ''' Code-list forms; each is opened as its shared default instance.
    ''' </summary>
    Private Sub ZodpovědnéOsobyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZodpovědnéOsobyToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmZodpovednaOsobaSeznam, False)
    End Sub

    Private Sub TypyVýkazůToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypyVýkazůToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmTypVykazuSeznam, False)
    End Sub


    Private Sub PřehledNačtenýchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřehledNačtenýchToolStripMenuItem.Click
    End Sub

    Private Sub NacteniZeSouboruToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NacteniZeSouboruToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmNacteniXML, False)
    End Sub

#End Region

#Region "Úlohy"

#Region "Sestavení XML"
    ''' <summary>
    ''' Declared Friend rather than Private, so code elsewhere in the assembly can call it as well
    ''' as the menu and toolbar.
    ''' </summary>
    Friend Sub mnuUlohaSestaveníXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUlohaSestaveníXML.Click
        ZobrazForm(My.Forms.frmSestaveniXML, False)
    End Sub

    Private Sub VýstupTextůPřílohyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VýstupTextůPřToolStripMenuItem.Click
        ZobrazForm(My.Forms.frmTextyPrilohy, False)
    End Sub

    Private Sub tsbVystupTextuPrilohy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbVystupTextuPrilohy.Click
        VýstupTextůPřílohyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub mnuVystupJasu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVystupJasu.Click
        ZobrazForm(My.Forms.frmVystupJasu, False)
    End Sub

    Private Sub tsbVystupJasu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbVystupJasu.Click
        mnuVystupJasu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens operative records only after DatabaseChecker confirms the database supports them;
    ''' otherwise it tells the user the database upgrade has not been run.
    ''' </summary>
    Private Sub SestaveníXMLOperativníchZáznamůToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SestaveniXMLOperativnichZaznamuToolStripMenuItem.Click
        If DatabaseChecker.LzeOperativniZaznamy() Then
            ZobrazForm(My.Forms.frmOperativniZaznamy, False)
        Else
            MsgBox("Databáze ještě nebyla upravena na práci s operativními záznamy" & vbCrLf & _
                    "Pravděpodobně nebylo spuštěno UPD na verzi 6.82 nebo vyšší", MsgBoxStyle.Exclamation, "Pozor")
        End If
    End Sub

#End Region

#End Region

#End Region


    ''' <summary>
    ''' Runs when the Windows menu is clicked. All its drop-down items share one enabled state: with
    ''' 0 MDI children every item is disabled, with 1 or more every item is enabled.
    ''' </summary>
    Private Sub WindowsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmnuOkna.Click


        Dim toolItem As ToolStripItem
        Dim bEnable As Boolean

        bEnable = (Me.MdiChildren.Length > 0)

        For Each toolItem In mmnuOkna.DropDownItems
            toolItem.Enabled = bEnable
        Next
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button tsbWebSP both go through otevriWebStatniPokladny, so
    ''' the address is kept in one place.
    ''' </summary>
    Private Sub WebStatniPokladnyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebStatniPokladnyToolStripMenuItem.Click
        otevriWebStatniPokladny()
    End Sub

    Private Sub otevriWebStatniPokladny()
        ' Process.Start with an address opens it in the system's default browser.
        System.Diagnostics.Process.Start("https://www.statnipokladna.cz")
    End Sub

    Private Sub mnuCeskeUcetniStandardy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCeskeUcetniStandardy.Click
        System.Diagnostics.Process.Start("http://www.mfcr.cz/cs/verejny-sektor/regulace/ucetni-reforma-verejnych-financi-ucetnic/pravni-predpisy/platne-ceske-ucetni-standardy")
    End Sub

    Private Sub mnuVyhlaskyMFCR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVyhlaskyMFCR.Click
        System.Diagnostics.Process.Start("http://www.mfcr.cz/cs/verejny-sektor/regulace/ucetni-reforma-verejnych-financi-ucetnic/pravni-predpisy/platna-legislativa--vyhlasky")
    End Sub


#Region "Nápověda"

    ''' <summary>
    ''' These help handlers open the help file set in hlpProvider.HelpNamespace, each at a different
    ''' navigator view.
    ''' </summary>
    Private Sub HelpObsah_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpObsah.Click
        Help.ShowHelp(Me, Me.hlpProvider.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' Chooses between web release notes and the local help, based on a per-user setting.
    ''' </summary>
    Private Sub HelpNovinky_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpNovinky.Click

        ' SHOW_NEWS_OPTION is read for the signed-in user with "0" as the default. Val turns a
        ' missing or non-numeric value into 0, which selects local help.
        If Val(SauUzivNastaveni.GetForUser(ConnInfo.ConnString, "SHOW_NEWS_OPTION", PrihlasenaOsobaUSP.UzivatelFx.ID, "0")) <> 0 Then
            ' Major plus zero-padded minor: version 7.5 gives "7" & "05" = "705", and 12.10 gives
            ' "1210".
            Dim vVerze As String = My.Application.Info.Version.Major & My.Application.Info.Version.Minor.ToString("00")
            ' The assembly name is trimmed and lower-cased, because it is used twice as a path
            ' segment in the address below.
            Dim vNazevAplikace As String = Trim(LCase(My.Application.Info.AssemblyName))
            Process.Start("https://downloads.vendor.example/software/verze" & vVerze & "/" & vNazevAplikace & "/" & vNazevAplikace & "_ver.html")
        Else
            ' The fallback opens the help file with no navigator argument.
            Help.ShowHelp(Me, Me.hlpProvider.HelpNamespace)
        End If

    End Sub

    Private Sub HelpIndex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpIndex.Click
        Help.ShowHelp(Me, Me.hlpProvider.HelpNamespace, HelpNavigator.Index)
    End Sub

    Private Sub HelpSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpSearch.Click
        Help.ShowHelp(Me, Me.hlpProvider.HelpNamespace, HelpNavigator.Find)
    End Sub

    Private Sub tsbDokumentace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDokumentace.Click
        UživatelskáPříručkaToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub tsbHelpObsah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelpObsah.Click
        HelpObsah_Click(sender, e)
    End Sub

#End Region


#Region "Menu - Okna"

#Region "uspořádání"

    ''' <summary>
    ''' Forwards to the operative-records handler, so the database check applies to this button too.
    ''' </summary>
    Private Sub tsbOperZaznamy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOperZaznamy.Click
        SestaveníXMLOperativníchZáznamůToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWinUsporadat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWinUsporadat.Click
        CascadeToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub tsbWinMinimalizovat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWinMinimalizovat.Click
        VšeMinimalizovatToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWinObnovit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWinObnovit.Click
        VšeObnovitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub tsbWinZavritVse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWinZavritVse.Click
        CloseAllToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "Aktivní okna"
    Private Sub tsbWebSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWebSP.Click
        otevriWebStatniPokladny()
    End Sub

    ''' <summary>
    ''' The menu item is the source here. Its checked state is copied to both toolbar copies, saved
    ''' as "1" or "0" under "ShowLOO", and the list is rebuilt so the change shows at once.
    ''' </summary>
    Private Sub mnuListaOtevrenychOken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListaOtevrenychOken.Click
        tsbListaOtevrenychOken.Checked = mnuListaOtevrenychOken.Checked
        tsbMnuListaOtevrenychOken.Checked = mnuListaOtevrenychOken.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowLOO", IIf(mnuListaOtevrenychOken.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
        AktualizovatOpenedWinsList()
    End Sub

    ''' <summary>
    ''' Mirror of the menu handler with the toolbar button as the source; the registry write reads
    ''' the menu item, which has just been set to the same value.
    ''' </summary>
    Private Sub tsbListaOtevrenychOken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbListaOtevrenychOken.Click
        mnuListaOtevrenychOken.Checked = tsbListaOtevrenychOken.Checked
        tsbMnuListaOtevrenychOken.Checked = tsbListaOtevrenychOken.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowLOO", IIf(mnuListaOtevrenychOken.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
        AktualizovatOpenedWinsList()
    End Sub

#End Region

#Region "Zobrazit"
    ''' <summary>
    ''' Only visibility changes here; the "1"/"0" string under "ShowToolbar" is the stored
    ''' preference.
    ''' </summary>
    Private Sub mnuShowToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowToolbar.Click
        ToolStrip.Visible = mnuShowToolbar.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowToolbar", IIf(mnuShowToolbar.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    ''' <summary>
    ''' Same pattern for the status bar, stored under "ShowStatus".
    ''' </summary>
    Private Sub mnuShowStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowStatus.Click
        StatusStrip.Visible = mnuShowStatus.Checked
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowStatus", IIf(mnuShowStatus.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    ''' <summary>
    ''' Unlike the toolbar toggles, this one also shows or hides the dashboard through
    ''' ShowHideDashboard before saving "ShowDashboard".
    ''' </summary>
    Private Sub mnuShowAktivniPozadi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowAktivniPozadi.Click
        tsbShowAktivniPozadi.Checked = mnuShowAktivniPozadi.Checked
        tsbMnuShowAktivniPozadi.Checked = mnuShowAktivniPozadi.Checked
        ShowHideDashboard(mnuShowAktivniPozadi.Checked)
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowDashboard", IIf(mnuShowAktivniPozadi.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    ''' <summary>
    ''' The toolbar-menu copy is set from mnuShowAktivniPozadi after that item has taken the
    ''' button's value, so all three end up equal.
    ''' </summary>
    Private Sub tsbShowAktivniPozadi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowAktivniPozadi.Click
        mnuShowAktivniPozadi.Checked = tsbShowAktivniPozadi.Checked
        tsbMnuShowAktivniPozadi.Checked = mnuShowAktivniPozadi.Checked
        ShowHideDashboard(mnuShowAktivniPozadi.Checked)
        Registr.PisReg(My.Application.Info.AssemblyName, "ShowDashboard", IIf(mnuShowAktivniPozadi.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    ''' <summary>
    ''' Calls the dashboard's settings-button handler directly, as if that button were clicked. With
    ''' no dashboard open, it only shows an information message.
    ''' </summary>
    Private Sub mnuSetAktivniPozadi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetAktivniPozadi.Click
        If _fDash IsNot Nothing Then
            _fDash.LiveBackground.btnSettings_Click(sender, e)
        Else
            MsgBox("Aktivní plocha není zobrazena", MsgBoxStyle.Information, "Upozornění")
        End If
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' Builds the updates address from the same major-plus-two-digit-minor version string as
    ''' HelpNovinky_Click, for example "705" for 7.5.
    ''' </summary>
    Private Sub mnuAktualizaceNaWebu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAktualizaceNaWebu.Click
        With My.Application.Info.Version
            Process.Start("https://downloads.vendor.example/software/verze" & .Major.ToString & .Minor.ToString("00") & "/GoToUpdates.html")
        End With
    End Sub

    ''' <summary>
    ''' Shown with True, the same flag the About form uses.
    ''' </summary>
    Private Sub mnuPouzivaneKnihovny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPouzivaneKnihovny.Click
        ZobrazForm(My.Forms.frmAssemblies, True)
    End Sub

    ''' <summary>
    ''' Both handlers open fixed public web portals in the default browser.
    ''' </summary>
    Private Sub mnuWebAppCsuis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWebAppCsuis.Click
        Process.Start("https://portalcsuis.statnipokladna.gov.cz")
    End Sub

    Private Sub mnuMonitorStatniPokladny_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMonitorStatniPokladny.Click
        Process.Start("https://monitor.statnipokladna.gov.cz/")
    End Sub

    ''' <summary>
    ''' Restart works by setting ApplicationConsoleStarter._Restartovat before running the normal
    ''' exit handler. The flag must be set first so that the shutdown path sees it; calling the exit
    ''' handler alone would simply close the application.
    ''' </summary>
    Private Sub mnuUlohaRestart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUlohaRestart.Click
        ApplicationConsoleStarter._Restartovat = True
        ExitToolsStripMenuItem_Click(sender, e)
    End Sub

End Class
