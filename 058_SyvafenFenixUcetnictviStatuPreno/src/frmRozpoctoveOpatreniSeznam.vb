' Lists budget measures for the chosen year, the selected organisation IDs (IČO) and a state
' filter, and shows the items of the current measure in a second grid. The user can send a measure
' to RISRE, read its state back from RISRE, or open its detail. The base form drives loading:
' NaplnAZobrazUcetniJednotky fills the unit grid and then calls NaplnSeznam, which binds the
' measure grid and then the item grid for the current row. The send, receive and detail actions
' read the measure ID from cell 0, and send and receive also read the IČO from cell 2, so the
' column order in NastavHlavicku must not change.
Imports Syvafen.Fenix.Risre.Bussines
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmRozpoctoveOpatreniSeznam

    '--------------------------------------------------------------------
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pnlTypyVykazu.Visible = False
        grbTypyCara.Visible = False

        ' The state filter lists the enum's values directly. Index 0 is selected so that
        ' NaplnSeznam always has a filter value to cast.
        cboRopFiltr.Sorted = True
        cboRopFiltr.DataSource = [Enum].GetValues(GetType(RozpoctoveOpatreniFx.EStavRis))
        cboRopFiltr.SelectedIndex = 0
    End Sub
    '--------------------------------------------------------------------

    Protected Overrides Sub NaplnObdobi()
        ' The list is filtered by year alone (cboRok in NaplnSeznam), so the period combo filled
        ' by the base form is hidden.
        MyBase.NaplnObdobi()
        cboObdobi.Visible = False
    End Sub

    '--------------------------------------------------------------------
    Friend Overrides Sub NaplnSeznam()

        ' Builds the measure list from the current year, IČO selection and state filter, then
        ' shows the items of whichever row became current after rebinding. The order matters: the
        ' items depend on the row chosen by the fresh list.
        Cursor = Cursors.WaitCursor

        ZobrazSeznamRop(CShort(cboRok.SelectedItem), DejSeznamVybranychIc(), CType(cboRopFiltr.SelectedItem, RozpoctoveOpatreniFxList.EStavZpracovaniRop))

        ZobrazPolozkyRop(dgvRozpoctovaOpatreni.CurrentRow)

        Cursor = Cursors.Default

    End Sub
    '--------------------------------------------------------------------

    '-----------------------------------------------------------------------
    Protected Overrides Sub NaplnAZobrazUcetniJednotky()
        ' The unit query is narrowed to the selected organisation group only when the group combo
        ' is enabled and has a selection. Otherwise Nothing is passed. Val turns a non-numeric
        ' year text into 0 rather than failing.
        With dgvUcetniJednotky
            If cboSor.Enabled And cboSor.SelectedItem IsNot Nothing Then
                'Ucetni Jednotky
                .DataSource = UcetniJednotkaList.DejUJPrihlaseneOsoby(CType(Val(cboRok.Text), Short), CType(cboSor.SelectedItem, SkupinaOrganizaci), txtFiltrUJ.Text, UcetniJednotka.ETypOrg.RIS)
            Else
                'Ucetni Jednotky
                .DataSource = UcetniJednotkaList.DejUJPrihlaseneOsoby(CType(Val(cboRok.Text), Short), Nothing, txtFiltrUJ.Text, UcetniJednotka.ETypOrg.RIS)
            End If

            For Each column As DataGridViewColumn In .Columns
                column.SortMode = DataGridViewColumnSortMode.Automatic
            Next

            ' Headers are set only when the data source produced columns. With no columns,
            ' indexing would fail.
            If .ColumnCount > 0 Then
                .Columns(0).Width = 90
                .Columns(0).HeaderText = "IČO"
                .Columns(1).HeaderText = "Název účetní jednotky"
            End If

            lblPocetUj.Text = mdiMain.DejPoctyRadku(dgvUcetniJednotky, "")
        End With
        ' The measure list is reloaded only once the form can take focus, that is, when it is
        ' visible and enabled. Until then, refreshing the units does not also query the measures.
        If CanFocus Then NaplnSeznam()
    End Sub
    '-----------------------------------------------------------------------

    '--------------------------------------------------------------------------------------
    Private Sub NastavHlavicku()

        With Me.dgvRozpoctovaOpatreni
            ' RowHeadersVisible works as a one-time flag. The first call turns it off and builds
            ' the columns, and later calls (one per list reload) skip the block, so columns are
            ' not rebuilt or duplicated.
            If .RowHeadersVisible Then
                'nastaveni hlavicky
                .AutoGenerateColumns = False
                .RowHeadersVisible = False
                ' Fill is used while columns are added, then switched to AllCells once the fixed
                ' column set is in place.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .Columns.Clear()

                ' Column 0 holds the measure ID and is read by position elsewhere. It gets width 0
                ' here, and then its minimum width below, so it stays nearly hidden.
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "ID", "IdRozpoctoveOpatreni", 0, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Číslo", "CisloRO", 80, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Ičo", "Ico", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Pořízeno", "DatumPorizeni", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Pořídil", "LoginPorizeni", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Datum ROP", "DatumRo", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Pož.datum RIS", "DatumOprava", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Text", "Text", 200, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Identif. RIS", "IdentifikatorRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRozpoctovaOpatreni, "Datum RIS", "DatumPrijetiRis", 100, DataGridViewContentAlignment.MiddleCenter, True)

                ' The ID column is shrunk to its minimum width so it takes almost no space.
                .Columns(0).Width = .Columns(0).MinimumWidth
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End If
        End With

    End Sub
    '--------------------------------------------------------------------------------------

    '--------------------------------------------------------------------------------------
    Private Sub NastavHlavickuPolozek()

        With Me.dgvPolozkyRopu
            ' The same one-time setup as NastavHlavicku: the column set is built only while row
            ' headers are still visible.
            If .RowHeadersVisible Then
                'nastaveni hlavicky
                .AutoGenerateColumns = False
                .RowHeadersVisible = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .Columns.Clear()

                ' Column 0 (item ID) has no header text and is shrunk to minimum width below. The
                ' amount column is right-aligned and the description is left-aligned.
                UiTools.PridejSloupec(dgvPolozkyRopu, "", "IdRozpoctoveOpatreniPolozkaFx", 0, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Řádek", "CisloRadku", 80, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Fin.místo", "FinancniMisto", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Paragraf", "Paragraf", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Položka", "Polozka", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Zdroj", "Zdroj", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "PVS", "Pvs", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Účel", "Ucel", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "EDS", "Eds", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Rozp.druh", "RozpocetDruh", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Nár.druh", "NarokDruh", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Částka", "Castka", 100, DataGridViewContentAlignment.MiddleRight, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Měna", "Kodmeny", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvPolozkyRopu, "Popis", "Text", 200, DataGridViewContentAlignment.MiddleLeft, True)

                .Columns(0).Width = .Columns(0).MinimumWidth
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End If
        End With

    End Sub
    '--------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ZobrazSeznamRop(vRok As Short, SeznamIco As String, stavZpracovani As RozpoctoveOpatreniFxList.EStavZpracovaniRop)
        ' Columns must exist before binding, because AutoGenerateColumns is False and the bound
        ' properties map only onto the named columns.
        NastavHlavicku()
        dgvRozpoctovaOpatreni.DataSource = RozpoctoveOpatreniFxList.DejSeznamRozpoctoveOpatreni(vRok, SeznamIco, stavZpracovani)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------

    '-----------------------------------------------------------------------
    Private Sub ZobrazPolozkyRop(curRow As DataGridViewRow)
        NastavHlavickuPolozek()

        ' With no current row (empty list), a -1 ID is requested, so the grid is rebound instead
        ' of keeping the previous measure's items.
        If curRow IsNot Nothing Then
            ' Cell 0 is the hidden ID column set up in NastavHlavicku.
            dgvPolozkyRopu.DataSource = RozpoctoveOpatreniPolozkaFxList.DejSeznamRozpoctoveOpatreniPolozka(CType(curRow.Cells(0).Value, Integer))
        Else
            dgvPolozkyRopu.DataSource = RozpoctoveOpatreniPolozkaFxList.DejSeznamRozpoctoveOpatreniPolozka(-1)
        End If
    End Sub
    '-----------------------------------------------------------------------

    '----------------------------------------------------------------------------------------------
    Private Sub AktualizovatZobrazeni(CurrentRow As DataGridViewRow)

        If CurrentRow IsNot Nothing Then
            ' The ID is read before NaplnSeznam because rebinding replaces the rows, so the passed
            ' row object no longer belongs to the new list.
            Dim index = CType(CurrentRow.Cells(0).Value, Integer)
            NaplnSeznam()
            ' If the processed measure no longer matches the filter, no row gets selected. The
            ' matching row is made current, so the items grid follows it.
            For Each row As DataGridViewRow In dgvRozpoctovaOpatreni.Rows
                If CType(row.Cells(0).Value, Integer) = index Then
                    ' The number column is used as the current cell rather than the narrow ID
                    ' column. Making it current moves CurrentRow, which raises SelectionChanged
                    ' and reloads the items.
                    dgvRozpoctovaOpatreni.CurrentCell = row.Cells(1)
                    row.Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------

