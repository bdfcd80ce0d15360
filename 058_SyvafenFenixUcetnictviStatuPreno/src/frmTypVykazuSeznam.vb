' Shows the report types defined for a chosen year in a grid, with the years offered in a combo
' box. On load, the combo box gets its years from TypVykazuList.DejSeznamRoku, the last year is
' selected and the grid is filled for it. Each later change of year refills the grid through
' NaplnSeznamTypu, which loads the data and then restyles the columns in NastavHlavicku. Closing
' the window saves its state, and F1 opens the help topic.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmTypVykazuSeznam

    '-------------------------------------------------------------------------------
    ' Procedura pro naplnění seznamu
    '-------------------------------------------------------------------------------
    Private Sub NaplnSeznamTypu(ByVal Rok As Int16)
        Cursor = Cursors.WaitCursor
        ' Replacing the DataSource makes the grid regenerate its columns, so the column widths and
        ' alignment must be set again afterwards.
        dgvTypyVykazu.DataSource = TypVykazuList.DejSeznamTypu(Rok, TypVykazu.EDruhVykazu.Vse, "", False, False, False)
        ' Only draws the ascending arrow on the header and does not sort the rows. It needs the
        ' bound data to contain a column named "Zkratka".
        dgvTypyVykazu.Columns("Zkratka").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending
        NastavHlavicku()
        Cursor = Cursors.Default
    End Sub

    '-------------------------------------------------------------------------------
    ' Procedura pro nastavení šířky jednotlivých sloupců
    '-------------------------------------------------------------------------------
    Private Sub NastavHlavicku()
        ' Columns are addressed by position, so the bound list must supply at least six columns in
        ' the order given by the inline labels.
        With dgvTypyVykazu
            .Columns(0).Visible = False                 ' ID
            With .Columns(1)                            ' Int. č.
                .HeaderText = "Int.č."
                .Width = 45
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)                            ' Zkratka
                .HeaderText = "Zkratka"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(3)                            ' Popis
                .HeaderText = "Popis"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With .Columns(4)                            ' Povinná období
                .HeaderText = "Povinná období"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With .Columns(5)                            ' Období pro výstup
                .HeaderText = "Období pro výstup"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
        End With
    End Sub

    Sub New()
        InitializeComponent()
    End Sub

    '-------------------------------------------------------------------------------
    ' Uložení posledního stavu okna
    '-------------------------------------------------------------------------------
    Private Sub frmTypVykazuSeznam_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormStateSaver.Ulozit(Me)
    End Sub


    '-------------------------------------------------------------------------------
    ' Zobrazení nápovědy
    '-------------------------------------------------------------------------------
    Private Sub frmTypVykazuSeznam_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "TypVykazuSeznam.htm")
    End Sub

    '-------------------------------------------------------------------------------
    ' Načtení
    '-------------------------------------------------------------------------------
    Private Sub frmTypVykazuSeznam_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Nastavím podklad gridu
        dgvTypyVykazu.BackgroundColor = Drawing.Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        ' Vytáhnu poslední rok
        cboRok.DataSource = TypVykazuList.DejSeznamRoku()
        ' Picks the last year in the list, so with three years the index is 2. An empty list gives
        ' -1, which leaves nothing selected.
        cboRok.SelectedIndex = (cboRok.Items.Count - 1)

        ' Nastavím grid
        NaplnSeznamTypu(Val(cboRok.Text))
        NastavHlavicku()

    End Sub

    '-------------------------------------------------------------------------------
    ' Aktualizace gridu po změně roku
    '-------------------------------------------------------------------------------
    Private Sub cboRok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged
        ' The form is not yet visible during Load, so CanFocus is False there. This stops the
        ' binding and index change in Load from loading the grid early, and Load's own call does
        ' the first fill.
        If Me.CanFocus Then
            NaplnSeznamTypu(Val(cboRok.Text))
        End If
    End Sub
End Class
