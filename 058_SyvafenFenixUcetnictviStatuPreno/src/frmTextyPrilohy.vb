' Lists the prepared annex reports for the chosen year and period, and turns the selected rows
' into one GXML batch file. The file is either saved to a folder the user picks or mailed from a
' temporary folder. The grid is filled on load or through NaplnSeznam, and NastavHlavicku then
' styles its columns by position. ZpracovatVybrane serializes a GXML object with one Vykazy entry
' per selected row, then splices text fragments into the serialized string in place of the empty
' IISSP and Data elements. The annex part, the optional encoded batch, the sender and the mail
' subject all come from the current row, not from each selected row.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Specialises the shared report-processing form for annex texts; the base form refreshes the list
''' through the NaplnSeznam override.
''' </summary>
Public Class frmTextyPrilohy
    Inherits frmPredekZpracVykazu

    ''' <summary>
    ''' Called by the base form to refill the list, using the same query as the initial load.
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        ZobrazSeznamPripravenychPriloh()
    End Sub

    Private Sub ZobrazSeznamPripravenychPriloh()
        With dgvVykazyPriloha
            ' CShort fails on year text that is not a number, while Val takes only the leading
            ' numeric part of the period text.
            .DataSource = UcetniVykazList.DejSeznamVykazuPrilohaZaObdobi(CShort(cboRok.Text), CShort(Val(cboObdobi.Text)), DejSeznamVybranychIc())
            ' This only draws the sort glyph on CasSestaveni and does not sort the bound data.
            .Columns.Item("CasSestaveni").HeaderCell.SortGlyphDirection = SortOrder.Ascending
        End With
        ' Column styling is reapplied after each rebind, because a new data source can regenerate
        ' the columns.
        NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Styles the columns by index, so it depends on the column order of the list from
    ''' DejSeznamVykazuPrilohaZaObdobi: column 0 is hidden, and columns 1 to 8 get fixed widths,
    ''' alignments and headers.
    ''' </summary>
    Private Sub NastavHlavicku()

        With dgvVykazyPriloha
            .RowHeadersVisible = False
            ' Column 0 stays bound but hidden, so its values remain readable from code.
            .Columns(0).Visible = False

            With .Columns(1)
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

            With .Columns(3)
                .Width = 72
                .HeaderText = "IČO"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(4)
                .Width = 36
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Typ"
            End With

            With .Columns(5)
                .Width = 112
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Sestavil"
            End With

            With .Columns(6)
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Čas sestavení"
            End With

            With .Columns(7)
                .Width = 280
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderText = "Poslední akce"
            End With

            With .Columns(8)
                .Width = 260
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderText = "Osoba kontaktní   (jméno, e-mail, telefon)"
            End With

        End With
    End Sub

    ''' <summary>
    ''' The values 2 and 3 are only compared with each other in ZpracovatVybrane.
    ''' </summary>
    Private Enum EZpusobZpracovani
        UlozitSoubor = 2
        OdeslatEmailem = 3
    End Enum

    ''' <summary>
    ''' Order of steps: check the selection and the target, show progress, build one Vykazy entry
    ''' per selected row, serialize, splice in the current row's fragments, write one file, then
    ''' mail or compress it and reload the list.
    ''' </summary>
    Private Sub ZpracovatVybrane(ByVal ZpusobSestaveni As EZpusobZpracovani)

        Dim PocetVybranychVykazu As Integer = dgvVykazyPriloha.SelectedRows.Count
        Dim SeznamSouboruProAtach As New List(Of String)
        Dim StructKodovanychDavek() As GXMLDavkaVykazy
        Dim SloznaCilovaLokalita As String = ""
        Dim SoubFileName As String = ""

        'kontrola že jsou vybrány soubory k odeslání email
        If PocetVybranychVykazu = 0 Then
            ' With an empty selection the run ends before any folder is chosen or created.
            MsgBox("Není vybrána žádná Příloha ke zpracování", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        End If

        'test, že adresář je nastaven + vyzvednutí do proměnné (resp. test false => existence adresáře je potvrzena)

        If ZpusobSestaveni = EZpusobZpracovani.UlozitSoubor Then
            ' An empty result means no folder was chosen, so nothing is written.
            SloznaCilovaLokalita = Ukladac.VyberSlozkuProUkladaniXml

            If SloznaCilovaLokalita = "" Then
                Exit Sub
            End If
        End If


        Dim PredmetEmailu As String = ""

        If ZpusobSestaveni = EZpusobZpracovani.OdeslatEmailem Then
            ' A GUID-named subfolder of the temp path keeps each mailing's files apart, and the
            ' trailing backslash lets the file name be appended directly.
            SloznaCilovaLokalita = IO.Path.GetTempPath & Guid.NewGuid.ToString & "\"

            ' vytvoření adresáře v temp ve kterém jsou soubory k odeslání
            IO.Directory.CreateDirectory(SloznaCilovaLokalita)

            ' The recipient comes only from local settings; without it, mailing stops.
            If Nastaveni.Lokalni.EmailProOdesilaniVykazu = "" Then
                MsgBox("V Nástroje->Možnosti není zadaná e-mailová adresa pro zasílání výkazů - nelze pokračovat", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If

            'nastaveni predmetu Emailu
            Dim SloznaKomponentaNazvuMailu As String

            SloznaKomponentaNazvuMailu = "WinUCR23_"
            ' Example: period 3, year 2023 and IČO 12345 give
            ' "WinUCR23_03/2023_<date>_<time>_00012345_<name>", and the next line turns the
            ' underscores into spaces.
            PredmetEmailu = SloznaKomponentaNazvuMailu & Format(Val(cboObdobi.Text), "00") & "/" & Val(cboRok.Text) & "_" &
                           Format(Now, "dd.MM.yyyy") & "_" & Format(Now, "hh:mm:ss") & "_" &
                       Format(Val(dgvVykazyPriloha.CurrentRow.Cells(3).Value), "00000000") & "_" &
                       New UcetniJednotka(CDec(dgvVykazyPriloha.CurrentRow.Cells(3).Value)).Nazev

            PredmetEmailu = Replace(PredmetEmailu, "_", " ")

        End If

        Me.pgbPrubeh.Visible = True
        Me.Cursor = Cursors.WaitCursor

        lblStatusInfo.Visible = True

        ' Repaints the form so the progress bar and status label show before the loop keeps the UI
        ' thread busy.
        Refresh()

        Dim PocetZpracovanychVykazu As Integer

        Dim XMLStringOrig As String

        ' Val returns a Double that is narrowed implicitly to Short, so the year and period must
        ' fit a Short.
        Dim RokZpracovani As Short = Val(cboRok.Text)
        Dim ObdobiZpracovani As Short = Val(cboObdobi.Text)


        PocetZpracovanychVykazu = 0
        ' One array slot per selected row, filled through the running counter below.
        ReDim StructKodovanychDavek(dgvVykazyPriloha.SelectedRows.Count - 1)


        For Each item As DataGridViewRow In dgvVykazyPriloha.SelectedRows

            PocetZpracovanychVykazu = PocetZpracovanychVykazu + 1
            ' Example: with Maximum 100 and three selected rows, the bar shows 33, 67 and 100
            ' after the Double result is converted to Integer.
            pgbPrubeh.Value = (pgbPrubeh.Maximum * PocetZpracovanychVykazu) / PocetVybranychVykazu

            lblStatusInfo.Text = "Sestavuje se GXML pro výkaz: " & item.Cells(4).Value.ToString & " pro IČO " & item.Cells(3).Value & " na období " & ObdobiZpracovani.ToString & "/" & RokZpracovani.ToString
            lblStatusInfo.Refresh()
            StructKodovanychDavek(PocetZpracovanychVykazu - 1) = New GXMLDavkaVykazy
            With StructKodovanychDavek(PocetZpracovanychVykazu - 1)
                ' IC and UCS both take the row's IČO, while the year and month come from the combo
                ' boxes.
                .IC = item.Cells(3).Value
                .UCS = item.Cells(3).Value
                .Rok = RokZpracovani.ToString
                .Mesic = ObdobiZpracovani.ToString

                ' IISSP is left empty so that the serializer emits "<IISSP />", which the text
                ' splice below replaces.
                .IISSP = New GXMLDavkaVykazyIISSP
            End With

        Next

        'obrátit VykazyPriloha aby byl obsah řízen GXML třídou
        Dim XMLgxml As New GXML
        XMLgxml.Davka = New GXMLDavka
        With XMLgxml.Davka
            .Poradi = "1"
            .Verze = "1"
            .Odesilatel = New GXMLDavkaOdesilatel
            .Odesilatel.IC = dgvVykazyPriloha.CurrentRow.Cells(3).Value
            .Data = New GXMLDavkaData
            ' Vykazy holds one entry per selected row, in SelectedRows order.
            .Vykazy = StructKodovanychDavek

        End With

        'vygenerovat XML s prázdnou částí VykazyPriloha
        Dim XmlStringNovy = TvurceXML.SerializujObjekt(XMLgxml, TvurceXML.ETypKSerializaci.Novy, "")

        Dim XMLStringCastVykazuPriloha As String
        ' The annex fragment is built once, for the current row's IČO. The splice needs the
        ' serializer to write exactly "<IISSP />", and Replace substitutes every occurrence, so
        ' each Vykazy entry receives this same fragment.
        XMLStringCastVykazuPriloha = TvurceGxmlTextoveDavky.DejCastVykazuPriloha(dgvVykazyPriloha.CurrentRow.Cells(3).Value, RokZpracovani, ObdobiZpracovani)

        'vygenerovat XMLString do vygenerovaného doplnit od VykazyPriloha části
        XmlStringNovy = Replace(XmlStringNovy, "<IISSP />", "<IISSP>" & XMLStringCastVykazuPriloha & "</IISSP>")

        'pokud by nebyly jen texty - tak se přidá obrat - jinak jsou jen specif.ukazatele
        If Not (chkJenTextyPrilohy.Checked) Then
            ' Unless only annex texts are wanted, the encoded batch for the current row's cells 3,
            ' 1 and 2 is added; the last argument puts each turnover on its own line.
            XMLStringOrig = ""
            With dgvVykazyPriloha.CurrentRow
                XMLStringOrig = TvurceGxmlTextoveDavky.DejKodovanouDavku56(.Cells(3).Value, .Cells(1).Value, .Cells(2).Value, chkLineBreaks.Checked) 'budouli TRUE tak každý obrat na novém řádku

                ' An empty batch leaves "<Data />" as serialized.
                If Len(XMLStringOrig) > 0 Then
                    ' The batch is wrapped in a Kxx element inside Data.
                    XmlStringNovy = Replace(XmlStringNovy, "<Data />", "<Data>" & vbNewLine & "<Kxx>" & XMLStringOrig & "</Kxx>" & vbNewLine & "</Data>")

                End If
            End With
        End If

        ' Example: year 2023 and period 3 give Ucr56Dg_202303.xml, one file per run whatever the
        ' number of selected rows.
        SoubFileName = "Ucr56Dg_" & RokZpracovani.ToString & Format(ObdobiZpracovani, "00") & ".xml"
        ' Append is False, so an existing file of the same name in the folder is overwritten.
        Dim SwNew As New System.IO.StreamWriter(SloznaCilovaLokalita & SoubFileName, False)
        If Not SwNew Is Nothing Then
            SwNew.Write(XmlStringNovy)
            SwNew.Close()
            SwNew = Nothing

            ' The full path is collected for attaching or compressing.
            SeznamSouboruProAtach.Add(SloznaCilovaLokalita & SoubFileName)
        End If


        If ZpusobSestaveni = EZpusobZpracovani.OdeslatEmailem Then
            ' This setting chooses between opening the message for the user and sending it
            ' directly; both calls pass the same recipient, subject and attachments.
            If Nastaveni.Lokalni.EmailVykazuOtevritPredOdeslanim Then
                EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, "", "", PredmetEmailu, "", SeznamSouboruProAtach, Mailer.EAkceEmailoveZpravy.VytvoritAOtevrit,
                                                 Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.PRI)
            Else
                EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, "", "", PredmetEmailu, "", SeznamSouboruProAtach, Mailer.EAkceEmailoveZpravy.Odeslat,
                                                 Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.PRI)
            End If
            ' The temp folder and its file are deleted recursively once the mail call returns.
            IO.Directory.Delete(SloznaCilovaLokalita, True)
        ElseIf ZpusobSestaveni = EZpusobZpracovani.UlozitSoubor Then
            ' In save mode, the list of written files is passed to CompressUtility with the PRI
            ' output type.
            CompressUtility.CompressFilesIfChosen(SeznamSouboruProAtach, False, Nastaveni.Lokalni.TypVystupuSouboru.PRI)

        End If

        Me.Cursor = Cursors.Default
        pgbPrubeh.Visible = False
        lblStatusInfo.Visible = False

        ' Only saving confirms with a message; mailing ends without one.
        If ZpusobSestaveni = EZpusobZpracovani.UlozitSoubor Then
            MsgBox("Hotovo - uložen soubor " & SoubFileName, MsgBoxStyle.Information, "Info")
        End If

        ' Reloads the list so the grid shows the state after processing.
        ZobrazSeznamPripravenychPriloh()
    End Sub

    Private Sub frmTextyPrilohy_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "TextyPrilohy.htm")
    End Sub

    Private Sub frmTextyPrilohy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pnlTypyVykazu.Visible = False
        grbTypyCara.Visible = False
        ' The grid colour is stored in local settings as an ARGB integer.
        dgvVykazyPriloha.BackgroundColor = FromArgb(Nastaveni.Lokalni.GridBackColor)
        ' NastavHlavicku runs again after the list call, which has already styled the columns.
        ZobrazSeznamPripravenychPriloh()
        NastavHlavicku()

    End Sub

    Private Sub btnSendEmail_Click(sender As Object, e As EventArgs) Handles btnSendEmail.Click
        ZpracovatVybrane(EZpusobZpracovani.OdeslatEmailem)
    End Sub

    Private Sub btnSaveXml_Click(sender As Object, e As EventArgs) Handles btnSaveXml.Click
        ZpracovatVybrane(EZpusobZpracovani.UlozitSoubor)
    End Sub

    Private Sub dgvVykazyPriloha_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvVykazyPriloha.RowsAdded
        ' The position label is refreshed alike when rows are added or removed and when the
        ' selection changes.
        lblPoctyVykazu.Text = mdiMain.DejPoziciRadku(dgvVykazyPriloha, "pozice")
    End Sub

    Private Sub dgvVykazyPriloha_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvVykazyPriloha.RowsRemoved
        lblPoctyVykazu.Text = mdiMain.DejPoziciRadku(dgvVykazyPriloha, "pozice")
    End Sub

    Private Sub dgvVykazyPriloha_SelectionChanged(sender As Object, e As EventArgs) Handles dgvVykazyPriloha.SelectionChanged
        lblPoctyVykazu.Text = mdiMain.DejPoziciRadku(dgvVykazyPriloha, "pozice")
    End Sub
End Class
