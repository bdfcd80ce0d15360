' Lists the XML files of a chosen folder and imports the chosen files one by one through
' NahravacXML for the year and period picked in the two combo boxes. Each run writes a timestamped
' log into the same folder, shows progress, can be stopped between files, and then re-reads the
' folder. Whenever the listing is rebuilt, the listed files are asked for their report names, and
' the SUZ period radio buttons are enabled only if one of them is "SchvalovaniUZ". The SUZ radio
' choice is kept in Nastaveni.Globalni.ImportSuzDoAktObdobi. It is stored before each import and
' on close.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmNacteniXML

    ''' <summary>
    ''' Set by the interrupt button and read by the import loop only after a file finishes, so the
    ''' file being loaded is always completed.
    ''' </summary>
    Dim InterruptJobRequest As Boolean = False

    Private Sub ZobrazSouboryKNacteni()

        lvwSouboryXml.Clear()
        ' Runs against the emptied list, so the SUZ controls are disabled if the method exits
        ' early because the folder is missing or holds no XML files.
        VyhodnotitPristupnostObdobiSUZ()

        'Kontrola existence složky
        If Not System.IO.Directory.Exists(txtCestaKeXml.Text) Then
            MsgBox("Zadaná složka neexistuje", MsgBoxStyle.Exclamation, "Pozor")
            Exit Sub
        End If

        'Načtení adresáře
        Dim DirectoryInfoXML As New System.IO.DirectoryInfo(txtCestaKeXml.Text)

        'Načtení XML souborů
        Dim FileInfoXml() As System.IO.FileInfo = DirectoryInfoXML.GetFiles("*.xml")

        'Pokud je v adresáři prázdno, tak listvew2 zůstane prázdný
        If FileInfoXml.Length = 0 Then
            Exit Sub
        End If

        'Listview2 do záložky 2
        With lvwSouboryXml
            ' ListView.Clear removes the columns as well as the items, so the four columns are
            ' added again on every refresh.
            .FullRowSelect = True
            .MultiSelect = True
            .GridLines = False
            .Columns.Add("Název", 180)
            .Columns.Add("Velikost", 90, HorizontalAlignment.Right)
            .Columns.Add("Vytvořen", 120, HorizontalAlignment.Right)
            .Columns.Add("Změněn", 120, HorizontalAlignment.Right)

            Dim lsvPolozka As ListViewItem
            For i As Integer = 0 To FileInfoXml.Length - 1

                lsvPolozka = New ListViewItem(FileInfoXml(i).Name)
                ' The full path travels in Tag; the import, the SUZ check, the load buttons and
                ' double-click all read it from here.
                lsvPolozka.Tag = FileInfoXml(i).FullName
                ' Size is shown in kilobytes with one decimal, computed from the byte length
                ' divided by 1024.
                lsvPolozka.SubItems.Add(Format(FileInfoXml(i).Length / 1024, "# ###.0") & " kB")
                lsvPolozka.SubItems.Add(FileInfoXml(i).CreationTime.ToString)
                lsvPolozka.SubItems.Add(FileInfoXml(i).LastWriteTime.ToString)

                .Items.Add(lsvPolozka)

            Next

        End With

        ' Runs again now that the list is filled, so the SUZ controls reflect the files actually
        ' shown.
        VyhodnotitPristupnostObdobiSUZ()

    End Sub

    ''' <summary>
    ''' Vyhodnotí, zda v nabízených souborech je či není soubor výkazu SUZ : "SchvalovaniUZ"
    ''' - v případě existence, ponechá přístupné ovdání výkazů SUZ (jinak disable)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VyhodnotitPristupnostObdobiSUZ()

        Dim DostupneObdobiSUZ As Boolean = False

        ' With no listed files, DostupneObdobiSUZ stays False and the SUZ controls end up
        ' disabled.
        If lvwSouboryXml.Items.Count > 0 Then

            ' 1 - naplnit plou současně vybraných souboru seznam (string (plná cesta) )
            Dim seznamVybranychSouboru As New List(Of String)
            ' Goes through every listed item, not only the selected ones.
            For Each polozkaItem As ListViewItem In lvwSouboryXml.Items
                seznamVybranychSouboru.Add(CStr(polozkaItem.Tag))
            Next


            ' 2 - vstupní data importovat 
            Dim nahravacVyberu As New NahravacXML("", cboRok.Text, cboObdobi.Text)
            Dim seznamVykazuVSouborech As New List(Of String)

            Dim nazvyVykazu As List(Of String) = Nothing
            For Each soubor As String In seznamVybranychSouboru
                ' A Nothing result counts as a file with no report names; names are de-duplicated
                ' across files.
                nazvyVykazu = nahravacVyberu.DejJmenoVykazuZeSouboru(soubor)
                If Not nazvyVykazu Is Nothing Then
                    For Each nazev As String In nazvyVykazu
                        If Not seznamVykazuVSouborech.Contains(nazev) Then seznamVykazuVSouborech.Add(nazev)
                    Next
                End If
            Next

            ' 3 - Hledat třídu výkazu pro načtení SUZ
            If Not seznamVykazuVSouborech Is Nothing Then
                For Each nazevVykazu As String In seznamVykazuVSouborech
                    ' The match ignores case and surrounding spaces, so " SchvalovaniUZ" enables
                    ' the controls too.
                    If Trim(LCase(nazevVykazu)) = "schvalovaniuz" Then DostupneObdobiSUZ = True
                Next
            End If

        End If

        ' 3 - Enable / Disable
        lblObdobiSUZ.Enabled = DostupneObdobiSUZ
        rbtObdobiSUZ_1.Enabled = DostupneObdobiSUZ
        rbtObdobiSUZ_Actual.Enabled = DostupneObdobiSUZ

    End Sub 'VyhodnotitPristupnostObdobiSUZ

    Private Sub NastavitHodnotyObdobiSUZ()
        Me.rbtObdobiSUZ_1.Text = "01 (02) / " & cboRok.Text & "    "
        ' Val turns the period into a number padded to two digits, so "3" shows as "03"; text that
        ' is not numeric gives "00".
        Me.rbtObdobiSUZ_Actual.Text = Format(Val(cboObdobi.Text), "00") & " / " & cboRok.Text & "  "


    End Sub

    Private Sub ZapsatNastaveniObdobiSUZ()
        ' The global setting is written only when it differs from the radio button.
        If Not (rbtObdobiSUZ_Actual.Checked = Nastaveni.Globalni.ImportSuzDoAktObdobi) Then
            Nastaveni.Globalni.ImportSuzDoAktObdobi = rbtObdobiSUZ_Actual.Checked
        End If
    End Sub

    ''' <summary>
    ''' Runs when the loader meets a PKZ request without an IČO and sets e.Storno or e.Ico to tell
    ''' the loader what to do.
    ''' </summary>
    Private Sub NactiSouboryXml_ZadankaPkzImport(ByVal sender As System.Object, ByVal e As Bussines.ZadankaPkzImportEventArgs)
        Dim txt As String = "Pro žádanku PKZ"
        If Not e.ZadankaIdentifikace = "" Then txt &= " s identifikačním číslem """ & e.ZadankaIdentifikace & """"
        If Not e.JmenoSouboru = "" Then txt &= " ze souboru """ & System.IO.Path.GetFileName(e.JmenoSouboru) & """"
        txt &= " není k dispozici IČO účetní jednotky." & vbNewLine & "Vyberte účetní jednotku, ke které má být žádanka PKZ přiřazena:"
        frmVyberIco.Popis = txt
        ' Ico is read after ZobrazForm returns. Setting the default instance to Nothing makes the
        ' next request open a fresh picker.
        mdiMain.ZobrazForm(frmVyberIco, True)
        Dim ico As String = frmVyberIco.Ico
        frmVyberIco = Nothing
        ' An empty IČO, meaning the user picked nothing, cancels this request.
        If ico = "" Then
            e.Storno = True
        Else
            e.Storno = False
            e.Ico = ico
        End If
    End Sub

    ''' <summary>
    ''' Zpracuje jména souborů v předaném seznamu a naplní data soubory
    ''' </summary>
    ''' <param name="JmenaSouboru">Seznam jmen souborů. Musí
    ''' obsahovat celou cestu. Pokud obsahuje jen jméno
    ''' souboru, bude brán aktuální adresář.</param>
    ''' <remarks></remarks>
    Private Sub NactiSouboryXml(ByVal JmenaSouboru As List(Of String))

        If JmenaSouboru.Count = 0 Then Exit Sub
        ' Answering No leaves the form unchanged and writes no log.
        If MsgBox("K načtení a převzetí je připraveno " & JmenaSouboru.Count & " XML souborů" & vbNewLine & "Chcete provést jejich zpracování?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Pozor") = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' The log name begins with the current time down to seconds, so each run gets a new file
        ' in the XML folder.
        Dim LogFile As String = System.IO.Path.Combine(txtCestaKeXml.Text, Format(Now, "yyyy-MM-dd_HH-mm-ss") & "_Import_XML.log")

        FileSystem.FileWriter.PripojDoSouboru(LogFile, "Import zahájen " & Format(Now, "dd.MM.yyyy HH:mm:ss") & ", USP verze " & My.Application.Info.Version.ToString & vbNewLine & "Načítané období:" & cboObdobi.Text & "/" & cboRok.Text, False)

        Dim ZpracovavaneSoubory As String = "Zpracovávané soubory:" & vbNewLine

        For Each jmeno As String In JmenaSouboru
            ZpracovavaneSoubory &= vbTab & jmeno & vbNewLine
        Next

        ZpracovavaneSoubory &= New String("-"c, 70)
        ' Later writes pass True, unlike the first write above.
        FileSystem.FileWriter.PripojDoSouboru(LogFile, ZpracovavaneSoubory, True)

        Dim PosledniProvedena As Integer = 0
        btnPrerusitZpracovani.Visible = True
        ' The load buttons stay disabled for the whole run, because DoEvents below would otherwise
        ' let a second import start inside this loop.
        btnNacistVsechny.Enabled = False
        btnNacistVybrane.Enabled = False
        InterruptJobRequest = False

        Dim nahravac As New NahravacXML(LogFile, cboRok.Text, cboObdobi.Text)
        ' Handlovat eventu
        AddHandler nahravac.ZadankaPkzImport, AddressOf NactiSouboryXml_ZadankaPkzImport

        For Each jmeno As String In JmenaSouboru
            PosledniProvedena += 1
            btnPrerusitZpracovani.Refresh()
            Me.Refresh()

            System.Windows.Forms.Application.DoEvents()
            ' Progress is the share of files started; with Maximum 100 and the 1st of 3 files,
            ' 100*1/3 = 33.3 is stored as 33.
            pgbPrubeh.Value = (pgbPrubeh.Maximum * PosledniProvedena) / JmenaSouboru.Count

            ' A failed file only shows a message; the loop goes on with the next file.
            If Not (nahravac.NactiDanyXmlSoubor(jmeno)) Then
                MsgBox("Soubor <" & jmeno & "> nebyl zpracován - více informací ve vytvářeném logovém souboru.", MsgBoxStyle.Exclamation, "Upozornění")
            End If

            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)
            ' DoEvents and the pause give a click on the interrupt button time to be handled
            ' before the flag is checked.
            System.Windows.Forms.Application.DoEvents()

            If InterruptJobRequest Then
                If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Dotaz") = MsgBoxResult.Yes Then
                    Exit For
                Else
                    ' Declining the question clears the flag, so the loop needs another click to
                    ' ask again.
                    InterruptJobRequest = False
                End If
            End If

        Next

        ' Buttons, progress bar and cursor are restored both after the last file and after an
        ' interrupt.
        btnPrerusitZpracovani.Visible = False
        btnNacistVsechny.Enabled = True
        btnNacistVybrane.Enabled = True
        pgbPrubeh.Value = 0
        Me.Cursor = Cursors.Default
        FileSystem.FileWriter.PripojDoSouboru(LogFile, "Zpracování dokončeno " & Format(Now, "dd.MM.yyyy HH:mm:ss"), True)

        If MsgBox("Zpracování dokončeno - chcete otevřít soubor se záznamem zpracování?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Hotovo") = vbYes Then
            Shell("notepad """ & LogFile & """", AppWinStyle.NormalFocus)
        End If

        ' Znovu načíst seznam nezpracovaných souborů
        ZobrazSouboryKNacteni()


    End Sub

    Private Sub NaplnObdobi()
        Dim UcObd As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)
        Dim posledniObdobi As Short = 13

        ' Setting the text selects the matching year in the bound list. If the selection changes,
        ' cboRok_SelectedIndexChanged fills the periods by its own rules; the fill below then
        ' replaces that list.
        cboRok.Text = CStr(UcObd.Rok)
        If cboRok.SelectedItem.ToString = UcObd.Rok Then
            ' The year of the current accounting period offers periods up to that period, the
            ' calendar year offers months up to today's, and any other year offers 13.
            posledniObdobi = UcObd.Obdobi
        ElseIf cboRok.SelectedItem.ToString = Now.Year.ToString Then
            posledniObdobi = Now.Month
        End If
        With cboObdobi
            .Visible = False
            .Items.Clear()
            For i As Int16 = 1 To posledniObdobi
                .Items.Add(i.ToString)
            Next
            ' The last period is preselected, for example period 13 for a past year.
            .SelectedIndex = .Items.Count - 1
            .Visible = True
        End With

    End Sub

    Private Sub frmNacteniXML_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        FormStateSaver.Ulozit(Me)

    End Sub

    Private Sub frmNacteniXML_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
        Helper.ZobrazTema(Me, "ImportXMLvykazu.htm")

    End Sub

    Private Sub frmNacteniXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim defaultPath As String = String.Empty
        Try
            defaultPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            defaultPath = String.Empty
        End Try
        ' The last used folder is read from the registry under "XMLNacitaniDir", falling back to
        ' Documents, or to an empty path if Documents cannot be resolved.
        txtCestaKeXml.Text = Registr.CtiReg(My.Application.Info.AssemblyName, "XMLNacitaniDir", defaultPath, "")

        ' naplnit seznamem roků (hard-code) --- zde T_I_RokObdobi => pro importy vn. datové kom.!!!!
        cboRok.DataSource = TypVykazuList.DejSeznamRoku()

        ' Years are bound before periods are filled, and both come before the listing, because the
        ' SUZ check passes the year and period to the loader.
        NaplnObdobi()

        ZobrazSouboryKNacteni()
        ' Restores the stored SUZ choice; it is written back before each import and on close.
        rbtObdobiSUZ_Actual.Checked = Bussines.Nastaveni.Globalni.ImportSuzDoAktObdobi
    End Sub


    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        txtCestaKeXml.Text = Ukladac.VyberSlozkuProNacitaniXml()
        ' The new folder is listed at once, and missing folders are reported there.
        ZobrazSouboryKNacteni()

    End Sub

    Private Sub btnNacistVsechny_Click(sender As Object, e As EventArgs) Handles btnNacistVsechny.Click

        If lvwSouboryXml.Items.Count = 0 Then Exit Sub

        Dim JmenaSouboru As New List(Of String)

        For Each lsvPolozka As ListViewItem In lvwSouboryXml.Items
            JmenaSouboru.Add(CStr(lsvPolozka.Tag))
        Next
        ' Stores the SUZ choice first, so the global setting matches the radio button when the
        ' files are loaded.
        ZapsatNastaveniObdobiSUZ()
        NactiSouboryXml(JmenaSouboru)
    End Sub

    Private Sub btnNacistVybrane_Click(sender As Object, e As EventArgs) Handles btnNacistVybrane.Click

        If lvwSouboryXml.SelectedItems.Count = 0 Then Exit Sub

        Dim JmenaSouboru As New List(Of String)

        For Each lsvPolozka As ListViewItem In lvwSouboryXml.SelectedItems
            JmenaSouboru.Add(CStr(lsvPolozka.Tag))
        Next
        ZapsatNastaveniObdobiSUZ()
        ' Only the highlighted items are imported, with the same steps as loading all files.
        NactiSouboryXml(JmenaSouboru)
    End Sub

    ''' <summary>
    ''' Both view radio buttons share this handler, and the columns are fitted to their content
    ''' after each switch.
    ''' </summary>
    Private Sub rbtSoubory_CheckedChanged(sender As Object, e As EventArgs) Handles rbtSouborySeznam.CheckedChanged, rbtSouboryDetaily.CheckedChanged
        If rbtSouboryDetaily.Checked Then
            lvwSouboryXml.View = View.Details
        Else
            lvwSouboryXml.View = View.List
        End If
        lvwSouboryXml.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

    Private Sub lvwSouboryXml_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwSouboryXml.ColumnClick
        '' Třídění pouze vzestupně !!

        With lvwSouboryXml
            ' česká abecední logika
            .Sorting = System.Windows.Forms.SortOrder.Ascending
            ' Assigning a new sorter re-sorts the items at once; clicking the same column again
            ' gives the same ascending order.
            .ListViewItemSorter = New ListViewItemComparer(e.Column)
        End With

    End Sub


    ''' <summary>
    ''' Orders list items by the text of one sub-item column, given to the constructor.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private col As Integer
        'Constructor neutrálního porovnávání
        Public Sub New()
            col = 0
        End Sub

        Public Sub New(ByVal column As Integer)
            col = column
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            Dim returnVal As Integer
            Select Case col
                Case 2, 3
                    ' The created and changed columns are compared as dates converted from their
                    ' displayed text, not as strings.
                    returnVal = Date.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
                Case Else
                    ' Name and size columns are compared as plain strings.
                    returnVal = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
            End Select
            Return returnVal

        End Function

    End Class

    Private Sub cboRok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRok.SelectedIndexChanged
        Dim UcObd As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)
        ' Here a year other than the accounting period's offers 12 periods, not the 13 used by
        ' NaplnObdobi.
        Dim posledniObdobi As Short = 12
        If cboRok.SelectedItem.ToString = UcObd.Rok Then
            posledniObdobi = UcObd.Obdobi
        End If
        With cboObdobi
            .Visible = False
            .Items.Clear()
            For i As Int16 = 1 To posledniObdobi
                .Items.Add(i.ToString)
            Next
            .SelectedIndex = .Items.Count - 1
            .Visible = True
        End With
        'Příprava dat pro SUZ
        NastavitHodnotyObdobiSUZ()
    End Sub

    Private Sub btnOpenFolder_Click(sender As Object, e As EventArgs) Handles btnOpenFolder.Click
        If System.IO.Directory.Exists(txtCestaKeXml.Text) Then
            ' Explorer is started only for a folder that exists; otherwise the click does nothing.
            Shell("Explorer.exe """ & txtCestaKeXml.Text & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub btnPrerusitZpracovani_Click(sender As Object, e As EventArgs) Handles btnPrerusitZpracovani.Click
        ' Only raises the flag; the import loop sees it through DoEvents and asks for
        ' confirmation.
        InterruptJobRequest = True
    End Sub

    Private Sub lvwSouboryXml_DoubleClick(sender As Object, e As EventArgs) Handles lvwSouboryXml.DoubleClick
        If lvwSouboryXml.SelectedItems.Count = 0 Then Exit Sub

        ' Opens the focused item's file with the program associated with its type, using the full
        ' path from Tag.
        System.Diagnostics.Process.Start(lvwSouboryXml.FocusedItem.Tag)
    End Sub

    Private Sub cboObdobi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboObdobi.SelectedIndexChanged
        'Příprava dat pro SUZ
        NastavitHodnotyObdobiSUZ()
    End Sub

    Private Sub frmNacteniXML_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Stores the SUZ choice when the form closes, even if no import was run.
        ZapsatNastaveniObdobiSUZ()
    End Sub

End Class
