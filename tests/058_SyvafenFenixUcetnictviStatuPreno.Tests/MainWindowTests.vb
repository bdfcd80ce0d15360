Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports SK = Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy
Imports Xunit

' The main window of the transfers program under Xvfb: its start from ApplicationConsoleStarter.Main and
' the row labels the lists use. Everything after sign-in (licence check first) needs OLE DB, which Mono does not have.
Public Class MainWindowTests

    
    <Fact>
    Public Sub StartWithoutSignInEndsWithoutMessageLoop()
        ' No service-pack warning: the framework key says SP1 is there.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v2.0.50727").SetValue("Increment", "1433")
        Dim zavrene As New List(Of String)
        Using casovac As New Timer With {.Interval = 300}
            ' The user cancels the sign-in dialog.
            AddHandler casovac.Tick, Sub()
                                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If Not TypeOf f Is mdiMain Then zavrene.Add(f.GetType().Name) : f.Close()
                                         Next
                                     End Sub
            casovac.Start()

            Dim navrat As Integer = ApplicationConsoleStarter.Main(New String() {})

            casovac.Stop()
            Assert.Equal(0, navrat)
        End Using
        Assert.Contains(zavrene, Function(n) n.StartsWith("frmLogin"))
        Assert.False(ApplicationConsoleStarter.MainForm.IsConnected())
        Assert.False(ApplicationConsoleStarter.NamedPipesCmdStart)
        Assert.False(SK.ConnectionKeeper.JeNastaven)
        ApplicationConsoleStarter.MainForm.Dispose()
    End Sub

    <Fact>
    Public Sub ListsShowSelectedRowsAndPosition()
        Using f As New Form, dgv As New DataGridView With {.AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
            f.Controls.Add(dgv)
            f.Show()
            dgv.Columns.Add("a", "a")
            dgv.Rows.Add(3)
            dgv.ClearSelection()
            dgv.CurrentCell = dgv.Rows(2).Cells(0)

            Assert.Equal("(vybráno 1 z 3)", mdiMain.DejPoctyRadku(dgv))
            Assert.Equal("(pozice 3 z 3)", mdiMain.DejPoziciRadku(dgv))
            dgv.CurrentCell = Nothing
            Assert.Equal("", mdiMain.DejPoziciRadku(dgv))
        End Using
    End Sub

    <Fact>
    Public Sub DashboardRefillKeepsOneSetOfRows()
        Dim d As New SK.frmDashboard(SK.frmDashboard.ETypObsahu.Infopanel, Nothing)
        Dim panel As Control = d.LiveBackground.spcVnitrniLevy.Panel1
        Dim pocty As New List(Of Integer)
        For i As Integer = 1 To 2
            ' The counts at the end of each fill need OLE DB; the rows are placed before them.
            Try : DashboardFiller.NaplnObsahDashboardu(d) : Catch : End Try
            pocty.Add(panel.Controls.Count)
        Next
        Assert.Equal(pocty(0), pocty(1))
        DashboardFiller.NaplnObsahDashboardu(Nothing)
        d.Dispose()
    End Sub

    <Fact>
    Public Sub BatchDetailShowsCompletionTime()
        Dim dokonceni As New Date(2024, 3, 1, 9, 30, 0)
        Using f As New frmDavka
            GetType(frmDavka).GetField("Davka", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f,
                New Bussines.Davka(1, dokonceni.AddHours(-1), dokonceni, "u", "pc", Bussines.Davka.ETypDavky.Zprava))
            ' The batch's statements load over OLE DB after the header boxes are filled; under Mono a
            ' failed Load disposes a shown form, so the form's Load event is raised without showing it.
            Try : GetType(Form).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty}) : Catch : End Try
            Assert.Equal(CStr(dokonceni), f.Controls.Find("txtCasDokonceni", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZipConfigKeepsTypedArchiveNameAcrossModeSwitch()
        Using f As New frmEmailZipConfig
            f.Show()
            Dim najdi = Function(n As String) f.Controls.Find(n, True)(0)
            CType(najdi("chkZipEmailVykaz"), CheckBox).Checked = True
            CType(najdi("rbtZipConfigVykaz_N"), RadioButton).Checked = True
            najdi("txtZipConfigFileNameVykaz").Text = "Leden.zip"
            CType(najdi("rbtZipConfigVykaz_1"), RadioButton).Checked = True
            CType(najdi("rbtZipConfigVykaz_N"), RadioButton).Checked = True
            Assert.Equal("Leden.zip", najdi("txtZipConfigFileNameVykaz").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OkInTheUnitDialogWithNoUnitListedGivesNoIco()
        Using f As New frmVyberIco
            Dim ok As Button = CType(f.Controls.Find("btnOk", True)(0), Button)
            GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ok, {EventArgs.Empty})
            Assert.True(String.IsNullOrEmpty(f.Ico))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnAnEmptyEventListDoesNothing()
        Using f As New frmUdalostiSeznam
            Dim dgv As DataGridView = CType(f.Controls.Find("dgvUdalosti", True)(0), DataGridView)
            GetType(DataGridView).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {EventArgs.Empty})
            Assert.Null(dgv.CurrentRow)
        End Using
    End Sub

End Class
