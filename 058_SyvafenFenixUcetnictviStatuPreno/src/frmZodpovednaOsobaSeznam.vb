' Lists the responsible persons in a grid and shows the one under the current cell in text boxes,
' a label and a grid of assigned accounting units. A change of current cell loads a fresh
' ZodpovednaOsoba by the id in column 0, stores it in ZO, and ZobrazDetailZO then reads that
' field. The new, detail, deactivate and refresh actions end by reloading the list through
' NaplnSeznamZO, which rebinds the grid and applies the column layout by index; delete reloads
' only when it succeeds. Two toolbars carry the same actions, and the menu-button handlers forward
' to the toolbar handlers.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient


''' <summary>
''' Formulář pro zobrazení zodpovědných osob
''' </summary>
''' <remarks></remarks>
Public Class frmZodpovednaOsobaSeznam
    ''' <summary>
    ''' Vazba na třídu zodpovědné osoby
    ''' </summary>
    ''' <remarks></remarks>
    Private ZO As ZodpovednaOsoba = Nothing

    ''' <summary>
    ''' naplnění detailu zvolené ZO
    ''' </summary>
    Private Sub ZobrazDetailZO()
        ' The Else branch blanks every field, hides the inactive label and unbinds the unit grid,
        ' so nothing from an earlier person stays on screen.
        If ZO IsNot Nothing Then
            With ZO
                txtIdKod.Text = .IdKod
                txtPrijmeni.Text = .Prijmeni
                txtJmeno.Text = .Jmeno
                txtMobil.Text = .Mobil
                txtTelefon.Text = .Telefon
                txtEmail.Text = .Email
                txtFunkce.Text = .Funkce
                txtUzivatelFx.Text = .UzivatelFx.Login
                ' Unlike the other fields, LoginRisre goes through DbFunkce.NaString before it is
                ' shown.
                txtLoginRisre.Text = DbFunkce.NaString(.LoginRisre)
                lblNeaktivni.Visible = .Neaktivni
                ' načtení přiřazených účetních jednotek
                dgvPrirazeneUJ.DataSource = ZO.UcetniJednotky
                ' The width of the first unit column is set again after every binding of
                ' ZO.UcetniJednotky.
                dgvPrirazeneUJ.Columns(0).Width = 80
            End With
        Else
            txtIdKod.Text = ""
            txtPrijmeni.Text = ""
            txtJmeno.Text = ""
            txtMobil.Text = ""
            txtTelefon.Text = ""
            txtEmail.Text = ""
            txtFunkce.Text = ""
            txtUzivatelFx.Text = ""
            txtLoginRisre.Text = ""
            lblNeaktivni.Visible = False
            ' Načtení přiřazených účetních jednotek
            dgvPrirazeneUJ.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Naplnění datagridview s přehledem všech zodpovědných osob.
    ''' </summary>
    Private Sub NaplnSeznamZO()
        With dgvZodpovedneOsoby
            ' Unbinding first makes the grid drop its current rows before the list from DejSeznam
            ' is bound.
            .DataSource = Nothing
            .DataSource = ZodpovednaOsobaList.DejSeznam()
            ' Only the header arrow is set here; the rows are not sorted, so their order is
            ' whatever DejSeznam returns. The check skips the arrow when the bound list has no
            ' Prijmeni column.
            If .Columns("Prijmeni") IsNot Nothing Then
                .Columns("Prijmeni").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End With
        ' The layout is reapplied after every rebinding, so each reload ends with the same hidden
        ' columns and headers.
        NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Nastavení hlavičky datagridview s přehledem zodpovědných zodpovědných osob.
    ''' </summary>
    Private Sub NastavHlavicku()
        ' Columns are addressed by position, so the bound list must expose at least 16 columns in
        ' a fixed order. Reordering them shifts which column is hidden or renamed, and fewer
        ' columns make an index throw.
        With dgvZodpovedneOsoby
            .RowHeadersVisible = False

            ' Db_id        
            .Columns(0).Visible = False

            ' Identifikační kód
            With .Columns(1)
                .Width = 90
                .HeaderText = "Ident.kód"

                ' centrování hlavičky
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            ' Žádost
            .Columns(9).Visible = False

            ' Neaktivní
            With .Columns(10)
                .Width = 58
                .HeaderText = "Neaktivní"

                ' centrování hlavičky
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            ' Přihlašovací údaje v DB
            With .Columns(12)
                .Width = 65
                ' Chr(160) is a non-breaking space, so "v DB" stays together when the header text
                ' wraps.
                .HeaderText = "Přihl. údaje v" & Chr(160) & "DB"

                ' centrování hlavičky
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            ' Column 12 is hidden right after being styled, so its width and header show only if
            ' this line is removed.
            .Columns(12).Visible = False

            .Columns(13).Visible = False
            .Columns(14).Visible = False

            ' Certifikát
            With .Columns(15)
                .Width = 52
                .HeaderText = "Certifikát"

                ' centrování hlavičky
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        End With
    End Sub

    ''' <summary>
    ''' Vymazání zodpovědné osoby
    ''' </summary>
    Private Sub VymazatZO()
        ' getGridSelectedRow prefers CurrentRow and falls back to the first selected row.
        Dim dgvRw = getGridSelectedRow()
        If dgvRw IsNot Nothing Then
            Dim sLoginProDotaz As String = ""
            ' Column 0 holds the person's id; its displayed text is converted with CInt.
            Dim IdZO As Integer = CInt(dgvRw.Cells(0).FormattedValue)

            With dgvRw
                ' Cells 1, 3 and 2 are joined in that order, so cells 1, 2 and 3 holding "K7", "B"
                ' and "A" give "<K7; A B>".
                sLoginProDotaz = "<" & .Cells(1).FormattedValue & "; " & .Cells(3).FormattedValue & " " & .Cells(2).FormattedValue & ">"
            End With

            ' dotazování je přeneseno do uložené procedury
            If ZodpovednaOsobaList.ExistujiObalkyProZO(IdZO) Then
                ' Pro uživatele již existují odeslané komunikační obálky
                ' - nelze vymazat UJ
                MsgBox("Pro zodpovědnou osobu již existují odeslané komunikační obálky - nelze vymazat ZO",
                    MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If

            ' Dotaz na uživatele, jestli fakt odebrat.
            Dim Dotaz As String = "Opravdu chcete vymazat zodpovědnou osobu " & sLoginProDotaz & "?"
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox(Dotaz, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.Yes Then
                ' Odebrat uživatele.
                Dim msg As String = String.Empty
                ' On failure the msg passed in is shown and the list is left as it is.
                If ZodpovednaOsobaList.DbVymazat(IdZO, msg) Then
                    Me.NaplnSeznamZO()
                Else
                    MsgBox(msg, MsgBoxStyle.Exclamation, "Chyba")
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub frmZodpovednaOsobaSeznam_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Form state is saved through FormStateSaver whenever the form closes.
        FormStateSaver.Ulozit(Me)
    End Sub

    ''' <summary>
    ''' Zobrazení helpu pomocí klávesy F1.
    ''' </summary>
    Private Sub frmZodpovednaOsobaSeznam_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Helper.ZobrazTema(Me, "ZodpovedneOsoby.htm")
    End Sub

    ''' <summary>
    ''' Při zobrazání formuláře, nastavení barvy žluté, která se nastavuje v programu. Jinak
    ''' je to defaultně skoro stejná šedá.
    ''' </summary>
    Private Sub frmZodpovednaOsobaSeznam_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The setting holds an ARGB integer that is turned into the grid's background colour.
        dgvZodpovedneOsoby.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        ' Vyplnění první sekce.
        NaplnSeznamZO()
        ' NaplnSeznamZO has already applied this layout, so this call applies the same settings
        ' again.
        NastavHlavicku()

        ' Admin?
        tspToolbar.Enabled = PrihlasenaOsobaUSP.UzivatelFx.JeAdmin
        tspToolbarMenuBtns.Enabled = PrihlasenaOsobaUSP.UzivatelFx.JeAdmin

        'napojení controlu na Toolstripy
        If ApplicationConsoleStarter.NamedPipesCmdStart = True Then
            Me.tspToolbar.Visible = False
            Me.tspToolbarMenuBtns.Visible = True
        Else
            Me.tspToolbarMenuBtns.Visible = False
            Me.tspToolbar.Visible = True
        End If

    End Sub

    Private Sub tsbNovy_Click(sender As System.Object, e As System.EventArgs) Handles tsbNovy.Click
        ' IsNew is set through the initializer before the unassigned units are loaded. After the
        ' modal dialog closes, the list is reloaded whatever the dialog's result.
        Dim frmZodpovednaOsobaDet As New frmZodpovednaOsobaDetail() With {.IsNew = True}
        'naplnění neaktivních UJ
        frmZodpovednaOsobaDet.ZobrazNEPrirazeneUJ()
        frmZodpovednaOsobaDet.ShowDialog()
        Me.NaplnSeznamZO()
    End Sub

    Private Sub tsbDetail_Click(sender As System.Object, e As System.EventArgs) Handles tsbDetail.Click
        Dim dgvR = getGridSelectedRow()
        If dgvR IsNot Nothing Then
            ' The wait cursor stays on until the modal detail dialog closes and the list is
            ' reloaded. The id comes from the cell's Value, not FormattedValue as in deletion.
            Me.Cursor = Cursors.WaitCursor
            Dim frmZodpovednaOsobaDet As New frmZodpovednaOsobaDetail(CInt(dgvR.Cells(0).Value)) With {.IsNew = False}
            frmZodpovednaOsobaDet.ShowDialog()
            Me.NaplnSeznamZO()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub tsbDeaktivovat_Click(sender As System.Object, e As System.EventArgs) Handles tsbDeaktivovat.Click
        ' Only CurrentRow is used here, with no fallback to the selected rows as in
        ' getGridSelectedRow.
        If dgvZodpovedneOsoby.CurrentRow IsNot Nothing Then
            ' The person is loaded again by id, so DbDeaktivovat receives the Neaktivni value of
            ' the loaded object, not the text shown in the grid.
            Dim osoba As New ZodpovednaOsoba(CInt(dgvZodpovedneOsoby.CurrentRow.Cells(0).Value))
            If osoba IsNot Nothing Then
                osoba.DbDeaktivovat(osoba.Neaktivni)
                Me.NaplnSeznamZO()
            End If
        End If
    End Sub

    Private Sub tbsAktualizovat_Click(sender As System.Object, e As System.EventArgs) Handles tbsAktualizovat.Click
        Me.NaplnSeznamZO()
    End Sub

    Private Sub dgvZodpovedneOsoby_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dgvZodpovedneOsoby.CurrentCellChanged
        If dgvZodpovedneOsoby.CurrentRow IsNot Nothing Then
            ' Any cell change, even within the same row, loads the person again by id and
            ' refreshes the detail.
            ZO = New ZodpovednaOsoba(CInt(dgvZodpovedneOsoby.CurrentRow.Cells(0).Value))
            Me.ZobrazDetailZO()
        End If
    End Sub

    Private Sub dgvZodpovedneOsoby_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvZodpovedneOsoby.DoubleClick
        ' Double-click opens the detail only for admins, matching the disabled toolbars for
        ' everyone else.
        If PrihlasenaOsobaUSP.UzivatelFx.JeAdmin Then
            tsbDetail_Click(sender, e)
        End If
    End Sub

    Private Sub tsbVymazat_Click(sender As System.Object, e As System.EventArgs) Handles tsbVymazat.Click
        VymazatZO()
    End Sub

    Private Sub dgvZodpovedneOsoby_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvZodpovedneOsoby.RowsAdded
        ' The position label is refreshed the same way on added rows, removed rows and selection
        ' changes.
        lblPoziceZO.Text = mdiMain.DejPoziciRadku(dgvZodpovedneOsoby, "pozice")
    End Sub

    Private Sub dgvZodpovedneOsoby_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvZodpovedneOsoby.RowsRemoved
        lblPoziceZO.Text = mdiMain.DejPoziciRadku(dgvZodpovedneOsoby, "pozice")
    End Sub

    Private Sub dgvZodpovedneOsoby_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvZodpovedneOsoby.SelectionChanged
        lblPoziceZO.Text = mdiMain.DejPoziciRadku(dgvZodpovedneOsoby, "pozice")
    End Sub

    ''' <summary>
    ''' Metoda vrací vybraný řádek gridu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getGridSelectedRow() As DataGridViewRow
        ' The result is the current row, else the first selected row, else Nothing when the grid
        ' has neither.
        Dim RowReturned As DataGridViewRow = dgvZodpovedneOsoby.CurrentRow
        If RowReturned Is Nothing Then
            Dim rwcSelected As DataGridViewSelectedRowCollection = dgvZodpovedneOsoby.SelectedRows
            If rwcSelected.Count > 0 Then
                RowReturned = rwcSelected(0)
            Else
                RowReturned = Nothing
            End If
        End If
        Return RowReturned
    End Function

    Private Sub tsbMnuNovy_Click(sender As System.Object, e As System.EventArgs) Handles tsbMnuNovy.Click
        ' Each menu button forwards to its toolbar twin with the same sender and arguments, so
        ' both paths behave alike.
        Me.tsbNovy_Click(sender, e)
    End Sub

    Private Sub tsbMnuNovy_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsbMnuNovy.MouseEnter
        Me.ToolStripMenuBtn_SetToolTip(Me.tsbMnuNovy)
    End Sub

    Private Sub tsbMnuNovy_MouseLeave(sender As System.Object, e As System.EventArgs) Handles tsbMnuNovy.MouseLeave
        Me.ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuDetail_Click(sender As System.Object, e As System.EventArgs) Handles tsbMnuDetail.Click
        Me.tsbDetail_Click(sender, e)
    End Sub

    Private Sub tsbMnuDetail_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsbMnuDetail.MouseEnter
        Me.ToolStripMenuBtn_SetToolTip(Me.tsbMnuDetail)
    End Sub

    Private Sub tsbMnuDetail_MouseLeave(sender As System.Object, e As System.EventArgs) Handles tsbMnuDetail.MouseLeave
        Me.ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuDeaktivovat_Click(sender As System.Object, e As System.EventArgs) Handles tsbMnuDeaktivovat.Click
        Me.tsbDeaktivovat_Click(sender, e)
    End Sub

    Private Sub tsbMnuDeaktivovat_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsbMnuDeaktivovat.MouseEnter
        Me.ToolStripMenuBtn_SetToolTip(Me.tsbMnuDeaktivovat)
    End Sub

    Private Sub tsbMnuDeaktivovat_MouseLeave(sender As System.Object, e As System.EventArgs) Handles tsbMnuDeaktivovat.MouseLeave
        Me.ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuVymazat_Click(sender As System.Object, e As System.EventArgs) Handles tsbMnuVymazat.Click
        Me.tsbVymazat_Click(sender, e)
    End Sub

    Private Sub tsbMnuVymazat_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsbMnuVymazat.MouseEnter
        Me.ToolStripMenuBtn_SetToolTip(Me.tsbMnuVymazat)
    End Sub

    Private Sub tsbMnuVymazat_MouseLeave(sender As System.Object, e As System.EventArgs) Handles tsbMnuVymazat.MouseLeave
        Me.ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tbsMnuAktualizovat_Click(sender As System.Object, e As System.EventArgs) Handles tbsMnuAktualizovat.Click
        Me.tbsAktualizovat_Click(sender, e)
    End Sub

    Private Sub tbsMnuAktualizovat_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tbsMnuAktualizovat.MouseEnter
        Me.ToolStripMenuBtn_SetToolTip(Me.tbsMnuAktualizovat)
    End Sub

    Private Sub tbsMnuAktualizovat_MouseLeave(sender As System.Object, e As System.EventArgs) Handles tbsMnuAktualizovat.MouseLeave
        Me.ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub ToolStripMenuBtn_SetToolTip(tsbMnuItem As ToolStripMenuItem)
        'aktivování nápovědy k toolstrip menu
        Me.ttpToolTip.SetToolTip(Me.tspToolbarMenuBtns, tsbMnuItem.ToolTipText)
        Me.ttpToolTip.IsBalloon = False
        Me.ttpToolTip.Show(tsbMnuItem.ToolTipText, Me)
    End Sub

    Private Sub ToolStripMenuBtn_ReSetToolTip()
        'deaktivování nápovědy k toolstrip menu
        Me.ttpToolTip.IsBalloon = True
        ' The balloon style is restored and RemoveAll clears every tooltip registered on
        ' ttpToolTip, not only the menu toolstrip's.
        Me.ttpToolTip.RemoveAll()
    End Sub
End Class
