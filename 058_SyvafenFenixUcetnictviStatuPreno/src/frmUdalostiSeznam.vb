' Shows a list of logged events in a grid, filtered by date range, accounting unit, event type,
' user, computer and description text. Load fills the filter combos and sets the dates, then
' NaplnSeznamUdalosti queries UdalostList with the current filter values and NastavHlavicku lays
' out the grid columns. Changing a combo or a date, pressing Enter in the description box, or
' pressing F5 reloads the list. The combo and date handlers reload only once the grid can take
' focus, so the setup done in Load does not trigger extra queries. Row and selection changes keep
' a position label in step with the grid.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmUdalostiSeznam
#Region "Metody"
    ''' <summary>
    ''' Reads every filter control and replaces the grid's data source with the matching events. In
    ''' each combo, index 0 means no filter, so -1 or an empty string is passed instead of a value.
    ''' </summary>
    Private Sub NaplnSeznamUdalosti()
        Dim uzivatel As String

        ' Only an admin can choose any user. Everyone else is held to the combo's first entry.
        If PrihlasenaOsobaUSP.UzivatelFx.JeAdmin Then
            uzivatel = IIf(cboUzivatel.SelectedIndex > 0, cboUzivatel.SelectedValue, "")
        Else
            ' If the index was not already 0, this raises SelectedIndexChanged, which can re-enter
            ' this method through cbo_SelectedIndexChanged.
            cboUzivatel.SelectedIndex = 0
            uzivatel = cboUzivatel.SelectedValue
        End If

        With dgvUdalosti
            .DataSource = UdalostList.DejSeznamUdalosti( _
                                    dtpOd.Value, _
                                    dtpDo.Value, _
                                    IIf(cboUJ.SelectedIndex > 0, Val(cboUJ.SelectedValue), -1), _
                                    IIf(cboTypUdalosti.SelectedIndex > 0, cboTypUdalosti.SelectedIndex, ""), _
                                    uzivatel, _
                                    IIf(cboPocitac.SelectedIndex > 0, cboPocitac.SelectedValue, ""), _
                                    IIf(txtPopisObsahuje.Text <> "", txtPopisObsahuje.Text, ""))

            ' focus na dgv
            If Not dtpOd.Focused AndAlso Not dtpDo.Focused Then .Focus()
        End With
        ' The layout is reapplied after every reload because a new data source can rebuild the
        ' grid's columns.
        Call NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Sets the grid layout by column position, which assumes the query returns the Id first,
    ''' followed by six visible columns.
    ''' </summary>
    Private Sub NastavHlavicku()
        With dgvUdalosti
            .RowHeadersVisible = False

            ' skryje Id
            .Columns(0).Visible = False

            .Columns(1).Width = 60
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(2).Width = 70
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(3).Width = 100
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(4).Width = 100
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(5).Width = 100
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(6).Width = 300
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub
#End Region

#Region "Udalosti"
    Private Sub frmUdalostiSeznam_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the form's state on close through FormStateSaver.
        Call FormStateSaver.Ulozit(Me)
    End Sub

    Private Sub frmUdalostiSeznam_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' zobrazeni prislusneho tematu helpu
        Helper.ZobrazTema(Me, "UdalostiSeznam.htm")
    End Sub

    Private Sub frmUdalostiSeznam_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                Call NaplnSeznamUdalosti()
        End Select
    End Sub

    Private Sub frmUdalostiSeznam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvUdalosti
            .BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
        End With

        ' The default range is the last 14 days up to the current moment.
        dtpOd.Value = DateAdd(DateInterval.Day, -14, Now)
        dtpDo.Value = Now

        ' nacte seznamy dle uzivatelu/pocitacu/typu udalosti
        cboUzivatel.DataSource = UdalostList.DejSeznamUzivateluUdalosti(True)
        cboPocitac.DataSource = UdalostList.DejSeznamPocitacuUdalosti(True)
        cboTypUdalosti.DataSource = UdalostList.DejSeznamTypuUdalosti(True)

        'naplnim combo pro vyber Ucetni jednotky v seznamu udalosti
        cboUJ.DataSource = UcetniJednotkaList.DejVsechnyUJJakoString(True)

        ' The grid cannot take focus yet during Load, so assigning the combo data sources above
        ' did not trigger loads; this call fills the grid once.
        Call NaplnSeznamUdalosti()
        Call NastavHlavicku()
    End Sub
#End Region

#Region "Prvky formu"
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypUdalosti.SelectedIndexChanged, cboUJ.SelectedIndexChanged, cboUzivatel.SelectedIndexChanged, cboPocitac.SelectedIndexChanged
        ' CanFocus is false while the form is not shown or is disabled, which suppresses reloads
        ' during setup.
        If dgvUdalosti.CanFocus Then Call NaplnSeznamUdalosti()
    End Sub

    Private Sub txtPopisObsahuje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPopisObsahuje.KeyPress
        ' Chr(13) is Enter, so the description filter applies only when Enter is pressed, not on
        ' every keystroke.
        If e.KeyChar = Chr(13) Then Call NaplnSeznamUdalosti()
    End Sub

    Private Sub txtPopisObsahuje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPopisObsahuje.GotFocus, txtPopisObsahuje.Enter, txtPopisObsahuje.Click
        ' Selecting all the text on entry, focus or click lets a new search text replace the old
        ' one.
        txtPopisObsahuje.SelectAll()
    End Sub

    Private Sub dgvUdalosti_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUdalosti.DoubleClick
        ' Reads cells 3 to 6 by position as user, computer, time and description for the detail
        ' message.
        If dgvUdalosti.CurrentRow Is Nothing Then Exit Sub
        With dgvUdalosti.CurrentRow
            MsgBox("Uživatelem <" & .Cells(3).Value & "> na počítači <" & .Cells(4).Value & ">" & vbNewLine & " byla dne " & .Cells(5).Value & vbNewLine & "vyvolána událost:" & vbNewLine & vbNewLine & .Cells(6).Value, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Info o události")
        End With
    End Sub

    Private Sub dtpOdDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd.ValueChanged, dtpDo.ValueChanged
        ' Keeps the range valid. For example, if Od is moved past Do, Do is set equal to Od. That
        ' assignment raises ValueChanged again, and the second pass finds the range valid.
        If dtpDo.Value < dtpOd.Value Then dtpDo.Value = dtpOd.Value

        If dgvUdalosti.CanFocus Then Call NaplnSeznamUdalosti()
    End Sub

#End Region

    Private Sub dgvUdalosti_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvUdalosti.RowsAdded
        ' The position label is refreshed on row add, row remove and selection change, so it
        ' matches the grid after each reload.
        lblPoziceUdalosti.Text = mdiMain.DejPoziciRadku(dgvUdalosti, "pozice")
    End Sub

    Private Sub dgvUdalosti_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvUdalosti.RowsRemoved
        lblPoziceUdalosti.Text = mdiMain.DejPoziciRadku(dgvUdalosti, "pozice")
    End Sub

    Private Sub dgvUdalosti_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvUdalosti.SelectionChanged
        lblPoziceUdalosti.Text = mdiMain.DejPoziciRadku(dgvUdalosti, "pozice")
    End Sub
End Class
