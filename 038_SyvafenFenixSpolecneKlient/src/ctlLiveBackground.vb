' Builds a dashboard background panel showing environment and database details in a grid, a clock
' label and a settings button. The constructor taking the dashboard form keeps it in _fDash;
' SetColors and the settings button read from and write to that form, so both need this
' constructor. The Load event fills the system grid once, and the fast timer rewrites the date
' label on every tick.
Imports System
Imports System.Drawing
Imports System.Reflection.Assembly
Imports System.Resources


Public Class ctlLiveBackground

#Region "Konstanty"
    Friend Const REG_KEY As String = "LiveBackground"
#End Region

    Private Const DASHBOARD As String = "Dashboard"

    Private si As New SysInfoContainer
    Private _fDash As Syvafen.Fenix.SpolecneKlient.frmDashboard
    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper


    Public Sub New()
        InitializeComponent()
        LoadPictures()
    End Sub

    ''' <summary>
    ''' Same setup as the parameterless constructor, plus borderless split containers with a 4-pixel
    ''' splitter and a stored reference to the owning dashboard.
    ''' </summary>
    Public Sub New(ByRef fDash As Syvafen.Fenix.SpolecneKlient.frmDashboard)
        InitializeComponent()
        LoadPictures()

        With spcContainer
            .BorderStyle = BorderStyle.None
            .SplitterWidth = 4
        End With
        With spcVnitrniLevy
            .BorderStyle = BorderStyle.None
            .SplitterWidth = 4
        End With
        Me._fDash = fDash
    End Sub

    Private Sub LoadPictures()
        Me.btnSettings.Image = mEmbeddedResourcesHelper.GetResourceImage("Settings.png")
    End Sub

    Public Sub SetColors()
        Dim colFont As Color = _fDash.BarvaFontu
        Dim colBack As Color = _fDash.BarvaPozadi
        ' Math.Abs keeps the shifted red channel within 0–255: back R=240 gives 220, while R=10
        ' gives |10-20|=10 instead of a negative value.
        Dim colFenix As Color = System.Drawing.Color.FromArgb(Math.Abs(colBack.R - 20), colBack.G, colBack.B)
        ' Green stays unchanged and blue drops by 5, reflected the same way, so with R=240, B=100
        ' the cell colour has R=225, B=95.
        Dim colUloha As Color = System.Drawing.Color.FromArgb(Math.Abs(colBack.R - 15), Math.Abs(colBack.G - 0), Math.Abs(colBack.B - 5))

        spcContainer.BackColor = colBack
        spcVnitrniLevy.BackColor = colBack
        spcVnitrniLevy.Panel1.BackColor = colBack
        spcVnitrniLevy.Panel2.BackColor = colBack

        dgvSystem.BackgroundColor = colFenix
        dgvSystem.DefaultCellStyle.BackColor = colUloha

        dgvUloha.BackgroundColor = colFenix
        dgvFenix.BackgroundColor = colFenix
        dgvFenix.DefaultCellStyle.BackColor = colUloha
        
        dgvSystem.ForeColor = colFont
        dgvUloha.ForeColor = colFont
        dgvUloha.DefaultCellStyle.BackColor = colUloha
        dgvFenix.ForeColor = colFont
        lblDatum.ForeColor = colFont
        lblFenix.ForeColor = colFont
        lblSystem.ForeColor = colFont
        lblUloha.ForeColor = colFont

        Me.Refresh()
    End Sub


    Private Sub ZobrazitSystem()
        With dgvSystem
            ' The grid is disabled so it only displays data; clearing rows first means a second
            ' call rebuilds the list instead of appending to it.
            .Enabled = False
            .ColumnCount = 2
            .Rows.Clear()

            .Rows.Add(New Object() {"Uživatel PC:", si.EnvironmentInfo.JmenoUzivatele})
            .Rows.Add(New Object() {"Název PC:", si.EnvironmentInfo.Pocitac})
            .Rows.Add(New Object() {"Doména:", si.EnvironmentInfo.JmenoDomeny})
            .Rows.Add(New Object() {"Verze OS:", si.EnvironmentInfo.OsNazev & ", " & si.EnvironmentInfo.OsVerze})
            .Rows.Add(New Object() {"Framework:", si.EnvironmentInfo.NetFwk})
            .Rows.Add(New Object() {"Paměť:", si.EnvironmentInfo.CelkovaFyzickaPamet & "/" & si.EnvironmentInfo.DostupnaFyzickaPamet & " (fyzická/volná)"})
            .Rows.Add(New Object() {"Rozlišení:", si.EnvironmentInfo.Rozliseni})
            .Rows.Add(New Object() {"Jazyk:", si.EnvironmentInfo.Kultura})

            .Rows.Add(New Object() {"Formát data:", si.EnvironmentInfo.FormatData})
            .Rows.Add(New Object() {"Formát času:", si.EnvironmentInfo.FormatCasu})
            ' A row of 50 underscores separates the environment rows from the database rows.
            .Rows.Add(New Object() {"", StrDup(50, "_")})

            .Rows.Add(New Object() {"Databáze:", si.DbInfo.Database})
            .Rows.Add(New Object() {"Typ:", si.DbInfo.TypDb})
            .Rows.Add(New Object() {"Server:", si.DbInfo.Server})
            .Rows.Add(New Object() {"Upřesnění:", si.DbInfo.Upresneni})


            ' Columns are sized after all rows are added so the widest label and value fit, then
            ' every row is deselected and set to 30 pixels high.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For Each r As DataGridViewRow In .Rows
                r.Selected = False
                r.Height = 30
            Next
        End With
    End Sub


    Public Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Using frm As New frmLiveBackgroundSettings()
            frm.ShowDialog()
            ' Runs however the dialog was closed, so the dashboard always gets the dialog's
            ' current typObsahu.
            _fDash.SetDashboardType(frm.typObsahu)
        End Using
    End Sub

    Private Sub LiveBackground_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ZobrazitSystem()
    End Sub

    Private Sub tmrTimerFast_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimerFast.Tick
        Dim datum As DateTime = Now
        ' Only the weekday name is forced into Czech; the long date and time use the current
        ' culture.
        lblDatum.Text = "Dnes je " & datum.ToString("dddd", New Globalization.CultureInfo("cs-CZ")) & " " & datum.ToLongDateString & ", " & datum.ToLongTimeString
    End Sub

    ''' <summary>
    ''' Focus landing on either split container moves to the settings button.
    ''' </summary>
    Private Sub spcContainer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles spcVnitrniLevy.GotFocus, spcContainer.GotFocus
        btnSettings.Focus()
    End Sub
End Class
