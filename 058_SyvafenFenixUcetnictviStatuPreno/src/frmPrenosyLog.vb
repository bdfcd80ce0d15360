' Lists logged transfer records, filtered by a date range, a result, a report type and an
' accounting unit, and exports the list shown to a pipe-delimited text file. The constructor, form
' load, activation and every filter change all call ZobrazitZaznamyOPrenosech. It re-queries
' PrenosZaznamList, rebinds the grid, builds the columns on first binding and refreshes the
' row-position label. RowHeadersVisible serves as a one-time flag, so the columns are built only
' once. Export asks for confirmation, picks a folder remembered in the registry, writes one line
' per bound record and opens the file in Notepad.
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmPrenosyLog

#Region "Initialize"
    ''' <summary>
    ''' Assigning the filter controls here raises their ValueChanged and SelectedIndexChanged
    ''' handlers, which all query. The CanFocus guard in ZobrazitZaznamyOPrenosech stops those early
    ''' queries while the grid cannot take focus, so the first real load happens from Load.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dgvPrenosyLog.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        ' inicializace obsahu ovládacích prvků
        dtpOd.Value = DateAdd(DateInterval.Day, -14, Now)
        dtpDo.Value = Now
        ' The index is later cast straight to EVysledekPrenosu, so the order of the combo items
        ' must match the enum values.
        cboVysledek.SelectedIndex = 0
        ' Report types are loaded for the current year only.
        cboTypVykazu.DataSource = TypVykazuList.DejSeznamTypu(CShort(Now.Year), TypVykazu.EDruhVykazu.Vsechny, "", True, False, False)
        cboUcetniJednotka.DataSource = UcetniJednotkaList.DejVsechnyUJ()

        ' aby šel ošetřit stisk např. klávesy F1
        Me.KeyPreview = True
    End Sub
#End Region

