' Lets the user pick PKZ statements that are ready for conversion from a grid and turn them into
' XML messages, then optionally write the files to a chosen folder or send them by email. The
' year, period, type and IČO selections inherited from frmPredekZpracVykazu filter the grid in
' ZobrazSeznamPripravenychVykazu. The three action buttons all call SestavitVybrane with a
' different EZpusobSestaveni value. SestavitVybrane walks the selected rows and has one
' TvurceVykazuPKZ build each message. Depending on the global VykazyDoGXML setting, it either
' gathers the inner XML into one GXML batch file or writes one file per message, and then records
' a batch and rebinds the grid. IndikujZpusobSestaveni keeps the mode label and button tooltips in
' line with the amount unit and GXML settings for the current year, and runs again on activation,
' on hover and when the year changes.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.IO
Imports System.Xml
Imports Syvafen.Fenix.SpolecneKlient.Mailer

Public Class frmSestaveniXMLPKZ
    Inherits frmPredekZpracVykazu
    ''' <summary>
    ''' Chooses what SestavitVybrane does after building. It can only build and store, also write
    ''' the files to a folder the user picks, or also send them by email from a temporary folder.
    ''' </summary>
    Private Enum EZpusobSestaveni
        JenSestavit = 1     'stejně jako True
        SestavitUlozit = 2
        SestavitOdeslatEmailem = 3
    End Enum

    ''' <summary>
    ''' The base form calls this to refill its list; here it only rebinds the grid of prepared
    ''' statements.
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        ZobrazSeznamPripravenychVykazu()
    End Sub
    ''' <summary>
    ''' Rebinds the grid to the statements ready for XML conversion, filtered by the types and IČOs
    ''' selected in the base form. The year and period combos are hidden and their current text is
    ''' copied into the label, so the period is shown as fixed text here. NastavHlavicku runs after
    ''' the rebind because a new DataSource can regenerate the columns and drop their widths and
    ''' captions.
    ''' </summary>
    Private Sub ZobrazSeznamPripravenychVykazu()
        Dim dgvVykazy As DataGridView = Me.dgvVykazyPripravene
        cboRok.Visible = False
        cboObdobi.Visible = False
        lblRok.Text = "Období:  " & cboRok.Text & " / " & cboObdobi.Text
        dgvVykazy.DataSource = UcetniVykazPkzList.DejSeznamPripravenychKeKonverziDoXml(Me.DejSeznamVybranychTypu(), Me.DejSeznamVybranychIc()) 'k sestavení<>pouze odsouhlas.
        ' This only sets the arrow on the header; it does not reorder rows, so the order comes
        ' from the returned list.
        dgvVykazy.Columns("TerminZaslani").HeaderCell.SortGlyphDirection = SortOrder.Ascending
        NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Supplies the base form with the PKZ statement types for the selected year. The combo must
    ''' hold a year, because its text is converted to Short.
    ''' </summary>
    Protected Overrides Function GetDataSourceTypyVykazu() As Object
        Return TypVykazuList.DejSeznamTypuPKZ(CType(cboRok.SelectedItem.ToString, Short))
    End Function
    ''' <summary>
    ''' Styles the columns by position, not by name. Column 0 holds the statement id, which
    ''' SestavitVybrane and btnZobrazitVykaz_Click read, so it is hidden but must stay first. Column
    ''' 1 is the IČO and column 2 the type, and both are read by index elsewhere. Reordering the
    ''' columns of the bound list would silently break those reads.
    ''' </summary>
    Private Sub NastavHlavicku()
        Dim dgv As DataGridView = Me.dgvVykazyPripravene
        With dgv
            .RowHeadersVisible = False
            .Columns(0).Visible = False
            With .Columns(1)
                .Width = 72
                .HeaderText = "IČO"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Typ"
            End With
            With .Columns(3)
                .Width = 112
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Datum výkazu"
            End With
            With .Columns(4)
                .Width = 112
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Termín zaslání"
            End With
            With .Columns(5)
                .Width = 112
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Vytvořil"
            End With
            With .Columns(6)
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Čas vytvoření"
            End With
            With .Columns(7)
                .Width = 270
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderText = "Poslední akce"
            End With
            With .Columns(8)
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderText = "Osoba kontaktní   (jméno, e-mail, telefon)"
            End With
        End With
    End Sub

    ''' <summary>
    ''' Builds XML for every selected row and then saves, mails or only stores the result, according
    ''' to ZpusobSestaveni. The steps run in a fixed order: confirmations, choice of target folder,
    ''' optional certificate, the build loop, batch or file output, mailing or compression, batch
    ''' record, summary and grid rebind. Any cancel before the loop leaves the database untouched.
    ''' </summary>
    Private Sub SestavitVybrane(ByVal ZpusobSestaveni As EZpusobSestaveni)

        ' This count drives both the confirmation text and the progress bar arithmetic in the
        ' loop.
        Dim pocetRadkuVykazu As Integer = dgvVykazyPripravene.SelectedRows().Count
        If pocetRadkuVykazu = 0 Then
            MsgBox("Nejsou vybrány žádné výkazy k sestavení", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        End If
        Dim answ = MsgBox("K převodu do XML je vybráno " & pocetRadkuVykazu & " výkazů z celkem " & dgvVykazyPripravene.Rows.Count & " nabízených řádků." + vbNewLine + "Chcete záhajit převod do XML? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor")
        If answ = vbNo Then Exit Sub
        ' The empty Then branch lets years from 2011 pass without a question. Val returns 0 for
        ' non-numeric text, so "2010" or an empty combo both lead to the extra confirmation.
        If Val(cboRok.Text) >= 2011 Then
        Else
            If MsgBox("Tato verze USP slouží k vytváření výkazů dle specifikace pro rok 2011 nebo vyšší - nyní se pokoušíte sestavit výkaz pro rok " & cboRok.Text & vbNewLine & "Opravdu chcete pokračovat?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = vbNo Then
                Exit Sub
            End If
        End If

        ' In JenSestavit mode this stays empty, and nothing is written to disk, because both
        ' file-writing paths are skipped for that mode.
        Dim CilovaSlozka As String = ""
        If ZpusobSestaveni = EZpusobSestaveni.SestavitUlozit Then
            ' An empty result means the folder dialog was cancelled, so the run ends before any
            ' statement is built.
            CilovaSlozka = Ukladac.VyberSlozkuProUkladaniXml()
            If CilovaSlozka = "" Then
                Exit Sub
            End If
        End If
        'pokud email - složka pro bufrování
        Dim SeznamSouboruBuffer As New List(Of String)
        Dim NazevSouboruPrilohyEmailu As String = ""
        If ZpusobSestaveni = EZpusobSestaveni.SestavitOdeslatEmailem Then
            ' Email mode writes into a new GUID-named subfolder of the user temp path, so files
            ' from separate runs never share a folder. The trailing backslash is needed because
            ' file paths are built by plain concatenation.
            CilovaSlozka = IO.Path.GetTempPath()
            Dim tempAdresar As String
            Dim tmpGuid As Guid = Guid.NewGuid()
            CilovaSlozka = CilovaSlozka + tmpGuid.ToString + "\"
            Directory.CreateDirectory(CilovaSlozka)
            ' Without a configured recipient address the run stops here, before any statement is
            ' built.
            If Nastaveni.Lokalni.EmailProOdesilaniVykazu = "" Then
                MsgBox("V Nástroje->Možnosti není zadaná e-mailová adresa pro zasílání výkazů - nelze pokračovat", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
            tempAdresar = "WinVYK25_"
            ' The email name is built from a fixed prefix, the period padded to two digits, the
            ' year, the date and the time. It ends with the IČO padded to eight digits and the
            ' unit name, both taken from the grid's current row, not from each selected row. For
            ' example, period "3", year "2014" and IČO 12345 give "…_03/2014_…_00012345_<name>".
            ' Underscores are turned into spaces before mailing.
            NazevSouboruPrilohyEmailu = tempAdresar &
                                       Format(Val(cboObdobi.Text), "00") & "/" & Val(cboRok.Text) & "_" & Format(Now, "dd.MM.yyyy") & "_" & Format(Now, "HH:mm:ss") & "_" &
                                       Format(Val(dgvVykazyPripravene.CurrentRow.Cells(1).Value), "00000000") & "_" & (New UcetniJednotka(CDec(dgvVykazyPripravene.CurrentRow.Cells(1).Value))).Nazev
        End If

        'digi podpis XML
        Dim Certifikat As Security.Cryptography.X509Certificates.X509Certificate2 = Nothing
        ' Signing is optional. If no certificate is chosen, Certifikat stays Nothing and the
        ' messages are built unsigned, but only after the user confirms.
        If Nastaveni.Lokalni.PodepisovatXml Then
            Certifikat = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podepsání sestavovaných XML výkazů:")
            If Certifikat Is Nothing Then
                If MsgBox("Nevybrali jste žádný certifikát pro podpis - XML výkazy budou vytvořeny jako nepodepsané" + ControlChars.CrLf + _
                          "Opravdu chcete vytvářet XML výkazy bez podpisu?", vbExclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then
                    MsgBox("Sestavování výkazů přerušeno", vbInformation, "Info")
                    Exit Sub
                End If
            End If
        End If
        ' The loop runs on the UI thread, so the progress controls are shown and the form is
        ' repainted explicitly before work starts.
        pgbPrubeh.Visible = True
        Cursor = Cursors.WaitCursor
        Me.lblStatusInfo.Visible = True
        Me.Refresh()

        ' One builder is reused for all rows. Its state is reset at the start of each row and once
        ' more after the loop, so an interrupted state from one row does not carry into the next
        ' run.
        Dim TvurceVykazuPKZ As New TvurceVykazuPKZ()
        ' Collects the message ids that were built successfully. These ids feed the "sent"
        ' marking, the recorded batch and the final count.
        Dim SeznamIdVykazuMimoGXML As New List(Of Integer)
        ' Captured before the loop, so the recorded batch carries the start time of the run rather
        ' than the time it finished.
        Dim CasVytvoreni As Date = Now

        Dim IdVykazu As Integer
        Dim IdZpravy As Integer
        Dim NazevSouboru As String = ""
        Dim IndexVykazu As Integer = 0

        ' In VB the bound in the declaration is the upper index, so the array has Count + 1 slots.
        ' Row n fills slot n − 1, and slots for rows that produced no message stay Nothing.
        Dim VykazyXML(dgvVykazyPripravene.SelectedRows().Count()) As GXMLDavkaVykazy
        ' True when the year is not set to amounts in crowns. It decides whether each GXML entry
        ' is wrapped as IISSP or as Gordic.
        Dim UkladatCastkyVTisicich As Boolean = Nastaveni.Globalni.CenyDoVykazuvKc(cboRok.Text) = False
        '23.9.2014
        Me.btnPrerusitZpracovani.Visible = True
        ' The action buttons are disabled because DoEvents inside the loop would otherwise let a
        ' second run start on top of this one.
        Me.btnSestavit.Enabled = False
        Me.btnSaveXml.Enabled = False
        Me.btnSendEmail.Enabled = False
        ' This flag is cleared here and checked after each row, so only a request made during this
        ' run can stop it.
        InterruptJobRequest = False
        Dim VsechnyTiskoveVystupy As New List(Of String)
        For Each radek As DataGridViewRow In Me.dgvVykazyPripravene.SelectedRows
            TvurceVykazuPKZ.ResetStavTvorbyVykazu()
            IndexVykazu = IndexVykazu + 1 '1 az n
            IdVykazu = radek.Cells(0).Value
            Me.btnPrerusitZpracovani.Refresh()
            Me.Refresh()
            ' Processes pending window messages, so a click on the stop button is seen between
            ' rows.
            Application.DoEvents()
            ' The bar tracks the position among the selected rows. With Maximum 100 and 4 rows, it
            ' shows 25 after the first row and 100 after the last.
            pgbPrubeh.Value = CInt(pgbPrubeh.Maximum * IndexVykazu / pocetRadkuVykazu)
            'informace pro uživatele:
            Me.lblStatusInfo.Text = "Sestavuje se XML pro výkaz: " & radek.Cells(2).Value.ToString & " pro IČO " & radek.Cells(1).Value & "."
            Me.lblStatusInfo.Refresh()

            ' A positive id means a message was built and stored. Zero or less counts as a
            ' failure, so the row gets no log entry and no output.
            IdZpravy = TvurceVykazuPKZ.SestavXmlVykazDejIdZpravy(IdVykazu, Certifikat)
            If IdZpravy > 0 Then
                SeznamIdVykazuMimoGXML.Add(IdZpravy)
                UdalostList.ZapisUdalost("Sestaven XML typu " & radek.Cells(2).Value.ToString & " pro IČO " & radek.Cells(1).Value & ".", Udalost.ETypUdalosti.SestavitPkz, radek.Cells(1).Value)
            End If

            If ZpusobSestaveni <> EZpusobSestaveni.JenSestavit And IdZpravy > 0 Then
                Dim zpravaTemp As New Zprava(IdZpravy)
                ' In GXML mode nothing is written per row; the inner XML is kept in this row's
                ' slot for the single batch file written after the loop.
                If Nastaveni.Globalni.VykazyDoGXML Then
                    Dim xmlVykazy As XmlElement = zpravaTemp.DejVnitrniXMLVykazu
                    VykazyXML(IndexVykazu - 1) = New GXMLDavkaVykazy
                    With VykazyXML(IndexVykazu - 1)
                        .IC = zpravaTemp.Ico
                        .UCS = zpravaTemp.Ico
                        .Rok = zpravaTemp.Rok
                        .Mesic = zpravaTemp.Obdobi
                        Dim vnitrniXml As XmlElement() = {zpravaTemp.DejVnitrniXMLVykazu}
                        ' Years without amounts in crowns go under IISSP, the others under Gordic,
                        ' with the same inner XML in either case.
                        If UkladatCastkyVTisicich Then
                            .IISSP = New GXMLDavkaVykazyIISSP
                            .IISSP.Any = vnitrniXml
                        Else
                            .Gordic = New GXMLDavkaVykazyGordic
                            .Gordic.Any = vnitrniXml
                        End If
                    End With
                    ' If the message has no inner XML, the slot is cleared so the batch does not
                    ' carry an empty entry.
                    If xmlVykazy Is Nothing Then
                        VykazyXML(IndexVykazu - 1) = Nothing
                    End If
                Else
                    With zpravaTemp
                        ' One file per message, named Vyk, then year, two-digit period and type,
                        ' then the trimmed request identification and the IČO. For example, year
                        ' 2014 and period 3 give "Vyk201403<type>_<id>_<ico>.xml". The False
                        ' argument overwrites a file of the same name.
                        NazevSouboru = "Vyk" & .Rok & Format(.Obdobi, "00") & .TypVykazu.ToString & _
                        "_" & Trim(TvurceVykazuPKZ.ZadankaIdentifikace) & _
                        "_" & .Ico & ".xml"
                        Dim sw As StreamWriter = New System.IO.StreamWriter(CilovaSlozka & NazevSouboru, False)
                        If Not sw Is Nothing Then
                            sw.Write(zpravaTemp.Xml)
                            sw.Close()
                            sw = Nothing
                            ' Only paths actually written are listed; this list is what gets
                            ' compressed or attached to the email.
                            SeznamSouboruBuffer.Add(CilovaSlozka & NazevSouboru)
                        End If
                    End With
                End If
            End If

            ' The builder can report an interruption on its own, and that ends the loop without
            ' asking the user.
            If TvurceVykazuPKZ.StavTvorbyVykazu = PredekTvurceVykazu.EStavTvorbyVykazu.Prerusen Then
                Exit For
            End If
            ' The stop request is honoured only after the current row is finished. Answering No
            ' clears the flag and the loop continues.
            If InterruptJobRequest Then
                If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Dotaz") = MsgBoxResult.Yes Then
                    Exit For
                Else
                    InterruptJobRequest = False
                End If
            End If
        Next radek
        ' The UI is restored the same way whether the loop finished, was stopped by the user or
        ' was interrupted by the builder.
        TvurceVykazuPKZ.ResetStavTvorbyVykazu()
        Me.btnPrerusitZpracovani.Visible = False
        Me.btnSestavit.Enabled = True
        Me.btnSaveXml.Enabled = True
        Me.btnSendEmail.Enabled = True

        ' Writes one GXML file for the whole run. The sender IČO is taken from the grid's current
        ' row, and Vykazy receives the whole array, including any Nothing slots.
        If (Nastaveni.Globalni.VykazyDoGXML And ZpusobSestaveni <> EZpusobSestaveni.JenSestavit) Then
            Dim novaDavkaXML As New GXML()
            novaDavkaXML.Davka = New GXMLDavka
            With novaDavkaXML.Davka
                .Poradi = "1"
                .Verze = "1"
                .Odesilatel = New GXMLDavkaOdesilatel
                .Odesilatel.IC = dgvVykazyPripravene.CurrentRow.Cells(1).Value
                .Data = New GXMLDavkaData

                .Vykazy = VykazyXML
            End With
            Dim xmlGZPRAS As String = TvurceXML.SerializujObjekt(novaDavkaXML, TvurceXML.ETypKSerializaci.TestZakladni, "")
            ' The name has minute precision. Two runs to the same folder within one minute get the
            ' same name, which is why the overwrite question follows. In email mode the folder is
            ' always new, so no clash occurs there.
            NazevSouboru = "GXML_" & Format(Now(), "yyyyMMddHHmm") + ".xml"
            If IO.File.Exists(CilovaSlozka & NazevSouboru) Then
                ' Declining leaves the messages built and stored, but writes no file, records no
                ' batch and sends no email, because the method exits here.
                If MsgBox("Soubor " & CilovaSlozka & NazevSouboru & ControlChars.CrLf & "už existuje" & ControlChars.CrLf & "Opravdu ho chcete přepsat?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Pozor") = MsgBoxResult.No Then
                    Cursor = Cursors.Default
                    Me.pgbPrubeh.Visible = False
                    Me.lblStatusInfo.Visible = False
                    ZobrazSeznamPripravenychVykazu()
                    MsgBox("XML výkaz sestaven, uložení do souboru bylo přerušeno", MsgBoxStyle.Exclamation, "Info")
                    Exit Sub
                End If
            End If
            Dim sw As StreamWriter = New System.IO.StreamWriter(CilovaSlozka & NazevSouboru, False)
            If Not sw Is Nothing Then
                sw.Write(xmlGZPRAS)
                sw.Close()
                sw = Nothing
                SeznamSouboruBuffer.Add(CilovaSlozka & NazevSouboru)
            End If
        End If

        ' pro odeslání emailem - přepisuji název souboru seznamu k odeslání:
        If ZpusobSestaveni = EZpusobSestaveni.SestavitOdeslatEmailem Then
            ' Underscores in the composed name become spaces just before it is handed to the email
            ' helper.
            NazevSouboruPrilohyEmailu = Replace(NazevSouboruPrilohyEmailu, "_", " ")
            ' Depending on the local setting, the message is either opened for the user to review
            ' or sent straight away. The recipient, attachments and the rest of the arguments are
            ' the same in both calls.
            If Nastaveni.Lokalni.EmailVykazuOtevritPredOdeslanim Then
                EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, "", "", NazevSouboruPrilohyEmailu, "", SeznamSouboruBuffer, EAkceEmailoveZpravy.VytvoritAOtevrit, Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Xml)
            Else
                EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, "", "", NazevSouboruPrilohyEmailu, "", SeznamSouboruBuffer, EAkceEmailoveZpravy.Odeslat, Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Xml)
            End If
            ' file buffer delete
            If Nastaveni.Lokalni.PreferovatThunderbird = False Then
                Directory.Delete(CilovaSlozka, True)
            End If

            'nastavení výkazu v databázi jako odeslaného
            For Each idZpravyVykazu As Integer In SeznamIdVykazuMimoGXML
                Dim vykaz As UcetniVykaz = (New Zprava(idZpravyVykazu)).DejVykazZpravy
                With vykaz
                    .PridejAkciVykazu(AkceVykazu.EAkceVykazu.Odeslano, .InterniCisloTypu, Nothing)
                End With

            Next idZpravyVykazu
        ElseIf (ZpusobSestaveni = EZpusobSestaveni.SestavitUlozit) Then
            ' In save mode the written files are passed to CompressUtility together with the XML
            ' output type.
            CompressUtility.CompressFilesIfChosen(SeznamSouboruBuffer, False, Nastaveni.Lokalni.TypVystupuSouboru.Xml)
        End If
        Me.Cursor = Cursors.Default
        pgbPrubeh.Visible = False
        Me.lblStatusInfo.Visible = False

        ' A batch is recorded for every run that gets this far, in any mode, and even when no
        ' message was built.
        Dim davkaVykazu As New Davka(DavkaList.VytvoritDavku(Davka.ETypDavky.ExportXML, CasVytvoreni, SeznamIdVykazuMimoGXML))

        ' Compares the messages built with the rows that were selected, so failed rows show up as
        ' the difference.
        MsgBox("Bylo sestaveno " & SeznamIdVykazuMimoGXML.Count & " XML výkazů z " & dgvVykazyPripravene.SelectedRows().Count & " vybraných řádků", vbOKOnly + vbInformation, "Info")
        ' The batch dialog opens only if the local setting asks for it and at least one message
        ' was built.
        If Nastaveni.Lokalni.UkazatDavkuSestaveni Then
            If SeznamIdVykazuMimoGXML.Count > 0 Then
                Dim frmDavka As New frmDavka
                frmDavka.StartPosition = FormStartPosition.CenterScreen
                frmDavka.Davka = davkaVykazu
                frmDavka.ShowDialog()
            End If
        End If
        ' Rebinds the grid so it shows the list as it stands after the conversion.
        ZobrazSeznamPripravenychVykazu()

    End Sub

    ''' <summary>
    ''' Rok is used only for the non-standard amount-unit check; the other checks read cboRok.Text
    ''' directly. The label starts with the GXML marker and may get the amount unit in front of it.
    ''' For example, with GXML on and crowns for a non-standard year, it reads "Částky v KORUNÁCH;
    ''' Formát GXML".
    ''' </summary>
    Private Sub IndikujZpusobSestaveni(ByVal Rok As Short)
        lblZpusobSestaveni.Visible = True
        If Nastaveni.Globalni.VykazyDoGXML Then
            lblZpusobSestaveni.Text = "Formát GXML"
        Else
            lblZpusobSestaveni.Text = ""
        End If
        If Nastaveni.Globalni.JeNestandardniRadCastek(Rok) Then
            lblZpusobSestaveni.Text = "Částky v " & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(cboRok.Text), "KORUNÁCH", "TISÍCÍCH") & IIf(Len(lblZpusobSestaveni.Text) > 0, "; ", "") & lblZpusobSestaveni.Text
        End If
        ' The lead text is exactly 36 characters, including the closing CrLf. Each
        ' Strings.Left(TextNapovedy, 36) therefore cuts the tooltip of the previous button back to
        ' this lead before the next button's wording is added. The first three branches differ
        ' only in the format named (GXML or DLE MFČR). The Else branch rebuilds the lead by hand,
        ' and its btnSestavit text has no comma.
        Dim TextNapovedy As String = "Vybrané výkazy zkonvertuje do XML," & ControlChars.CrLf
        Dim ZpravaText As String = ControlChars.CrLf & "Částky výkazu v XML zprávě: V " & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(cboRok.Text), "KORUNÁCH", "TISÍCÍCH") & ControlChars.CrLf
        If Nastaveni.Globalni.CenyDoVykazuvKc(cboRok.Text) And Nastaveni.Globalni.VykazyDoGXML Then
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát ukládaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSaveXml, TextNapovedy)
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "uloží do databáze a připraví k odeslání e-mailem" & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát odesílaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSendEmail, TextNapovedy)
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, TextNapovedy)
        ElseIf Nastaveni.Globalni.CenyDoVykazuvKc(cboRok.Text) And Not Nastaveni.Globalni.VykazyDoGXML Then
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát ukládaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSaveXml, TextNapovedy)
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "uloží do databáze a připraví k odeslání e-mailem" & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát odesílaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSendEmail, TextNapovedy)
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, TextNapovedy)
        ElseIf Not Nastaveni.Globalni.CenyDoVykazuvKc(cboRok.Text) And Nastaveni.Globalni.VykazyDoGXML Then
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát ukládaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSaveXml, TextNapovedy)
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "uloží do databáze a připraví k odeslání e-mailem" & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát odesílaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSendEmail, TextNapovedy)
            TextNapovedy = Strings.Left(TextNapovedy, 36) & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, TextNapovedy)
        Else
            TextNapovedy = "Vybrané výkazy zkonvertuje do XML," & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát ukládaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSaveXml, TextNapovedy)
            TextNapovedy = "Vybrané výkazy zkonvertuje do XML," & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "uloží do databáze a připraví k odeslání e-mailem" & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            TextNapovedy = TextNapovedy & "Formát odesílaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSendEmail, TextNapovedy)
            TextNapovedy = "Vybrané výkazy zkonvertuje do XML" & ControlChars.CrLf
            TextNapovedy = TextNapovedy & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, TextNapovedy)
        End If
    End Sub

    ''' <summary>
    ''' The settings may have changed while the form was inactive, so the label and tooltips are
    ''' recomputed on every activation.
    ''' </summary>
    Private Sub frmSestaveniXMLPKZ_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub

    Private Sub frmSestaveniXMLPKZ_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Call Helper.ZobrazTema(Me, "SestaveniXMLVykazu.htm")
    End Sub

    ''' <summary>
    ''' The base form's load logic runs first, so the year, period and selections exist before the
    ''' grid query and the label read them.
    ''' </summary>
    Private Sub frmSestaveniXMLPKZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call frm_Load(sender, e)
        Me.btnZobrazitVykaz.Visible = False
        Me.dgvVykazyPripravene.BackgroundColor = System.Drawing.Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
        ZobrazSeznamPripravenychVykazu()
        NastavHlavicku()
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub

    ''' <summary>
    ''' Rebinds the grid so it follows the base form's current IČO selection.
    ''' </summary>
    Private Sub btnUjAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUjAll.Click
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Rebinds the grid so it follows the base form's current IČO selection.
    ''' </summary>
    Private Sub btnUjNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUjNone.Click
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Reloads the list on demand, for example after statements were prepared elsewhere.
    ''' </summary>
    Private Sub btnAktualizujVykazy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAktualizujVykazy.Click
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Selecting rows is what SestavitVybrane works on, so this marks every listed statement for
    ''' conversion.
    ''' </summary>
    Private Sub btnVykazyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVykazyAll.Click
        With dgvVykazyPripravene
            For Each radek As DataGridViewRow In .Rows
                radek.Selected = True
            Next radek
        End With
    End Sub

    ''' <summary>
    ''' Clearing the selection makes SestavitVybrane stop with its "nothing selected" message.
    ''' </summary>
    Private Sub btnVykazyNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVykazyNone.Click
        With dgvVykazyPripravene
            For Each radek As DataGridViewRow In .Rows
                radek.Selected = False
            Next radek
        End With
    End Sub

    Private Sub btnSestavit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSestavit.Click
        SestavitVybrane(EZpusobSestaveni.JenSestavit)
    End Sub

    ''' <summary>
    ''' Hovering over an action button recomputes its tooltip from the current settings before it is
    ''' shown.
    ''' </summary>
    Private Sub btnSestavit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSestavit.MouseEnter
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub

    Private Sub btnSendEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click
        SestavitVybrane(EZpusobSestaveni.SestavitOdeslatEmailem)
    End Sub

    Private Sub btnSendEmail_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendEmail.MouseEnter
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub

    Private Sub btnSaveXml_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveXml.Click
        SestavitVybrane(EZpusobSestaveni.SestavitUlozit)
    End Sub

    Private Sub btnSaveXml_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveXml.MouseEnter
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub
    Private Sub lblZpusobSestaveni_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblZpusobSestaveni.MouseEnter
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub
    ''' <summary>
    ''' The base handler runs first, so its year-dependent state is updated before the label and
    ''' tooltips are recomputed.
    ''' </summary>
    Private Sub cboRok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged
        MyBase.cboRok_SelectedIndexChanged(sender, e)
        IndikujZpusobSestaveni(cboRok.Text)
    End Sub

    ''' <summary>
    ''' Reads the hidden id from column 0 of the current row; without a current row nothing happens.
    ''' </summary>
    Private Sub btnZobrazitVykaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZobrazitVykaz.Click

        If Me.dgvVykazyPripravene.CurrentRow Is Nothing Then Exit Sub
        Dim IdUcetText As Object = Me.dgvVykazyPripravene.CurrentRow.Cells(0).Value
        Dim IdUcetVykaz As Integer = CInt(IdUcetText)
        FormController.UcetniVykazZobrazit(IdUcetVykaz)
    End Sub

    Private Sub dgvVykazyPripravene_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVykazyPripravene.DoubleClick
        btnZobrazitVykaz_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The count label is refreshed on add, remove and selection change, so it stays correct
    ''' through rebinds and manual selection.
    ''' </summary>
    Private Sub dgvVykazyPripravene_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvVykazyPripravene.RowsAdded
        lblPocetVykazy.Text = mdiMain.DejPoctyRadku(dgvVykazyPripravene, "vybráno")
    End Sub

    Private Sub dgvVykazyPripravene_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvVykazyPripravene.RowsRemoved
        lblPocetVykazy.Text = mdiMain.DejPoctyRadku(dgvVykazyPripravene, "vybráno")
    End Sub

    Private Sub dgvVykazyPripravene_SelectionChanged(sender As Object, e As EventArgs) Handles dgvVykazyPripravene.SelectionChanged
        lblPocetVykazy.Text = mdiMain.DejPoctyRadku(dgvVykazyPripravene, "vybráno")
    End Sub
End Class
