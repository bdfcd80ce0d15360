' Shows a grid of report messages for the year and period chosen in cboRok and cboObdobi, filtered
' by report type, IČO, envelope state and the current-only switch. From the grid the user can open
' a message's XML or its source accounting report, and can process the selected rows. Saving
' writes the XML to a chosen folder, with optional compression; sending writes it to a temporary
' folder, attaches it to an email and records a send action for each report. When the global
' VykazyDoGXML setting is on, all selected messages go into one GXML batch file instead of one
' file per message. Every action reads the grid's current state, the selected rows, the current
' row and the hidden ID in column 0, so the grid must be bound first.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines


Public Class frmZpravaSeznam

#Region " Konstruktory"

    ''' <summary>
    ''' The order of these three items matters because ZobrazSeznamZprav casts SelectedIndex
    ''' straight to ZpravaList.EFiltrZprav, so index 0 means all, 1 means in an envelope and 2 means
    ''' not in one. Setting SelectedIndex here raises SelectedIndexChanged, but the form is not yet
    ''' visible, so CanFocus is false and no list is loaded during construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.cboTypCastkyVykazu.Items.Clear()

        Me.cboTypCastkyVykazu.Items.Add("<Všechny výkazy>")
        Me.cboTypCastkyVykazu.Items.Add("Vložené do obálky")
        Me.cboTypCastkyVykazu.Items.Add("NEVLOŽENÉ do obálky")
        Me.cboTypCastkyVykazu.SelectedIndex = 0

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Enumerace, Properties a Metody"

    ''' <summary>
    ''' Only compared in the shown code, never used as numbers; it selects the save path or the
    ''' email path in ZpracovatVybraneZpravy.
    ''' </summary>
    Private Enum EZpusobZpracovani
        Ulozit = 2
        OdeslatEmailem = 3
    End Enum

    Public Overrides ReadOnly Property TypyVcetnePkzVykaz As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The base form calls this override, and so does Load; it only delegates to the grid reload.
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        Me.ZobrazSeznamZprav()
    End Sub


    ''' <summary>
    ''' Rebinds the grid on every call. Year and period are parsed with CShort, so text that is not
    ''' numeric throws before the cursor is reset. The sort glyph only marks the "Vytvoreno" column
    ''' visually and does not reorder rows, and that column name must exist in the bound data.
    ''' Headers are reapplied afterwards because a new DataSource may regenerate the columns.
    ''' </summary>
    Private Sub ZobrazSeznamZprav()

        Me.Cursor = Cursors.WaitCursor

        With Me.dgvZpravy
            .DataSource = ZpravaList.DejSeznamZpravSouhrnny(CShort(Me.cboRok.Text), CShort(Me.cboObdobi.Text), Me.DejSeznamVybranychTypu, Me.DejSeznamVybranychIc, CType(Me.cboTypCastkyVykazu.SelectedIndex, ZpravaList.EFiltrZprav), Me.rbtJenAktualni.Checked)
            .Columns("Vytvoreno").HeaderCell.SortGlyphDirection = SortOrder.Descending
        End With
        Me.NastavHlavicku()

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Columns are styled by position, so the bound data's property order must match. Column 0
    ''' holds the message ID, which is hidden but read by other methods through Cells(0), and column
    ''' 5 is also hidden. Columns given no Width keep the grid's default.
    ''' </summary>
    Private Sub NastavHlavicku()
        With Me.dgvZpravy
            .RowHeadersVisible = False
            .Columns(0).Visible = False

            With .Columns(1)
                .HeaderText = "Rok"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 50
            End With

            With .Columns(2)
                .HeaderText = "Období"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 50
            End With

            With .Columns(3)
                .HeaderText = "IČO"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End With

            With .Columns(4)
                .HeaderText = "Typ výkazu"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 76
            End With

            .Columns(5).Visible = False

            With .Columns(6)
                .HeaderText = "Vytvořeno"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(7)
                .HeaderText = "Vytvořil"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(8)
                .HeaderText = "Vloženo do obálky"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(9)
                .HeaderText = "Částky výkazu v"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

        End With
    End Sub


    ''' <summary>
    ''' Opens the XML viewer for the current row's message, using the ID in hidden column 0; nothing
    ''' happens when no row is current.
    ''' </summary>
    Private Sub UkazatXMLSoubor()

        If Me.dgvZpravy.CurrentRow IsNot Nothing Then
            frmXMLVykaz.ZobrazXmlVykaz(CInt(Me.dgvZpravy.CurrentRow.Cells(0).Value), True)
        End If

    End Sub


    ''' <summary>
    ''' Handles both modes. The flow is: confirm, pick a target folder, build each selected message
    ''' either as its own file or as a GXML batch item, write the batch file if any, then email or
    ''' compress the collected file paths.
    ''' </summary>
    Private Sub ZpracovatVybraneZpravy(ByVal ZpusobZpracovani As EZpusobZpracovani)

        Dim PocetVybranych As Integer

        Dim strPomocny As String
        Dim lgPomocna As Boolean
        Dim strSoubor As String
        Dim strSlozkaProUloz As String
        Dim sdrSeznamVytvorenychSouboru As Generic.List(Of String)
        Dim strTemaEmailem As String
        Dim OdeslaneUcetniVykazy As Generic.List(Of Integer)
        Dim UcetniVykaz As UcetniVykaz
        Dim i_Pozice As Integer
        Dim davkaVykazu As GXMLDavkaVykazy()

        ' PocetVybranych is also the divisor for the progress bar.
        PocetVybranych = Me.dgvZpravy.SelectedRows.Count


        ' With nothing selected the run stops before the confirmation dialog.
        If PocetVybranych = 0 Then
            MsgBox("Nejsou vybrány žádné výkazy k zpracování", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        End If

        Dim Zprava As Zprava
        Dim IdVykazu As Integer
        Dim fsrSoubor As IO.StreamWriter


        strPomocny = "K zpracování do XML je vybráno " & PocetVybranych & " výkazů z celkem " & Me.dgvZpravy.Rows.Count & _
        " nabízených řádků." & vbCrLf & _
        "Chcete záhajit " & IIf(ZpusobZpracovani = EZpusobZpracovani.Ulozit, "ukládání", "odesílání") & " ? "

        If MsgBox(strPomocny, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Only the save mode asks for a folder; an empty result means the user cancelled, and
        ' nothing has been written yet.
        strSlozkaProUloz = ""
        If ZpusobZpracovani = EZpusobZpracovani.Ulozit Then
            strSlozkaProUloz = Ukladac.VyberSlozkuProUkladaniXml()
            If strSlozkaProUloz = "" Then
                Exit Sub
            End If

        End If

        sdrSeznamVytvorenychSouboru = New List(Of String)

        ' The subject is built in both modes from the current row, not the selected ones. For
        ' example, period text "3" becomes "03", and the IČO in column 3 is padded to eight
        ' digits. The unit name comes from a UcetniJednotka built from that IČO; the underscores
        ' are turned into spaces before sending.
        strTemaEmailem = "WinVYK25_" & Format(Val(Me.cboObdobi.Text), "00") & "/" & Val(Me.cboRok.Text) & "_" & _
                         Format(Now, "dd.MM.yyyy") & "_" & Format(Now, "HH:mm:ss") & "_" & _
                         Format(Val(Me.dgvZpravy.CurrentRow.Cells(3).Value), "00000000") & "_" & _
                         CType(New UcetniJednotka(CDec(Me.dgvZpravy.CurrentRow.Cells(3).Value)), IUcetniJednotka).Nazev


        If ZpusobZpracovani = EZpusobZpracovani.OdeslatEmailem Then
            ' A Guid folder under the temp path keeps each run's files apart. The trailing
            ' backslash is needed because file names are appended by plain concatenation.
            strSlozkaProUloz = IO.Path.GetTempPath & Guid.NewGuid.ToString & "\"
            'pouzije se dočasná složka, kam se uloží výkazy, které se následně odešlou emailem
            IO.Directory.CreateDirectory(strSlozkaProUloz)

            ' Without a configured recipient the run ends here, before any file is written.
            If Nastaveni.Lokalni.EmailProOdesilaniVykazu = "" Then
                MsgBox("V Nástroje->Možnosti není zadaná e-mailová adresa pro zasílání výkazů - nelze pokračovat", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If

        End If

        ' Refresh paints the progress bar and label now, since the loop below runs on the UI
        ' thread without yielding.
        Me.pgbPrubeh.Visible = True
        Me.Cursor = Cursors.WaitCursor
        Me.lblStatusInfo.Visible = True
        Me.Refresh()

        OdeslaneUcetniVykazy = New List(Of Integer)

        strSoubor = ""
        i_Pozice = 0

        ' The batch array is sized from the selection count and filled at index i_Pozice - 1 in
        ' the loop.
        ReDim davkaVykazu(Me.dgvZpravy.SelectedRows.Count)

        ' True when the global setting says the amounts for that year are not in Kč. This picks
        ' the IISSP wrapper instead of the Gordic one for each batch item.
        lgPomocna = Not Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text))

        For Each drwVykaz As DataGridViewRow In Me.dgvZpravy.SelectedRows

            i_Pozice += 1
            ' For example, with Maximum 100 and 4 selected rows, the third row gives CInt(100 * 3
            ' / 4) = 75.
            Me.pgbPrubeh.Value = CInt(Me.pgbPrubeh.Maximum * i_Pozice / PocetVybranych)
            Me.lblStatusInfo.Text = "Zpracovává se zpráva výkazu: " & drwVykaz.Cells(4).Value.ToString & " pro IČO " & _
            drwVykaz.Cells(3).Value & " na období " & drwVykaz.Cells(2).Value & "/" & drwVykaz.Cells(1).Value

            Me.lblStatusInfo.Refresh()

            IdVykazu = CInt(drwVykaz.Cells(0).Value)

            Zprava = New Zprava(IdVykazu)
            ' In email mode the ID of the underlying accounting report is collected so that a send
            ' action can be recorded for it after the mail is created.
            If ZpusobZpracovani = EZpusobZpracovani.OdeslatEmailem Then OdeslaneUcetniVykazy.Add(Zprava.DejVykazZpravy().ID)

            ' In GXML mode no file is written per message. Instead, the message's internal XML
            ' element becomes the single Any content of a batch item.
            If Nastaveni.Globalni.VykazyDoGXML Then

                Call Zprava.DejVnitrniXMLVykazu() 'zatím nelze využít nic jiného než plné položky
                davkaVykazu(i_Pozice - 1) = New GXMLDavkaVykazy()

                With davkaVykazu(i_Pozice - 1)

                    ' IC and UCS both take the message's IČO.
                    .IC = Zprava.Ico
                    .UCS = Zprava.Ico
                    .Rok = CStr(Zprava.Rok)
                    .Mesic = CStr(Zprava.Obdobi)

                    Dim Vykaz(0) As Xml.XmlElement

                    Vykaz(0) = Zprava.DejVnitrniXMLVykazu

                    If lgPomocna Then
                        .IISSP = New GXMLDavkaVykazyIISSP
                        .IISSP.Any = Vykaz
                    Else
                        .Gordic = New GXMLDavkaVykazyGordic
                        .Gordic.Any = Vykaz
                    End If

                End With

            Else
                With Zprava
                    ' The name joins year, two-digit period, type and IČO, so period 3 yields
                    ' "03".
                    strSoubor = "Vyk" & CStr(.Rok) & Format(.Obdobi, "00") & .TypVykazu.ToString & .Ico & ".xml"
                End With

                ' With append set to False, an existing file is overwritten. Two selected messages
                ' with the same year, period, type and IČO therefore produce one file, and the
                ' later write wins.
                fsrSoubor = New IO.StreamWriter(strSlozkaProUloz & strSoubor, False)

                If fsrSoubor IsNot Nothing Then
                    fsrSoubor.Write(Zprava.Xml)
                    fsrSoubor.Close()
                    fsrSoubor = Nothing
                    sdrSeznamVytvorenychSouboru.Add(strSlozkaProUloz & strSoubor)
                End If
            End If

        Next


        ' After the loop, the batch items are wrapped in one GXML document. The sender IČO is
        ' taken from the current row.
        If Nastaveni.Globalni.VykazyDoGXML Then

            Dim Gxml As New GXML

            Gxml.Davka = New GXMLDavka

            With Gxml.Davka

                .Poradi = "1"
                .Verze = "1"

                .Odesilatel = New GXMLDavkaOdesilatel

                .Odesilatel.IC = CStr(Me.dgvZpravy.CurrentRow.Cells(3).Value)

                .Data = New GXMLDavkaData()
                .Vykazy = davkaVykazu

            End With

            Dim strVnitrniXMLVykazu As String = TvurceXML.SerializujObjekt(Gxml, TvurceXML.ETypKSerializaci.Iluze, "")

            ' The name is stamped to the minute, so two runs in the same minute and folder produce
            ' the same name, which is why the overwrite prompt exists. Declining resets the
            ' progress UI and ends the run.
            strSoubor = "GXML_" & Format(Now, "yyyyMMddHHmm") & ".xml"
            If IO.File.Exists(strSlozkaProUloz & strSoubor) Then
                If MsgBox("Soubor " & strSlozkaProUloz & strSoubor & vbCrLf & _
                          "už existuje" & vbCrLf & _
                          "Opravdu ho chcete přepsat?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then

                    Me.Cursor = Cursors.Default
                    Me.pgbPrubeh.Visible = False
                    Me.lblStatusInfo.Visible = False
                    MsgBox("Uložení do souboru bylo přerušeno", MsgBoxStyle.Exclamation, "Info")
                    Exit Sub
                End If
            End If

            fsrSoubor = New IO.StreamWriter(strSlozkaProUloz & strSoubor, False)

            If fsrSoubor IsNot Nothing Then
                fsrSoubor.Write(strVnitrniXMLVykazu)
                fsrSoubor.Close()
                fsrSoubor = Nothing
                sdrSeznamVytvorenychSouboru.Add(strSlozkaProUloz & strSoubor)
            End If
        End If

        ' Depending on the local setting, the email is either opened for editing or sent directly.
        ' In both cases every file path collected above is attached.
        If ZpusobZpracovani = EZpusobZpracovani.OdeslatEmailem Then

            strTemaEmailem = Replace(strTemaEmailem, "_", " ")

            If Nastaveni.Lokalni.EmailVykazuOtevritPredOdeslanim Then
                EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, _
                                                                                         "", "", strTemaEmailem, "", _
                                                                                         sdrSeznamVytvorenychSouboru, _
                                                                                         SpolecneKlient.Mailer.EAkceEmailoveZpravy.VytvoritAOtevrit, _
                                                                                         Nastaveni.Lokalni.IgnorovatOutlook, _
                                                                                         Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Vykaz)
            Else
                EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, _
                                                                                        "", "", strTemaEmailem, "", _
                                                                                        sdrSeznamVytvorenychSouboru, _
                                                                                        SpolecneKlient.Mailer.EAkceEmailoveZpravy.Odeslat, _
                                                            Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Vykaz)
            End If

            ' The temporary folder and its attachments are removed only when Thunderbird is not
            ' preferred.
            If Not Nastaveni.Lokalni.PreferovatThunderbird Then
                IO.Directory.Delete(strSlozkaProUloz, True)
            End If

            ' After the mail call returns, each collected accounting report gets an
            ' OdeslatXMLEmailem action with its internal type number and a midnight time value.
            For Each i As Integer In OdeslaneUcetniVykazy
                UcetniVykaz = New UcetniVykaz(i)
                UcetniVykaz.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdeslatXMLEmailem, UcetniVykaz.InterniCisloTypu, #12:00:00 AM#)
            Next


        ElseIf ZpusobZpracovani = EZpusobZpracovani.Ulozit Then
            ' In save mode the written files are passed on for compression, which happens only if
            ' the user has chosen it.
            CompressUtility.CompressFilesIfChosen(sdrSeznamVytvorenychSouboru, False, Nastaveni.Lokalni.TypVystupuSouboru.Vykaz)
        End If

        Me.Cursor = Cursors.Default
        Me.pgbPrubeh.Visible = False
        Me.lblStatusInfo.Visible = False

        ' The closing summary is shown only in save mode; it uses the current selection count.
        If ZpusobZpracovani = EZpusobZpracovani.Ulozit Then _
            MsgBox("Bylo " & CStr(IIf(ZpusobZpracovani = EZpusobZpracovani.Ulozit, "uloženo ", "odesláno ")) & Me.dgvZpravy.SelectedRows.Count & " XML zpráv" & _
               CStr(IIf(ZpusobZpracovani = EZpusobZpracovani.OdeslatEmailem, " na adresu " & Nastaveni.Lokalni.EmailProOdesilaniVykazu, "")), MsgBoxStyle.Information, "Info")

    End Sub


    ''' <summary>
    ''' Shows "Formát GXML" when batch output is on and blank text otherwise. It runs on activation
    ''' and when the mouse enters either process button, so a setting changed elsewhere shows before
    ''' the user clicks.
    ''' </summary>
    Private Sub IndikujZpusobSestaveni()
        'Po prozkoumání nápadů na indikaci ... nejvhodnější připadá indikace pomocí samostatného textu 
        Me.lblZpusobSestaveni.Visible = True
        If Nastaveni.Globalni.VykazyDoGXML Then
            Me.lblZpusobSestaveni.Text = "Formát GXML"
        Else
            Me.lblZpusobSestaveni.Text = ""
        End If

    End Sub


