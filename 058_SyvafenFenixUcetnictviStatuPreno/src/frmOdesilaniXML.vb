''' <summary>
''' A form that takes the reports selected in the grid, wraps each into a communication envelope and
''' then, depending on the button pressed, saves the plain envelope XML, saves an encrypted .xm6
''' file with a .SHA hash beside it, or sends the envelope to CSÚIS. All three buttons run
''' ZpracovatVybrane. It gets credentials first (a CSÚIS certificate or a UID, password and AES key
''' read from a zip), then walks the selected rows. For each row it builds the envelope through
''' OdesilacVykazu, checks that the organisation files that report type, and calls the matching save
''' or send routine. The run ends with a summary, an optional batch dialog and a reload of the grid.
''' Credentials are kept in the form's fields, so later runs in the same form reuse them.
''' </summary>
Public Class frmOdesilaniXML
    Inherits Syvafen.Fenix.UcetnictviStatuPrenosy.frmPredekZpracVykazu

    Private WsUid As String = ""
    Private WsPwd As String = ""
    Private AESkey As Byte()
    Private CsuisCertifikat As System.Security.Cryptography.X509Certificates.X509Certificate2

    ''' <summary>
    ''' Always returns True to the base form, which reads this property as a fixed setting of this
    ''' form.
    ''' </summary>
    Public Overrides ReadOnly Property TypyVcetnePkzVykaz() As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' The base form calls this to refill its list, and here that means reloading the grid of
    ''' messages ready to send.
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        ZobrazSeznamZpravKOdeslani()
    End Sub
    Protected Overrides Sub NaplnAZobrazUcetniJednotky()
        ' The cboSor choice is used as a filter only while the combo is enabled and has a
        ' selection. Otherwise Nothing is passed and only the text filter applies.
        If cboSor.Enabled And Not cboSor.SelectedItem Is Nothing Then
            dgvUcetniJednotky.DataSource = Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ(cboSor.SelectedItem, txtFiltrUJ.Text)
        Else
            dgvUcetniJednotky.DataSource = Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ(Nothing, txtFiltrUJ.Text)
        End If
        lblPocetUj.Text = mdiMain.DejPoctyRadku(dgvUcetniJednotky, "")

        With dgvUcetniJednotky
            ' Width is set only when binding produced columns, so an empty data source does not
            ' fail on Columns(0).
            If .ColumnCount > 0 Then .Columns(0).Width = 90
        End With
    End Sub

    Private Sub ZobrazSeznamZpravKOdeslani()
        ' Filters by the year and period combos and by the type and IČO lists from the base form.
        ' The column layout is applied again after each bind, because binding rebuilds the
        ' columns.
        dgvVykazyKOdeslani.DataSource = Bussines.ZpravaList.DejSeznamZpravPripravenychKOdeslani(cboRok.Text, cboObdobi.Text, DejSeznamVybranychTypu, DejSeznamVybranychIc)
        NastavHlavicku()
    End Sub

    Private Sub NastavHlavicku()
        ' Assumes the bound list has at least ten columns in a fixed order. Column 0 holds the
        ' message id used by UkazatXMLSoubor and the processing loop, and columns 1 to 4 are the
        ' year, period, IČO and type that the status text reads.
        With dgvVykazyKOdeslani
            .RowHeadersVisible = False  'false - vypne zobrazení levého úzkého sloupečku
            .Columns(0).Visible = False
            With .Columns(1) : .Width = 40 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : End With

            With .Columns(2) : .Width = 36 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .HeaderText = "Období" : End With
            With .Columns(3) : .Width = 56 : .HeaderText = "IČO" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : End With
            With .Columns(4) : .Width = 36 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .HeaderText = "Typ" : End With
            .Columns(5).Visible = False
            With .Columns(6) : .Width = 100 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .HeaderText = "XML vytvořeno" : End With
            With .Columns(7) : .Width = 112 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .HeaderText = "Vytvořil" : End With
            .Columns(8).Visible = False
            .Columns(9).Visible = False
        End With
    End Sub

    Private Sub UkazatXMLSoubor()
        If dgvVykazyKOdeslani.CurrentRow Is Nothing = False Then
            ' Passes the id from hidden column 0 of the current row. Nothing happens when no row
            ' is current.
            frmXMLVykaz.ZobrazXmlVykaz(dgvVykazyKOdeslani.CurrentRow.Cells(0).Value, True)
        End If
    End Sub

    ''' <summary>
    ''' The numeric values matter: the credential step runs for every mode except 1, and the folder
    ''' prompt runs for every mode except 3.
    ''' </summary>
    Private Enum EZpusobZpracovani
        JenUlozitObalku = 1
        UlozitZasifrovane = 2
        OdeslatZasifrovane = 3
    End Enum

    Private Sub ZpracovatVybrane(ByVal Zpusob As EZpusobZpracovani)
        ' StatusPruzkum is raised at every step so that the error message in the Catch names the
        ' last checkpoint reached before the exception.
        Dim StatusPruzkum As Integer = 0
        Try
            Dim PocetVybranychVykazu As Integer = dgvVykazyKOdeslani.SelectedRows.Count
            StatusPruzkum = 1
            Dim DetskyFtp As String = ""

            If PocetVybranychVykazu = 0 Then
                MsgBox("Nejsou vybrány žádné výkazy k sestavení", MsgBoxStyle.Information, "Upozornění")
                Exit Sub
            End If
            StatusPruzkum = 2

            ' Saving only the plain envelope needs no credentials. The other two modes need either
            ' the active certificate or the UID and password.
            If Zpusob <> EZpusobZpracovani.JenUlozitObalku Then
                'Pokud není certifikát, mám si zjistit UID+PWD uložené v souboru
                If Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni = True Then
                    If WsPripojovac.DejPripojovaciUdaje(CsuisCertifikat) = False Then
                        MsgBox("Certifikát pro přístup do CSÚIS není k dispozici, nelze pokračovat!", MsgBoxStyle.Critical, "Pozor")
                        Exit Sub
                    End If
                Else
                    ' The zip is read only while WsUid is still empty, so the UID, password and
                    ' AES key stay in the fields for later runs of this form.
                    If WsUid = "" Then
                        Dim DetskyZip As String = WsPripojovac.GetPersonalCodesStoragePath(DetskyFtp)
                        StatusPruzkum = 3
                        If WsPripojovac.ZjistiOsobniUdajeZeZip(DetskyZip, DetskyFtp, WsUid, WsPwd, AESkey) = False Then
                            MsgBox("Osobní přístupové údaje se nepodařilo zjistit, nelze pokračovat!", MsgBoxStyle.Critical, "Pozor")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            StatusPruzkum = 4

            Dim AdresarProXML As String = ""
            ' Only the two save modes ask for a folder. An empty result is taken as a cancel and
            ' ends the run before any envelope is created.
            If Zpusob <> EZpusobZpracovani.OdeslatZasifrovane Then
                StatusPruzkum = 5
                AdresarProXML = Ukladac.VyberSlozkuProUkladaniXml()
                StatusPruzkum = 6
                If AdresarProXML = "" Then Exit Sub
            End If

            StatusPruzkum = 7

            mdiMain.Refresh()
            Me.Refresh()

            Dim Pozice As Integer = 0
            pgbPrubeh.Visible = True
            Cursor = Cursors.WaitCursor
            lblStatusInfo.Visible = True
            StatusPruzkum = 8
            Refresh()

            Dim ListIdNR As New List(Of Integer)

            Dim DatumZpracovani As Date = Now()
            StatusPruzkum = 9
            Dim OV As Bussines.OdesilacVykazu
            ' This uses the same certificate or UID/password choice as the credential step. The
            ' OdesilacVykazu built here is reused for every row.
            If Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni = True Then
                OV = New Bussines.OdesilacVykazu(CsuisCertifikat)
            Else
                OV = New Bussines.OdesilacVykazu(WsUid, WsPwd, AESkey)
            End If
            StatusPruzkum = 10
            Dim ZodpOsoba As Bussines.ZodpovednaOsoba = Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba
            StatusPruzkum = 11
            ' The responsible-person checks come after the credentials and folder prompts. So a
            ' user who is not a responsible person, or is inactive, still sees those prompts
            ' before being stopped.
            If ZodpOsoba Is Nothing Then
                Cursor = Cursors.Default
                pgbPrubeh.Visible = False
                lblStatusInfo.Visible = False
                MsgBox("Přihlášená osoba <" & Bussines.PrihlasenaOsobaUSP.UzivatelFx.Login & "> není Zodpovědnou osobou" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nelze zpracovat výkazy", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If

            StatusPruzkum = 12
            If Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni = True Then
                Cursor = Cursors.Default
                pgbPrubeh.Visible = False
                lblStatusInfo.Visible = False
                MsgBox("Přihlášená zodpovědná osoba " & Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If
            StatusPruzkum = 13

            Dim ZprPrenesena As String = ""
            Dim ZprNePrenesena As String = ""
            ' During the loop only the interrupt button is active, and all three start buttons are
            ' disabled, so a second run cannot start while DoEvents processes clicks.
            btnPrerusitZpracovani.Visible = True
            btnJenUlozitObalku.Enabled = False
            btnSifrovatUlozit.Enabled = False
            btnSifrovatOdeslat.Enabled = False
            InterruptJobRequest = False
            For Each RadekVyk As DataGridViewRow In dgvVykazyKOdeslani.SelectedRows
                StatusPruzkum = 14
                Pozice += 1
                btnPrerusitZpracovani.Refresh()
                Refresh()
                Application.DoEvents()
                ' Progress is proportional to the row position. With Maximum 100 and 4 selected
                ' rows the bar reads 25, 50, 75 and 100.
                pgbPrubeh.Value = (pgbPrubeh.Maximum * Pozice) / PocetVybranychVykazu
                StatusPruzkum = 15

                lblStatusInfo.Text = "Zpracovává se XML výkaz: " & RadekVyk.Cells(4).Value.ToString() & " pro IČO " & RadekVyk.Cells(3).Value & " na období " & RadekVyk.Cells(2).Value & "/" & RadekVyk.Cells(1).Value
                StatusPruzkum = 16
                lblStatusInfo.Refresh()

                Dim IdNR As Integer = RadekVyk.Cells(0).Value
                ' The envelope is created from the message id in column 0 before the organisation
                ' check. The check then needs the envelope's Ico, year and type, which are loaded
                ' from the id returned here.
                Dim IdKO As Integer = OV.VlozZpravuDoKomunikacniObalky(IdNR, ZodpOsoba)
                StatusPruzkum = 17
                Dim OBKL As New Bussines.Obalka(IdKO)
                StatusPruzkum = 18
                Dim Spolecnost As New Bussines.UcetniJednotka(Val(OBKL.Ico))
                StatusPruzkum = 19
                ' Only organisations that compile this report type for the envelope's year are
                ' saved or sent. Others get a line in ZprNePrenesena naming the organisation type.
                If Spolecnost.OrganizaceSestavujeTypVykazuACast(OBKL.Zprava.Rok, OBKL.TypVykazu, 0) Then
                    StatusPruzkum = 20
                    Select Case Zpusob
                        Case EZpusobZpracovani.JenUlozitObalku
                            StatusPruzkum = 21
                            UlozitSouborXmlObalka(AdresarProXML, OBKL) 'Uložím obálku XML pro odeslání Klientem aplikace
                            StatusPruzkum = 22
                        Case EZpusobZpracovani.UlozitZasifrovane
                            StatusPruzkum = 23
                            ' The AESkey field is passed along, but the shown overload of
                            ' UlozitSouborSifrovanyXM6 encrypts through OV.DejSifrujObalku and
                            ' does not read it.
                            UlozitSouborSifrovanyXM6(AdresarProXML, OBKL, OV, AESkey) 'Uložím zašifrovanou obálku pro ruční odeslání
                            StatusPruzkum = 24
                        Case EZpusobZpracovani.OdeslatZasifrovane
                            StatusPruzkum = 25 'Vložím obálku do CSUIS
                            ' With a certificate the envelope is sent as it is. Otherwise the
                            ' sender encrypts it first with the UID/password credentials it was
                            ' built with.
                            If Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni = True Then
                                OV.OdeslatObalku(OBKL)
                            Else
                                OV.ZasifrovatAOdeslatObalku(OBKL)
                            End If
                            StatusPruzkum = 26

                            If Bussines.Nastaveni.Globalni.WsSleep > 0 Then
                                ' WsSleep is in seconds and one tick is 100 ns. For example,
                                ' WsSleep 2 waits 20,000,000 ticks, polling every 100 ms with
                                ' DoEvents so the form stays responsive between sends.
                                Dim KonecCekani As Object = Now().Ticks + Bussines.Nastaveni.Globalni.WsSleep * 10000000L
                                Do
                                    Threading.Thread.Sleep(100)
                                    Application.DoEvents()
                                Loop Until Now().Ticks > KonecCekani
                            End If

                            ' This makes the summary read "Bylo zkompletováno a odesláno N ..."
                            ' once at least one envelope was sent.
                            ZprPrenesena = "a odesláno "
                            StatusPruzkum = 27
                    End Select
                    StatusPruzkum = 28
                    ' The list collects the envelope ids returned by
                    ' VlozZpravuDoKomunikacniObalky, not the message ids from the grid. Skipped
                    ' rows are not added.
                    ListIdNR.Add(IdKO)
                    StatusPruzkum = 29
                Else
                    StatusPruzkum = 30
                    ZprNePrenesena = ZprNePrenesena & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Výkaz" & OBKL.TypVykazu.ToString & " pro IČO " & RadekVyk.Cells(3).Value & " nebyl zpracován - organizace typu """ & Bussines.UcetniJednotka.DejNazevTypuOrganizace(Spolecnost.DejTypOrganizace(OBKL.Zprava.Rok)) & """ uvedený typ výkazu nepředává."
                    StatusPruzkum = 31
                End If
                StatusPruzkum = 32
                ' The interrupt request is checked only after a row is finished. Answering No
                ' clears the flag and processing goes on with the next row.
                If InterruptJobRequest = True Then
                    If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Dotaz") = MsgBoxResult.Yes Then
                        Exit For
                    Else
                        InterruptJobRequest = False
                    End If
                End If
                StatusPruzkum = 33
            Next
            ' The UI is restored before the batch record and the dialogs, so the form is usable
            ' again when the summary appears.
            UkoncitZobrazeniZpracovani()
            StatusPruzkum = 34

            'Vložení nastaveních údajů do zpravy typu Davka pro potřeby zobrazení náhledu na tisk a tisk
            Dim Davka As New Bussines.Davka(Bussines.DavkaList.VytvoritDavku(Bussines.Davka.ETypDavky.Zpracovani, DatumZpracovani, ListIdNR))

            'informace na závěr zpracování a uložení XML dávek
            StatusPruzkum = 35
            ' Compares processed envelopes with the selected rows. For example, 5 selected rows
            ' with 1 skipped organisation gives "4 XML výkazů z 5".
            Dim InfoText As String = "Bylo zkompletováno " & ZprPrenesena & ListIdNR.Count & " XML výkazů z " & dgvVykazyKOdeslani.SelectedRows.Count & " vybraných řádků."
            StatusPruzkum = 36
            If ZprNePrenesena <> "" Then InfoText = InfoText & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ZprNePrenesena
            StatusPruzkum = 37
            MsgBox(InfoText, MsgBoxStyle.Information, "Info")

            StatusPruzkum = 38
            ' The batch dialog opens only when the local setting asks for it and at least one
            ' envelope was processed.
            If Bussines.Nastaveni.Lokalni.UkazatDavkuZpracovani = True Then
                StatusPruzkum = 39
                If ListIdNR.Count > 0 Then
                    Dim frmD As New frmDavka
                    frmD.StartPosition = FormStartPosition.CenterScreen
                    frmD.Davka = Davka
                    frmD.ShowDialog()
                End If
            End If

            StatusPruzkum = 40
            ' Reloads the grid with the current year, period, type and IČO filters once the run is
            ' done.
            ZobrazSeznamZpravKOdeslani()
            StatusPruzkum = 41
        Catch x As Exception
            ' Any exception restores the UI and reports the last checkpoint, and any rows finished
            ' before it keep the results already written.
            UkoncitZobrazeniZpracovani()
            MessageBox.Show("Došlo k chybě při pokusu o zpracování vybraných výkazů:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kontrolní bod: " & StatusPruzkum & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & x.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the busy state of a processing run: the start buttons are enabled again and the
    ''' progress display is hidden.
    ''' </summary>
    Private Sub UkoncitZobrazeniZpracovani()
        btnPrerusitZpracovani.Visible = False
        btnJenUlozitObalku.Enabled = True
        btnSifrovatUlozit.Enabled = True
        btnSifrovatOdeslat.Enabled = True
        Cursor = Cursors.Default
        pgbPrubeh.Visible = False
        lblStatusInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the envelope by id and delegates to the overload that takes the envelope object.
    ''' </summary>
    Private Sub UlozitSouborXmlObalka(ByVal AdresarProXML As String, ByVal IdObalky As Integer)
        Dim obalka As New Bussines.Obalka(IdObalky)
        UlozitSouborXmlObalka(AdresarProXML, obalka)
    End Sub
    Private Sub UlozitSouborXmlObalka(ByVal AdresarProXML As String, ByVal Obalka As Bussines.Obalka)
        Dim NazevSouboruObalky As String
        Dim XmlObalky As String = Obalka.XmlObalka
        ' The file holds the envelope XML as returned by
        ' TvurceXML.VyjmoutIdentifikatorCelistvosti, not the stored XmlObalka text.
        XmlObalky = Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.TvurceXML.VyjmoutIdentifikatorCelistvosti(XmlObalky)
        With Obalka.Zprava
            ' The name joins folder, year, two-digit period, type name and IČO with no separators.
            ' For example, period 3 gives "03". The folder string is joined as it is, so the file
            ' lands inside it only when it ends with a path separator.
            NazevSouboruObalky = AdresarProXML & .Rok & Format(.Obdobi, "00") & .TypVykazu.ToString & .Ico & ".xml"
        End With

        ' False means an existing file of the same name is overwritten.
        Dim SouborObalky As New IO.StreamWriter(NazevSouboruObalky, False)
        If SouborObalky Is Nothing = False Then
            SouborObalky.Write(XmlObalky)
            SouborObalky.Close()
            SouborObalky = Nothing

            'Výkaz se připravuje, vkládá se xml do Obálky
            If Obalka.Stav = Bussines.Obalka.EStavObalky.NeplatnaXML Or Obalka.Stav > 5 Then
                Obalka.SetStavObalky(Bussines.Obalka.EStavObalky.XmlVlozeno)
            End If

            '*** Zapis udalosti o vytvoreni XML souboru
            With Obalka.Zprava
                Bussines.UdalostList.ZapisUdalost("Uložen XML soubor typu " & .TypVykazu.ToString() & " pro IČO " & .Ico & " na období " & .Obdobi & "/" & .Rok & " do " & NazevSouboruObalky, Bussines.Udalost.ETypUdalosti.Podrobna, .Ico)
            End With

            'zápis do akcí výkazu
            Dim Vykaz As Bussines.UcetniVykaz = Obalka.Zprava.DejVykazZpravy
            ' A report action is recorded only when the message resolves to a report.
            If Vykaz Is Nothing = False Then
                Vykaz.PridejAkciVykazu(Bussines.AkceVykazu.EAkceVykazu.UlozitXML, Vykaz.InterniCisloTypu, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the envelope by id and delegates to the overload that takes the envelope object.
    ''' </summary>
    Private Sub UlozitSouborSifrovanyXM6(ByVal AdresarProXML As String, ByVal IdObalky As Integer, ByVal OV As Bussines.OdesilacVykazu, ByVal AesKey As Byte())
        Dim obalka As New Bussines.Obalka(IdObalky)
        UlozitSouborSifrovanyXM6(AdresarProXML, obalka, OV, AesKey)
    End Sub
    Private Sub UlozitSouborSifrovanyXM6(ByVal AdresarProXML As String, ByVal Obalka As Bussines.Obalka, ByVal OV As Bussines.OdesilacVykazu, ByVal AesKey As Byte())
        Dim IdKO As Integer = Obalka.Id
        ' The encrypted envelope bytes come from the sender, and the .xm6 file stores them as
        ' Base64 text.
        Dim SifrovanaObalka As String = Convert.ToBase64String(OV.DejSifrujObalku(IdKO))

        Dim NazevSouboruObalky As String
        With Obalka.Zprava
            NazevSouboruObalky = AdresarProXML & .Rok & Format(.Obdobi, "00") & .TypVykazu.ToString & .Ico & ".xm6"
        End With

        'nazev.xm6
        Dim SouborObalky As New IO.StreamWriter(NazevSouboruObalky, False)
        If SouborObalky Is Nothing = False Then
            SouborObalky.Write(SifrovanaObalka)
            SouborObalky.Close()
            SouborObalky = Nothing

            ' The hash is computed over the .xm6 file as written to disk, so it covers the Base64
            ' text and not the raw encrypted bytes.
            Dim oFS As New IO.FileStream(NazevSouboruObalky, IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim oSHA256 As New System.Security.Cryptography.SHA256Managed()
            Dim Hash() As Byte = oSHA256.ComputeHash(oFS)

            Dim NazevSouboruSHA = Replace(NazevSouboruObalky, ".xm6", ".SHA")
            ' The .SHA file holds the 32 raw bytes of the SHA-256 digest, not a hex string.
            Dim SouborSHA As New IO.BinaryWriter(IO.File.OpenWrite(NazevSouboruSHA))
            SouborSHA.Write(Hash)
            SouborSHA.Close()

            oFS.Close()

            With Obalka.Zprava
                Bussines.UdalostList.ZapisUdalost("Uložen šifrovaný XM6 soubor typu " & .TypVykazu.ToString() & " pro IČO " & .Ico & " na období " & .Obdobi & "/" & .Rok & " do " & NazevSouboruObalky, Bussines.Udalost.ETypUdalosti.Podrobna, .Ico)
                ' Unlike the plain XML save, this path also records an envelope action that
                ' carries the full file path.
                Obalka.PridatAkciObalky(Bussines.AkceObalky.ETypAkce.UlozitObalku_Zai, NazevSouboruObalky)
            End With

            'zápis do akcí výkazu
            Dim Vykaz As Bussines.UcetniVykaz = Obalka.Zprava.DejVykazZpravy
            If Vykaz Is Nothing = False Then
                Vykaz.PridejAkciVykazu(Bussines.AkceVykazu.EAkceVykazu.UlozitZaifrovaneXM6, Vykaz.InterniCisloTypu, Nothing)
            End If

            ' Same rule as for the plain envelope: only NeplatnaXML or a state above 5 becomes XM6Ulozeno,
            ' and only after the action records are written.
            If Obalka.Stav = Bussines.Obalka.EStavObalky.NeplatnaXML Or Obalka.Stav > 5 Then
                Obalka.SetStavObalky(Bussines.Obalka.EStavObalky.XM6Ulozeno)
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 on the form opens the help topic for sending to CSÚIS.
    ''' </summary>
    Private Sub frmOdesilaniXML_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "OdesilaniCSUIS.htm")
    End Sub

    Private Sub frmSestaveniXML_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The base load logic runs first, and the responsible-person check follows it.
        MyBase.frm_Load(sender, e)
        If Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba Is Nothing Then
            MsgBox("K této funkci má přístup pouze registrovaná Zodpovědná Osoba", MsgBoxStyle.Exclamation, "Pozor")
            Hide()
        End If

        dgvVykazyKOdeslani.BackgroundColor = Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)

        ZobrazSeznamZpravKOdeslani()
        NastavHlavicku()


        ' With a certificate, envelopes are sent without local encryption, so the encrypt-and-save
        ' button is hidden and the send button is relabelled to match.
        If Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni = True Then
            btnSifrovatUlozit.Visible = False

            btnSifrovatOdeslat.Text = "Odeslat"
            ttpToolTip.SetToolTip(btnSifrovatOdeslat, "Vloží vybrané XML výkazy do komunikační obálky" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a výsledek odešle do CSÚIS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(určeno k přímému odeslání)")
        Else
            btnSifrovatUlozit.Visible = True
            btnSifrovatOdeslat.Text = "Zašifrovat a odeslat"
            ttpToolTip.SetToolTip(btnSifrovatOdeslat, "Vloží vybrané XML výkazy do komunikační obálky, zašifruje" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a výsledek odešle do CSÚIS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(určeno k přímému odeslání)")
        End If


    End Sub

    Private Sub btnJenUlozitObalku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJenUlozitObalku.Click
        ZpracovatVybrane(EZpusobZpracovani.JenUlozitObalku)
    End Sub

    Private Sub btnSifrovatUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSifrovatUlozit.Click
        ZpracovatVybrane(EZpusobZpracovani.UlozitZasifrovane)
    End Sub

    Private Sub btnSifrovatOdeslat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSifrovatOdeslat.Click
        ZpracovatVybrane(EZpusobZpracovani.OdeslatZasifrovane)
    End Sub

    Private Sub btnUkazatXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUkazatXML.Click
        UkazatXMLSoubor()
    End Sub

    Private Sub btnVykazyNone_Click(sender As Object, e As EventArgs) Handles btnVykazyNone.Click
        With dgvVykazyKOdeslani
            For Each RadekVyk As DataGridViewRow In .Rows
                RadekVyk.Selected = False
            Next
        End With
    End Sub

    Private Sub btnVykazyAll_Click(sender As Object, e As EventArgs) Handles btnVykazyAll.Click
        With dgvVykazyKOdeslani
            For Each RadekVyk As DataGridViewRow In .Rows
                RadekVyk.Selected = True
            Next
        End With
    End Sub

    ''' <summary>
    ''' The attribute only raises a compiler warning (False), so the handler still compiles and
    ''' still reloads the grid when the button is clicked.
    ''' </summary>
    <Obsolete("Zneviditelněno", False)>
    Private Sub btnAktualizujVykazy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualizujVykazy.Click
        ZobrazSeznamZpravKOdeslani()
    End Sub

    ''' <summary>
    ''' The count label is refreshed on rows added, rows removed and selection change, so it stays
    ''' current after reloads and selection changes.
    ''' </summary>
    Private Sub dgvVykazyKOdeslani_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvVykazyKOdeslani.RowsAdded
        lblPoctyKOdeslani.Text = mdiMain.DejPoctyRadku(dgvVykazyKOdeslani, "vybráno")
    End Sub

    Private Sub dgvVykazyKOdeslani_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvVykazyKOdeslani.RowsRemoved
        lblPoctyKOdeslani.Text = mdiMain.DejPoctyRadku(dgvVykazyKOdeslani, "vybráno")
    End Sub

    Private Sub dgvVykazyKOdeslani_SelectionChanged(sender As Object, e As EventArgs) Handles dgvVykazyKOdeslani.SelectionChanged
        lblPoctyKOdeslani.Text = mdiMain.DejPoctyRadku(dgvVykazyKOdeslani, "vybráno")
    End Sub
End Class
