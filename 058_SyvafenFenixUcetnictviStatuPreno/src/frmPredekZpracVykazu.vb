' Hosts the shared selection screen for report-processing forms: the user picks a year, a period,
' a set of accounting units (optionally narrowed by organisation group or a text filter) and a set
' of report types. Derived forms read these choices when their NaplnSeznam override runs. Changes
' cascade. A year change refills periods and units, a unit selection change rebuilds the type grid
' through NaplnAZobrazTypy, and a type selection change calls NaplnSeznam. Two protected flags
' mute these cascades during bulk row selection so that one refresh happens at the end. Splitter
' position is restored on load, and year, period and splitter are saved on close.
Imports System.ComponentModel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

Public Class frmPredekZpracVykazu
    ''' <summary>
    ''' While False, dgv_SelectionChanged ignores events. btnUjAll_Click clears it while selecting
    ''' every row, so the type grid is rebuilt once instead of once per row.
    ''' </summary>
    Protected JeDgvUcJedSelChange As Boolean = True
    ''' <summary>
    ''' While False, dgvTypyVykazu_SelectionChanged ignores events. It plays the same role for the
    ''' type grid in NaplnAZobrazTypy and btnTypesAll_Click.
    ''' </summary>
    Protected JeDgvTypyVykSelChange As Boolean = True
    ''' <summary>
    ''' Set by the interrupt button. Nothing in this class reads or resets it.
    ''' </summary>
    Protected InterruptJobRequest As Boolean = False

    ''' <summary>
    ''' Overridden by derived forms to include PKZ types. It is consulted only when
    ''' Nastaveni.Globalni.VynechatPKZ is false, and the same holds for TypyVcetnePkzZadanka.
    ''' </summary>
    Public Overridable ReadOnly Property TypyVcetnePkzVykaz As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property TypyVcetnePkzZadanka As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Joins the first cell of each selected unit row with commas, in SelectedRows order. For
    ''' example, selected rows 123 and 456 give "123,456". With nothing selected it returns "-1", so
    ''' callers always get a non-empty list.
    ''' </summary>
    Protected Function DejSeznamVybranychIc() As String
        Dim retez As String = ""

        For Each dr As DataGridViewRow In dgvUcetniJednotky.SelectedRows
            retez += dr.Cells(0).Value & ","
        Next

        If Len(retez) > 0 Then
            DejSeznamVybranychIc = Strings.Left(retez, Len(retez) - 1)
        Else
            DejSeznamVybranychIc = "-1"
        End If
    End Function

    ''' <summary>
    ''' Builds the comma list of type codes from column 1. In "all" mode it takes every row
    ''' regardless of selection. Parent codes are then appended. For example, 46 and 662 give
    ''' "46,662," then "46,662,48," then "46,662,48,66,", which is trimmed to "46,662,48,66".
    ''' </summary>
    Protected Function DejSeznamVybranychTypu() As String
        Dim retez As String = ""
        Dim aktRadek As String

        If rbtTypyVykazuAll.Checked Then
            For Each dr As DataGridViewRow In dgvTypyVykazu.Rows
                aktRadek = dr.Cells(1).Value
                retez += aktRadek + ","

                ' aktRadek is a string compared numerically. Each of 63 and 64 appends the
                ' combined code 6364, so selecting both adds it twice.
                If (aktRadek = 63 Or aktRadek = 64) Then retez += "6364,"
            Next
        Else
            For Each dr As DataGridViewRow In dgvTypyVykazu.SelectedRows
                aktRadek = dr.Cells(1).Value
                retez += aktRadek + ","

                If (aktRadek = 63 Or aktRadek = 64) Then retez += "6364,"
            Next
        End If

        'Automatické zahrnutí dceřiných typů výkazu SPD
        If InStr(retez, "46,") Then
            retez += "48,"
        End If

        'Automatické zahrnutí dceřiných typů výkazu ZZ
        If InStr(retez, "661,") Or InStr(retez, "662,") Or InStr(retez, "663,") Or InStr(retez, "664,") Or InStr(retez, "665,") Then
            retez += "66,"
        End If

        'Automatické zahrnutí dceřiných typů výkazu RR
        If InStr(retez, "671,") Or InStr(retez, "672,") Or InStr(retez, "673,") Or InStr(retez, "674,") Then
            retez += "67,"
        End If

        ' Any child code from 801 to 806 pulls in parent code 80. Matching is by substring of the
        ' list built so far, including codes appended by the checks above.
        If InStr(retez, "801,") Or InStr(retez, "802,") Or InStr(retez, "803,") Or InStr(retez, "804,") Or InStr(retez, "805,") Or InStr(retez, "806,") Then
            retez += "80,"
        End If

        ' The list is empty only when no row was taken; "-1" then mirrors DejSeznamVybranychIc.
        If Len(retez) > 0 Then
            DejSeznamVybranychTypu = Strings.Left(retez, Len(retez) - 1)
        Else
            DejSeznamVybranychTypu = "-1"
        End If
    End Function

    ''' <summary>
    ''' Rebinds the type grid for the current year and the selected units, then selects all rows and
    ''' shows only the code and name columns.
    ''' </summary>
    Protected overridable sub NaplnAZobrazTypy()
        With dgvTypyVykazu
            .RowHeadersVisible = False

            jeDgvTypyVykSelChange = false

            ' The flag is off here, so selection events raised by the rebinding are ignored.
            .DataSource = GetDataSourceTypyVykazu()
            ' Selects every row. btnTypesAll_Click re-enables the flag itself and fires the
            ' selection handler.
            btnTypesAll_Click(nothing, nothing)

            jeDgvTypyVykSelChange = true
            ' Runs the handler once more explicitly, so NaplnSeznam can run twice per rebuild when
            ' the form can take focus.
            dgvTypyVykazu_SelectionChanged(nothing, nothing)

            'Skrytí zbytečných sloupců
            Dim poc As Int16 = .ColumnCount - 1

            ' Hides every column, then reveals only columns 2 and 3, so the data source must have
            ' at least four columns.
            For i As Int16 = 0 To poc
                .Columns(i).Visible = false
            Next

            With .Columns(2)
                .Visible = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(3)
                .Visible = True
                .Width = 300
            End With

            .ColumnHeadersVisible = true
            .ColumnHeadersHeight = 30
        End With
    End Sub

    ''' <summary>
    ''' When the global VynechatPKZ setting is on, both PKZ flags are forced to False whatever the
    ''' overrides return. The unit list comes from DejSeznamVybranychIc, so it is "-1" when none are
    ''' selected.
    ''' </summary>
    Protected overridable function GetDataSourceTypyVykazu() As Object
        If Not Nastaveni.Globalni.VynechatPKZ Then
            GetDataSourceTypyVykazu = TypVykazuList.DejSeznamTypu(CType(cboRok.SelectedItem.ToString, Int16), TypVykazu.EDruhVykazu.Vse, DejSeznamVybranychIc(), False, TypyVcetnePkzVykaz, TypyVcetnePkzZadanka)
        Else
            GetDataSourceTypyVykazu = TypVykazuList.DejSeznamTypu(CType(cboRok.SelectedItem.ToString, Int16), TypVykazu.EDruhVykazu.Vse, DejSeznamVybranychIc(), False, false, false)
        End If
    End Function

    ''' <summary>
    ''' Fills periods 1..n and selects the last. n is the accounting period's month if the chosen
    ''' year is the accounting year, the current month if it is the calendar year, and otherwise 13.
    ''' For example, an earlier year lists 1 to 13 with 13 selected.
    ''' </summary>
    Protected overridable Sub NaplnObdobi()
        Dim uo As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)
        Dim mes As Int16 = 13

        If CType(cboRok.SelectedItem.ToString, Double) = uo.Rok Then
            mes = uo.Obdobi
        ElseIf cboRok.SelectedItem.ToString = Now.Year.ToString Then
            mes = Now.Month
        End If

        With cboObdobi
            ' The combo is hidden during the refill, so cboObdobi_SelectedIndexChanged, which also
            ' checks Visible, does not call NaplnSeznam for each intermediate item.
            .Visible = false
            .Items.Clear()

            For I As Int16 = 1 To mes
                .Items.Add(I.ToString)
            Next

            .SelectedIndex = .Items.Count - 1
            .Visible = true
        End With
    End Sub

    ''' <summary>
    ''' Rebinds the unit grid. The organisation group is passed only when cboSor is enabled (group
    ''' radio checked) and has a selection. The filter text is always passed and is empty after the
    ''' filter box is unchecked. Val turns a non-numeric year into 0.
    ''' </summary>
    Protected overridable Sub NaplnAZobrazUcetniJednotky()
        With dgvUcetniJednotky
            'Vyplňování účetních jednotek
            If cboSor.Enabled And Not cboSor.SelectedItem Is Nothing Then
                .DataSource = UcetniJednotkaList.DejUJPrihlaseneOsoby(CType(Val(cboRok.Text), Int16), CType(cboSor.SelectedItem, SkupinaOrganizaci), txtFiltrUJ.Text , UcetniJednotka.ETypOrg.Vse)
            Else
                .DataSource = UcetniJednotkaList.DejUJPrihlaseneOsoby(CType(Val(cboRok.Text), Int16), Nothing, txtFiltrUJ.Text, UcetniJednotka.ETypOrg.Vse)
            End If

            'Nastavení povoleného třídění
            For Each column As DataGridViewColumn In .Columns
                column.SortMode = DataGridViewColumnSortMode.Automatic
            Next

            ' Guards against a binding that produced no columns.
            If .ColumnCount > 0 Then
                .Columns(0).Width = 90
                .Columns(0).HeaderText = "IČO"
                .Columns(1).HeaderText = "Název účetní jednotky"
            End If

            lblPocetUj.Text = mdiMain.DejPoctyRadku(dgvUcetniJednotky, "")
        End With

        ' CanFocus is false during load, so the dependent list is not filled before the form is
        ' shown.
        If Me.CanFocus Then NaplnSeznam()
    End Sub

    ''' <summary>
    ''' Extension point for derived forms; it does nothing here.
    ''' </summary>
    Friend Overridable Sub NaplnSeznam()

    End Sub

    ''' <summary>
    ''' An empty message hides the label. Refresh repaints at once, so the text appears even while
    ''' the UI thread is busy with long work.
    ''' </summary>
    Friend Overridable Sub SetStatusInfo(Optional ByVal zprava As String = "")
        lblStatusInfo.text = zprava
        lblStatusInfo.visible = (zprava <> "")
        lblStatusInfo.Refresh()
    End Sub

    ''' <summary>
    ''' Captures selected values from column colIndex so they can be reapplied after rebinding. It
    ''' returns Nothing when nothing is selected. When more than one row exists and all are
    ''' selected, it stores only the "#_ALL_#" marker. A one-row grid stores that row's value
    ''' instead.
    ''' </summary>
    Protected Shared Function PamatujZvolenePolozkySeznamu(ByVal dgvData As DataGridView, ByVal colIndex As Integer) As String()
        Dim zvolenePolozky() As String = Nothing

        If dgvData.SelectedRows.Count > 0 Then
            If dgvData.SelectedRows.Count > 1 And dgvData.SelectedRows.Count = dgvData.Rows.Count Then 'Celý seznam je vybrán -> zjednodušené pamatování
                ReDim zvolenePolozky(0)
                zvolenePolozky(0) = "#_ALL_#"
            Else
                ReDim zvolenePolozky(dgvData.SelectedRows.Count - 1)

                Dim j As Integer = 0

                For Each row As DataGridViewRow In dgvData.SelectedRows
                    zvolenePolozky(j) = row.Cells(colIndex).Value.ToString
                    j += 1
                Next
            End If
        End If

        Return zvolenePolozky
    End Function

    ''' <summary>
    ''' Reverse of PamatujZvolenePolozkySeznamu. The marker selects every row; otherwise rows whose
    ''' cell text equals a stored value are selected. Existing selections are not cleared, and
    ''' Nothing or an empty grid changes nothing.
    ''' </summary>
    Protected Shared Sub ObnovZvolenePolozkySeznamu(ByVal dgvData As DataGridView, ByVal colIndex As Integer, ByVal seznamHodnot() As String)
        If seznamHodnot IsNot Nothing AndAlso dgvData.Rows.Count > 0 Then
            Dim selAll As Boolean = (seznamHodnot.Length = 1 And seznamHodnot(0) = "#_ALL_#")

            For Each row As DataGridViewRow In dgvData.Rows
                If selAll Then
                    row.Selected = True
                Else
                    For j As Integer = 0 To seznamHodnot.Length - 1
                        If seznamHodnot(j) = row.Cells(colIndex).Value.ToString Then row.Selected = True
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves state under the form's name. The splitter is stored plus 6 because load subtracts 6.
    ''' </summary>
    Private Sub frmPredekZpracVykazu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormStateSaver.Ulozit(Me)
        Registr.PisReg(My.Application.Info.AssemblyName, "LastUsedYear", cboRok.Text, Microsoft.Win32.RegistryValueKind.String, Me.Name)
        Registr.PisReg(My.Application.Info.AssemblyName, "LastUsedMonth", cboObdobi.Text, Microsoft.Win32.RegistryValueKind.String, Me.Name)

        Registr.PisReg(My.Application.Info.AssemblyName, "SplitterDistance", (spcKontejner.SplitterDistance + 6).ToString, Microsoft.Win32.RegistryValueKind.String, Me.Name)
    End Sub

    ''' <summary>
    ''' Each time the form becomes visible, all units are selected, which rebuilds the type grid
    ''' through dgv_SelectionChanged.
    ''' </summary>
    Private Sub frmPredekZpracVykazu_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If visible Then btnUjAll_Click(sender, e)
    End Sub

    Protected Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        dgvTypyVykazu.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
        dgvUcetniJednotky.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        cboRok.DataSource = TypVykazuList.DejSeznamRoku()

        ' This registry value is immediately replaced by the accounting period year, so load
        ' follows the database, not the last saved year.
        Dim praveZpracovavanyRok As String = Registr.CtiReg(My.Application.Info.AssemblyName, "LastUsedYear", "", Me.Name)
        Dim uo As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)

        praveZpracovavanyRok = uo.Rok.ToString

        ' Runs only when the year list starts with a number. Setting SelectedIndex fires
        ' cboRok_SelectedIndexChanged, which refills periods and units when a connection exists.
        If Val(cboRok.Text) > 0 Then
            cboRok.SelectedIndex = cboRok.Items.Count - 1

            If Val(praveZpracovavanyRok) <> 0 Then cboRok.Text = praveZpracovavanyRok

            NaplnAZobrazTypy()
            NaplnObdobi()
        End If

        With dgvUcetniJednotky
            .RowHeadersVisible = False

            ' All data calls depend on a configured connection. These widths override the 90 set
            ' inside NaplnAZobrazUcetniJednotky.
            If ConnectionKeeper.JeNastaven Then
                NaplnAZobrazUcetniJednotky()
                .Columns(0).Width = 70
                .Columns(1).Width = 380
            End If

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End With

        With cboSor
            If ConnectionKeeper.JeNastaven Then .DataSource = SkupinaOrganizaciList.DejSeznamSkupinOrganizaci
            ' The group option is enabled only when groups were loaded.
            rbtuJSor.Enabled = .Items.Count > 0
        End With

        ' The default "200" yields a splitter distance of 194.
        spcKontejner.SplitterDistance = CDbl(Registr.CtiReg(My.Application.Info.AssemblyName, "SplitterDistance", "200", Me.Name)) - 6
        defaultControlsLocation()
    End Sub

    ''' <summary>
    ''' Places controls by arithmetic on the container. The unit grid takes 61% of the width (1000
    ''' gives 610), and the type grid starts 12 pixels to its right and fills the rest minus 12.
    ''' </summary>
    Private Sub defaultControlsLocation()
        dgvUcetniJednotky.Height = spcKontejner.Panel1.Height - dgvUcetniJednotky.Top - 4
        dgvUcetniJednotky.Width = spcKontejner.Width * 0.61
        txtFiltrUJ.Width = dgvUcetniJednotky.Width + dgvUcetniJednotky.Left - txtFiltrUJ.Left - btnUjAll.Width - btnUjNone.Width - 11
        btnUjAll.Left = txtFiltrUJ.Left + txtFiltrUJ.Width + 6
        btnUjNone.Left = btnUjAll.Left + btnUjAll.Width + 6
        cboSor.Width = dgvUcetniJednotky.Width + dgvUcetniJednotky.Left - cboSor.Left
        dgvTypyVykazu.Height = spcKontejner.Panel1.Height - dgvTypyVykazu.Top - 4
        dgvTypyVykazu.Left = dgvUcetniJednotky.Width + dgvUcetniJednotky.Left + 12
        pnlTypyVykazu.Left = dgvTypyVykazu.Left
        dgvTypyVykazu.Width = spcKontejner.Width - dgvTypyVykazu.Left - 12
        grbTypyCara.Left = dgvTypyVykazu.Left
        grbTypyCara.Width = dgvTypyVykazu.Width
        lblTypVykazu.Left = dgvTypyVykazu.Left + 1
        lblPocetTypyVykazu.Left = lblTypVykazu.Left + lblTypVykazu.Width + 6
        btnTypesAll.Left = dgvTypyVykazu.Left + dgvTypyVykazu.Width - btnTypesAll.Width - btnTypesNone.Width - 6
        btnTypesNone.Left = dgvTypyVykazu.Left + dgvTypyVykazu.Width - btnTypesNone.Width + 1
        btnPrerusitZpracovani.Left = btnTypesNone.Left
    End Sub

    Protected Sub btnUjAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUjAll.Click
        Me.Cursor = Cursors.WaitCursor

        With dgvUcetniJednotky
            JeDgvUcJedSelChange = False

            For Each ucj As DataGridViewRow In .Rows
                ucj.Selected = True
            Next

            JeDgvUcJedSelChange = True
            dgv_SelectionChanged(sender, e)
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The flag is not cleared, so each deselected row can fire dgv_SelectionChanged and rebuild
    ''' the type grid when the form can take focus.
    ''' </summary>
    Protected Sub btnUjNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUjNone.Click
        Me.Cursor = Cursors.WaitCursor

        With dgvUcetniJednotky
            For Each ucj As DataGridViewRow In .Rows
                ucj.Selected = False
            Next
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Protected Sub btnTypesAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTypesAll.Click
        With dgvTypyVykazu
            JeDgvTypyVykSelChange = False

            For Each typVykazu As DataGridViewRow In .Rows
                typVykazu.Selected = True
            Next

            JeDgvTypyVykSelChange = True
            dgvTypyVykazu_SelectionChanged(sender, e)
        End With
    End Sub

    ''' <summary>
    ''' Each deselected row can fire dgvTypyVykazu_SelectionChanged and so NaplnSeznam.
    ''' </summary>
    Protected Sub btnTypesNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTypesNone.Click
        With dgvTypyVykazu
            For Each typVykazu As DataGridViewRow In .Rows
                typVykazu.Selected = False
            Next
        End With
    End Sub

    Protected Sub cboRok_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRok.SelectedIndexChanged
        If ConnectionKeeper.JeNastaven Then
            NaplnObdobi()
            NaplnAZobrazUcetniJednotky()
        End If

        If Me.CanFocus Then NaplnSeznam()
    End Sub

    Private Sub cboObdobi_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboObdobi.SelectedIndexChanged
        ' The Visible check skips the events raised while NaplnObdobi refills the combo.
        If Me.CanFocus And cboObdobi.Visible Then NaplnSeznam()
    End Sub

    Private Sub rbtUJ_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtUjSor.CheckedChanged, rbtUjAll.CheckedChanged
        ' The group combo is enabled only in group mode, which NaplnAZobrazUcetniJednotky uses to
        ' decide whether to filter by group.
        cboSor.Enabled = rbtUjSor.Checked

        If (Me.CanFocus) Then
            NaplnAZobrazUcetniJednotky()
            NaplnSeznam()
        End If
    End Sub

    Private Sub cboSor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSor.SelectedIndexChanged
        ' Rebinds units for the new group. NaplnSeznam then runs from inside
        ' NaplnAZobrazUcetniJednotky when the form can take focus.
        If ConnectionKeeper.JeNastaven Then NaplnAZobrazUcetniJednotky()
    End Sub

    Private Sub frmPredekZpracVykazu_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Enforces a minimum size of 820 by 390.
        If Me.Width < 820 Then Me.Width = 820
        If Me.Height < 390 Then Me.Height = 390
    End Sub

    ''' <summary>
    ''' The grid and its buttons are shown only in "selected" mode. In "all" mode
    ''' DejSeznamVybranychTypu reads every row anyway. Both radios raise this event on a toggle, so
    ''' it runs twice.
    ''' </summary>
    Private Sub rbtTypyVykazu_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtTypyVykazuVybrane.CheckedChanged, rbtTypyVykazuAll.CheckedChanged
        lblTypVykazu.Visible = rbtTypyVykazuVybrane.Checked
        lblPocetTypyVykazu.Visible = rbtTypyVykazuVybrane.Checked
        btnTypesAll.Visible = rbtTypyVykazuVybrane.Checked
        btnTypesNone.Visible = rbtTypyVykazuVybrane.Checked
        dgvTypyVykazu.Visible = rbtTypyVykazuVybrane.Checked

        btnTypesAll_Click(sender, e)
    End Sub

    Private Sub dgvUcetniJednotky_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvUcetniJednotky.ColumnHeaderMouseClick
    End Sub

    Protected Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvUcetniJednotky.SelectionChanged
        ' Rebuilding the types follows unit selection because GetDataSourceTypyVykazu filters
        ' types by the selected units.
        If (Me.CanFocus And jeDgvUcJedSelChange) Then
            NaplnAZobrazTypy()
            lblPocetUj.Text = mdiMain.DejPoctyRadku(dgvUcetniJednotky, "")
        End If
    End Sub

    Protected Sub dgvTypyVykazu_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvTypyVykazu.SelectionChanged
        If Me.CanFocus And JeDgvTypyVykSelChange Then
            NaplnSeznam()
            lblPocetTypyVykazu.Text = mdiMain.DejPoctyRadku(dgvTypyVykazu, "vybráno")
        End If
    End Sub

    Private Sub frmPredekZpracVykazu_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' F5 refreshes the dependent list.
        If e.KeyCode = Keys.F5 Then NaplnSeznam()
    End Sub

    Private Sub btnPrerusitZpracovani_Click(sender As System.Object, e As System.EventArgs) Handles btnPrerusitZpracovani.click
        InterruptJobRequest = True
    End Sub

    ''' <summary>
    ''' Clearing the text before rebinding makes an unchecked filter reload the unfiltered units.
    ''' When checked, the reload waits for Enter in the text box.
    ''' </summary>
    Private Sub chkFiltrUJ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFiltrUJ.CheckedChanged
        txtFiltrUJ.Enabled = chkFiltrUJ.Checked
        txtFiltrUJ.text = ""

        If chkFiltrUJ.Checked Then
            txtFiltrUJ.Focus()
        Else
            NaplnAZobrazUcetniJednotky()
        End If
    End Sub

    Private Sub txtFiltrUJ_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltrUJ.KeyPress
        ' Character 13 is Enter, which applies the typed filter.
        If e.KeyChar = Convert.ToChar(13) Then
            NaplnAZobrazUcetniJednotky()
        End If
    End Sub
End Class
