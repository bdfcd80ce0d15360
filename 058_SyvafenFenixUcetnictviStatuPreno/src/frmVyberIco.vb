' Dialog for choosing one accounting unit by IČO from the units of the logged-in person. On load
' it reads the accounting year through the shared connection string and binds the unit list for
' that year. When shown it displays the caller's description and preselects the IČO last confirmed
' in any instance. OK copies the current row's IČO into the Ico property.
Imports Syvafen.Fenix.SpolecneKlient

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines


Public Class frmVyberIco
    Private _Rok As Short
    Private _Obdobi As Short
    Private _Ico As String
    ''' <summary>
    ''' Shared across all instances, so the previous choice survives after the dialog is closed and
    ''' opened again.
    ''' </summary>
    Private Shared _PosledniIco As String = ""
    Private _Popis As String = ""

    Public Sub New()

        ' Volání návrháře vyžaduje metoda InitializeComponent(). 
        InitializeComponent()
    End Sub

    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property

    Public Property Popis() As String
        Get
            Return _Popis
        End Get
        Set(ByVal value As String)
            _Popis = value
        End Set
    End Property

    Private Sub NaplnAZobrazUcetniJednotky()
        With Me.dgvUcetniJednotky
            ' The unit list depends on _Rok, so NastavUcetniObdobi must run first, as the Load
            ' handler does.
            .DataSource = UcetniJednotkaList.DejUJPrihlaseneOsoby(_Rok)
            Dim ukol As DataGridViewColumn

            For Each ukol In .Columns
                ukol.SortMode = DataGridViewColumnSortMode.Automatic
            Next

            ' Lets pending messages run before the columns are adjusted. The header text is set
            ' only once columns exist, and the code relies on at least two columns being
            ' generated.
            Application.DoEvents()
            If .ColumnCount > 0 Then
                .Columns(0).Width = 90
                .Columns(0).HeaderText = "IČO"

                .Columns(1).HeaderText = "Název účetní jednotky"
            End If
        End With
    End Sub

    Private Sub NastavUcetniObdobi()
        Dim ucobd As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)
        _Rok = ucobd.Rok
        _Obdobi = ucobd.Obdobi
    End Sub

    Private Sub frmVyberIco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on each load, so a caller reading Ico after a cancel or an OK with no current row
        ' gets an empty string.
        _Ico = ""
        Me.dgvUcetniJednotky.BackgroundColor = Drawing.Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)
        NastavUcetniObdobi()
        NaplnAZobrazUcetniJednotky()
    End Sub

    Private Sub frmVyberIco_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Unbinding and clearing the generated columns on close leaves the grid empty if the form
        ' instance is shown again.
        Me.dgvUcetniJednotky.DataSource = Nothing
        Me.dgvUcetniJednotky.Columns.Clear()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' With no current row, nothing is stored and Ico keeps its previous value.
        If Me.dgvUcetniJednotky.CurrentRow Is Nothing Then Exit Sub
        _Ico = CStr(Me.dgvUcetniJednotky.CurrentRow.Cells(0).Value)
        _PosledniIco = _Ico
    End Sub

    Private Sub frmVyberIco_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Popis is applied only here, so the caller must set it before showing the dialog.
        lblPopis.Text = _Popis
        NastavPosledniIco()
    End Sub

    ''' <summary>
    ''' Finds the first row whose IČO cell equals the remembered value. It selects that row and
    ''' makes its cell current, so the grid scrolls to it and OK picks it unless the user moves.
    ''' </summary>
    Private Sub NastavPosledniIco()
        If _PosledniIco <> "" Then
            With Me.dgvUcetniJednotky
                If .RowCount > 0 Then
                    Dim radek As DataGridViewRow
                    For Each radek In .Rows
                        Dim bunka As DataGridViewCell = radek.Cells(0)
                        If bunka.Value = _PosledniIco Then
                            radek.Selected = True
                            .CurrentCell = bunka
                            Exit For
                        End If
                    Next
                End If
            End With
        End If
    End Sub
End Class