#Region "events"

    '------------------------------------------------------------
    Private Sub dgvRozpoctovaOpatreni_DoubleClick(sender As Object, e As EventArgs) Handles dgvRozpoctovaOpatreni.DoubleClick
        ' Double-clicking a measure does the same as the detail button.
        btnDetailRop_Click(sender, e)
    End Sub
    '------------------------------------------------------------

    '-----------------------------------------------------------
    Private Sub dgvRozpoctovaOpatreni_SelectionChanged(sender As Object, e As EventArgs) Handles dgvRozpoctovaOpatreni.SelectionChanged
        ' Keeps the item grid in step with the selected measure, including changes raised by
        ' rebinding the list.
        ZobrazPolozkyRop(dgvRozpoctovaOpatreni.CurrentRow)
    End Sub
    '-----------------------------------------------------------

    '-----------------------------------------------------------
    Private Sub btnOdeslatRop_Click(sender As Object, e As EventArgs) Handles btnOdeslatRop.Click
        With dgvRozpoctovaOpatreni
            If .CurrentRow IsNot Nothing Then
                ' The measure is loaded again by its ID, so the check below uses its current state
                ' rather than the grid's copy.
                Dim curRozpoctoveOpatreni As New RozpoctoveOpatreniFx(CType(.CurrentRow.Cells(0).Value, Integer))

                If curRozpoctoveOpatreni IsNot Nothing Then
                    ' A measure is sent only while it has no RISRE identifier. Once sent, it must
                    ' be read back with btnPrijmoutRop instead.
                    If curRozpoctoveOpatreni.IdentifikatorRis Is Nothing Then
                        SetStatusInfo("Odesílá se rozpočtové opatření")

                        Cursor = Cursors.WaitCursor

                        Dim odesilac As New OdesilacRisre031
                        Dim status As New StatusZpracovani

                        ' The IČO comes from cell 2 of the grid. The sender reports success or
                        ' failure through the status object instead of a return value.
                        odesilac.OdeslatRop(curRozpoctoveOpatreni, .CurrentRow.Cells(2).Value.ToString(), status)
                        Cursor = Cursors.Default
                        SetStatusInfo("")

                        ' Only ALLOK counts as success. The grid is then refreshed and the
                        ' processed row selected again. Any other code shows the sender's message
                        ' and leaves the list as it was.
                        If status.Kod = StatusZpracovani.ERetCode.ALLOK Then
                            ' pokud je vse v poradku prekresli znovu grid a posun na zpracovany radek
                            AktualizovatZobrazeni(.CurrentRow)
                            MsgBox("Rozpočtové opatření bylo úspěšně odesláno do RISRE", MsgBoxStyle.Information, "Ok")
                        Else
                            MsgBox(status.Zprava, MsgBoxStyle.Exclamation, "Pozor")
                        End If
                    Else
                        MsgBox("Nelze odeslat - rozpočtové opatření již je evidováno v RISRE s identifikátorem <" & curRozpoctoveOpatreni.IdentifikatorRis & ">", MsgBoxStyle.Exclamation, "Pozor")
                    End If
                Else
                    MsgBox("Není vybráno platné rozpočtové opatření", MsgBoxStyle.Exclamation, "Pozor")
                End If

            End If
        End With

    End Sub

    Private Sub btnPrijmoutRop_Click(sender As Object, e As EventArgs) Handles btnPrijmoutRop.Click
        With dgvRozpoctovaOpatreni
            If .CurrentRow IsNot Nothing Then
                ' Loads the measure afresh by ID from cell 0, as in the send handler.
                Dim curRozpoctoveOpatreni As New RozpoctoveOpatreniFx(CType(.CurrentRow.Cells(0).Value, Integer))

                If curRozpoctoveOpatreni IsNot Nothing Then
                    ' This is the reverse precondition to sending: a state can be read from RISRE
                    ' only for a measure that already has a RISRE identifier.
                    If curRozpoctoveOpatreni.IdentifikatorRis IsNot Nothing Then
                        SetStatusInfo("Zjišťuje se stav ROP v RISRE")

                        Cursor = Cursors.WaitCursor

                        Dim odesilac As New OdesilacRisre031
                        Dim status As New StatusZpracovani

                        ' The call may update the measure. On ALLOK the list is reloaded, so the
                        ' grid shows the values that were received.
                        odesilac.NacistRop(curRozpoctoveOpatreni, .CurrentRow.Cells(2).Value.ToString(), status)
                        Cursor = Cursors.Default
                        SetStatusInfo("")

                        If status.Kod = StatusZpracovani.ERetCode.ALLOK Then
                            ' pokud je vse v poradku prekresli znovu grid a posun na zpracovany radek
                            AktualizovatZobrazeni(.CurrentRow)
                            MsgBox("Rozpočtové opatření bylo úspěšně přijato a aktualizováno z RISRE", MsgBoxStyle.Information, "Ok")
                        Else
                            MsgBox(status.Zprava, MsgBoxStyle.Exclamation, "Pozor")
                        End If
                    Else
                        MsgBox("Nelze načíst - rozpočtové opatření ještě nebylo zaevidováno v RISRE!", MsgBoxStyle.Exclamation, "Pozor")
                    End If
                Else
                    MsgBox("Není vybráno platné rozpočtové opatření", MsgBoxStyle.Exclamation, "Pozor")
                End If

            End If
        End With
    End Sub

    Private Sub btnDetailRop_Click(sender As Object, e As EventArgs) Handles btnDetailRop.Click
        If dgvRozpoctovaOpatreni.CurrentRow IsNot Nothing Then
            Dim rozpoctoveOpatreni As New RozpoctoveOpatreniFx(CType(dgvRozpoctovaOpatreni.CurrentRow.Cells(0).Value, Integer))
            If rozpoctoveOpatreni IsNot Nothing Then
                ' The detail form is shown modally and disposed when it closes. The list is not
                ' reloaded afterwards.
                Using frm As New frmRozpoctoveOpatreniDetail(rozpoctoveOpatreni)
                    frm.ShowDialog()
                End Using
            End If
        End If
    End Sub
#End Region

    Private Sub cboRopFiltr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRopFiltr.SelectedIndexChanged
        ' Changing the state filter reloads the measure list and its items straight away.
        NaplnSeznam()
    End Sub

    Private Sub frmRozpoctoveOpatreniSeznam_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form's state is saved through FormStateSaver when the form closes.
        FormStateSaver.Ulozit(Me)
    End Sub
End Class
