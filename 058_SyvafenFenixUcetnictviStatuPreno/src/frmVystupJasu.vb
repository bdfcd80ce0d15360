' Lists the selected year and period's reports in a grid and writes the user's chosen rows into an
' output folder, one row at a time. VystupJasu sends each row down one of three paths: V091–V093
' become CSV files written here, V097 becomes XML when that format is chosen, and all other types
' go through a shared VystupJasu object. The generic path first creates an empty file once per
' IČO. Every produced file name is collected so the whole set can be handed to the compression
' utility at the end. The output folder, separator, open-after-save flag and R67 format survive
' between sessions in the registry or global settings.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO

Public Class frmVystupJasu

    ''' <summary>
    ''' Registry value name for the output folder. It is read on Load and in the folder dialog, and
    ''' written only after a folder is picked in the dialog.
    ''' </summary>
    Friend Const REG_JASU_PATH As String = "JasuPath"
    ''' <summary>
    ''' Registry value name for the open-overview-after-output checkbox, stored as "1" or "0"; a
    ''' missing value reads as "1", so the checkbox starts checked.
    ''' </summary>
    Private Const REG_JASU_OPEN As String = "JasuOpen"

    ''' <summary>
    ''' Base-class hook for reloading the grid; Load calls it once before the headers are styled.
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        ZobrazSeznamVykazuProJasu()
    End Sub
    Private Sub ZobrazSeznamVykazuProJasu()
        With dgvVykazyProJasu
            ' Val turns a non-numeric period into 0 instead of throwing. The sort glyph only draws
            ' the arrow and does not reorder the rows.
            .DataSource = UcetniVykazList.DejSeznamVykazu(CShort(cboRok.Text), CShort(Val(cboObdobi.Text)), DejSeznamVybranychTypu, DejSeznamVybranychIc)
            .Columns("CasSestaveni").HeaderCell.SortGlyphDirection = SortOrder.Descending
        End With
        ' Rebinding can replace the columns, so the header styling is applied again after every
        ' reload.
        NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Styles the grid by column position, so the bound item's property order must stay fixed.
    ''' Columns 0–4 (ID, year, period, IČO, type) are also read by index in VystupJasu and
    ''' btnZobrazitVykaz_Click.
    ''' </summary>
    Private Sub NastavHlavicku()
        With dgvVykazyProJasu
            .RowHeadersVisible = False

            .Columns.Item(0).Visible() = False
            .Columns.Item(1).Visible() = False
            .Columns.Item(2).Visible() = False

            With .Columns.Item(3)
                .HeaderText = "IČO"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns.Item(4)
                .HeaderText = "Typ výkazu"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 140
            End With
            With .Columns.Item(5)
                .HeaderText = "Vytvořil"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 150
            End With
            With .Columns.Item(6)
                .HeaderText = "Vytvořeno"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End With
            With .Columns.Item(7)
                .Width = 300
                .HeaderText = "Poslední akce s výkazem"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            .Columns.Item(8).Visible = False
        End With
    End Sub


    ''' <summary>
    ''' Fills the type filter with the accounting types for the chosen year and selected IČOs.
    ''' SelectedItem must not be Nothing, or ToString throws.
    ''' </summary>
    Protected Overrides Function GetDataSourceTypyVykazu() As Object
        Return TypVykazuList.DejSeznamTypuProJasu(CShort(cboRok.SelectedItem.ToString), TypVykazu.EDruhVykazu.vzUcetni, DejSeznamVybranychIc)
    End Function

    ''' <summary>
    ''' SeznamIc is shared across one output run, so each IČO's file is deleted and recreated empty
    ''' only on its first row. Later rows for the same IČO keep what earlier rows wrote. Example:
    ''' folder "C:\Out\" with IČO "123456789" gives "C:\Out\12345678.01".
    ''' </summary>
    Private Sub PripravitSouboryProICa(ByVal Ico As String, ByVal SeznamIc As List(Of String))
        If SeznamIc.Contains(Ico) = False Then
            SeznamIc.Add(Ico)

            ' The folder text is joined directly to the name, so it relies on the trailing
            ' backslash that btnNalistovat_Click adds.
            Dim souborVystup As String = Me.txtJasuSavePath.Text & Strings.Left(Ico, 8) & ".01"
            If File.Exists(souborVystup) Then File.Delete(souborVystup)
            UdalostList.ZapisUdalost("Smazán a založen soubor pro JASU:" & souborVystup, Udalost.ETypUdalosti.Varovani, 0)
            Dim fs As FileStream = New FileStream(souborVystup, FileMode.Create)
            fs.Close()
        End If
    End Sub
    
    Public Sub VystupJasu()
        Dim PocetOznacenychRadkuDataGridu As Integer = Me.dgvVykazyProJasu.SelectedRows.Count
        ' With no rows selected, the method stops before any file is touched.
        If PocetOznacenychRadkuDataGridu = 0 Then MsgBox("Nejsou vybrány žádné výkazy k sestavení", MsgBoxStyle.Information, "Upozornění") : Exit Sub

        ' DefaultButton2 makes No the default, so pressing Enter cancels the output.
        If MsgBox("K výstupu JASU je vybráno " & PocetOznacenychRadkuDataGridu & " výkazů z celkem " & Me.dgvVykazyProJasu.Rows.Count & " nabízených řádků." & vbCrLf & _
                  "Výstupní soubory budou uloženy do složky: " & txtJasuSavePath.Text & vbCrLf & vbCrLf & _
                  "Chcete provést výstup? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then Exit Sub

        Dim IndexRadku As Integer = 0
        Dim SeznamIc As New List(Of String)

        Dim PocetVystoupenychVykazuJasu As Integer = 0
        Dim Jasu As New VystupJasu
        Dim SeznamSouboru As New List(Of String)
        Jasu.AdresarProVystup = txtJasuSavePath.Text


        btnPrerusitZpracovani.Visible = True
        btnVystupJasu.Enabled = False
        ' Cleared before the loop so a stop request left over from an earlier run does not end
        ' this one at once.
        InterruptJobRequest = False
        pgbPrubeh.Visible = True
        Dim vyk As UcetniVykaz = Nothing
        Dim soubor As String = ""
        For Each row As DataGridViewRow In Me.dgvVykazyProJasu.SelectedRows
            IndexRadku += 1
            btnPrerusitZpracovani.Refresh()
            Me.Refresh()
            ' DoEvents lets the stop button's click set InterruptJobRequest while this loop runs
            ' on the UI thread.
            Application.DoEvents()
            ' Progress is scaled from the row index. Example: Maximum 100, row 3 of 4 gives
            ' CInt(300 / 4) = 75.
            pgbPrubeh.Value = CInt((pgbPrubeh.Maximum * IndexRadku) / PocetOznacenychRadkuDataGridu)
            vyk = CType(row.DataBoundItem, UcetniVykaz)
            ' A row with no bound item skips straight to the cleanup and final reporting, so any
            ' later rows are not processed.
            If vyk Is Nothing Then GoTo VypadekZeSmycky_Dolu

            If vyk.InterniCisloTypu = TypVykazu.EOznaceniTypu.V091 Or _
              vyk.InterniCisloTypu = TypVykazu.EOznaceniTypu.V092 Or _
              vyk.InterniCisloTypu = TypVykazu.EOznaceniTypu.V093 Then
                ' Reset before each call because VystupSpecialnihoVykazu leaves the ByRef name
                ' untouched when it writes nothing.
                soubor = ""
                Call VystupSpecialnihoVykazu(vyk, soubor)
                If soubor <> "" AndAlso Not SeznamSouboru.Contains(soubor) Then
                    SeznamSouboru.Add(soubor)
                End If
            ElseIf vyk.InterniCisloTypu = TypVykazu.EOznaceniTypu.V097 And rbtFormatR67xml.Checked Then
                'vystup R67 do xml format
                Dim ucvXml As New VystupSpecialnihoVykazu(CDec(row.Cells(3).Value), CShort(row.Cells(2).Value), CShort(row.Cells(1).Value), vyk.InterniCisloTypu)
                ucvXml.AdresarProVystup = Me.txtJasuSavePath.Text
                ucvXml.VystoupitVykazDoXML()
                If ucvXml.VystoupenySoubor <> "" Then
                    SeznamSouboru.Add(ucvXml.VystoupenySoubor)
                End If
                ucvXml = Nothing
            Else
                lblStatusInfo.Text = "Sestavuje se výstup JASU pro výkaz: " & row.Cells(4).Value.ToString & " pro IČO " & row.Cells(3).Value & " na období " & row.Cells(2).Value & "/" & row.Cells(1).Value

                ' Runs before the row's output so the IČO's empty file already exists.
                PripravitSouboryProICa(CStr(row.Cells(3).Value), SeznamIc)
                Me.lblStatusInfo.Refresh()
                Dim ID_UC As Integer = CInt(row.Cells(0).Value)
                With Jasu
                    .Obdobi = CShort(row.Cells(2).Value)
                    .Rok = CShort(row.Cells(1).Value)
                    .MajitelRUV = New UcetniJednotka(CDec(row.Cells(3).Value))
                    .TypVykazu = New TypVykazu(CShort(row.Cells(1).Value), CShort(row.Cells(4).Value))

                    ' On failure, the loop is left and the cleanup and final reporting still run,
                    ' after the warning that files already written are incomplete.
                    If Not .VystoupitVykaz Then
                        MsgBox("Výstup JASÚ nebyl dokončen!" & vbCrLf & _
                               "Případné soubory ve tvaru JASÚ neodpovídají skutečným datům.", MsgBoxStyle.Exclamation, "Pozor")
                        GoTo VypadekZeSmycky_Dolu
                    End If
                    ' Counts only rows from this generic path, not the CSV or XML rows, and that
                    ' difference controls the final messages.
                    PocetVystoupenychVykazuJasu += 1

                    .MajitelRUV = Nothing

                    ' The shared object's file list grows across rows, so duplicates are filtered
                    ' before adding to the run's list.
                    For Each xx As String In .VystoupeneSoubory
                        If SeznamSouboru.Contains(xx) = False Then SeznamSouboru.Add(xx)
                    Next

                End With
                UdalostList.ZapisUdalost("Sestaven výstup JASU " & row.Cells(4).Value.ToString & " pro IČO " & row.Cells(3).Value & " na období " & row.Cells(2).Value & "/" & row.Cells(1).Value, Udalost.ETypUdalosti.VystupJasu, CDec(row.Cells(3).Value))


            End If
            ' Checked once after each finished row, so a stop request never cuts a row off
            ' partway. Answering No clears the request and processing continues.
            If InterruptJobRequest Then
                If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Dotaz") = MsgBoxResult.Yes Then
                    Exit For
                Else
                    InterruptJobRequest = False
                End If
            End If
        Next
VypadekZeSmycky_Dolu:

        btnPrerusitZpracovani.Visible = False
        btnVystupJasu.Enabled = True
        pgbPrubeh.Visible = False


        ' Passes False only when every selected row went through the generic path and the object
        ' reports at least one output. Example: 5 selected rows of which 2 are V091 gives 3 < 5,
        ' so True is passed and no success or no-data message is shown.
        Jasu.Dokoncit(Not (PocetOznacenychRadkuDataGridu <= PocetVystoupenychVykazuJasu And Jasu.PocetVystoupenychVykazu > 0))

        If PocetOznacenychRadkuDataGridu <= PocetVystoupenychVykazuJasu Then
            'kontrola nestavime pokud se vybrali nektere polozky, kterych je vice nez vystoupenych vykazu
            If Jasu.PocetVystoupenychVykazu > 0 Then
                MsgBox("Výstup JASÚ proběhl v pořádku." & vbCrLf & _
                       "Počet vystoupených výkazů: " & Jasu.PocetVystoupenychVykazu, MsgBoxStyle.Information, "Hotovo")
            Else
                MsgBox("Pro výstup JASÚ nebyla vybrána žádná data.", MsgBoxStyle.Information, "Pozor")
            End If
        End If
        ' Reloads the grid so the rows reflect the output just made.
        ZobrazSeznamVykazuProJasu()
        ' Receives the files from every path (CSV, XML and generic), even when the run was stopped
        ' early.
        CompressUtility.CompressFilesIfChosen(SeznamSouboru, False, Nastaveni.Lokalni.TypVystupuSouboru.Jasu)

    End Sub
    ''' <summary>
    ''' Writes one CSV per report of type V091, V092 or V093, named folder + IČO + "_uct", "_fap" or
    ''' "_fav" + ".csv". It leaves rsFileName unchanged when the report is Nothing, has no
    ''' indicators, or is another type.
    ''' </summary>
    Private Sub VystupSpecialnihoVykazu(ByVal vyk As UcetniVykaz, ByRef rsFileName As String)
        Dim CsvSep As String = cboCsvSeparator.SelectedItem.ToString
        ' "{Tab}" in the separator list stands for a real tab character.
        If CsvSep = "{Tab}" Then CsvSep = vbTab

        If vyk Is Nothing Then Exit Sub
        Dim hodnotySloupcu() As HodnotaSloupce

        Dim SeznamUkazatelu As List(Of UkazatelVykazu) = vyk.DejSeznamUkazateluVykazu
        If SeznamUkazatelu.Count = 0 Then Exit Sub

        Dim NazevSouboru As String = Me.txtJasuSavePath.Text & vyk.Ico 'NAZEV SOUBORU

        Select Case vyk.InterniCisloTypu
            Case TypVykazu.EOznaceniTypu.V091
                NazevSouboru &= "_uct"
                ' Each entry maps an indicator column number to its value slot. V091 has four
                ' columns, V092 and V093 have two each, and every value starts at zero.
                ReDim hodnotySloupcu(3)
                hodnotySloupcu(0).CisloSloupce = 1 ' "AU - MD vyloučení"
                hodnotySloupcu(1).CisloSloupce = 2 ' "AU - MD vlastní"
                hodnotySloupcu(2).CisloSloupce = 3 ' "AU - DAL vyloučení"
                hodnotySloupcu(3).CisloSloupce = 4 ' "AU - DAL vlastní"

                hodnotySloupcu(0).HodnotaKc = 0
                hodnotySloupcu(1).HodnotaKc = 0
                hodnotySloupcu(2).HodnotaKc = 0
                hodnotySloupcu(3).HodnotaKc = 0
            Case TypVykazu.EOznaceniTypu.V092
                NazevSouboru &= "_fap"
                ReDim hodnotySloupcu(1)
                hodnotySloupcu(0).CisloSloupce = 1 'zal. z úkolů: > MU - DAL300
                hodnotySloupcu(1).CisloSloupce = 2 'zal. z úkolů: > MU - DAL301+304

                hodnotySloupcu(0).HodnotaKc = 0
                hodnotySloupcu(1).HodnotaKc = 0
            Case TypVykazu.EOznaceniTypu.V093
                NazevSouboru &= "_fav"
                ReDim hodnotySloupcu(1)
                hodnotySloupcu(0).CisloSloupce = 1 'zal. z úkolů: > MU - DAL300
                hodnotySloupcu(1).CisloSloupce = 2 'zal. z úkolů: > MU - DAL301+304

                hodnotySloupcu(0).HodnotaKc = 0
                hodnotySloupcu(1).HodnotaKc = 0
            Case Else
                Exit Sub
        End Select

        NazevSouboru &= ".csv"
        If File.Exists(NazevSouboru) Then File.Delete(NazevSouboru)

        'smycka pro vsechny ukazatele vykazu
        Dim ZapsanyRadek As String = ""
        ' Nothing gives an Integer 0, so the first indicator with Radek above 0 starts the first
        ' line.
        Dim RadekNaVystup As Integer = Nothing

        Dim sw As New StreamWriter(NazevSouboru)
        For Each ukv As UkazatelVykazu In SeznamUkazatelu
            ' Indicators are grouped into lines by Radek, which assumes they arrive in ascending
            ' Radek order. Each increase flushes the previous line and starts a new prefix of
            ' last-day date, IČO and Doplnek2 with spaces turned into separators.
            If ukv.Radek > RadekNaVystup Then
                If RadekNaVystup > 0 Then ZapisRadekSpecialnihoVykazu(CsvSep, ZapsanyRadek, hodnotySloupcu, sw)
                ZapsanyRadek = Format(dejDatumVykazu(vyk.Rok, vyk.Obdobi), "dd.MM.yyyy") & CsvSep & vyk.Ico & CsvSep & Replace(ukv.Doplnek2, " ", CsvSep)
                RadekNaVystup = ukv.Radek
            End If
            For i As Integer = 0 To hodnotySloupcu.Length - 1
                ' Only indicators whose column is in the map are kept. A column with no indicator
                ' on that line stays 0.
                If ukv.Sloupec = hodnotySloupcu(i).CisloSloupce Then hodnotySloupcu(i).HodnotaKc = ukv.HodnotaKc
            Next
        Next
        ' Flushes the last line, which no later Radek increase would trigger.
        If RadekNaVystup > 0 Then ZapisRadekSpecialnihoVykazu(CsvSep, ZapsanyRadek, hodnotySloupcu, sw)
        sw.Close()

        ' Set only after the writer is closed, so the caller gets a complete file.
        rsFileName = NazevSouboru
    End Sub

    Private Structure HodnotaSloupce
        Public CisloSloupce As Integer
        Public HodnotaKc As Decimal
    End Structure
    ''' <summary>
    ''' Appends the mapped values in map order, writes the line, then resets the values to 0 and the
    ''' line text to empty through ByRef, so nothing carries into the next line. Example: separator
    ''' ";" with values 1500.5 and 0 appends ";1500,5;0".
    ''' </summary>
    Private Sub ZapisRadekSpecialnihoVykazu(ByVal CsvSep As String, ByRef radekSouboru As String, ByRef HodnotySloupcu() As HodnotaSloupce, ByVal sw As StreamWriter)
        If radekSouboru.Length > 0 Then
            For i As Integer = 0 To HodnotySloupcu.Length - 1
                ' The decimal point is always swapped for a comma, whatever the current culture.
                radekSouboru &= CsvSep & Replace(Format(HodnotySloupcu(i).HodnotaKc, ""), ".", ",")
                HodnotySloupcu(i).HodnotaKc = 0
            Next
            ZapisRadekSouboru(radekSouboru, sw)
            radekSouboru = ""
        End If
    End Sub

    Private Sub ZapisRadekSouboru(ByVal radekSouboru As String, ByVal sw As StreamWriter)
        sw.WriteLine(radekSouboru)
    End Sub

    ''' <summary>
    ''' Returns the last day of the period's month: first of the month, plus one month, minus one
    ''' day. Example: period 2 gives the last day of February, 28 or 29 depending on the year.
    ''' Periods above 12 are treated as December, while a period below 1 makes the Date constructor
    ''' throw.
    ''' </summary>
    Private Function dejDatumVykazu(ByVal rok As Integer, ByVal obdobi As Integer) As Date
        If obdobi > 12 Then obdobi = 12
        dejDatumVykazu = New Date(rok, obdobi, 1)
        dejDatumVykazu = DateAdd(DateInterval.Month, 1, dejDatumVykazu)
        dejDatumVykazu = DateAdd(DateInterval.Day, -1, dejDatumVykazu)

    End Function

    Private Sub frmVystupJasu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the separator as its list index, which Load reads back with Val and a default of
        ' "0".
        Registr.PisReg(My.Application.Info.AssemblyName, "CsvSep", Me.cboCsvSeparator.SelectedIndex.ToString, Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    Private Sub frmVystupJasu_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Helper.ZobrazTema(Me, "VystupJasu.htm")
    End Sub

    Private Sub frmVystupJasu_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim MyDok As String = String.Empty
        Try
            ' If the Documents folder cannot be resolved, an empty string becomes the default
            ' path.
            MyDok = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            MyDok = String.Empty
        End Try
        dgvVykazyProJasu.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
        txtJasuSavePath.Text = Registr.CtiReg(My.Application.Info.AssemblyName, REG_JASU_PATH, MyDok, "")
        ' Setting Checked here raises CheckedChanged, which writes the same value back to the
        ' registry.
        Me.chkPoUlozeniOtevrit.Checked = CBool(IIf(Registr.CtiReg(My.Application.Info.AssemblyName, REG_JASU_OPEN, "1", "") = "1", True, False))
        Me.cboCsvSeparator.SelectedIndex = CInt(Val(Registr.CtiReg(My.Application.Info.AssemblyName, "CsvSep", "0", "")))

        ' The R67 format choice comes from global settings and is written back in
        ' frmVystupJasu_Closed.
        If Nastaveni.Globalni.VystupR67doXML Then
            rbtFormatR67xml.Checked = True
        Else
            rbtFormatR67txt.Checked = True
        End If

        NaplnSeznam()

        NastavHlavicku()
    End Sub

    Private Sub btnNalistovat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNalistovat.Click
        Dim MyDok As String = String.Empty
        Try
            MyDok = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            MyDok = String.Empty
        End Try
        ' The dialog opens at the stored folder, not at the text box value.
        Dim vystupPath As String = Registr.CtiReg(My.Application.Info.AssemblyName, REG_JASU_PATH, MyDok, "")

        Dim newFolderDialog As New FolderBrowserDialog

        newFolderDialog.RootFolder = Environment.SpecialFolder.Desktop
        newFolderDialog.SelectedPath = vystupPath

        newFolderDialog.Description = "Zvolte adresář pro výstup JASU"

        If newFolderDialog.ShowDialog() = DialogResult.OK Then
            vystupPath = newFolderDialog.SelectedPath
            ' A trailing backslash is added because output file names are appended directly to
            ' this path.
            If Strings.Right(vystupPath, 1) <> "\" Then vystupPath &= "\"
            Registr.PisReg(My.Application.Info.AssemblyName, REG_JASU_PATH, vystupPath, Microsoft.Win32.RegistryValueKind.String, "")
        End If

        newFolderDialog = Nothing

        ' If the dialog is cancelled, the text box is reset to the stored registry value.
        Me.txtJasuSavePath.Text = vystupPath

    End Sub

    Private Sub btnVykazyAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVykazyAll.Click
        With Me.dgvVykazyProJasu
            For Each ds As DataGridViewRow In .Rows
                ds.Selected = True
            Next
        End With

    End Sub

    Private Sub btnVykazyNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVykazyNone.Click
        With Me.dgvVykazyProJasu
            For Each ds As DataGridViewRow In .Rows
                ds.Selected = False
            Next
        End With

    End Sub

    Private Sub btnVystupJasu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVystupJasu.Click
        VystupJasu()
        ' Opens the overview even when the output was declined or found no rows, as long as the
        ' checkbox is set.
        If Me.chkPoUlozeniOtevrit.Checked = True Then btnOtevritPrehled_Click(sender, e)
    End Sub

    Private Sub chkPoUlozeniOtevrit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPoUlozeniOtevrit.CheckedChanged
        ' Saved on every change, so the choice persists even if the form does not close normally.
        Registr.PisReg(My.Application.Info.AssemblyName, REG_JASU_OPEN, CStr(IIf(Me.chkPoUlozeniOtevrit.Checked = True, "1", "0")), Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    Private Sub btnOtevritPrehled_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOtevritPrehled.Click
        Dim frmPrehled As New frmJasuPrehled
        frmPrehled.JasuPath = txtJasuSavePath.Text
        frmPrehled.ShowDialog()
    End Sub

    Private Sub btnZobrazitVykaz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnZobrazitVykaz.Click
        If dgvVykazyProJasu.CurrentRow Is Nothing = False Then
            ' Column 0 holds the report ID that the viewer opens.
            FormController.UcetniVykazZobrazit(CInt(dgvVykazyProJasu.CurrentRow.Cells(0).Value))
        End If
    End Sub

    Private Sub dgvVykazyProJasu_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvVykazyProJasu.DoubleClick
        btnZobrazitVykaz_Click(sender, e)
    End Sub

    Private Sub dgvVykazyProJasu_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvVykazyProJasu.RowsAdded
        ' The count label is refreshed on row adds, row removals and selection changes alike.
        Me.lblPoctyVystupJasu.Text = mdiMain.DejPoctyRadku(Me.dgvVykazyProJasu, "vybráno")
    End Sub

    Private Sub dgvVykazyProJasu_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles dgvVykazyProJasu.RowsRemoved
        Me.lblPoctyVystupJasu.Text = mdiMain.DejPoctyRadku(Me.dgvVykazyProJasu, "vybráno")
    End Sub

    Private Sub dgvVykazyProJasu_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvVykazyProJasu.SelectionChanged
        Me.lblPoctyVystupJasu.Text = mdiMain.DejPoctyRadku(Me.dgvVykazyProJasu, "vybráno")
    End Sub

    Private Sub frmVystupJasu_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Stores the R67 format choice globally so the next Load restores the same radio button.
        If rbtFormatR67xml.Checked Then
            Nastaveni.Globalni.VystupR67doXML = True
        Else
            Nastaveni.Globalni.VystupR67doXML = False
        End If
    End Sub
End Class
