Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient
Imports Xunit

' The login dialog, the logon profile editor, the ODBC data source picker and the password change,
' shown under Xvfb and driven through their controls as a user would.
' Mono's registry reports subkey names (profile and DSN names) in lower case, so the names here are.
Public Class DialogTests

    ' The designer's control fields (Friend WithEvents) by name.
    Private Shared Function Ctl(Of T)(form As Form, name As String) As T
        Return DirectCast(form.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form), T)
    End Function

    Private Shared Sub SaveProfile(profile As LogonProfile)
        GetType(LogonProfile).GetMethod("Ulozit", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(profile, Nothing)
    End Sub

    <Fact>
    Public Sub LoginDialogOffersTheLastUsedProfile()
        Registry.CurrentUser.DeleteSubKeyTree("Software\VELTETRA\Fenix\!Spol\LogonProfiles", False)
        SaveProfile(New LogonProfile("a profil", SpojeniDb.ESupportedProviders.MSSQL_OLEDB, "srvA", "UcetA", "loginA", "hesloA", False, False))
        SaveProfile(New LogonProfile("b profil", SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, "ORCL", "", "loginB", "hesloB", False, False))
        Registr.PisSpolReg("Profil", "1", RegistryValueKind.String, "\Login")

        Using dlg As New frmLogin()
            dlg.Show()
            Application.DoEvents()

            ' the second profile in the list is selected and its values fill the connection fields
            Dim combo = Ctl(Of ComboBox)(dlg, "cboLogonProfil")
            Assert.Equal(1, combo.SelectedIndex)
            Dim shown As New LogonProfile(combo.Text)
            Assert.Equal(shown.Server, Ctl(Of TextBox)(dlg, "txtServer").Text)
            Assert.Equal(shown.Login, Ctl(Of TextBox)(dlg, "txtDbLogin").Text)
            Assert.Equal(shown.Pwd, Ctl(Of TextBox)(dlg, "txtDbHeslo").Text)
            Assert.StartsWith("heslo", shown.Pwd)
            Assert.Equal(CInt(shown.Provider), Ctl(Of ComboBox)(dlg, "cboProvider").SelectedIndex)
            Assert.Null(dlg.ConnectionInfo)
        End Using
        ' the launcher's dialog reads the same profiles and remembered user
        Registr.PisSpolReg("User", "novak", RegistryValueKind.String, "\Login")
        Using dlg As New frmLogin941()
            dlg.Show()
            Application.DoEvents()

            Dim profiles = Ctl(Of ListControl)(dlg, "lstLogonProfil")
            Assert.Equal(1, profiles.SelectedIndex)
            Assert.Equal("novak", Ctl(Of TextBox)(dlg, "txtUzivLogin").Text)
        End Using
        ' the launcher's ODBC-only list leaves a manual profile that shares its name with an ODBC source as it is
        Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\a profil")
            key.SetValue("Driver", "sqlsrv32.dll") : key.SetValue("Server", "odbcsrv") : key.SetValue("Database", "UcetO")
        End Using
        Try
            Dim list = GetType(LogonProfile).Assembly.GetType("Syvafen.Fenix.SpolecneKlient.LogonProfileList")
            list.GetMethod("DejSeznamProfilu", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(Boolean)}, Nothing).Invoke(Nothing, {True})
            Dim manual As New LogonProfile("a profil")
            Assert.Equal("srvA", manual.Server)
            Assert.Equal("loginA", manual.Login)
        Finally
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\a profil", False)
        End Try
    End Sub

    <Fact>
    Public Sub LauncherDialogSavesANewIntegratedSecurityProfile()
        Registry.CurrentUser.DeleteSubKeyTree("Software\VELTETRA\Fenix\!Spol\LogonProfiles\integrovany", False)
        Using dlg As New frmLogin941()
            dlg.Show()
            Application.DoEvents()
            Ctl(Of Button)(dlg, "btnAddToList").PerformClick()
            Ctl(Of TextBox)(dlg, "txtLogonProfileName").Text = "integrovany"
            Ctl(Of ComboBox)(dlg, "cboProvider").SelectedIndex = 0
            Ctl(Of TextBox)(dlg, "txtServer").Text = "srvI"
            Ctl(Of TextBox)(dlg, "txtDatabase").Text = "UcetI"
            Ctl(Of CheckBox)(dlg, "chkLogOnAfterSave").Checked = False
            ' integrated security disables the database login and password boxes
            Ctl(Of CheckBox)(dlg, "chkIntegratedSecurity").Checked = True
            Assert.False(Ctl(Of TextBox)(dlg, "txtDbLogin").Enabled)

            Assert.True(CBool(GetType(frmLogin941).GetMethod("allEditValuesComplete", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dlg, {False, False})))
            Ctl(Of Button)(dlg, "btnSave").PerformClick()

            Dim saved As New LogonProfile("integrovany")
            Assert.True(saved.Integrated)
            Assert.Equal("srvI", saved.Server)
        End Using
    End Sub

    <Fact>
    Public Sub ProfileEditorSavesTheProfileAndRefreshesTheLoginList()
        Using editor As New frmLogonProfiles()
            Dim loginList As New ComboBox()
            GetType(frmLogonProfiles).GetField("cboLogonProfil", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(editor, loginList)
            editor.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(editor, "txtAlias").Text = "editor profil"
            SpojeniDb.NaplnOleDbProviders(Ctl(Of ComboBox)(editor, "cboProvider"))
            Ctl(Of ComboBox)(editor, "cboProvider").SelectedIndex = 0
            Ctl(Of TextBox)(editor, "txtServer").Text = "srvE"
            Ctl(Of TextBox)(editor, "txtDatabase").Text = "UcetE"
            Ctl(Of TextBox)(editor, "txtDbLogin").Text = "loginE"
            Ctl(Of TextBox)(editor, "txtDbHeslo").Text = "hesloE"

            Ctl(Of ToolStripButton)(editor, "tsbUlozit").PerformClick()

            Dim saved As New LogonProfile("editor profil")
            Assert.Equal("srvE", saved.Server)
            Assert.Equal("hesloE", saved.Pwd)
            Assert.Contains("editor profil", DirectCast(loginList.DataSource, List(Of LogonProfile)).Select(Function(p) p.Nazev))
        End Using
    End Sub

    <Fact>
    Public Sub OdbcPickerListsOnlyFittingUnusedSources()
        For Each dsn In {"picksql", "picksqlused", "pickora", "pickotherdb"}
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\" & dsn, False)
        Next
        Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\picksql")
            key.SetValue("Driver", "C:\Windows\system32\SQLSRV32.dll") : key.SetValue("Server", "dbsrv") : key.SetValue("Database", "UC2015")
        End Using
        Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\picksqlused")
            key.SetValue("Driver", "sqlsrv32.dll") : key.SetValue("Server", "dbsrv") : key.SetValue("Database", "UC2016")
        End Using
        Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\pickora")
            key.SetValue("Driver", "SQORA32.DLL") : key.SetValue("ServerName", "dbsrv") : key.SetValue("UserID", "uc")
        End Using
        Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\pickotherdb")
            key.SetValue("Driver", "sqlsrv32.dll") : key.SetValue("Server", "dbsrv") : key.SetValue("Database", "Mzdy")
        End Using

        Using picker As New frmVyberOdbc("dbsrv", "uc", SpojeniDb.ESupportedProviders.MSSQL_OLEDB, New List(Of String) From {"picksqlused"})
            Dim list = Ctl(Of ListView)(picker, "listViewOdbcPripojeni")
            Assert.Equal({"picksql"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

            Dim profile = picker.GetLogonProfile()
            Assert.Equal("picksql", profile.Nazev)
            Assert.Equal("UC2015", profile.Databaze)
            Assert.Equal(SpojeniDb.ESupportedProviders.MSSQL_OLEDB, profile.Provider)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordChangeAcceptsMatchingNewPassword()
        Using dlg As New frmZmenPwd() With {.ConnectionInfo = New SpojeniDb.ConnectionInfo() With {.FxUzivatel = "novak", .FxUzivPWD = "stare", .UzivatelOveren = SpojeniDb.EUzivatelOveren.OK}, .FxUzivatel = "novak"}
            dlg.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(dlg, "txtNewPwd").Text = "Nove.Heslo1"
            Ctl(Of TextBox)(dlg, "txtCheckPwd").Text = "Nove.Heslo1"

            Ctl(Of Button)(dlg, "btnOK").PerformClick()

            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            Assert.Equal("Nove.Heslo1", dlg.NewPwd)
        End Using
    End Sub
    <Fact>
    Public Sub MainWindowKeepsItsSizeAndMaximizedState()
        ' the MDI base window of the programs saves its state on closing and restores it on loading
        Using window As New mdiPredek() With {.Width = 900, .Height = 700}
            FormStateSaver.Ulozit(window)
        End Using
        Using window As New mdiPredek()
            FormStateSaver.Obnovit(window)
            Assert.Equal(900, window.Width)
            Assert.Equal(700, window.Height)
            Assert.Equal(FormWindowState.Normal, window.WindowState)

            window.WindowState = FormWindowState.Maximized
            FormStateSaver.Ulozit(window)
        End Using
        Using window As New mdiPredek()
            FormStateSaver.Obnovit(window)
            Assert.Equal(FormWindowState.Maximized, window.WindowState)
        End Using
    End Sub

    <Fact>
    Public Sub MainWindowStripHoldsAButtonForEachTrackedChild()
        ' as mdiMain_MdiChildActivate does for an activated child, with the open-windows strip on
        Using window As New mdiMain("USP"), child As New Form() With {.Text = "Číselník"}
            Ctl(Of ToolStripMenuItem)(window, "mnuListaOtevrenychOken").Checked = True
            Dim children = DirectCast(GetType(mdiMain).GetField("ChildFormList", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(window), List(Of Form))
            children.Add(child)
            GetType(mdiMain).GetMethod("AktualizovatOpenedWinsList", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(window, Nothing)

            Dim button = Assert.IsType(Of ButtonWithForm)(Assert.Single(Ctl(Of ToolStrip)(window, "tspOpenedWins").Items.Cast(Of ToolStripItem)()))
            Assert.Same(child, button.frm)
            Assert.Equal("Číselník", button.ToolTipText)
        End Using
    End Sub

    <Fact>
    Public Sub SlideshowOfAMissingFolderShowsNothingOnEachTick()
        ' the settings dialog saves a slideshow of a folder that does not exist
        Using settings As New frmLiveBackgroundSettings()
            settings.Show()
            Ctl(Of RadioButton)(settings, "rbtPictures").Checked = True
            Ctl(Of TextBox)(settings, "txtPictureFolder").Text = IO.Path.Combine(IO.Path.GetTempPath(), "chybi-" & Guid.NewGuid().ToString("N"))
            Ctl(Of Button)(settings, "btnOk").PerformClick()
        End Using
        Using window As New mdiPredek(), dashboard As New frmDashboard(frmDashboard.ETypObsahu.Infopanel, window)
            Assert.Throws(Of IO.DirectoryNotFoundException)(Sub() dashboard.SetDashboardType(frmDashboard.ETypObsahu.Pictures))

            ' the timer already runs: each tick finds no picture and shows none
            GetType(frmDashboard).GetMethod("tmrTimer_Tick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dashboard, {Nothing, EventArgs.Empty})
            Assert.Null(dashboard.picBackground.Image)
        End Using
    End Sub
End Class
