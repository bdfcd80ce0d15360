Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports SK = Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy
Imports Xunit

' The main window of the transfers program under Xvfb: its start from ApplicationConsoleStarter.Main and
' the window handling that needs no database (the database itself is OLE DB, which Mono does not have).
Public Class MainWindowTests

    Private Const Aplikace As String = "Syvafen.Fenix.UcetnictviStatuPrenosy"
    Private Const Vse As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' Designer fields (Friend WithEvents are properties) and Friend members, by name.
    Private Shared Function Clen(Of T)(o As Object, jmeno As String) As T
        Dim p = o.GetType().GetProperty(jmeno, Vse)
        If p IsNot Nothing Then Return DirectCast(p.GetValue(o), T)
        Return DirectCast(o.GetType().GetField(jmeno, Vse).GetValue(o), T)
    End Function

    ' A window shown without its start-up: Load signs in and Shown reads the database.
    Private Shared Function OknoBezStartu() As mdiMain
        Dim m As New mdiMain()
        Dim udalosti = DirectCast(GetType(Component).GetProperty("Events", Vse).GetValue(m), EventHandlerList)
        For Each jmeno In {"LoadEvent", "ShownEvent", "FormClosedEvent"}
            Dim klic = GetType(Form).GetField(jmeno, BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            udalosti.RemoveHandler(klic, udalosti(klic))
        Next
        m.Show()
        Application.DoEvents()
        Return m
    End Function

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
    Public Sub OpenWindowsAreListedAndAFormOpensOnce()
        Using m = OknoBezStartu()
            Clen(Of ToolStripMenuItem)(m, "mnuListaOtevrenychOken").PerformClick()
            Dim lista = Clen(Of ToolStrip)(m, "tspOpenedWins")
            Dim zobraz = m.GetType().GetMethod("ZobrazForm", Vse)

            Dim prvni As New Form With {.Name = "frmSeznam", .Text = "Seznam A"}
            zobraz.Invoke(m, {prvni, False})
            Application.DoEvents()
            ' A second form of the same name only brings the first one forward.
            Dim druhy As New Form With {.Name = "frmSeznam", .Text = "Seznam B"}
            zobraz.Invoke(m, {druhy, False})
            Application.DoEvents()

            Assert.Single(m.MdiChildren)
            Assert.False(druhy.Visible)
            Assert.Equal(1, lista.Items.Count)
            Assert.Equal("Seznam A", lista.Items(0).ToolTipText)
            Assert.True(Clen(Of ToolStripButton)(m, "tsbWinZavritVse").Enabled)

            ' Window menu: close all.
            Clen(Of ToolStripMenuItem)(m, "CloseAllToolStripMenuItem").PerformClick()
            Application.DoEvents()
            Assert.Empty(m.MdiChildren)
            Assert.Equal(0, lista.Items.Count)
            Assert.False(lista.Visible)
            Assert.False(Clen(Of ToolStripButton)(m, "tsbWinZavritVse").Enabled)
            Assert.Equal("1", SK.Registr.CtiReg(Aplikace, "ShowLOO", "0", ""))
        End Using
    End Sub

    <Fact>
    Public Sub ToolbarAndStatusBarTogglesAreRemembered()
        Using m = OknoBezStartu()
            Clen(Of ToolStripMenuItem)(m, "mnuShowToolbar").PerformClick()
            Clen(Of ToolStripMenuItem)(m, "mnuShowStatus").PerformClick()

            Assert.False(Clen(Of ToolStrip)(m, "ToolStrip").Visible)
            Assert.False(Clen(Of StatusStrip)(m, "StatusStrip").Visible)
            Assert.Equal("0", SK.Registr.CtiReg(Aplikace, "ShowToolbar", "1", ""))
            Assert.Equal("0", SK.Registr.CtiReg(Aplikace, "ShowStatus", "1", ""))

            Clen(Of ToolStripMenuItem)(m, "mnuShowToolbar").PerformClick()
            Assert.True(Clen(Of ToolStrip)(m, "ToolStrip").Visible)
            Assert.Equal("1", SK.Registr.CtiReg(Aplikace, "ShowToolbar", "1", ""))
        End Using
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

End Class
