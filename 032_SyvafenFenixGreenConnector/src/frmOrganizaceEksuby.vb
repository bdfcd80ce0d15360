' Shows two lists side by side on tabs and lets the user link entries between them. The first list
' is built by EksubFxList from the two enum-filter combo boxes. The second is loaded on demand by
' OrganizaceHegList through the ServiceGate connector and logon info taken from the Connector in
' the constructor. Either list's double-click, or the button, opens frmSetOrganizace2Eksub with
' the selected row's ids. After the dialog for the first list closes, the returned CisloSubjektu
' is written back into the grid. Header clicks sort the first grid manually, and each grid keeps a
' "current/total" label up to date.
Imports Noris.Clients.ServiceGate
Imports System.ComponentModel

Public Class frmOrganizaceEksuby

    ''' <summary>
    ''' Only passed on unchanged to frmSetOrganizace2Eksub; nothing in this form reads it otherwise.
    ''' </summary>
    Private _conStr As String
    ''' <summary>
    ''' Taken from the Connector once at construction and shared by the organisation load and both
    ''' dialog openings.
    ''' </summary>
    Private _li As Noris.Clients.ServiceGate.LogOnInfo
    Private _sgc As ServiceGateConnector

    Public Sub New(ByVal conStr As String, ByVal HegCon As Connector)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._conStr = conStr
        Me._li = HegCon.HegConnection.LogonInfo
        Me._sgc = HegCon.HegConnection.SGC

        ' The combos are bound to enum values so SelectedItem can be cast straight back to the
        ' filter enum in ZobrazitEksuby. Setting SelectedIndex here raises SelectedIndexChanged,
        ' but the CanFocus guard in cboEks_SelectedIndexChanged skips the load while the form is
        ' not yet shown; Load does the first one.
        cboEksPropojeni.DataSource = System.Enum.GetValues(GetType(EksubFx.EFiltrPropojeni))
        cboEksPropojeni.SelectedIndex = 0
        cboEksTypOsoby.DataSource = System.Enum.GetValues(GetType(EksubFx.EFiltrTypOsoby))
        cboEksTypOsoby.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call: it clears the columns, rebinds a fresh list
    ''' for the current filters and re-adds the columns.
    ''' </summary>
    Private Sub ZobrazitEksuby()
        '---Jak udelat serazeni podle jineho sloupce v DGV? - resi to dgvEksub_ColumnHeaderMouseClick
        Me.Cursor = Cursors.WaitCursor

        With dgvEksub
            .RowHeadersVisible = False
            ' With auto-generation off, only the columns added below appear, bound through
            ' DataPropertyName to the list items' properties. Clearing first stops reloads from
            ' stacking duplicate columns.
            .AutoGenerateColumns = False
            .Columns.Clear()
            .DataSource = EksubFxList.DejSeznamEksubFx(CType(cboEksTypOsoby.SelectedItem, EksubFx.EFiltrTypOsoby), CType(cboEksPropojeni.SelectedItem, EksubFx.EFiltrPropojeni))
            ' The first argument becomes the column Name. btnPropojeni_Click looks cells up by the
            ' names "Id" and "Id HeG", so renaming either breaks the linking.
            PridejSloupec(dgvEksub, "Id", "Id", 30, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvEksub, "Id HeG", "CisloSubjektuHeg", 70, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvEksub, "EvidCis", "EvidCis", 54, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvEksub, "Název", "Nazev", 210, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvEksub, "IČ/RČ", "Ico", 75, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvEksub, "Typ", "TypOsoby", 75, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvEksub, "Ulice", "Ulice", 120, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvEksub, "Místo", "Misto", 120, DataGridViewContentAlignment.MiddleLeft)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns("Název").HeaderCell.SortGlyphDirection = SortOrder.Descending
            ' Programmatic mode stops header clicks from sorting on their own.
            ' dgvEksub_ColumnHeaderMouseClick does the sorting and draws the glyphs instead.
            For Each col As DataGridViewColumn In .Columns
                col.SortMode = DataGridViewColumnSortMode.Programmatic
            Next
        End With

        ' Called directly so the position label matches the newly bound rows.
        Call dgvEksub_SelectionChanged(Nothing, Nothing)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PridejSloupec(ByVal dgv As DataGridView, ByVal Nazev As String, ByVal Properta As String, ByVal Sirka As Integer, ByVal Zarovnani As DataGridViewContentAlignment)
        Dim SubEvidCis As New DataGridViewTextBoxColumn
        SubEvidCis.Name = Nazev
        SubEvidCis.DataPropertyName = Properta
        SubEvidCis.Width = Sirka
        SubEvidCis.DefaultCellStyle.Alignment = Zarovnani
        dgv.Columns.Add(SubEvidCis)
        dgv.Columns(dgv.Columns.Count - 1).Width = Sirka
    End Sub


    ''' <summary>
    ''' Does nothing unless row headers are visible; ZobrazitEksuby turns them off. It indexes
    ''' columns up to 8, so it needs at least nine columns.
    ''' </summary>
    Private Sub HlavickaEksubu()

        With dgvEksub

            If .RowHeadersVisible Then
                .AutoGenerateColumns = False
                .RowHeadersVisible = False

                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

                .Columns(0).Visible = False

                With .Columns(6)
                    .HeaderText = "Název - zpráva"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With .Columns(1)
                    .Width = 40
                    .HeaderText = "Ref.Id"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                With .Columns(2)
                    .Width = 75
                    .HeaderText = "IČ"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                With .Columns(3)
                    .Width = 110
                    .HeaderText = "Vytvořeno"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                With .Columns(4)
                    .Width = 110
                    .HeaderText = "Publikováno"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                With .Columns(5)
                    .Width = 50
                    .HeaderText = "Stav"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                With .Columns(6)
                    .Width = 50
                    .HeaderText = "Typ"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                With .Columns(8)
                    .Width = 60
                    .HeaderText = "Návr.kód"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
            End If
        End With

    End Sub

    Private Sub ZobrazitOrganizace()
        ' Stays _Všichni when neither rbtOrgObc nor rbtOrgOrg is checked, i.e. the "all" radio.
        Dim eTypOrg As OrganizaceHeg.ETypOrganizace = OrganizaceHeg.ETypOrganizace._Všichni

        Me.Cursor = Cursors.WaitCursor
        ' Repaints now so the wait cursor and the new radio state show before the blocking load.
        Me.Refresh()

        If Me.rbtOrgObc.Checked Then eTypOrg = OrganizaceHeg.ETypOrganizace.Občan
        If Me.rbtOrgOrg.Checked Then eTypOrg = OrganizaceHeg.ETypOrganizace.Organizace

        Me.dgvOrganizace.DataSource = OrganizaceHegList.DejSeznamOrganizaciHeg(_sgc, _li, eTypOrg)
        Call dgvOrganizace_SelectionChanged(Nothing, Nothing)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub frmOrganizaceEksuby_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call ZobrazitEksuby()

    End Sub

    Private Sub btnZavrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZavrit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Decides the sort direction from the current sort state. Clicking the column already sorted
    ''' ascending flips it to descending. Clicking any other column, or the same column while
    ''' descending, sorts ascending and clears the old glyph. Before the first click SortedColumn is
    ''' Nothing, even though ZobrazitEksuby draws a glyph on "Název", so the first click always
    ''' sorts ascending.
    ''' </summary>
    Private Sub dgvEksub_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvEksub.ColumnHeaderMouseClick
        Me.Cursor = Cursors.WaitCursor

        Dim newColumn As DataGridViewColumn = dgvEksub.Columns(e.ColumnIndex)
        Dim oldColumn As DataGridViewColumn = dgvEksub.SortedColumn
        Dim direction As ListSortDirection

        ' If oldColumn is null, then the DataGridView is not sorted.
        If oldColumn IsNot Nothing Then

            ' Sort the same column again, reversing the SortOrder.
            If oldColumn Is newColumn AndAlso _
               dgvEksub.SortOrder = SortOrder.Ascending Then
                direction = ListSortDirection.Descending
            Else
                ' Sort a new column and remove the old SortGlyph.
                direction = ListSortDirection.Ascending
                oldColumn.HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Else
            direction = ListSortDirection.Ascending
        End If

        ' Sort the selected column.
        dgvEksub.Sort(newColumn, direction)
        ' In Programmatic mode the grid does not draw the glyph itself, so it is set here to match
        ' the direction used.
        If direction = ListSortDirection.Ascending Then
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A double-click does the same as the link button.
    ''' </summary>
    Private Sub dgvEksub_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEksub.DoubleClick
        Call btnPropojeni_Click(sender, e)
    End Sub

    Private Sub dgvEksub_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEksub.SelectionChanged
        If dgvEksub.CurrentRow Is Nothing Then
            lblPocEksub.Text = ""
        Else
            ' One-based position over the total row count, e.g. the third of 40 rows shows "3/40".
            lblPocEksub.Text = (dgvEksub.CurrentRow.Index + 1).ToString() & "/" & dgvEksub.Rows.Count.ToString()
        End If
    End Sub


    Private Sub dgvOrganizace_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOrganizace.DoubleClick
        Dim CurrRow As DataGridViewRow = dgvOrganizace.CurrentRow
        If Not CurrRow Is Nothing Then
            Me.Cursor = Cursors.WaitCursor
            ' Passes 0 as the first id and the organisation id read from column 0's formatted
            ' text. The Using block disposes the dialog, which ShowDialog does not do on close.
            Using frm As New frmSetOrganizace2Eksub(_conStr, _li, _sgc, 0, CInt(CurrRow.Cells(0).FormattedValue))
                frm.ShowDialog()
            End Using
            Me.Cursor = Cursors.Default
        Else
            MsgBox("Není vybrán žádná organizace", MsgBoxStyle.Information, "Pozor")
        End If
    End Sub

    Private Sub dgvOrganizace_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOrganizace.SelectionChanged
        If dgvOrganizace.CurrentRow Is Nothing Then
            lblPocOrg.Text = ""
        Else
            lblPocOrg.Text = (dgvOrganizace.CurrentRow.Index + 1).ToString() & "/" & dgvOrganizace.Rows.Count.ToString()
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio being cleared and the one being set, so a switch can
    ''' reload twice. CanFocus keeps it from loading while the form is being built.
    ''' </summary>
    Private Sub rbtOrg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOrgOrg.CheckedChanged, rbtOrgObc.CheckedChanged, rbtOrgAll.CheckedChanged
        If Me.CanFocus Then
            ZobrazitOrganizace()
        End If
    End Sub

    Private Sub tbcEksubyOrganizace_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcEksubyOrganizace.SelectedIndexChanged
        ' Refreshes the organisation counter on any tab switch, including the empty case before
        ' that grid is bound.
        Call dgvOrganizace_SelectionChanged(Nothing, Nothing)

        ' The second tab is loaded lazily, only the first time it is shown while its grid still
        ' has no data source. Later switches keep the old data until a radio button changes.
        If CType(sender, TabControl).SelectedTab Is tbcEksubyOrganizace.TabPages(1) Then
            If dgvOrganizace.DataSource Is Nothing Then Call ZobrazitOrganizace()
        End If

    End Sub

    Private Sub cboEks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEksTypOsoby.SelectedIndexChanged, cboEksPropojeni.SelectedIndexChanged
        If Me.CanFocus Then Call ZobrazitEksuby()
    End Sub

    Private Sub dgvEksub_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEksub.Sorted
        ' Sort raises this event synchronously inside the header-click handler, which sets the
        ' cursor back to default after Sort returns.
        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub btnPropojeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropojeni.Click
        Dim CurrRow As DataGridViewRow = dgvEksub.CurrentRow
        If Not CurrRow Is Nothing Then
            Me.Cursor = Cursors.WaitCursor
            ' Both ids are parsed from the formatted cell text with CInt, so an empty "Id HeG"
            ' cell would make the conversion fail.
            Using frm As New frmSetOrganizace2Eksub(_conStr, _li, _sgc, CInt(CurrRow.Cells("Id").FormattedValue), CInt(CurrRow.Cells("Id HeG").FormattedValue))
                frm.ShowDialog()
                ' Runs whatever the dialog result, so the cell always gets the dialog's
                ' CisloSubjektu. Through the binding, that value goes into the item's
                ' CisloSubjektuHeg property without reloading the list.
                CurrRow.Cells("Id HeG").Value = frm.CisloSubjektu
            End Using
            Me.Cursor = Cursors.Default
        Else
            MsgBox("Není vybrán žádný ekonomický subjekt", MsgBoxStyle.Information, "Pozor")
        End If
    End Sub
End Class
