' Shows RISRE batch headers, filtered by year, IČO, batch type, processing state and a name
' fragment, with a second grid holding the items of the selected batch. After the form is shown,
' NaplnSeznam binds the header grid and calls dgvDavka_SelectionChanged, which calls NaplnPolozky.
' NaplnPolozky picks the item list and the columns by the batch type. The filter handlers only
' reload once the grid can take focus, so setting selections in the constructor does not query
' early. The buttons create a request in a dialog, load a batch's inbox through WsRisreConnector
' and then reselect the same row, or delete a batch; each refreshes the list afterwards.
Imports Syvafen.Fenix.Risre.Bussines

Public Class frmRozpocetStavCerpaniRisre

  Public Sub New()
    InitializeComponent()
    ' The last entry of the returned year list starts selected; the first IČO starts selected.
    cboRok.DataSource = Syvafen.Fenix.Risre.Bussines.RisreHlavickaStavList.DejSeznamRoku
    If cboRok.Items.Count > 0 Then cboRok.SelectedIndex = cboRok.Items.Count - 1
    cboIco.DataSource = Syvafen.Fenix.Risre.Bussines.RisreHlavickaStavList.DejSeznamIc
    If cboIco.Items.Count > 0 Then cboIco.SelectedIndex = 0
    ' Both enum combos are bound to Enum.GetValues, so index 0 is the first declared member, and
    ' NaplnSeznam casts SelectedItem straight back to the enum type.
    cboTypDavky.DataSource = [Enum].GetValues(GetType(Syvafen.Fenix.Risre.Bussines.RisreHlavickaStav.ETypDavkyFiltr))
    cboTypDavky.SelectedIndex = 0
    cboStavZpracovani.DataSource = [Enum].GetValues(GetType(Syvafen.Fenix.Risre.Bussines.RisreHlavickaStav.EStavZpracovaniFiltr))
    cboStavZpracovani.SelectedIndex = 0
  End Sub

  ''' <summary>
  ''' Shared, so callers can ask whether a drawing state exists without creating the form.
  ''' </summary>
  Friend Shared Function JeCerpaniRisre() As Boolean
    Return Syvafen.Fenix.Risre.Bussines.RisreHlavickaStav.JeCerpaniStav()
  End Function

  ''' <summary>
  ''' Columns are rebuilt on every call. With AutoGenerateColumns off, only the listed properties
  ''' appear. The first argument of PridejSloupec is what Cells("Stav zpr."), Cells("Id"), Cells("ID
  ''' RISRE") and Cells("Název dávky") look up elsewhere in this form, so renaming those strings
  ''' breaks those reads.
  ''' </summary>
  Private Sub NaplnSeznam()
    Me.Cursor = Cursors.WaitCursor
    With Me.dgvDavka
      .AutoGenerateColumns = False
      .Columns.Clear()
      ' Val takes the leading number of the IČO text, for example "12345678" gives 12345678, and
      ' gives 0 when the text has no leading digits.
      .DataSource = RisreHlavickaStavList.DejSeznamDavek(CShort(cboRok.SelectedItem), CDec(Val(cboIco.SelectedItem)), txtNazevObsahuje.Text, CType(cboTypDavky.SelectedItem, RisreHlavickaStav.ETypDavkyFiltr), CType(cboStavZpracovani.SelectedItem, RisreHlavickaStav.EStavZpracovaniFiltr))
      UiTools.PridejSloupec(Me.dgvDavka, "Id", "Id", 50, DataGridViewContentAlignment.MiddleCenter, False)
      UiTools.PridejSloupec(Me.dgvDavka, "Rok", "Rok", 50, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvDavka, "IČO", "Ico", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvDavka, "Název dávky", "NazevDavky", 200, DataGridViewContentAlignment.MiddleLeft, True)
      UiTools.PridejSloupec(Me.dgvDavka, "Datum stavu", "DatumStavu", 100, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvDavka, "Fin.místo RIS", "FinMistoRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvDavka, "Typ dávky", "TypDavky", 120, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvDavka, "Stav zpr.", "StavZpracovani", 130, DataGridViewContentAlignment.MiddleCenter, True)
      ' Width 1 keeps the RISRE id in the grid so btnNacistDavku_Click can read it, while it
      ' barely shows.
      UiTools.PridejSloupec(Me.dgvDavka, "ID RISRE", "IdDavkyRisre", 1, DataGridViewContentAlignment.MiddleCenter, False)
      UiTools.PridejSloupec(Me.dgvDavka, "Oček.zpr.", "OcekZpracovani", 120, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvDavka, "Vytvořeno", "Vytvoreno", 120, DataGridViewContentAlignment.MiddleCenter, True)
      ' Any column added before the existing "Id" column would also break the Cells(0) read in
      ' btnNacistDavku_Click.
      UiTools.SetFirstRow(dgvDavka)
    End With
    ' Called directly so the item grid, the position label and the load button follow the new list
    ' even when rebinding raises no SelectionChanged.
    dgvDavka_SelectionChanged(Nothing, Nothing)
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub NaplnPolozky()
    Me.Cursor = Cursors.WaitCursor
    Dim davka As RisreHlavickaStav = Nothing
    ' CurrentRow is Nothing when the filtered list is empty, and the item grid is then unbound.
    If dgvDavka.CurrentRow IsNot Nothing Then davka = CType(dgvDavka.CurrentRow.DataBoundItem, RisreHlavickaStav)
    If davka Is Nothing Then
      ' Only the rows go; the columns from the previous batch stay.
      Me.dgvPolozky.DataSource = Nothing
    ElseIf davka.TypDavky = RisreHlavickaStav.ETypDavky.Stav_rozpočtu Then
      'rozpocet
      dgvPolozky.Columns.Clear()
      dgvPolozky.AutoGenerateColumns = False
      ' A budget-state batch lists its budget items: approved, after changes and final amounts.
      dgvPolozky.DataSource = RisreRozpocetStavList.DejSeznamRozpocetStav(davka.Id)
      UiTools.PridejSloupec(dgvPolozky, "Id", "Id", 50, DataGridViewContentAlignment.MiddleCenter, False)
      UiTools.PridejSloupec(Me.dgvPolozky, "Fin.místo RIS", "FinMistoRis", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Zdroj", "Zdroj", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Paragraf", "Paragraf", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Položka", "Polozka", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Pvs", "Pvs", 100, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Eds", "Eds", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Účel", "Ucel", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Schválený", "Schvaleny", 120, DataGridViewContentAlignment.MiddleRight, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Po změnách", "PoZmenach", 120, DataGridViewContentAlignment.MiddleRight, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Konečný", "Konecny", 120, DataGridViewContentAlignment.MiddleRight, True)
    Else
      'cerpani
      dgvPolozky.Columns.Clear()
      dgvPolozky.AutoGenerateColumns = False
      ' Every type other than Stav_rozpočtu is loaded as a drawing batch.
      dgvPolozky.DataSource = RisreCerpaniStavList.DejSeznamCerpani(davka.Id)
      UiTools.PridejSloupec(dgvPolozky, "Id", "Id", 50, DataGridViewContentAlignment.MiddleCenter, False)
      UiTools.PridejSloupec(dgvPolozky, "Fin.místo", "FinMistoRis", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Zdroj", "Zdroj", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Paragraf", "Paragraf", 90, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Položka", "Polozka", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Pvs", "Pvs", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Eds", "Eds", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Účel", "Ucel", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Zazp", "Zazp", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Územ.j.", "UzemJednotka", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Uz", "Uz", 75, DataGridViewContentAlignment.MiddleCenter, True)
      UiTools.PridejSloupec(dgvPolozky, "Částka čerpání", "CastkaCerpani", 120, DataGridViewContentAlignment.MiddleRight, True)
      UiTools.PridejSloupec(Me.dgvPolozky, "Typ hodnoty", "TypHodnotyString", 110, DataGridViewContentAlignment.MiddleLeft, True)
    End If
    ' Selects the first item row, then refreshes the item counter the same way NaplnSeznam does
    ' for batches.
    UiTools.SetFirstRow(Me.dgvPolozky)
    dgvPolozky_SelectionChanged(Nothing, Nothing)
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub frmRozpocetStavCerpaniRisre_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Window state is stored on close.
    FormStateSaver.Ulozit(Me)
  End Sub

  Private Sub frmRozpocetStavCerpaniRisre_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    ' The first load waits for Shown; before that the CanFocus guards in the filter handlers keep
    ' the constructor's selections from loading.
    NaplnSeznam()
  End Sub

  Private Sub btnNovaZadost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovaZadost.Click
    'zkontrolovat zda jsme zodpovedna osoba
    If Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba Is Nothing Then
      ' Only a logged-in user who is a responsible person may create a request.
      MsgBox("Žádost může vytvořit pouze uživatel, který je Zodpovědnou osobou", MsgBoxStyle.Exclamation, "Upozornění")
      Exit Sub
    End If
    Using frmZadost As New frmRozpocetZadost
      frmZadost.ShowDialog()
      ' A positive NewIdDavky means the dialog created a batch, so the list is reloaded to include
      ' it.
      If frmZadost.NewIdDavky > 0 Then NaplnSeznam()
    End Using
  End Sub

  Private Sub cboRok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged
    ' CanFocus is False while the form is not yet visible, which skips the reload triggered by the
    ' constructor setting SelectedIndex.
    If dgvDavka.CanFocus = False Then Return
    NaplnSeznam()
  End Sub

  Private Sub cboIco_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIco.SelectedIndexChanged
    If dgvDavka.CanFocus = False Then Return
    NaplnSeznam()
  End Sub

  Private Sub cboStavZpracovani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStavZpracovani.SelectedIndexChanged
    If dgvDavka.CanFocus = False Then Return
    NaplnSeznam()
  End Sub

  Private Sub cboTypDavky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypDavky.SelectedIndexChanged
    If dgvDavka.CanFocus = False Then Return
    NaplnSeznam()
  End Sub

  Private Sub txtNazevObsahuje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazevObsahuje.KeyDown
    ' Name filtering runs only on Enter, not on each keystroke.
    If e.KeyCode <> Keys.Return Then Return
    If dgvDavka.CanFocus = False Then Return
    NaplnSeznam()
  End Sub

  Private Sub dgvDavka_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDavka.SelectionChanged
    ' Shows the current row's position in the batch grid.
    lblPocDavky.Text = (mdiMain.DejPoziciRadku(dgvDavka, ""))
    NaplnPolozky()
    btnNacistDavku.Enabled = False
    ' The button is enabled only when a row is current, the columns are built, and the row's
    ' processing state is not VytvorenoDatovaObalka. The cell value is converted to
    ' EStavZpracovani for the comparison.
    If dgvDavka.CurrentRow IsNot Nothing And dgvDavka.Columns.Count > 1 AndAlso CType(dgvDavka.CurrentRow.Cells("Stav zpr.").Value, RisreHlavickaStav.EStavZpracovani) <> RisreHlavickaStav.EStavZpracovani.VytvorenoDatovaObalka Then
      btnNacistDavku.Enabled = True
    End If
  End Sub

  Private Sub dgvPolozky_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPolozky.SelectionChanged
    lblPocPolozky.Text = (mdiMain.DejPoziciRadku(dgvPolozky, ""))
  End Sub

  Private Sub btnNacistDavku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNacistDavku.Click
    If dgvDavka.CurrentRow Is Nothing Then Exit Sub
    Dim rv As New OdesilacRisre
    Dim wsc As New WsRisreConnector
    Me.Cursor = Cursors.WaitCursor
    ' The call passes the local Id, the RISRE id as text, the responsible person, and an
    ' accounting unit built from the IČO selected in the filter.
    wsc.NacistInboxRisre(CInt(dgvDavka.CurrentRow.Cells("Id").Value), dgvDavka.CurrentRow.Cells("ID RISRE").Value.ToString(), _
                       Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba, New Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.UcetniJednotka(CDec(Val(cboIco.SelectedItem.ToString()))))
    ' The id is taken before NaplnSeznam rebinds and resets the current row. SetSearchedRow then
    ' finds it again in column 0.
    Dim idVybranehoRadku As String = dgvDavka.CurrentRow.Cells(0).Value.ToString
    NaplnSeznam()
    UiTools.SetSearchedRow(Me.dgvDavka, 0, idVybranehoRadku, 1)
    ' Reloads the items after the row is restored, so they belong to the reselected batch.
    NaplnPolozky()
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub btnOdstranitDavku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdstranitDavku.Click
    ' Deleting needs the same responsible-person check as creating.
    If Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba Is Nothing Then
      MsgBox("Žádost může odstranit pouze uživatel, který je Zodpovědnou osobou", MsgBoxStyle.Exclamation, "Upozornění")
      Exit Sub
    ElseIf dgvDavka.CurrentRow Is Nothing Then
      MsgBox("Není vybrána dávka k odstranění", MsgBoxStyle.Exclamation, "Upozornění")
      Exit Sub
    End If
    ' DefaultButton2 makes "No" the default answer, so pressing Enter does not delete.
    If MsgBox("Opravdu chcete vymazat dávku <" & dgvDavka.CurrentRow.Cells("Název dávky").Value.ToString & "> z lokální databáze?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Pozor!") = MsgBoxResult.Yes Then
      ' The list is reloaded only when VymazDavku reports success.
      If RisreHlavickaStavList.VymazDavku(CInt(dgvDavka.CurrentRow.Cells("Id").Value)) = True Then
        NaplnSeznam()
      End If
    End If
  End Sub

End Class
