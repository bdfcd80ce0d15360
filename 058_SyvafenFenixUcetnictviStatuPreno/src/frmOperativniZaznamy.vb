' Lists operational records that are ready for XML conversion and builds XML for the rows the user
' selects. The list is filtered by the year, period, report types and IČO chosen in the inherited
' controls. Loading and the inherited NaplnSeznam hook both refill the grid through one routine,
' which binds the data and then lays out the columns by position. Building goes row by row through
' TvurceOperativnihoZaznamu, with one certificate chosen up front when signing is enabled, and
' logs an event for each message created. At the end the new message ids are grouped into one
' batch, and the InterruptJobRequest flag is checked after every row so the run can stop between
' rows.
Imports System.Security.Cryptography.X509Certificates

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmOperativniZaznamy
    Inherits frmPredekZpracVykazu


    ''' <summary>
    ''' Hook called by the base form when the list must be refilled.
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        ZobrazSeznamPripravenychOperativnichZaznamu()
    End Sub
    Private Sub ZobrazSeznamPripravenychOperativnichZaznamu()
        With dgvOperZaznamy
            ' Val returns 0 for period text that is not numeric. The sort glyph only draws the
            ' arrow in the header and does not reorder the bound data.
            .DataSource = OperativniZaznamList.DejSeznamPripravenychKeKonverziDoXml(cboRok.Text, Val(cboObdobi.Text), Me.DejSeznamVybranychTypu, Me.DejSeznamVybranychIc)
            .Columns("CasSestaveni").HeaderCell.SortGlyphDirection = SortOrder.Ascending
        End With
        NastavHlavicku()
    End Sub


    Protected Overrides Function GetDataSourceTypyVykazu() As Object
        ' Requires a selected year: SelectedItem.ToString fails when cboRok has no selection.
        Return TypVykazuList.DejSeznamTypu(cboRok.SelectedItem.ToString, TypVykazu.EDruhVykazu.OperativniZaznam, Me.DejSeznamVybranychIc, False, False, False)
    End Function

    ''' <summary>
    ''' Columns are addressed by index, so this relies on the column order of the bound list.
    ''' SestavitVybrane reads cells 0 to 4 by the same positions.
    ''' </summary>
    Private Sub NastavHlavicku()
        With dgvOperZaznamy
            .RowHeadersVisible = False
            ' Hidden, but SestavitVybrane still reads it as the id passed to the XML builder.
            .Columns(0).Visible = False 'ZpravaId
            With .Columns(1) 'rok
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)
                .Width = 36
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Obd."
            End With
            With .Columns(3) 'ic
                .Width = 72
                .HeaderText = "IČO"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(4) 'typ výkazu
                .Width = 120
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Typ"
            End With
            With .Columns(5) 'datum od
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Datum od"
            End With
            With .Columns(6) 'datum Do
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Datum do"
            End With
            With .Columns(7)
                .Width = 120
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Sestavil"
            End With
            With .Columns(8) 'datum sestavení
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Sestaveno"
            End With
            With .Columns(9)
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Poč.uk."
            End With
            .Columns(10).Visible = False
        End With
    End Sub

    Private Sub SestavitVybrane()
        ' Only highlighted rows count, not every row in the grid.
        Dim vybranoR As Integer = dgvOperZaznamy.SelectedRows.Count
        If vybranoR = 0 Then
            MsgBox("Nejsou vybrány žádné výkazy k sestavení", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        End If
        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("K převodu do XML je vybráno " & CStr(vybranoR) & " operativních záznamů z celkem " & CStr(dgvOperZaznamy.Rows.Count) & " nabízených řádků." & vbCrLf & "Chcete záhajit převod do XML? ",
               MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then Exit Sub
        Dim sign As X509Certificate2 = Nothing
        ' sign stays Nothing when signing is off or no certificate is picked, and the XML is then
        ' built unsigned. The user must confirm the unsigned case or the run stops.
        If Nastaveni.Lokalni.PodepisovatXml Then
            sign = SpolecneKlient.Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podepsání sestavovaných XML výkazů:")
            If sign Is Nothing Then
                If MsgBox("Nevybrali jste žádný certifikát pro podpis - XML soubory budou vytvořeny jako nepodepsané" & vbNewLine &
                          "Opravdu chcete vytvářet XML soubory bez podpisu?", vbExclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    MsgBox("Sestavování přerušeno", MsgBoxStyle.Information, "Info")
                    Exit Sub
                End If
            End If
        End If
        pgbPrubeh.Visible = True
        Me.Cursor = Cursors.WaitCursor
        lblStatusInfo.Visible = True
        Me.Refresh()
        Dim tvurce As New TvurceOperativnihoZaznamu
        Dim IdNovychZprav As New List(Of Integer)
        ' Taken once before the loop and used as the batch time, so every message in the run
        ' shares it.
        Dim cas As DateTime = Now
        Dim NoveId As Integer
        Dim pocitadlo As Integer = 0
        btnPrerusitZpracovani.Visible = True
        btnSestavit.Enabled = False
        ' Cleared so that a request left over from an earlier run does not stop this one at the
        ' first row.
        InterruptJobRequest = False
        With dgvOperZaznamy
            For Each vybrano As DataGridViewRow In .SelectedRows
                pocitadlo = pocitadlo + 1
                btnPrerusitZpracovani.Refresh()
                Me.Refresh()
                ' Lets queued clicks, such as the interrupt button, be handled during the loop.
                ' Other event handlers can therefore run between rows.
                Application.DoEvents()
                ' Gives the share of rows done. With Maximum 100 and 3 rows, the second row gives
                ' 100*2/3 = 66.67, which is stored as 67, and the last row gives exactly 100.
                pgbPrubeh.Value = (pgbPrubeh.Maximum * pocitadlo) / vybranoR
                lblStatusInfo.Text = "Sestavuje se XML pro výkaz: " & vybrano.Cells(4).Value.ToString & " pro IČO " & vybrano.Cells(3).Value &
                                     " na období " & vybrano.Cells(2).Value & "/" & vybrano.Cells(1).Value
                'vytvoření nového záznamu zpráva

                lblStatusInfo.Refresh()
                ' The builder gets the hidden id from column 0. A result of 0 or less means no
                ' message was created, and that row is skipped without any notice.
                NoveId = tvurce.SestavXmlOperZaznamDejIdZpravy(CInt(vybrano.Cells(0).Value), sign)

                'Pokud mám nové
                If NoveId > 0 Then
                    IdNovychZprav.Add(NoveId)
                    'zavedení aktivity
                    UdalostList.ZapisUdalost(
                    "Sestaven XML typu " & vybrano.Cells(4).Value.ToString & " pro IČO " & vybrano.Cells(3).Value & " na období " & vybrano.Cells(2).Value & "/" & vybrano.Cells(1).Value,
                     Udalost.ETypUdalosti.SestaveniXml, CDec(vybrano.Cells(3).Value))
                End If
                ' Checked only after the current row is finished, so a row is never left half
                ' built.
                If InterruptJobRequest Then
                    If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Dotaz") = MsgBoxResult.Yes Then
                        Exit For
                    Else
                        ' Declining resets the flag so the loop goes on and a later click can ask
                        ' again.
                        InterruptJobRequest = False
                    End If

                End If
            Next

        End With
        btnPrerusitZpracovani.Visible = False
        btnSestavit.Enabled = True
        Me.Cursor = Cursors.Default
        pgbPrubeh.Visible = False
        lblStatusInfo.Visible = False
        ' The batch is created from whatever ids were collected, even when the list is empty or
        ' the run was interrupted.
        Dim NovaDavka As New Davka(Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.DavkaList.VytvoritDavku(Davka.ETypDavky.SestaveniOrp, cas, IdNovychZprav))
        ' Counts the selection as it stands now, before the grid is reloaded.
        MsgBox("Bylo sestaveno " & CStr(IdNovychZprav.Count) & " XML výkazů z " & CStr(dgvOperZaznamy.SelectedRows.Count) & " vybraných řádků", MsgBoxStyle.Information, "Info")
        ' The batch dialog opens only when the setting allows it and at least one message was
        ' built.
        If Nastaveni.Lokalni.UkazatDavkuSestaveni AndAlso IdNovychZprav.Count > 0 Then
            Dim frmDavka As New frmDavka With {.StartPosition = FormStartPosition.CenterScreen, .Davka = NovaDavka}
            frmDavka.ShowDialog()
        End If
        ' Rebinds the grid so it shows the current state after the build.
        ZobrazSeznamPripravenychOperativnichZaznamu()
    End Sub

    Private Sub frmOperativniZaznamy_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.frm_Load(sender, e)
        ' The grid background colour is an ARGB integer kept in the local settings.
        dgvOperZaznamy.BackgroundColor = Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)
        ZobrazSeznamPripravenychOperativnichZaznamu()
        ' Runs after the refill, which has already applied the same column layout.
        NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Selecting each row raises SelectionChanged, which updates the counter label.
    ''' </summary>
    Private Sub btnVykazyAll_Click(sender As Object, e As EventArgs) Handles btnVykazyAll.Click
        With dgvOperZaznamy
            For Each dgvRadek As DataGridViewRow In .Rows
                dgvRadek.Selected = True
            Next
        End With
    End Sub

    Private Sub btnVykazyNone_Click(sender As Object, e As EventArgs) Handles btnVykazyNone.Click
        With dgvOperZaznamy
            For Each dgvRadek As DataGridViewRow In .Rows
                dgvRadek.Selected = False
            Next
        End With
    End Sub


    Private Sub btnSestavit_Click(sender As Object, e As EventArgs) Handles btnSestavit.Click
        SestavitVybrane()
    End Sub

    ''' <summary>
    ''' The counter label is refreshed whenever rows are added, removed or selected, so it stays in
    ''' step with the grid.
    ''' </summary>
    Private Sub dgvOperZaznamy_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvOperZaznamy.RowsAdded
        lblPoctyOZ.Text = mdiMain.DejPoctyRadku(dgvOperZaznamy, "vybráno")
    End Sub

    Private Sub dgvOperZaznamy_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvOperZaznamy.RowsRemoved
        lblPoctyOZ.Text = mdiMain.DejPoctyRadku(dgvOperZaznamy, "vybráno")
    End Sub

    Private Sub dgvOperZaznamy_SelectionChanged(sender As Object, e As EventArgs) Handles dgvOperZaznamy.SelectionChanged
        lblPoctyOZ.Text = mdiMain.DejPoctyRadku(dgvOperZaznamy, "vybráno")
    End Sub
End Class
