' A Windows form that lists report envelopes filtered by year, period, report types, accounting
' units, state and optionally one day, and lets the user view, save, encrypt or send the selected
' envelope to CSÚIS and read processing messages back from its inbox. Filter changes call
' ZobrazSeznamObalek, which binds dgvObalky and then runs dgvObalky_SelectionChanged; that handler
' fills the actions panel and the messages panel for the current row. Every other method relies on
' the grid's column positions: 0 Id, 1 IČO, 2 type, 5 state. Credentials, the certificate and the
' inbox message list are kept in fields and shared across button clicks. The send and encrypt
' paths fetch credentials only while those fields are still empty.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.Reflection
Imports System.Threading

Public Class frmObalkaSeznam

    ' Načte data z registru
    Private MAX_ROW_TO_COMPUTE As Integer = CInt(Val(Registr.CtiReg(My.Application.Info.AssemblyName, "MaxRadkuObalky", "10", "")))
    ''' <summary>
    ''' Cached web-service login, password and AES key. ZasifrovatAUlozit and OdeslatDoCsuis read
    ''' them from the personal-codes zip only while WsUid is empty or AESkey is Nothing.
    ''' </summary>
    Private WsUid As String = ""
    Private WsPwd As String = ""
    ''' <summary>
    ''' Used instead of login and password when PrihlasenaOsobaUSP.CertifikatCsuisAktivni is set;
    ''' OdeslatDoCsuis keeps a loaded certificate for later sends.
    ''' </summary>
    Private CsuisCertifikat As X509Certificate2 = Nothing
    Private AESkey As Byte()
    ''' <summary>
    ''' Inbox messages of the selected envelope, also the data source of dgvZpravy.
    ''' btnDetailZpravy_Click indexes it by the grid's current row index, so list and grid must stay
    ''' in the same order.
    ''' </summary>
    Private SeznamZprav As List(Of InboxStavZpracovani)
    Private VybranaObalkaRadek As Integer
    ''' <summary>
    ''' Id of the envelope whose details are shown. dgvObalky_SelectionChanged reloads the panels
    ''' only when the current row's Id differs, and dgvObalky_RowsRemoved resets it to 0 to force a
    ''' reload.
    ''' </summary>
    Private VybranaObalkaId As Long
    ''' <summary>
    ''' Gate for ZobrazSeznamObalek when there are more units than MAX_ROW_TO_COMPUTE;
    ''' btnNaplnitSeznamObalek_Click raises it for a single fill.
    ''' </summary>
    Private PovolitPlneniSeznamu As Boolean = False