#Region "Pomocné funkce"
    ''' <summary>
    ''' Runs after every rebind but only changes the grid while row headers are still visible, so it
    ''' acts once, on the first binding.
    ''' </summary>
    Private Sub NastavHlavicku()
        With dgvPrenosyLog
            If .RowHeadersVisible Then
                .AutoGenerateColumns = False
                .RowHeadersVisible = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

                With .Columns
                    .Clear()
                    ' Each DataPropertyName below must match a PrenosZaznam property exactly, or
                    ' the column stays empty.
                    Call PridejSloupec("Datum, čas", "DatumCas", 112, DataGridViewContentAlignment.MiddleCenter, , "dd.MM.yyyy HH:mm:ss")
                    Call PridejSloupec("Rok", "Rok", 40, DataGridViewContentAlignment.MiddleCenter)
                    Call PridejSloupec("Období", "Obdobi", 48, DataGridViewContentAlignment.MiddleCenter)
                    Call PridejSloupec("IČO", "Ico", 90, DataGridViewContentAlignment.MiddleCenter)
                    Call PridejSloupec("Výkaz", "ZkratkaTypu", 50, DataGridViewContentAlignment.MiddleCenter)
                    Call PridejSloupec("Kód ZO", "KodZO", 75, DataGridViewContentAlignment.MiddleCenter)
                    Call PridejSloupec("TranId", "TranId", 210, DataGridViewContentAlignment.MiddleLeft)
                    Call PridejSloupec("URL WS", "URL", 0, DataGridViewContentAlignment.MiddleLeft)
                    Call PridejSloupec("Výsledek", "Uspech", 54, DataGridViewContentAlignment.MiddleCenter)
                    Call PridejSloupec("Http", "HttpKod", 40, DataGridViewContentAlignment.MiddleCenter)
                    ' This is the only Fill column, so it takes whatever width remains beyond the
                    ' fixed widths.
                    Call PridejSloupec("Popis chyby", "PopisChyby", 300, DataGridViewContentAlignment.MiddleLeft, True)
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds one bound text column to dgvPrenosyLog. An empty CellFormat keeps the default cell
    ''' formatting.
    ''' </summary>
    Private Sub PridejSloupec(ByVal Nazev As String, ByVal Properta As String, ByVal Sirka As Integer, ByVal Zarovnani As DataGridViewContentAlignment, Optional ByVal AutoFill As Boolean = False, Optional ByVal CellFormat As String = "")
        Dim sl As New DataGridViewTextBoxColumn

        With sl
            .Name = Nazev
            .DataPropertyName = Properta
            .Width = Sirka
            .DefaultCellStyle.Alignment = Zarovnani
            If AutoFill Then .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            If CellFormat <> "" Then .DefaultCellStyle.Format = CellFormat
        End With

        With Me.dgvPrenosyLog
            .Columns.Add(sl)
            ' The width is applied again after the column is added to the grid.
            .Columns(.Columns.Count - 1).Width = Sirka
        End With
    End Sub

    ''' <summary>
    ''' Central refresh, called on load, on activation and on every filter change.
    ''' </summary>
    Private Sub ZobrazitZaznamyOPrenosech()
        If dgvPrenosyLog.CanFocus() Then
            Me.Cursor = Cursors.WaitCursor

            ' If the unit combo is disabled, 0 is passed for all units. Otherwise Val reads the
            ' leading number of the combo text, so "00123456 X" gives 123456, and text without
            ' leading digits gives 0.
            dgvPrenosyLog.DataSource = PrenosZaznamList.DejSeznamZaznamuOPrenosech(dtpOd.Value, dtpDo.Value, CType(cboVysledek.SelectedIndex, Bussines.PrenosZaznam.EVysledekPrenosu), CType(cboTypVykazu.SelectedItem, Bussines.TypVykazu).Zkratka, CDec(IIf(cboUcetniJednotka.Enabled, Val(cboUcetniJednotka.Text), 0)))
            NastavHlavicku()
            ZobrazDetailZaznamu()

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ZobrazDetailZaznamu()
        ' Called after each rebind and on each selection change, so the label follows the current
        ' row.
        lblPocet.Text = mdiMain.DejPoziciRadku(dgvPrenosyLog, "")

        With dgvPrenosyLog
        End With
    End Sub

    ''' <summary>
    ''' Does nothing for an empty grid.
    ''' </summary>
    Private Sub UlozitProtokol()
        If dgvPrenosyLog.Rows.Count = 0 Then Exit Sub

        ' DefaultButton2 makes No the default answer.
        Dim reply As MsgBoxResult = MsgBox("Chcete uložit do souboru zobrazenou množinu záznamů o přenosech?" & Chr(13) & Chr(10) & "(Počet záznamů: " & dgvPrenosyLog.Rows.Count.ToString() & ")", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Pozor")
        If reply <> MsgBoxResult.Yes Then Exit Sub 'Žádost o potvrzení odpovězena nikoli

        Dim SpecialFolder As String = String.Empty
        ' If the My Documents path cannot be read, an empty default is used for the registry
        ' lookup.
        Try
            SpecialFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            SpecialFolder = String.Empty
        End Try

        ' etapa 1 - výběr cílového adresáře
        Dim cilovyAdresar As String = ""
        With New FolderBrowserDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            ' Starts from the folder saved after the last export, or from My Documents if none was
            ' saved.
            .SelectedPath = Registr.CtiReg(My.Application.Info.AssemblyName, "LogDefaultDir", SpecialFolder, "")
            .Description = "Zvolte adresář pro ukládání protokolu"

            If .ShowDialog() = DialogResult.OK Then
                cilovyAdresar = .SelectedPath
                ' doplním koncové lomítko
                If Strings.Right(cilovyAdresar, 1) <> "\" Then
                    cilovyAdresar = cilovyAdresar & "\"
                End If

                ' uložení adresáře do registrů
                Registr.PisReg(My.Application.Info.AssemblyName, "LogDefaultDir", cilovyAdresar, Microsoft.Win32.RegistryValueKind.String, "")
            Else
                ' Nebyl vybrán adresář - operace je skončena - vracím zprávu o úspěchu ukládání protokolu
                ' Odpověď Cancel - oznámím uživateli, že odpověděl Ne
                MsgBox("Nebyl vybrán adresář pro ukládání protokolu - ukládání bude přerušeno", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
        End With

        Me.Cursor = Cursors.WaitCursor

        ' GetShortDate gives yyyyMMdd, so the name is Prenosy_<from>_<to>.log. Exporting the same
        ' range again replaces the earlier file.
        Dim NazevSouboru As String = cilovyAdresar & "Prenosy_" & GetShortDate(dtpOd.Value) & "_" & GetShortDate(dtpDo.Value) & ".log"

        Dim obsah As String = ""

        ' AppendText would add to an existing file, so any old file is deleted first to start
        ' fresh.
        If System.IO.File.Exists(NazevSouboru) Then
            System.IO.File.Delete(NazevSouboru)
        End If
        Using sw As System.IO.StreamWriter = System.IO.File.AppendText(NazevSouboru)
            With sw
                Dim radek As String
                For i As Integer = 1 To dgvPrenosyLog.Rows.Count
                    ' The field order in the file differs from the grid: HttpKod comes before
                    ' Uspech.
                    With CType(dgvPrenosyLog.Rows(i - 1).DataBoundItem, PrenosZaznam)
                        radek = .DatumCas.ToString _
                            & "|" & .Rok & "|" & .Obdobi _
                            & "|" & .Ico & "|" & .ZkratkaTypu _
                            & "|" & .KodZO _
                            & "|" & .TranId _
                            & "|" & .URL _
                            & "|" & .HttpKod _
                            & "|" & .Uspech _
                            & "|" & .PopisChyby
                    End With
                    obsah = radek
                    .WriteLine(obsah)

                    ' With Maximum 100 and 4 rows, row 1 sets 25 and row 4 sets 100.
                    pgbPrubeh.Value = CInt(pgbPrubeh.Maximum * i / dgvPrenosyLog.Rows.Count)
                Next
                .Close()
            End With
        End Using

        pgbPrubeh.Value = 0
        ' Notepad is started without waiting, so the form stays usable while the file is open.
        Shell("notepad """ & NazevSouboru & """", AppWinStyle.NormalFocus, False, -1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The month and day are zero-padded, so month 3 and day 6 give "0306" after the four-digit
    ''' year.
    ''' </summary>
    Private Function GetShortDate(ByVal datum As Date) As String
        Return datum.Year.ToString() & Format(datum.Month, "00") & Format(datum.Day, "00")
    End Function

#End Region

#Region "Události formuláře"
    ''' <summary>
    ''' FormStateSaver.Ulozit is called here and again in FormClosed. The load then performs the
    ''' first query.
    ''' </summary>
    Private Sub frmPrenosyLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormStateSaver.Ulozit(Me)
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    ''' <summary>
    ''' Re-queries each time the form is activated, so records written while another window was
    ''' active appear.
    ''' </summary>
    Private Sub frmPrenosyLog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    Private Sub frmPrenosyLog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormStateSaver.Ulozit(Me)
    End Sub

    Private Sub frmPrenosyLog_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' udalost je vyvolana, pokud uzivatel pouzije Shift+F1 nebo podrzi kurzor
        ' nad nejakym rizenim po delsi dobu (dojde k vyvolani nastroje napovedy)
        Helper.ZobrazTema(Me, "ProtokolOPrenosech.htm")
    End Sub

    Private Sub dtpOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd.ValueChanged
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    Private Sub dtpDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo.ValueChanged
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    Private Sub dgvPrenosyLog_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPrenosyLog.SelectionChanged
        Call ZobrazDetailZaznamu()

    End Sub

    Private Sub cboTypVykazu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTypVykazu.SelectedIndexChanged
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    Private Sub cboVysledek_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVysledek.SelectedIndexChanged
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    ''' <summary>
    ''' The combo is enabled only while this option is checked, and its Enabled state decides
    ''' whether the unit filter applies.
    ''' </summary>
    Private Sub rbtUjVybrana_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtUjVybrana.CheckedChanged
        cboUcetniJednotka.Enabled = rbtUjVybrana.Checked
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    Private Sub cboUcetniJednotka_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUcetniJednotka.SelectedIndexChanged
        Call ZobrazitZaznamyOPrenosech()
    End Sub

    Private Sub btnUlozitProtokol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUlozitProtokol.Click
        UlozitProtokol()
    End Sub

    ''' <summary>
    ''' An IdObalka of 0 or less means the record has no envelope to show.
    ''' </summary>
    Private Sub btnZobrazitObalku_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZobrazitObalku.Click
        If dgvPrenosyLog.CurrentRow IsNot Nothing Then
            Dim idObalky As Integer = CType(dgvPrenosyLog.CurrentRow.DataBoundItem, Bussines.PrenosZaznam).IdObalka
            If idObalky > 0 Then
                frmXMLVykaz.ZobrazXmlVykaz(idObalky, False)
            Else
                MsgBox("Chybí identifikace obálky", MsgBoxStyle.Information, "Pozor")
            End If
        End If
    End Sub

    Private Sub btnZobrazitZpravu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZobrazitZpravu.Click
        If dgvPrenosyLog.CurrentRow IsNot Nothing Then
            Dim idObalky As Integer = CType(dgvPrenosyLog.CurrentRow.DataBoundItem, Bussines.PrenosZaznam).IdObalka
            If idObalky > 0 Then
                ' The same viewer as the envelope button, called with True instead of False.
                frmXMLVykaz.ZobrazXmlVykaz(idObalky, True)
            Else
                MsgBox("Chybí identifikace obálky", MsgBoxStyle.Information, "Pozor")
            End If
        End If
    End Sub

#End Region

End Class
