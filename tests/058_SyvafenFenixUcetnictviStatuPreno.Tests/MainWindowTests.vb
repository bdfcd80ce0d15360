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

End Class