#Region " CONSTRUKTORY A INICIALIZACE "

    Public Sub New()

        ' Inicializace komponent formuláře
        InitializeComponent()

        ' Inicializace seznamu zpráv z inboxu
        Me.SeznamZprav = New List(Of InboxStavZpracovani)()

        Me.VybranaObalkaId = 0

        ' Nastaví výchozí stáří zpráv z inboxu
        Me.cboVytoreniZpravy.SelectedIndex = 1 'posledních 7 dní

        'Naplní seznam stavů, podle kterých se filtruje seznam obálek
        Me.cboStavObalky.Items.Clear()
        ' The position of each entry is passed unchanged as the state filter to
        ' ObalkaList.DejSeznamObalek. Reordering or inserting entries changes which filter each
        ' item selects unless that call changes with it.
        Me.cboStavObalky.Items.Add("< Všechny stavy >")
        Me.cboStavObalky.Items.Add("OK - ZPRACOVÁNA ÚSPĚŠNĚ v CSÚIS")
        Me.cboStavObalky.Items.Add("Chyba při zpracování v CSÚIS")
        Me.cboStavObalky.Items.Add("Ve zpracování CSÚIS")
        Me.cboStavObalky.Items.Add("ODESLÁNA do CSÚIS")
        Me.cboStavObalky.Items.Add("Chyba při odesílání do CSÚIS")
        Me.cboStavObalky.Items.Add("V zašifrovaném souboru")
        Me.cboStavObalky.Items.Add("Zašifrována")
        Me.cboStavObalky.Items.Add("Uložena do souboru")
        Me.cboStavObalky.Items.Add("VYTVOŘENA")
        ' Assigning SelectedIndex raises cboStavObalky_SelectedIndexChanged, whose CanFocus check
        ' keeps it from loading the list before the form is shown.
        Me.cboStavObalky.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Indikátor výběru typů včetně PKZ výkazu
    ''' </summary>
    Public Overrides ReadOnly Property TypyVcetnePkzVykaz() As Boolean
        Get
            TypyVcetnePkzVykaz = True
        End Get
    End Property

    ''' <summary>
    ''' Naplní seznam obálek
    ''' </summary>
    Friend Overrides Sub NaplnSeznam()
        'Spustí naplnění seznamu
        ZobrazSeznamObalek()
    End Sub

    ''' <summary>
    ''' Naplní a zobrazí seznam účetních jednotek
    ''' </summary>
    Protected Overrides Sub NaplnAZobrazUcetniJednotky()

        ' The selected cboSor item narrows the unit list only while the combo is enabled and has a
        ' selection; otherwise Nothing is passed in its place, together with the text filter.
        If Me.cboSor.Enabled And Not cboSor.SelectedItem Is Nothing Then
            Me.dgvUcetniJednotky.DataSource = PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ(Me.cboSor.SelectedItem, Me.txtFiltrUJ.Text)
        Else
            Me.dgvUcetniJednotky.DataSource = PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ(Nothing, Me.txtFiltrUJ.Text)
        End If

        Me.lblPocetUj.Text = mdiMain.DejPoctyRadku(Me.dgvUcetniJednotky, "")
        With Me.dgvUcetniJednotky

            'Nastavení šířky sloupce
            If .ColumnCount > 0 Then .Columns(0).Width = 90

        End With
    End Sub

    ''' <summary>
    ''' Zobrazí seznam všech vytvořených obálek pro zadané období
    ''' </summary>
    Private Sub ZobrazSeznamObalek()

        Me.Cursor = Cursors.WaitCursor

        ' Example with the default threshold 10: twelve units show the fill button and leave the
        ' grid as it was. They also clear PovolitPlneniSeznamu, unless the button was already
        ' visible. Ten or fewer units hide the button and allow filling every time.
        If Me.dgvUcetniJednotky.Rows.Count > MAX_ROW_TO_COMPUTE Then
            ' Checking Visible first keeps a True flag set by btnNaplnitSeznamObalek_Click alive
            ' for the call that click makes, because the button is already visible then.
            If Not Me.btnNaplnitSeznamObalek.Visible Then Me.PovolitPlneniSeznamu = False
            Me.lblNaplnSeznamIndikator.Visible = True
            Me.btnNaplnitSeznamObalek.Visible = True
            Me.btnNaplnitSeznamObalek.Enabled = True
        Else
            Me.lblNaplnSeznamIndikator.Visible = False
            Me.btnNaplnitSeznamObalek.Visible = False
            Me.PovolitPlneniSeznamu = True
        End If

        ' Pokud není povoleno plnění seznamu, končíme
        If Not Me.PovolitPlneniSeznamu Then

            ' The cursor is restored here because the early return skips the reset further down.
            Me.Cursor = Cursors.Default

            Return

        End If

        With Me.dgvObalky

            ' Managed grid 
            .RowHeadersVisible = False
            ' Columns are built by hand below, so automatic generation is off. Columns.Clear drops
            ' those of the previous fill before rebinding.
            .AutoGenerateColumns = False
            .Columns.Clear()

            Dim PodleStavu As Integer = Me.cboStavObalky.SelectedIndex

            ' IIf returns Object. When chkJenDatum is unchecked, Nothing is passed in the date
            ' argument instead of the picker value.
            .DataSource = ObalkaList.DejSeznamObalek(Me.cboRok.Text, Me.cboObdobi.Text, Me.DejSeznamVybranychTypu, Me.DejSeznamVybranychIc, PodleStavu, IIf(Me.chkJenDatum.Checked, Me.dtpFiltrDen.Value, Nothing))

            'Nastaví sloupce gridu - id
            PridejSloupec("Id", "Id", 30, DataGridViewContentAlignment.MiddleCenter)

            'Nastaví sloupce gridu - IČO UJ
            PridejSloupec("IČO", "Ico", 70, DataGridViewContentAlignment.MiddleCenter)

            'Nastaví sloupce gridu - typ výkazu
            PridejSloupec("Typ", "TypVykazu", 54, DataGridViewContentAlignment.MiddleCenter)

            'Nastaví sloupce gridu - Zodpovědná osoba
            PridejSloupec("Vytvořil", "ZO", 105, DataGridViewContentAlignment.MiddleCenter)

            'Nastaví sloupce gridu - datum
            PridejSloupec("Vytvořeno", "DatumCas", 75, DataGridViewContentAlignment.MiddleCenter)

            'Nastaví sloupce gridu - stav
            PridejSloupec("Stav zpracování", "Stav", 75, DataGridViewContentAlignment.MiddleLeft)

            'Nastavení šířky sloupce
            .Columns(0).Width = .Columns(0).MinimumWidth
            ' The order in which PridejSloupec adds columns fixes the cell indexes used across
            ' this form: 0 = Id (narrowed to its minimum width), 1 = IČO, 2 = type, 5 = state. This width
            ' overrides the 70 given above.
            .Columns(1).Width = 60

            ' This only draws the descending arrow on the created-date header; it does not reorder
            ' the rows. The column is found by the name given to PridejSloupec, so that name and
            ' this lookup must match.
            .Columns("Vytvořeno").HeaderCell.SortGlyphDirection = SortOrder.Descending

            ' Called directly so the detail panels and the position label follow the newly bound
            ' list without waiting for a selection event. The handler does not use its arguments,
            ' so Nothing is accepted.
            Me.dgvObalky_SelectionChanged(Nothing, Nothing)
            ' Colouring runs after binding because it reads the bound state cells.
            Me.OznacStavyVGridu()

            Me.Cursor = Cursors.Default

        End With

        Me.lblNaplnSeznamIndikator.Visible = False

    End Sub

    ''' <summary>
    ''' Styles the state column, cell 5, of every row. A value whose GetHashCode is 1 becomes bold
    ''' dark blue. Any other value whose first five characters upper-case to "CHYBA" turns red; for
    ''' example, "Chyba při zpracování v CSÚIS" gives "CHYBA". Other cells keep their current style.
    ''' </summary>
    Private Sub OznacStavyVGridu()

        'Zvýrazní a sjednotí vybrané stavy
        For RowIndex As Integer = 0 To dgvObalky.RowCount - 1

            If Me.dgvObalky.Rows(RowIndex).Cells(5).Value.GetHashCode = 1 Then
                Me.dgvObalky.Rows(RowIndex).Cells(5).Style.ForeColor = Color.DarkBlue
                Me.dgvObalky.Rows(RowIndex).Cells(5).Style.Font = New Drawing.Font(dgvObalky.DefaultCellStyle.Font.Name, dgvObalky.DefaultCellStyle.Font.Size, FontStyle.Bold)
            Else

                If UCase(Mid(Me.dgvObalky.Rows(RowIndex).Cells(5).Value.ToString(), 1, 5)) = "CHYBA" Then
                    Me.dgvObalky.Rows(RowIndex).Cells(5).Style.ForeColor = Color.Red
                End If

            End If

        Next RowIndex

    End Sub

    ''' <summary>
    ''' Zobrazí seznam všech akcí k obálce
    ''' </summary>
    Private Sub ZobrazSeznamAkciObalky()

        ' Columns are cleared first so the action grid builds columns for the new source. Without
        ' exactly one selected row, the grid is left empty.
        Me.dgvAkce.Columns.Clear()

        If Me.dgvObalky.SelectedRows.Count = 1 Then

            Dim drxProZobrazeni As DataGridViewRow = Me.dgvObalky.CurrentRow

            ' Cell 0 holds the envelope Id; the Obalka is built from it only to fetch its actions.
            Dim obr As New Obalka(CInt(drxProZobrazeni.Cells(0).Value))

            Me.dgvAkce.DataSource = obr.DejSeznamAkciObalky()
            obr = Nothing

            ' Header setup addresses the action list's columns by position, so it runs after
            ' DataSource is set.
            Me.NastavHlavickuSeznamuAkci()

        Else

            Me.dgvAkce.DataSource = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Zobrazí seznam zpráv z inboxu k obálce
    ''' </summary>
    Private Sub ZobrazSeznamZpravKObalce()

        ' As with the actions panel, columns are dropped before rebinding, and the grid stays
        ' empty unless exactly one envelope row is selected.
        Me.dgvZpravy.Columns.Clear()

        If Me.dgvObalky.SelectedRows.Count = 1 Then

            Dim drxProZobrazeni As DataGridViewRow = Me.dgvObalky.CurrentRow
            Dim obr As Obalka

            Me.SeznamZprav.Clear()


            ' Day window for the messages: combo index 0 gives 0 days, 1 gives 7, 2 gives 30. Any
            ' other index, including 3 or no selection, keeps 9999.
            Dim pocetDniZobrazeni As Short = 9999
            Select Case Me.cboVytoreniZpravy.SelectedIndex
                Case 0 'dnes
                    pocetDniZobrazeni = 0
                Case 1 ' 7 dni
                    pocetDniZobrazeni = 7
                Case 2 ' 30 dni
                    pocetDniZobrazeni = 30
            End Select

            obr = New Obalka(CInt(drxProZobrazeni.Cells(0).Value))
            ' The returned list replaces the field, so btnDetailZpravy_Click later reads this same
            ' list.
            Me.SeznamZprav = obr.DejSeznamZpravStavKObalce(pocetDniZobrazeni)
            Me.dgvZpravy.DataSource = Me.SeznamZprav


            ' With no inbox messages, the label falls back to the envelope's last recorded action.
            ' With no action either, it stays empty.
            If Me.SeznamZprav.Count = 0 Then

                Me.lblStavZpracovani.Text = ""
                Me.lblStavZpracovani.ForeColor = System.Drawing.Color.DarkBlue

                Dim akce As AkceObalky = obr.DejPosledniAkciObalky()

                'Pokud ma obálka nějaký vývoj (akce)
                If Not akce Is Nothing Then

                    Select Case akce.TypAkce
                        Case AkceObalky.ETypAkce.Vytvoren
                            Me.lblStavZpracovani.Text = "Vytvořena"
                        Case AkceObalky.ETypAkce.Odeslan
                            Me.lblStavZpracovani.Text = "Odeslána do CSÚIS"
                        Case AkceObalky.ETypAkce.OdeslaniChyba
                            Me.lblStavZpracovani.Text = "Chyba při odesílání"
                            Me.lblStavZpracovani.ForeColor = System.Drawing.Color.Red
                        Case AkceObalky.ETypAkce.UlozenaDoSouboru
                            Me.lblStavZpracovani.Text = "Uložena do souboru"
                        Case AkceObalky.ETypAkce.SifrovanaDoSouboru
                            Me.lblStavZpracovani.Text = "V zašifrovaném souboru"
                        Case AkceObalky.ETypAkce.Zasifrovan
                            Me.lblStavZpracovani.Text = "Zašifrována"
                    End Select

                    ' The current row's state cell is overwritten with the enum name of the last
                    ' action, such as "Odeslan", so the grid shows it without reloading the list.
                    ' OznacStavyVGridu is not run again here.
                    Me.dgvObalky.Rows(Me.dgvObalky.CurrentRow.Index).Cells(5).Value = akce.TypAkce.ToString

                    akce = Nothing

                End If

            Else

                ' The last element of the list is treated as the latest message; its Id code,
                ' trimmed and upper-cased, decides the state text.
                Dim kodPoslednihoStavu As String = UCase(Trim(Me.SeznamZprav(Me.SeznamZprav.Count - 1).Id))

                ' Codes DELVD, VVKOK and MVKOK fall to the final else and show "Ve zpracování
                ' CSÚIS". PROCOK shows green success text. Any other code shows an error, unless a
                ' newer local action exists.
                If kodPoslednihoStavu <> "DELVD" AndAlso kodPoslednihoStavu <> "VVKOK" AndAlso kodPoslednihoStavu <> "MVKOK" Then

                    If kodPoslednihoStavu = "PROCOK" Then
                        Me.lblStavZpracovani.Text = "Zpracována v CSÚIS"
                        Me.lblStavZpracovani.ForeColor = Color.DarkGreen
                    Else

                        Me.lblStavZpracovani.Text = ""
                        Me.lblStavZpracovani.ForeColor = System.Drawing.Color.DarkBlue

                        ' The last action is looked up afresh by the same Id taken from cell 0.
                        Dim akce As AkceObalky = New Obalka(CInt(drxProZobrazeni.Cells(0).Value)).DejPosledniAkciObalky()

                        'Pokud je poslední zpráva o zpracování novější než poslední akce
                        If akce Is Nothing OrElse Me.SeznamZprav(Me.SeznamZprav.Count - 1).DatumZpravy >= akce.DatumCas Then

                            Me.lblStavZpracovani.Text = "Chyba při zpracování v CSÚIS"
                            Me.lblStavZpracovani.ForeColor = Color.Red

                        Else

                            'Pokud ma obálka nějaký vývoj (akce)
                            If Not akce Is Nothing Then

                                Select Case akce.TypAkce

                                    Case AkceObalky.ETypAkce.Vytvoren
                                        Me.lblStavZpracovani.Text = "Vytvořena"

                                    Case AkceObalky.ETypAkce.Odeslan
                                        Me.lblStavZpracovani.Text = "Odeslána do CSÚIS"

                                    Case AkceObalky.ETypAkce.OdeslaniChyba
                                        Me.lblStavZpracovani.Text = "Chyba při odesílání"
                                        Me.lblStavZpracovani.ForeColor = System.Drawing.Color.Red

                                    Case AkceObalky.ETypAkce.UlozenaDoSouboru
                                        Me.lblStavZpracovani.Text = "Uložena do souboru"

                                    Case AkceObalky.ETypAkce.SifrovanaDoSouboru
                                        Me.lblStavZpracovani.Text = "V zašifrovaném souboru"

                                    Case AkceObalky.ETypAkce.Zasifrovan
                                        Me.lblStavZpracovani.Text = "Zašifrována"

                                End Select

                            End If

                        End If

                        If Not akce Is Nothing Then

                            akce = Nothing

                        End If

                    End If

                Else

                    Me.lblStavZpracovani.Text = "Ve zpracování CSÚIS"
                    Me.lblStavZpracovani.ForeColor = System.Drawing.Color.DarkBlue

                End If

            End If


            ' Header formatting runs after the state decision and after DataSource is set, because
            ' it addresses columns by position.
            Me.NastavHlavickuSeznamuZprav()

        Else

            Me.dgvZpravy.DataSource = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Nastavení hlavičky a šířky sloupců seznamu akcí s obálkou
    ''' </summary>
    Private Sub NastavHlavickuSeznamuAkci()

        ' An empty list is skipped, so the fixed column indexes below are used only when the
        ' source has produced rows.
        If Me.dgvAkce.Rows.Count <> 0 Then

            With Me.dgvAkce

                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

                ' Skrýt pomocný sloupec s ID
                .RowHeadersVisible = False

                ' Columns 0, 1 and 5 of the action records are hidden; column 5 is still read by
                ' dgvAkce_DoubleClick and shown there as the detail text.
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(5).Visible = False

                ' Datum, čas akce
                With .Columns(2)
                    .HeaderText = "Datum, čas"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Width = 25
                End With

                ' Typ akce
                With .Columns(3)
                    .HeaderText = "Typ akce"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Width = 30
                End With

                ' Zodpovědná osoba
                With .Columns(4)
                    .HeaderText = "Zodp.osoba"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Width = 30
                End With

                ' Widths are set with auto-sizing off, and Fill is switched on afterwards so the
                ' visible columns stretch across the grid.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            End With

        End If

    End Sub

    ''' <summary>
    ''' Nastavení hlavičky a šířky sloupců seznamu zpráv k obálce
    ''' </summary>
    Private Sub NastavHlavickuSeznamuZprav()

        If Me.dgvZpravy.Rows.Count <> 0 Then

            With Me.dgvZpravy

                ' CanFocus is False while the grid sits on a hidden tab or the form is not yet
                ' shown, so formatting is skipped then. tbcObalkaSouvislosti_SelectedIndexChanged
                ' redoes it when the messages tab is opened.
                If .CanFocus Then

                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

                    ' Skrýt hlavičky řádků
                    .RowHeadersVisible = False

                    ' Typ zprávy
                    With .Columns(0)
                        .HeaderText = "Typ"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Width = 45
                    End With

                    ' Kód zprávy
                    With .Columns(1)
                        .HeaderText = "Kód"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Width = 55
                    End With

                    ' Datum, čas zprávy
                    With .Columns(2)
                        .HeaderText = "Datum, čas"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Width = 95
                    End With

                    ' Columns 3 and 5 of the message records are hidden; only type, code, date and
                    ' description stay visible.
                    .Columns(3).Visible = False

                    ' Popis zprávy
                    With .Columns(4)
                        .HeaderText = "Popis"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        .Width = 195
                    End With

                    .Columns(5).Visible = False

                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Přidá sloupec do gridu
    ''' </summary>
    ''' <param name="Nazev">Název sloupce</param>
    ''' <param name="Properta">Property dta ve sloupci</param>
    ''' <param name="Sirka">Šířka sloupce</param>
    ''' <param name="Zarovnani">Zarovnání obsahu sloupce</param>
    Private Sub PridejSloupec(ByVal Nazev As String, ByVal Properta As String, ByVal Sirka As Int32, ByVal Zarovnani As DataGridViewContentAlignment)
        ' The column name is the key used by lookups such as Columns("Vytvořeno").
        ' DataPropertyName binds the column to a property of the bound envelope items.
        Dim dgcNovySloupec As New System.Windows.Forms.DataGridViewTextBoxColumn()

        dgcNovySloupec.Name = Nazev
        dgcNovySloupec.DataPropertyName = Properta
        dgcNovySloupec.Width = Sirka
        dgcNovySloupec.DefaultCellStyle.Alignment = Zarovnani

        ' Columns are appended, so the order of PridejSloupec calls fixes every cell index used
        ' across the form.
        Me.dgvObalky.Columns.Add(dgcNovySloupec)

        'Nastavení šířky sloupce
        Me.dgvObalky.Columns(Me.dgvObalky.Columns.Count - 1).Width = Sirka

    End Sub

    ''' <summary>
    ''' Naplní hodnoty gridu daty z objektu dgw.DataBoundItem
    ''' </summary>
    ''' <param name="property"></param>
    ''' <param name="propertyName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BindProperty(ByVal [property] As Object, ByVal propertyName As String) As String
        ' Resolves a property path one segment at a time. For "Zprava.Ico" on an Obalka, it finds
        ' the property Zprava by name and recurses with "Ico" on its value. A name without a dot
        ' is read directly and converted with ToString. If no property matches the first segment,
        ' the loop ends without a match and "" is returned.
        Dim val As String = ""

        ' Recursively find value
        If propertyName.Contains(".") Then

            Dim complexPropertyName As String = propertyName.Substring(0, propertyName.IndexOf("."))

            Dim fiComplexProperty As PropertyInfo() = [property].GetType().GetProperties()

            For Each pi As PropertyInfo In fiComplexProperty

                If pi.Name = complexPropertyName Then

                    ' Everything after the first dot is passed on, so a three-segment path
                    ' recurses twice.
                    val = BindProperty(pi.GetValue([property], Nothing), propertyName.Substring(propertyName.IndexOf(".") + 1))
                    Exit For

                End If

            Next

        Else

            val = [property].GetType().GetProperty(propertyName).GetValue([property], Nothing).ToString()

        End If

        Return val
    End Function

#End Region

#Region "HLAVNI DIL"

    ''' <summary>
    ''' Ukáže aktuální XML soubor
    ''' </summary>
    ''' <param name="JenXmlZpravy">Pokud je true ukáže pouze XML zprávu, 
    ''' jinak kompletní obálku</param>
    ''' <remarks></remarks>
    Private Sub UkazatXMLSoubor(Optional ByVal JenXmlZpravy As Boolean = False)

        ' Pokud existuje aktuální řádek
        If Not Me.dgvObalky.CurrentRow Is Nothing Then
            ' The envelope Id from cell 0 is passed along with the flag that chooses between the
            ' message XML alone and the whole envelope.
            frmXMLVykaz.ZobrazXmlVykaz(CType(Me.dgvObalky.CurrentRow.Cells(0).Value, Int32), JenXmlZpravy)
        End If

    End Sub

    ''' <summary>
    ''' Uloží soubor do daného podadresáře. Pokud soubor existuje, nahradí jej.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UlozitXMLSoubor()

        ' Pokud existuje aktuální řádek
        If Not Me.dgvObalky.CurrentRow Is Nothing Then

            ' Načíst data vybraného řádku 
            Dim Id As Int32 = Me.dgvObalky.CurrentRow.Cells(0).Value

            ' The envelope is loaded from the Id in cell 0; its XML and its Zprava supply the file
            ' content and the file name.
            Dim obr As New Obalka(Id)

            Dim xmlObalka As String = obr.XmlObalka()

            Dim mz As Bussines.Zprava = obr.Zprava

            If mz Is Nothing Then
                MsgBox("Obálka neobsahuje zprávu", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If

            ' The saved text is the envelope XML after TvurceXML.VyjmoutIdentifikatorCelistvosti
            ' has processed it.
            xmlObalka = TvurceXML.VyjmoutIdentifikatorCelistvosti(xmlObalka)

            ' An empty result from the folder choice means nothing is saved and no action is
            ' recorded.
            Dim adSoubor As String = Ukladac.VyberSlozkuProUkladaniXml()

            If adSoubor <> "" Then

                ' The file name is the folder string followed by year, two-digit period, report
                ' type and IČO; period 3 appears as "03". No separator is added between folder and
                ' name here.
                adSoubor = adSoubor + CStr(mz.Rok) + Format(mz.Obdobi, "00") + _
                         mz.TypVykazu.ToString + mz.Ico + ".xml"

                ' Passing False as the second argument overwrites an existing file of that name.
                Dim sw As StreamWriter = New StreamWriter(adSoubor, False)

                ' If the file has been created, write the contents to it.
                If Not sw Is Nothing Then

                    sw.Write(xmlObalka)
                    sw.Close()
                    sw = Nothing

                    ' The stored state becomes Ulozena only from NeplatnaXML or from a state
                    ' numbered above 5; other states are kept.
                    If obr.Stav = Obalka.EStavObalky.NeplatnaXML Or _
                       obr.Stav > 5 Then

                        obr.SetStavObalky(Obalka.EStavObalky.Ulozena)

                    End If

                End If

                MsgBox("Soubor <" + adSoubor + "> byl uložen", MsgBoxStyle.Information, "Ok")

                With Me.dgvObalky.CurrentRow

                    ' The log entry takes type and IČO from the grid row and period and year from
                    ' the filter combos; the last argument is the raw value of cell 1.
                    UdalostList.ZapisUdalost("Uložen XML soubor typu " + .Cells(2).FormattedValue.ToString() + " pro IČO " & _
                                             .Cells(1).FormattedValue & " na období " & Me.cboObdobi.Text & "/" & Me.cboRok.Text & _
                                             " do " & adSoubor, Udalost.ETypUdalosti.UloženXML, .Cells(1).Value)

                End With

                ' Recording the action before ZobrazSeznamAkciObalky lets the redrawn action list
                ' include it.
                obr.PridatAkciObalky(AkceObalky.ETypAkce.UlozenaDoSouboru, adSoubor)

                ' Překreslí panel se seznamem akcí dle aktuálního řádku
                Me.ZobrazSeznamAkciObalky()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Zašifruje obálku a uloží ji do souboru XM6 spolu se souborem s otiskem SHA. Pokud soubor existuje, nahradí jej.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ZasifrovatAUlozit()

        ' Pokud existuje aktuální řádek
        If Not Me.dgvObalky.CurrentRow Is Nothing Then

            ' Načíst data vybraného řádku 
            Dim Id As Int32 = Me.dgvObalky.CurrentRow.Cells(0).Value
            Dim obr As New Obalka(Id)

            ' Credentials come from the personal-codes zip only when they are not cached yet. A
            ' failed or cancelled read ends the method without a message.
            If Me.WsUid = "" Or Me.AESkey Is Nothing Then

                Dim AdresarKniha As String = ""

                If Not WsPripojovac.ZjistiOsobniUdajeZeZip(WsPripojovac.GetPersonalCodesStoragePath(AdresarKniha), AdresarKniha, Me.WsUid, Me.WsPwd, Me.AESkey) Then
                    Exit Sub
                End If

            End If

            ' Both forms are repainted after the credentials dialog, before encryption starts.
            mdiMain.Refresh()

            Me.Refresh()

            Dim odesilac As OdesilacVykazu = New OdesilacVykazu(Me.WsUid, Me.WsPwd, Me.AESkey)

            Dim adSoubor As String = Ukladac.VyberSlozkuProUkladaniXml()

            If adSoubor <> "" Then

                mdiMain.Refresh()

                Me.Refresh()

                ' The encrypted envelope bytes are turned into Base64 text, and that text is what
                ' the .xm6 file contains.
                Dim sifrovanaObalka As String = Convert.ToBase64String(odesilac.DejSifrujObalku(Id))

                ' Only with a debugger attached, the Base64 text is decrypted again with the same
                ' AES key and written to a USP_CSUIS folder under the temp path, where the plain
                ' content can be inspected.
                If Debugger.IsAttached Then

                    Dim sDesifrovano As String = PrijimacVykazu.Desifruj(sifrovanaObalka, Me.AESkey)

                    Dim sPath2 As String = Path.GetTempPath() + "USP_CSUIS\"
                    System.IO.Directory.CreateDirectory(sPath2)

                    ' Create a new file and write data to it
                    Dim sw2 As StreamWriter = New StreamWriter(sPath2 + "DesifrovanaZpravaPredUlozenimXm6.xml", False)

                    ' If the file has been created, write the contents to it.
                    If Not sw2 Is Nothing Then

                        sw2.Write(sDesifrovano)
                        sw2.Close()
                        sw2 = Nothing

                    End If

                End If

                ' This check comes after encryption, so the envelope has already been encrypted
                ' when the warning appears.
                Dim mz As Bussines.Zprava = obr.Zprava

                If mz Is Nothing Then
                    MsgBox("Obálka neobsahuje zprávu", MsgBoxStyle.Exclamation, "Pozor")
                    Exit Sub
                End If

                ' Same naming scheme as the plain XML file, with the .xm6 extension.
                adSoubor = adSoubor + CStr(mz.Rok) + Format(mz.Obdobi, "00") + mz.TypVykazu.ToString + mz.Ico + ".xm6"

                mz = Nothing

                ' Create a new file and write data to it
                Dim sw As StreamWriter = New StreamWriter(adSoubor, False)

                ' If the file has been created, write the contents to it.
                If Not sw Is Nothing Then

                    ' The writer is closed before the file is reopened for reading, so the hash
                    ' covers the complete written text.
                    sw.Write(sifrovanaObalka)
                    sw.Close()
                    sw = Nothing

                    ' Create new stream and begin reading your file
                    Dim fs As FileStream = New FileStream _
                    (adSoubor, FileMode.Open, FileAccess.Read)

                    ' Create a hash algorithm from your file stream
                    Dim sha As SHA256Managed = New SHA256Managed()

                    ' return the byte array
                    Dim hash As Byte() = sha.ComputeHash(fs)

                    Dim sPathSHA As String = Replace(adSoubor, ".xm6", ".SHA")
                    Dim binarywriter As BinaryWriter = New BinaryWriter(File.OpenWrite(sPathSHA))
                    binarywriter.Write(hash)
                    binarywriter.Close()

                    fs.Close()

                    With Me.dgvObalky.CurrentRow

                        ' Unlike UlozitXMLSoubor, this event receives the formatted IČO text as
                        ' its last argument.
                        UdalostList.ZapisUdalost("Uložen šifrovaný XM6 soubor typu " + .Cells(2).FormattedValue.ToString() + " pro IČO " & _
                                                 .Cells(1).FormattedValue & " na období " & Me.cboObdobi.Text & "/" & Me.cboRok.Text & _
                                                 " do " & adSoubor, Udalost.ETypUdalosti.UloženXML, .Cells(1).FormattedValue)

                    End With

                    ' Pridám akci obálky
                    obr.PridatAkciObalky(AkceObalky.ETypAkce.SifrovanaDoSouboru, adSoubor)

                    ' The state becomes Zasifrovana under the same rule used in UlozitXMLSoubor.
                    If obr.Stav = Obalka.EStavObalky.NeplatnaXML Or _
                       obr.Stav > 5 Then

                        obr.SetStavObalky(Obalka.EStavObalky.Zasifrovana)

                    End If

                    ' Překreslí panel se seznamem akcí dle aktuálního řádku
                    Me.ZobrazSeznamAkciObalky()

                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' Odešle obálku do CSÚIS
    ''' </summary>
    Private Sub OdeslatDoCsuis()

        ' Pokud existuje aktuální řádek
        If Not Me.dgvObalky.CurrentRow Is Nothing Then

            ' Načíst data vybraného řádku 
            Dim Id As Int32 = Me.dgvObalky.CurrentRow.Cells(0).Value
            Dim oObalka As New Obalka(Id)

            ' Certificate mode needs only the certificate. The other mode needs login, password
            ' and AES key from the personal-codes zip. In both modes, missing credentials end the
            ' method with a critical message.
            If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then

                ' Načtení údajů z certifikátu. Pokud je zrušena volba, končíme.
                If Me.CsuisCertifikat Is Nothing AndAlso Not WsPripojovac.DejPripojovaciUdaje(Me.CsuisCertifikat) Then
                    MsgBox("Certifikát pro přístup do CSÚIS není k dispozici, nelze pokračovat!", MsgBoxStyle.Critical, "Pozor")
                    Exit Sub
                End If

            Else

                If (Me.WsUid = "") Or (Me.AESkey Is Nothing) Then

                    Dim AdresarKniha As String = ""

                    If Not WsPripojovac.ZjistiOsobniUdajeZeZip(WsPripojovac.GetPersonalCodesStoragePath(AdresarKniha), AdresarKniha, Me.WsUid, Me.WsPwd, Me.AESkey) Then
                        MsgBox("Osobní přístupové údaje se nepodařilo zjistit, nelze pokračovat!", MsgBoxStyle.Critical, "Pozor")
                        Exit Sub
                    End If

                End If

            End If


            mdiMain.Refresh()
            Me.Refresh()

            Me.Cursor = Cursors.WaitCursor

            ' The sender is built from whichever credentials the mode uses, and a different
            ' OdesilacVykazu method is called for each mode.
            If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
                Dim odesilac As OdesilacVykazu = New OdesilacVykazu(Me.CsuisCertifikat)
                odesilac.OdeslatObalku(Id)
            Else
                Dim odesilac As OdesilacVykazu = New OdesilacVykazu(Me.WsUid, Me.WsPwd, Me.AESkey)
                odesilac.ZasifrovatAOdeslatObalku(Id)
            End If

            ' Překreslí panel se seznamem akcí dle aktuálního řádku
            Me.ZobrazSeznamAkciObalky()

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Načte zprávy z inboxu
    ''' </summary>
    ''' <param name="JenNeprectene"></param>
    Private Sub NacistZpravyZInboxu(ByVal PocetDni As Short, ByVal JenNeprectene As Boolean)

        ' Unlike the send path, credentials are requested through WsPripojovac.DejPripojovaciUdaje
        ' on every call. A False result returns before the cursor changes.
        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then

            ' Načtení údajů z certifikátu. Pokud je zrušena volba, končíme.
            If Not WsPripojovac.DejPripojovaciUdaje(Me.CsuisCertifikat) Then Return

        Else

            ' Načtení údajů. Pokud je zrušena volba, končíme.
            If Not WsPripojovac.DejPripojovaciUdaje(Me.WsUid, Me.WsPwd) Then Return

        End If

        Dim wsInbox As New WsInbox

        Me.Cursor = Cursors.WaitCursor

        'Volání webservice
        Dim obalka54 As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.EnvelopeType
        Dim ErrorMessage As String = ""

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then

            ' Certificate mode builds an Inbox54 envelope and the other mode an Inbox52 one. Both
            ' use a fresh GUID with dashes removed, 32 hex characters, and the IČO of the first
            ' unit assigned to the signed-in person, so at least one assigned unit is required.
            obalka54 = TvurceXML.DejKomunikacniObalku_Inbox54(New Object, PrihlasenaOsobaUSP.ZodpovednaOsoba, Replace(Guid.NewGuid().ToString(), "-", ""), New UcetniJednotka(PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ()(0).ICO))
            wsInbox.NacistInboxWS(obalka54, Me.CsuisCertifikat, PocetDni, JenNeprectene, Nothing, ErrorMessage, Nothing)

        Else

            Dim obalka52 As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.EnvelopeType
            obalka52 = TvurceXML.DejKomunikacniObalku_Inbox52(New Object, PrihlasenaOsobaUSP.ZodpovednaOsoba, Replace(Guid.NewGuid().ToString(), "-", ""), New UcetniJednotka(PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ()(0).ICO))
            wsInbox.NacistInboxWS(obalka52, Me.WsUid, Me.WsPwd, PocetDni, JenNeprectene, Nothing, ErrorMessage, Nothing)

        End If

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "HANDLES"

    ''' <summary>
    ''' Dojde pri stisku F1 a zobrazi helpu pro aktualni radek
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="hlpevent"></param>
    ''' <remarks></remarks>
    Private Sub frmObalkaSeznam_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "SeznamObalek.htm")

    End Sub

    ''' <summary>
    ''' Nastavení formuláře po načtení
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmObalkaSeznam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        dgvObalky.BackgroundColor = System.Drawing.Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        dgvAkce.BackgroundColor = System.Drawing.Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
        Me.dtpFiltrDen.Value = Date.Today
        ' JenDatum equal to "1" in the registry means checked; FormClosing writes it back under
        ' the same form name.
        Me.chkJenDatum.Checked = IIf(Registr.CtiReg(My.Application.Info.AssemblyName, "JenDatum", "0", Me.Name) = "1", True, False)


        ' In certificate mode the encrypt-and-save button is hidden, and the send button is
        ' relabelled to match OdeslatDoCsuis, which then needs no AES key.
        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            Me.btnSifrovatUlozit.Visible = False

            Me.btnSifrovatOdeslat.Text = "&Odeslat obálku"
            Me.ttpToolTip.SetToolTip(Me.btnSifrovatOdeslat, "Odešle do CSÚIS komunikační obálku s výkazem")

        Else

            Me.btnSifrovatUlozit.Visible = True

            Me.btnSifrovatOdeslat.Text = "Zašifrovat a &odeslat"
            Me.ttpToolTip.SetToolTip(Me.btnSifrovatOdeslat, "Odešle do CSÚIS zašifrovanou komunikační obálku s výkazem")

        End If
    End Sub

    ''' <summary>
    ''' Uloží do registru nastavení filtru podle data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmObalkaSeznam_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Registr.PisReg(My.Application.Info.AssemblyName, "JenDatum", IIf(Me.chkJenDatum.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String, Me.Name)
    End Sub

    Private Sub frmObalkaSeznam_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged


        ' With more units than the threshold, btnUjNone_Click is invoked on every visibility
        ' change, with the same sender and arguments.
        If Me.dgvUcetniJednotky.Rows.Count > MAX_ROW_TO_COMPUTE Then
            btnUjNone_Click(sender, e)
        End If

    End Sub

    Private Sub dgvObalky_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvObalky.CellFormatting

        'Naplní hodnoty gridu daty z objektu gwd.DataBoundItem
        'To je lepší než .DataPropertyName napojovat přímo na vnořený objekt
        If Not dgvObalky.Rows(e.RowIndex).DataBoundItem Is Nothing AndAlso dgvObalky.Columns(e.ColumnIndex).DataPropertyName.Contains(".") Then
            e.Value = BindProperty(dgvObalky.Rows(e.RowIndex).DataBoundItem, dgvObalky.Columns(e.ColumnIndex).DataPropertyName)

        End If

    End Sub

#End Region

#Region "Ovládací PRVKY"

    Private Sub btnZobrazitZpravu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZobrazitZpravu.Click
        UkazatXMLSoubor(True)
    End Sub

    Private Sub btnZobrazitObalku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZobrazitObalku.Click
        UkazatXMLSoubor(False)
    End Sub

    ''' <summary>
    ''' After saving, the message panel is rebuilt. That recomputes the state label and can rewrite
    ''' the state cell from the new last action.
    ''' </summary>
    Private Sub btnUlozitObalku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlozitObalku.Click
        UlozitXMLSoubor()
        ZobrazSeznamZpravKObalce()
    End Sub

    Private Sub btnSifrovatUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSifrovatUlozit.Click
        ZasifrovatAUlozit()
        ZobrazSeznamZpravKObalce()
    End Sub

    Private Sub btnSifrovatOdeslat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSifrovatOdeslat.Click
        OdeslatDoCsuis()
        ' Answering Yes reads only unread inbox messages for a 1-day window, before the message
        ' panel is rebuilt.
        If MsgBox("Načíst zprávy z inboxu ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "DOTAZ") = MsgBoxResult.Yes Then NacistZpravyZInboxu(1, True)
        ZobrazSeznamZpravKObalce()
    End Sub

    ''' <summary>
    ''' Also bound to Click. The Id check below keeps repeated clicks on the same envelope from
    ''' reloading the panels.
    ''' </summary>
    Private Sub dgvObalky_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvObalky.SelectionChanged, dgvObalky.Click

        If (Not (dgvObalky.Visible) OrElse dgvObalky.Rows.Count = 0) Then Return

        ' Při změně vybrané obálky překreslí údaje o obálce
        If Not Me.dgvObalky.CurrentRow Is Nothing AndAlso Me.dgvObalky.CurrentRow.Cells(0).Value <> Me.VybranaObalkaId AndAlso dgvObalky.ColumnCount > 1 Then

            With Me.dgvObalky.CurrentRow
                Me.lblVybranaObalka.Text = .Cells(2).FormattedValue & " na " & Me.cboObdobi.Text & "/" & Me.cboRok.Text & " pro IČO " & .Cells(1).FormattedValue
            End With

            Me.ZobrazSeznamAkciObalky()
            Me.ZobrazSeznamZpravKObalce()
            ' The Id is stored only after both panels are loaded for it.
            Me.VybranaObalkaId = Me.dgvObalky.CurrentRow.Cells(0).Value

        End If

        Me.lblPoctyObalky.Text = mdiMain.DejPoziciRadku(Me.dgvObalky, "pozice")

    End Sub

    Private Sub dgvAkce_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvAkce.DoubleClick

        If Not Me.dgvAkce.CurrentRow Is Nothing Then

            With Me.dgvAkce.CurrentRow

                ' Cell 5 is hidden in the grid but still shown here as the detail text.
                MsgBox("S obálkou k výkazu: " + Me.lblVybranaObalka.Text + vbNewLine _
                + vbNewLine + "byla provedena akce dne: " + .Cells(2).FormattedValue _
                + vbNewLine + "typ akce: " + .Cells(3).FormattedValue _
                + vbNewLine + "provedl: " + .Cells(4).FormattedValue _
                + vbNewLine + "upřesnění : " + .Cells(5).FormattedValue _
                , MsgBoxStyle.Information, "Info o akci s obálkou")

            End With

        End If

    End Sub

    Private Sub tbcObalkaSouvislosti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcObalkaSouvislosti.SelectedIndexChanged

        ' Switching tabs re-runs header formatting, which is skipped while its grid cannot take
        ' focus.
        Select Case Me.tbcObalkaSouvislosti.SelectedTab.Name

            Case "TabAkce"
                Me.NastavHlavickuSeznamuAkci()
            Case "TabZpravy"
                Me.NastavHlavickuSeznamuZprav()

        End Select

    End Sub

    Private Sub dgvZpravy_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvZpravy.MouseDoubleClick
        ' A double-click on a message opens the same detail dialog as the button.
        btnDetailZpravy_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Po odebrání řádků zruší výběr obálky a vyprázdní její detail
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvObalky_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvObalky.RowsRemoved

        ' Resetting to 0 makes dgvObalky_SelectionChanged reload the panels for whichever row
        ' becomes current next, even if it has the same Id.
        Me.VybranaObalkaId = 0

        Me.dgvAkce.Columns.Clear()
        Me.dgvZpravy.Columns.Clear()

        Me.lblVybranaObalka.Text = ""
        Me.lblStavZpracovani.Text = ""

        Me.lblPoctyObalky.Text = mdiMain.DejPoziciRadku(Me.dgvObalky, "pozice")

    End Sub

    ''' <summary>
    ''' Otevře dialog se seznamem zpráv z inboxu .. tedy pokud je nějaká zpráva přiřazena
    ''' </summary>
    Private Sub btnDetailZpravy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDetailZpravy.Click

        ' Bez vybrané zprávy není co zobrazit
        If Me.dgvZpravy.CurrentRow Is Nothing Then Return

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then

            ' Načtení údajů z certifikátu. Pokud je zrušena volba, končíme.
            If Not WsPripojovac.DejPripojovaciUdaje(Me.CsuisCertifikat) Then Return

        Else

            ' Načtení údajů. Pokud je zrušena volba, končíme.
            If Not WsPripojovac.DejPripojovaciUdaje(Me.WsUid, Me.WsPwd) Then Return

        End If

        Me.Cursor = Cursors.WaitCursor

        Dim webService As New WsInbox
        Dim zpravaStav As New Csuis.Inbox54.StavZpracovaniType
        Dim strFault As String = ""

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            ' The current row index picks the message from SeznamZprav, which works because the
            ' grid is bound to that list. zpravaStav is passed to the call and then handed to the
            ' detail form.
            webService.NacistVybranouZpravuWS(Me.SeznamZprav(Me.dgvZpravy.CurrentRow.Index).IdZpravaInbox, Me.CsuisCertifikat, strFault, zpravaStav)
        Else
            webService.NacistVybranouZpravuWS(Me.SeznamZprav(Me.dgvZpravy.CurrentRow.Index).IdZpravaInbox, Me.WsUid, Me.WsPwd, strFault, zpravaStav)
        End If

        Dim inboxDetail As New frmInboxDetail

        Me.Cursor = Cursors.WaitCursor

        ' The text fields and detail rows come from the cached list entry, while IbZpravaStav gets
        ' the object passed to the web-service call.
        Dim inb As InboxStavZpracovani = Me.SeznamZprav(Me.dgvZpravy.CurrentRow.Index)
        Dim iDetailyCount As Integer = inb.DetailyZpracovani.Count

        inboxDetail.IbZpravaStav = zpravaStav

        inboxDetail.dgvDetaily.DataSource = inb.DetailyZpracovani
        inboxDetail.StartPosition = FormStartPosition.CenterParent

        inboxDetail.txtId.Text = inb.Id
        inboxDetail.txtNazev.Text = inb.Nazev
        inboxDetail.txtPopis.Text = inb.Popis
        inboxDetail.txtTyp.Text = inb.Typ
        inboxDetail.txtRefIdPrenosu.Text = inb.RefIdPrenosu

        ' Blocks the UI thread for 900 ms with the wait cursor before restoring it and opening the
        ' modal dialog.
        Thread.Sleep(900)
        Me.Cursor = Cursors.Default

        inboxDetail.ShowDialog()

        inb = Nothing

    End Sub

    ''' <summary>
    ''' Aktualizuje akce s obálkymi z inboxu
    ''' </summary>
    Private Sub btnAktualizovatZInboxu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAktualizovatZInboxu.Click

        Dim pocetDniAktualizace As Short

        ' Mapping differs from ZobrazSeznamZpravKObalce: index 0 gives 1 day here instead of 0,
        ' and index 3 gives 9999. No selection leaves 0.
        Select Case Me.cboVytoreniZpravy.SelectedIndex
            Case 0 ' dnes
                pocetDniAktualizace = 1
            Case 1 ' posledních 7 dní
                pocetDniAktualizace = 7
            Case 2 ' posledních 30 dní
                pocetDniAktualizace = 30
            Case 3 ' všechny
                pocetDniAktualizace = 9999
        End Select

        NacistZpravyZInboxu(pocetDniAktualizace, Me.chkNeprectene.Checked)

        ' The envelope list is rebuilt after the inbox read.
        ZobrazSeznamObalek()

    End Sub

    ''' <summary>
    ''' Filtruje seznam podle zadaných hodnot
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboStavObalky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStavObalky.SelectedIndexChanged
        ' CanFocus is False while the form is being constructed, so the initial SelectedIndex
        ' assignment does not load the list.
        If Me.cboStavObalky.CanFocus Then
            ZobrazSeznamObalek()
        End If
    End Sub

    ''' <summary>
    ''' Kdyz dojde ke zmene velikosti dgvObalky zarovna znovu header
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvObalky_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvObalky.SizeChanged
        ' After any resize, the columns are set back to Fill.
        Me.dgvObalky.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Private Sub dgvObalky_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvObalky.Sorted
        If dgvObalky.Rows.Count = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        'Zvýrazní a sjednotí vybrané stavy
        Me.OznacStavyVGridu()

        ' After sorting, the first row becomes current, and the detail panels are refreshed for
        ' it.
        dgvObalky.CurrentCell = dgvObalky.Rows(0).Cells(0)
        dgvObalky_SelectionChanged(sender, e)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnDoplnitStavy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoplnitStavy.Click

        Me.OznacStavyVGridu()

    End Sub

    Private Sub btnNaplnitSeznamObalek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNaplnitSeznamObalek.Click
        ' The flag is raised for this single call and cleared again, so a later filter change with
        ' many units leaves the list untouched. The button stays disabled until ZobrazSeznamObalek
        ' enables it again.
        Me.PovolitPlneniSeznamu = True
        Me.ZobrazSeznamObalek()
        Me.PovolitPlneniSeznamu = False
        Me.lblNaplnSeznamIndikator.Visible = False
        Me.btnNaplnitSeznamObalek.Enabled = False
    End Sub

    Private Sub dgvObalky_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvObalky.RowsAdded
        Me.lblPoctyObalky.Text = mdiMain.DejPoziciRadku(Me.dgvObalky, "pozice")
    End Sub

    Private Sub chkJenDatum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJenDatum.CheckedChanged
        ' The list is reloaded before the picker is enabled; the date filter depends only on
        ' Checked, so this order does not change the result.
        Me.ZobrazSeznamObalek()
        Me.dtpFiltrDen.Enabled = Me.chkJenDatum.Checked
    End Sub

    Private Sub dtpFiltrDen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFiltrDen.ValueChanged
        ' Reloads on every date change, including while the date filter is off.
        Me.ZobrazSeznamObalek()
    End Sub

#End Region

#Region " ÚČETNÍ VÝKAZ "

    ''' <summary>
    ''' Otevře dialog k zadanému typu výkazu
    ''' </summary>
    Private Sub btnZobrazUcVykaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZobrazUcVykaz.Click

        If Me.dgvObalky.CurrentRow Is Nothing Then Return

        ' The bound item is cast to Obalka, so ObalkaList.DejSeznamObalek must supply Obalka
        ' objects.
        Dim oObalka As Obalka = Me.dgvObalky.CurrentRow.DataBoundItem
        Dim oZprava As Bussines.Zprava = oObalka.Zprava
        Dim iUctovyVykazId As Int32 = UcetniVykazList.GetIdVykazuDleZpravy(oZprava)

        ' A positive Id opens the source statement. Otherwise the message separates the listed
        ' CFIN and IFIN types, which cannot be displayed, from a failed lookup for any other type.
        If iUctovyVykazId > 0 Then
            FormController.UcetniVykazZobrazit(iUctovyVykazId)
        Else
            Dim sMsg As String = ""
            Select Case oZprava.TypVykazu
                Case Bussines.TypVykazu.EOznaceniTypu.CFIN080, _
                     Bussines.TypVykazu.EOznaceniTypu.CFIN101, _
                     Bussines.TypVykazu.EOznaceniTypu.CFIN102, _
                     Bussines.TypVykazu.EOznaceniTypu.CFIN103, _
                     Bussines.TypVykazu.EOznaceniTypu.CFIN104, _
                     Bussines.TypVykazu.EOznaceniTypu.CFIN105, _
                     Bussines.TypVykazu.EOznaceniTypu.CFIN106, _
                     Bussines.TypVykazu.EOznaceniTypu.IFIN401, _
                     Bussines.TypVykazu.EOznaceniTypu.IFIN402
                    sMsg = "Tento typ výkazu nelze zobrazit!"
                Case Else
                    sMsg = "Nepodařilo se jednoznačně určit zdrojový účetní výkaz k vybrané XML obálce!"
            End Select

            MsgBox(sMsg, MsgBoxStyle.Exclamation, "Upozornění")
        End If

    End Sub

#End Region

End Class