#End Region

#Region " Eventhandlers"


    Private Sub frmZpravaSeznam_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call Me.IndikujZpusobSestaveni()
    End Sub

    Private Sub frmZpravaSeznam_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "ZpravaSeznam.htm")
    End Sub

    ''' <summary>
    ''' Sets the grid colour from local settings, then loads the list, applies headers and updates
    ''' the mode label. NaplnSeznam already applies headers, so the later call only repeats it.
    ''' </summary>
    Private Sub frmZpravaSeznam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.dgvZpravy.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        Call Me.NaplnSeznam()

        Call Me.NastavHlavicku()

        Call Me.IndikujZpusobSestaveni()

        Me.lblStatusInfo.Left = 177

    End Sub

    Private Sub btnZobrazitXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZobrazitXML.Click

        Call Me.UkazatXMLSoubor()

    End Sub

    Private Sub btnSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click

        Call Me.ZpracovatVybraneZpravy(EZpusobZpracovani.OdeslatEmailem)

    End Sub


    Private Sub btnSendEmail_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendEmail.MouseEnter
        Call Me.IndikujZpusobSestaveni()
    End Sub

    Private Sub btnSaveXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveXml.Click

        Call Me.ZpracovatVybraneZpravy(EZpusobZpracovani.Ulozit)

    End Sub


    Private Sub btnSaveXml_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveXml.MouseEnter

        Call Me.IndikujZpusobSestaveni()

    End Sub

    ''' <summary>
    ''' Each row change raises SelectionChanged, which keeps the count label current.
    ''' </summary>
    Private Sub btnVykazyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVykazyAll.Click
        With Me.dgvZpravy
            For Each radek As DataGridViewRow In .Rows
                radek.Selected = True
            Next
        End With
    End Sub

    Private Sub btnVykazyNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVykazyNone.Click
        With Me.dgvZpravy
            For Each radek As DataGridViewRow In .Rows
                radek.Selected = False
            Next
        End With
    End Sub

    ''' <summary>
    ''' CanFocus is false until the form is shown, which stops a reload while the constructor sets
    ''' the initial index.
    ''' </summary>
    Private Sub cboTypCastkyVykazu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypCastkyVykazu.SelectedIndexChanged
        If Me.cboTypCastkyVykazu.CanFocus Then
            Me.ZobrazSeznamZprav()
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+double-click opens the source accounting report; a plain double-click opens the XML.
    ''' </summary>
    Private Sub dgvZpravy_DoubleClick(sender As Object, e As EventArgs) Handles dgvZpravy.DoubleClick
        If My.Computer.Keyboard.CtrlKeyDown Then
            Call Me.btnZobrazitVykaz_Click(sender, e)
        Else
            Call Me.btnZobrazitXML_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The same count text is refreshed on row add, row removal and selection change, so the label
    ''' follows both rebinding and selection.
    ''' </summary>
    Private Sub dgvZpravy_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvZpravy.RowsAdded
        Me.lblPoctyZpravy.Text = mdiMain.DejPoctyRadku(Me.dgvZpravy, "vybráno")
    End Sub


    Private Sub dgvZpravy_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvZpravy.RowsRemoved
        Me.lblPoctyZpravy.Text = mdiMain.DejPoctyRadku(Me.dgvZpravy, "vybráno")
    End Sub

    Private Sub dgvZpravy_SelectionChanged(sender As Object, e As EventArgs) Handles dgvZpravy.SelectionChanged
        Me.lblPoctyZpravy.Text = mdiMain.DejPoctyRadku(Me.dgvZpravy, "vybráno")
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. It bolds the checked one, then reloads the list,
    ''' passing rbtJenAktualni.Checked as the current-only flag.
    ''' </summary>
    Private Sub rbtVseNeboAktualni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtVse.Click, rbtJenAktualni.Click
        With Me.rbtVse
            .Font = New Font(.Font.Name, .Font.Size, CType(IIf(.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
        End With
        With Me.rbtJenAktualni
            .Font = New Font(.Font.Name, .Font.Size, CType(IIf(.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
        End With

        Me.ZobrazSeznamZprav()

    End Sub

    ''' <summary>
    ''' The bound items must be Zprava objects for the DataBoundItem cast to succeed. An ID of zero
    ''' or less means no source report was found, and the listed types get a more specific message
    ''' than the others.
    ''' </summary>
    Private Sub btnZobrazitVykaz_Click(sender As Object, e As EventArgs) Handles btnZobrazitVykaz.Click
        If Me.dgvZpravy.CurrentRow IsNot Nothing Then

            Dim vybranaZprava As Zprava = CType(Me.dgvZpravy.CurrentRow.DataBoundItem, Zprava)
            Dim idVykazu As Integer = UcetniVykazList.GetIdVykazuDleZpravy(vybranaZprava)
            If idVykazu > 0 Then
                Call FormController.UcetniVykazZobrazit(idVykazu)
            Else
                Dim podrobnaChybaHlaska As String = ""
                Select Case vybranaZprava.TypVykazu
                    Case TypVykazu.EOznaceniTypu.Vyk81, TypVykazu.EOznaceniTypu.KonsSkup1_17_18, TypVykazu.EOznaceniTypu.KonsSkup1_23, TypVykazu.EOznaceniTypu.KonsSkup1_24, TypVykazu.EOznaceniTypu.KonsSkup1_25, _
                         TypVykazu.EOznaceniTypu.KonsSkup1_30St, TypVykazu.EOznaceniTypu.KonsSkup1_30SoS, _
                         TypVykazu.EOznaceniTypu.KonsSkup1_30SoM, TypVykazu.EOznaceniTypu.KonsSkup2_18, _
                         TypVykazu.EOznaceniTypu.Vyk24
                        podrobnaChybaHlaska = "Tento typ výkazu nelze zobrazit!"
                    Case Else
                        podrobnaChybaHlaska = "Nepodařilo se jednoznačně určit zdrojový účetní výkaz k vybranému XML výkazu!"
                End Select
                Call MsgBox(podrobnaChybaHlaska, MsgBoxStyle.Exclamation, "Upozornění")
            End If

        End If
    End Sub

#End Region

End Class
