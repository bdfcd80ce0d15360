' Browses re-accounting documents from RIS for a chosen year and accounting unit, shows the items
' of the current document, and sends the selected documents to RISRE. The two combo boxes drive
' NaplnSeznam, which rebinds the document grid. Each selection change in that grid refreshes the
' labels and reloads the item grid through NaplnPolozky. Sending checks the user's role and
' optional signing certificate, pushes each eligible document through the RISRE connector, then
' reloads the list and reselects the previously current document by its Id.
Imports Syvafen.Fenix.Risre.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmPreuctovaniSkutecnosti

  Public Sub New()
    MyBase.New()
    InitializeComponent()

    'Naplň mozné roky
    cboRok.DataSource = Risre.Bussines.DokladRisList.DejSeznamRoku
    ' The last year in the list is preselected. Setting SelectedIndex here raises
    ' cbo_SelectedIndexChanged, but that handler loads nothing until the grid can take focus, so
    ' the first load waits for the Shown event.
    If cboRok.Items.Count > 0 Then cboRok.SelectedIndex = cboRok.Items.Count - 1

    cboIco.DataSource = RisreHlavickaStavList.DejSeznamIc
    If cboIco.Items.Count > 0 Then cboIco.SelectedIndex = 0
  End Sub

  Private Sub NaplnSeznam()

    Me.Cursor = Cursors.WaitCursor
    With dgvDoklady
      .AutoGenerateColumns = False
      .Columns.Clear()

      ' Val turns the selected IČO into a number before it becomes text again, so leading zeros
      ' are dropped: "00012345" becomes "12345". Columns are cleared before rebinding because
      ' AutoGenerateColumns is off and every column is added again below.
      .DataSource = DokladRisList.DejSeznamDokladuRis(cboRok.SelectedItem, Val(cboIco.SelectedItem).ToString)

      ' The first argument becomes the column's name as well as its header.
      ' dgvDoklady_SelectionChanged looks up "Ident.EKIS", and NaplnPolozky looks up "Text", by
      ' these names.
      UiTools.PridejSloupec(dgvDoklady, "Id", "Id", 50, DataGridViewContentAlignment.MiddleCenter, False)
      UiTools.PridejSloupec(dgvDoklady, "Rok", "Rok", 50, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Doklad", "Doklad", 90, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Doklad RIS", "DokladRis", 100, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Stav přeúč.", "StavPreuct", 60, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Dávka RIS", "DavkaRis", 90, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Položka", "Polozka", 60, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Druh přeuč.", "DruhPreuct", 60, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Ident.EKIS", "IdentifEkis", 90, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Dat.přeúčt.", "DatumPreuctovani", 90, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Úč.datum RIS", "UcDatumRisStr", 90, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Pořídil", "PoridilLogin", 100, DataGridViewContentAlignment.MiddleLeft)
      UiTools.PridejSloupec(dgvDoklady, "Pořízeno", "DatumPorizeni", 100, DataGridViewContentAlignment.MiddleCenter)
      UiTools.PridejSloupec(dgvDoklady, "Poznámka ", "Poznamka", 150, DataGridViewContentAlignment.MiddleLeft)

      .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
      UiTools.SetFirstRow(dgvDoklady)
      ' Called by hand so the labels and the item grid match the new data even if rebinding raised
      ' no SelectionChanged after the columns existed.
      dgvDoklady_SelectionChanged(Nothing, Nothing)

    End With
    lblUcJedn.Text = cboIco.SelectedItem.ToString
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub NaplnPolozky()
    Me.Cursor = Cursors.WaitCursor
    Dim hlavicka As DokladRis = Nothing
    If dgvDoklady.CurrentRow IsNot Nothing Then
      hlavicka = CType(dgvDoklady.CurrentRow.DataBoundItem, Risre.Bussines.DokladRis)
    End If

    ' With no current document, the item grid is unbound rather than left showing the previous
    ' document's items.
    If hlavicka Is Nothing Then
      dgvPolozky.DataSource = Nothing
    Else

      With dgvPolozky
        .Columns.Clear()
        .AutoGenerateColumns = False
        .DataSource = Risre.Bussines.DokladRisPolozkaList.DejSeznamPolozekDokladuRis(hlavicka.Id)
        UiTools.PridejSloupec(dgvPolozky, "Č.ř.", "CisloRadkuRis", 35, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Odes.", "Odesilatel", 40, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Příj.", "Prijemce", 40, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Částka", "Castka", 95, DataGridViewContentAlignment.MiddleRight)
        UiTools.PridejSloupec(dgvPolozky, "Měna", "KodMeny", 40, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Text", "TextPolozky", 140, DataGridViewContentAlignment.MiddleLeft)
        UiTools.PridejSloupec(dgvPolozky, "Fin.místo", "FinMistoRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Zdroj", "ZdrojRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Paragraf", "ParagrafRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Položka", "PolozkaRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Eds", "EdsRis", 90, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Pvs", "PvsRis", 80, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Účel", "UcelRis", 80, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Zazp", "ZazpRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Uzem.jedn.", "UzemJednotkaRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Uz", "UzRis", 60, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Id.rez.RIS", "RezervaceIdentifRis", 70, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Rad.rez.", "IdRadekReezervace", 50, DataGridViewContentAlignment.MiddleCenter)
        UiTools.PridejSloupec(dgvPolozky, "Pořídil", "PoridilLogin", 110, DataGridViewContentAlignment.MiddleLeft)
        UiTools.PridejSloupec(dgvPolozky, "Dat.pořiz.", "DatumPorizeni", 85, DataGridViewContentAlignment.MiddleCenter)

        ' Only the text column stretches to fill leftover width, and it never shrinks below 130
        ' pixels. All other columns size to their cells.
        dgvPolozky.Columns("Text").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvPolozky.Columns("Text").MinimumWidth = 130
        dgvPolozky.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
      End With
    End If

    UiTools.SetFirstRow(dgvPolozky)
    dgvPolozky_SelectionChanged(Nothing, Nothing)
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub frmPreuctovaniSkutecnosti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    FormStateSaver.Ulozit(Me)
    ' The stored value is the splitter distance plus 6. The Load handler subtracts 6 again, so the
    ' distance round-trips unchanged. The value is stored per form name under the assembly's key.
    Registr.PisReg(My.Application.Info.AssemblyName, "SplitterDistance", (spcPreuctovaniSkut.SplitterDistance + 6).ToString, Microsoft.Win32.RegistryValueKind.String, Me.Name)
  End Sub


  Private Sub frmPreuctovaniSkutecnosti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' On first run the default "200" gives a distance of 194.
    spcPreuctovaniSkut.SplitterDistance = CInt(Val(Registr.CtiReg(My.Application.Info.AssemblyName, "SplitterDistance", "200", Me.Name))) - 6
  End Sub

  Private Sub frmPreuctovaniSkutecnosti_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    NaplnSeznam()
  End Sub

  Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged, cboIco.SelectedIndexChanged
    ' CanFocus is false until the form is visible and the grid is enabled, so selection changes
    ' made during construction do not trigger a database load.
    If dgvDoklady.CanFocus Then NaplnSeznam()
  End Sub

  Private Sub dgvDoklady_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvDoklady.SelectionChanged
    lblPocetDavky.Text = mdiMain.DejPoctyRadku(dgvDoklady, "")
    ' The column check skips the label text while the grid is bound but its columns are not added
    ' yet, as happens inside NaplnSeznam. Cells(2) is the third added column, "Doklad".
    If (dgvDoklady.CurrentRow IsNot Nothing And dgvDoklady.Columns.Contains("Ident.EKIS")) Then
      lblNazevDavky.Text = dgvDoklady.CurrentRow.Cells(2).Value.ToString + "  (doklad EKIS: " + dgvDoklady.CurrentRow.Cells("Ident.EKIS").Value.ToString + ")"
    Else
      lblNazevDavky.Text = ""
    End If

    ' Each change of current document reloads its items from the database.
    NaplnPolozky()
  End Sub

  Private Sub dgvPolozky_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPolozky.SelectionChanged
    lblPocetPolozky.Text = mdiMain.DejPoziciRadku(dgvPolozky, "")
  End Sub

  Private Sub btnOdeslatDoklad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdeslatDoklad.Click

    If Not PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
      ' Chr(160) is a non-breaking space, which keeps the "!" on the same line as the last word.
      MsgBox("Přihlášená osoba není zodpovědnou osobou" & Chr(160) & "!", vbExclamation, "Chyba")
      Exit Sub
    End If
    If dgvDoklady.SelectedRows.Count <= 0 Then Exit Sub
    Dim certifikat As Security.Cryptography.X509Certificates.X509Certificate2 = Nothing
    ' A certificate is requested only when the signing setting is not Nepodepisovat. If the user
    ' chooses none, sending continues unsigned only after an explicit Yes; the default button is
    ' No.
    If Nastaveni.Risre.SignCert <> Nastaveni.Risre.ESignAlgor.Nepodepisovat Then
      certifikat = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podpis rezervace odesílané do RISRE:")
      If certifikat Is Nothing Then
        If MsgBox("Není zadán certifikát pro podpis rezervace odesílané do RISRE" + vbCrLf +
                  "Opravdu chcete zprávu odeslat nepodepsanou?", vbExclamation + vbYesNo + vbDefaultButton2, "Pozor") = vbNo Then
          Exit Sub
        End If
      End If
    End If

    Dim idHlavEkis As Integer = 0
    ' The current document's Id is kept so the same row can be reselected after the list is
    ' reloaded at the end.
    If dgvDoklady.CurrentRow IsNot Nothing Then idHlavEkis = CType(dgvDoklady.CurrentRow.DataBoundItem, DokladRis).Id

    lblInfo.Text = "Probíhá odeslání dokladu Přeúčtování do RISRE ..."
    lblInfo.Visible = True
    Dim odesilac As New OdesilacRisre
    Dim hlavEkis As DokladRis
    Dim risreKonektor As New WsRisreConnector031
    Me.Cursor = Cursors.WaitCursor
    pgbPrubeh.Visible = True
    Dim i As Integer = 0
    For Each rowEkis As DataGridViewRow In dgvDoklady.SelectedRows
      ' Progress is computed before the counter increments, so the bar shows the share of rows
      ' already handled. With 4 rows and a Maximum of 100 it shows 0, 25, 50 and 75.
      pgbPrubeh.Value = CInt(pgbPrubeh.Maximum * i / dgvDoklady.SelectedRows.Count)
      i += 1
      hlavEkis = CType(rowEkis.DataBoundItem, DokladRis)

      ' Only documents in state "P" are sent. Documents in state "Z" get a warning showing their
      ' RISRE number. Documents in any other state are passed over silently.
      If hlavEkis.StavPreuct = "P" Then
        lblInfo.Text = "Odesílání Přeúčtování " & hlavEkis.IdentifEkis & " ze dne " & hlavEkis.DatumPreuctovani.Value.ToShortDateString
        lblInfo.Refresh()
        ' The document's items are loaded onto the object before sending, since the grid holds
        ' only the headers. The accounting unit is built from the numeric IČO, and the certificate
        ' may be Nothing when sending unsigned.
        hlavEkis.NaplnPolozky()
        risreKonektor.OdeslatDokladPreuctovani(hlavEkis, PrihlasenaOsobaUSP.ZodpovednaOsoba,
                                       New UcetniJednotka(CDec(Val(cboIco.SelectedItem.ToString))), certifikat, False)

      ElseIf hlavEkis.StavPreuct = "Z" Then

        MsgBox("Doklad přeúčtování č." & CStr(hlavEkis.Doklad) & " už byl dříve odeslán do RISRE, kde mu bylo přiděleno číslo: " & hlavEkis.DokladRis, MsgBoxStyle.Exclamation, "Upozornění")

      End If

    Next
    pgbPrubeh.Value = 0
    pgbPrubeh.Visible = False
    lblInfo.Text = ""
    lblInfo.Visible = False
    ' Reloading shows the states changed by sending. That reload also resets the current row, so
    ' the saved Id is searched in column 0 and the items are then refilled for that row.
    NaplnSeznam()
    If idHlavEkis > 0 Then UiTools.SetSearchedRow(dgvDoklady, 0, idHlavEkis.ToString(), 1)
    NaplnPolozky()
    Me.Cursor = Cursors.Default
  End Sub

End Class
