' Shows a modal list of batches for the ICO given to the constructor and returns the one the user
' picks through IdDavka and DialogResult. Load fills the grid, and the first Activated after Load
' selects the first row if Load could not. Enter is split across two handlers: KeyDown records the
' current row index, and KeyPress restores that row and confirms the choice. Escape and the Close
' button cancel the dialog and leave IdDavka at 0.
Imports Syvafen.Fenix.Risre.Bussines
Public Class frmSeznamPrenosBankovniUcet

    Private _RisreObalkaBankaUcetVlastnikList As RisreObalkaBankaUcetVlastnikList
    Private _Ico As Decimal
    Private _IdDavka As Integer
    ''' <summary>
    ''' Set in Load and cleared by the first Activated, so the first-row selection in Activated runs
    ''' only once after each load.
    ''' </summary>
    Private _IsLoaded As Boolean = False
    ''' <summary>
    ''' Written by KeyDown on Enter and read by KeyPress; stays 0 if Enter is pressed with no
    ''' current row.
    ''' </summary>
    Private _CurrentRowIndex As Integer
    Public Sub New(ByVal Ico As Decimal)

        ' This call is required by the designer.
        InitializeComponent()
        _Ico = Ico
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub NaplnSeznam()
        Me.Cursor = Cursors.WaitCursor
        With dgvDavky
            .AutoGenerateColumns = False
            ' With auto-generation off and old columns cleared, only the four columns added below
            ' appear, even if the list is filled again.
            .Columns.Clear()
            _RisreObalkaBankaUcetVlastnikList = Syvafen.Fenix.Risre.Bussines.RisreObalkaBankaUcetVlastnikList.DejSeznamObalek(_Ico, CType(0, RisreHlavickaStav.EStavZpracovani), DateTime.MinValue)
            .DataSource = _RisreObalkaBankaUcetVlastnikList
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' This column must stay first, because btnVybrat_Click reads the batch id from
            ' Cells(0).
            UiTools.PridejSloupec(dgvDavky, "Id dávky", "IdDavka", 20, DataGridViewContentAlignment.MiddleCenter, False)
            UiTools.PridejSloupec(dgvDavky, " Datum a čas vytvoření", "ObalkaVytvoreno", 160, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvDavky, " Vytvořil", "ZodpovednaOsobaLogin", 160, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvDavky, " Poslední zjištěný stav", "StavZpracovaniText", 180, DataGridViewContentAlignment.MiddleCenter, True)
            ' CanFocus is usually False before the form is shown, so during Load this can be
            ' skipped and left to Activated.
            If dgvDavky.CanFocus Then
                UiTools.SetFirstRow(dgvDavky)
                ' Called directly so the row-position label is refreshed after the first row is
                ' selected.
                dgvDavky_SelectionChanged(Nothing, Nothing)
            End If
        End With

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult closes the modal form, and the reset id tells the caller that
        ' nothing was chosen.
        _IdDavka = 0
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dgvDavky_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvDavky.SelectionChanged
        lblPocetDavky.Text = mdiMain.DejPoziciRadku(dgvDavky, "")
    End Sub

    Private Sub frmSeznamPrenosBankovniUcet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _IsLoaded = True
        _IdDavka = 0
        NaplnSeznam()
    End Sub

    Private Sub btnVybrat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVybrat.Click
        ' An empty grid with no current row is treated the same as cancelling.
        If dgvDavky.CurrentRow Is Nothing Then
            _IdDavka = 0
            DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        _IdDavka = CInt(dgvDavky.CurrentRow.Cells(0).Value)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmSeznamPrenosBankovniUcet_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If _IsLoaded Then
            If dgvDavky.CanFocus Then
                UiTools.SetFirstRow(dgvDavky)
                dgvDavky_SelectionChanged(Nothing, Nothing)
            End If
            _IsLoaded = False
        End If
    End Sub

    Public ReadOnly Property IdDavka() As Integer
        Get
            Return _IdDavka
        End Get
    End Property

    Private Sub dgvDavky_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDavky.CellDoubleClick
        ' A RowIndex of -1 is the header row, so double-clicking a header does not select
        ' anything.
        If e.RowIndex >= 0 Then
            btnVybrat_Click(sender, e)
        End If
    End Sub

    Private Sub dgvDavky_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvDavky.KeyPress
        ' The grid raises KeyDown before it moves down a row on Enter, so _CurrentRowIndex still
        ' holds the row the user was on; this puts the selection back on that row before
        ' confirming.
        If e.KeyChar = ChrW(Keys.Enter) AndAlso Me.dgvDavky.Rows.Count > 0 Then
            Me.dgvDavky.ClearSelection()
            Me.dgvDavky.Rows(_CurrentRowIndex).Selected = True
            Me.dgvDavky.CurrentCell = Me.dgvDavky.Rows(_CurrentRowIndex).Cells(1)
            btnVybrat_Click(sender, e)
        End If
    End Sub

    Private Sub frmSeznamPrenosBankovniUcet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            btnClose_Click(sender, e)
        End If
    End Sub

    Private Sub dgvDavky_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDavky.KeyDown
        ' Only records the index. The event is left unhandled, so the grid still does its own
        ' Enter processing afterwards.
        If e.KeyCode = Keys.Enter Then
            If Me.dgvDavky.CurrentRow Is Nothing Then
                _CurrentRowIndex = 0
            Else
                _CurrentRowIndex = Me.dgvDavky.CurrentRow.Index
            End If
            Exit Sub
        End If
    End Sub
End Class
