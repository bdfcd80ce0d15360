' Shows one contract record read through a ServiceGate connector, together with its contract
' partners, its financial performance headers and the payment calendar of the selected
' performance. The constructor only stores the connector, logon data and record number; Load then
' calls NaplnitDetail, which fills the text boxes, the partner grid and the financial performance
' grid in one pass. Selecting a row in the financial performance grid calls
' NaplnitPlatebniKalendar with the key from that row's first cell, which queries and rebinds the
' payment calendar grid. Each server call runs inside its own LogOnScope, and any exception is
' reported in a message box instead of propagating.
Imports Noris.WS.ServiceGate

Friend Class frmSmlouvaDetail

    ''' <summary>
    ''' Connector and logon data are kept from the constructor and reused for every LogOnScope
    ''' opened by the loading methods.
    ''' </summary>
    Dim _sgc As Noris.Clients.ServiceGate.ServiceGateConnector
    Dim _LogOnInfo As Noris.Clients.ServiceGate.LogOnInfo
    Dim _cisloSubjektu As Integer
    ''' <summary>
    ''' Partneri and FPseznam are filled once by NaplnitDetail and stay bound to their grids;
    ''' PlatebniKalendarSeznam is cleared and refilled on every financial performance selection.
    ''' </summary>
    Dim Partneri As New List(Of SmluvniPartnerSmlouvy)
    Dim FPseznam As New List(Of FinancniPlneniSmlouvy)
    Dim PlatebniKalendarSeznam As New List(Of PlatebniKalendarSmlouvy)

    ''' <summary>
    ''' Konstruktor formuláře Detail Smlouvy
    ''' </summary>
    ''' <param name="sgc">Connector</param>
    ''' <param name="LogOnInfo">Přihlášení</param>
    ''' <param name="cisloSubjektu">Číslo Smlouvy</param>
    Friend Sub New(ByVal sgc As Noris.Clients.ServiceGate.ServiceGateConnector, _
                   ByVal LogOnInfo As Noris.Clients.ServiceGate.LogOnInfo, _
                   ByVal cisloSubjektu As Integer)

        InitializeComponent()

        ' Nothing is loaded here; the server is first contacted from the Load handler, after the
        ' form's controls exist.
        _sgc = sgc
        _LogOnInfo = LogOnInfo
        _cisloSubjektu = cisloSubjektu

    End Sub

    ''' <summary>
    ''' Runs once, from Load; it appends to Partneri and FPseznam without clearing them, so a second
    ''' call would add every row again.
    ''' </summary>
    Private Sub NaplnitDetail(ByVal cisloSubjektu As Integer)

        ' Record type number passed to DataRecord together with the record number to address the
        ' contract record on the server.
        Const RT_EVIDENCNI_LIST As Integer = 651
        Me.Cursor = Cursors.WaitCursor

        ' The scope wraps both the retrieve and the query below, and it is disposed at End Using
        ' even when the Catch has already shown an error.
        Using New Noris.Clients.ServiceGate.LogOnScope(_sgc, _LogOnInfo)
            Try

                Dim result As Noris.WS.ServiceGate.RetrieveResponse = New Noris.WS.ServiceGate.RetrieveRequest(New DataRecord(RT_EVIDENCNI_LIST, cisloSubjektu)).Process(_sgc)

                ' Assigning Nothing to a Decimal gives 0, so a missing amount is shown as 0 and
                ' still counts in the total below.
                Dim castkaZaklad As Decimal = Nothing
                Dim dph As Decimal = Nothing
                Dim AttributeItems As AttributeItemList
                Dim RelationItems As RelationItemList
                Dim casoveUrceni As Short
                Dim stav, partner, nazev As String
                Dim datum As Date
                Dim referenceFP As RecordReference
                Dim nazevFP As RecordName
                Dim cisloPartnera, ref, typ As String

                'Naplnění formuláře:
                If result.Records.Count = 1 Then
                    AttributeItems = result.Records(0).Master.Attributes
                    RelationItems = result.Records(0).Master.Relations

                    txtReference.Text = result.Records(0).Reference
                    txtNazev.Text = AttributeItems.Item("nazev").Value.ToString
                    ' Only the code "P" gives Pohledávka; any other value, including an empty one,
                    ' is shown as Závazek.
                    txtCharakter.Text = IIf(AttributeItems.Item("charakter_smlouvy").Value.ToString = "P", "Pohledávka", "Závazek").ToString
                    ' The text is implicitly converted to Short; a value that is not a number
                    ' throws and ends loading in the Catch.
                    casoveUrceni = AttributeItems.Item("casove_urceni").Value.ToString
                    ' Codes 1 to 4 map to fixed descriptions; any other number, such as 0 or 5,
                    ' shows "<Nezjištěno>".
                    Select Case casoveUrceni
                        Case 1
                            txtCasoveUrceni.Text = "Na dobu určitou - daná termíny"
                        Case 2
                            txtCasoveUrceni.Text = "Na dobu neurčitou"
                        Case 3
                            txtCasoveUrceni.Text = "Na dobu určitou - daná dobou trvání"
                        Case 4
                            txtCasoveUrceni.Text = "Jednorázová"
                        Case Else
                            txtCasoveUrceni.Text = "<Nezjištěno>"

                    End Select
                    ' Each date box is written only when the attribute is not DBNull, otherwise it
                    ' keeps its designer text.
                    If Not AttributeItems.Item("datum_uzavreni").Value Is System.DBNull.Value Then txtDatumUzavreni.Text = CDate(AttributeItems.Item("datum_uzavreni").Value).ToString(PlatebniKalendarSmlouvy.FMT_DATE)
                    If Not AttributeItems.Item("datum_ucinnosti").Value Is System.DBNull.Value Then txtUcinnostOd.Text = CDate(AttributeItems.Item("datum_ucinnosti").Value).ToString(PlatebniKalendarSmlouvy.FMT_DATE)
                    If Not AttributeItems.Item("datum_planovaneho_ukonceni").Value Is System.DBNull.Value Then txtPlanovaneUkonceni.Text = CDate(AttributeItems.Item("datum_planovaneho_ukonceni").Value).ToString(PlatebniKalendarSmlouvy.FMT_DATE)
                    If Not AttributeItems.Item("datum_radneho_ukonceni").Value Is System.DBNull.Value Then txtSkutecneUkonceni.Text = CDate(AttributeItems.Item("datum_radneho_ukonceni").Value).ToString(PlatebniKalendarSmlouvy.FMT_DATE)
                    If Not AttributeItems.Item("castka_bez_dph").Value Is System.DBNull.Value Then
                        ' Val turns the value into a Double and CDec makes it Decimal for
                        ' formatting and addition.
                        castkaZaklad = CDec(Val(AttributeItems.Item("castka_bez_dph").Value))
                    End If
                    txtCastkaZaklad.Text = castkaZaklad.ToString(PlatebniKalendarSmlouvy.FMT_NUMBER)
                    If Not AttributeItems.Item("castka_dph").Value Is System.DBNull.Value Then dph = CDec(Val(AttributeItems.Item("castka_dph").Value))
                    txtDPH.Text = dph.ToString(PlatebniKalendarSmlouvy.FMT_NUMBER)
                    ' The total is computed locally rather than read from the server, e.g. a base
                    ' of 1000 and VAT of 210 show 1210.
                    txtCastkaCelkem.Text = (castkaZaklad + dph).ToString(PlatebniKalendarSmlouvy.FMT_NUMBER)

                    txtVecnePlneni.Text = AttributeItems.Item("vecne_plneni").Value.ToString
                    txtDalsiUstanoveni.Text = AttributeItems.Item("dalsi_ustanoveni").Value.ToString
                    txtDuvodUkonceni.Text = AttributeItems.Item("duvod_ukonceni").Value.ToString
                    ' The order reference and name are shown only when the relation holds exactly
                    ' one record.
                    If RelationItems.Item("zakazka").Records.Count = 1 Then
                        txtZakazkaRef.Text = RelationItems.Item("zakazka").Records(0).Reference.ToString
                        txtZakazkaNazev.Text = RelationItems.Item("zakazka").Records(0).Name.ToString
                    End If

                    'naplnění smluvních partnerů
                    For Each slaveRec In result.Records(0).Slaves
                        stav = slaveRec.Attributes.Item("stav").Value.ToString
                        ' nazevFP is reused here for the partner name and below for the name of
                        ' the typed financial performance.
                        nazevFP = slaveRec.Relations.Item("partner").Records(0).Name
                        partner = nazevFP.ToString
                        cisloPartnera = slaveRec.Relations.Item("partner").Records(0).Reference.ToString
                        ' nazev carries the signing date as formatted text, or an empty string
                        ' when the date is DBNull.
                        If Not slaveRec.Attributes.Item("datum_podpisu").Value Is System.DBNull.Value Then
                            datum = CDate(slaveRec.Attributes.Item("datum_podpisu").Value)
                            nazev = datum.ToString(PlatebniKalendarSmlouvy.FMT_DATE)
                        Else
                            nazev = ""
                        End If

                        ' Type and performance reference fall back to empty strings when their
                        ' relation has no records, so the grid still gets a row.
                        If slaveRec.Relations.Item("typove_financni_plneni").Records.Count > 0 Then
                            nazevFP = slaveRec.Relations.Item("typove_financni_plneni").Records(0).Name
                            typ = nazevFP.ToString
                        Else
                            typ = ""
                        End If
                        If slaveRec.Relations.Item("plneni").Records.Count > 0 Then
                            referenceFP = slaveRec.Relations.Item("plneni").Records(0).Reference
                            ref = referenceFP.ToString
                        Else
                            ref = ""
                        End If

                        Partneri.Add(New SmluvniPartnerSmlouvy(stav, partner, cisloPartnera, nazev, typ, ref))
                    Next
                    With dgvSmluvniPartneri
                        .AutoGenerateColumns = True
                        .DataSource = Partneri
                    End With
                End If

                ' The retrieve response is no longer used; only the tabular query result is needed
                ' from here on.
                result = Nothing

                'platby
                Dim tb As System.Data.DataTable = (New QuerySelectRequest With {
.SelectCommand = "SELECT cislo_subjektu," &
"reference_subjektu," &
"cena_celkem," &
"stav," &
"platnost_od," &
"platnost_do," &
"smer," &
"pocet_splatek," &
"interval_splatek," &
"datum_prvni_splatka," &
"typ_uhrady," &
"zbyva_uhradit," &
"pocet_uhrazenych_splatek " &
"FROM lcs.financni_plneni_hlavicka " &
"WHERE evidencni_list = " & cisloSubjektu,
.ResultType = QuerySelectResultType.Table}).Process(_sgc).Table

                ' Row indexes follow the SELECT list; CDate, CDec and CShort throw on a DBNull
                ' cell, which ends loading in the Catch, while columns 2, 7 and 8 go through the
                ' Connector helpers.
                For Each row As DataRow In tb.Rows
                    FPseznam.Add(New FinancniPlneniSmlouvy(CInt(row(0)), row(1).ToString,
                               Connector.DejDecHodnotu(row(2)),
                               row(3).ToString,
                               CDate(row(4)),
                               CDate(row(5)),
                               row(6).ToString,
                               Connector.DejShortHodnotu(row(7)),
                               Connector.DejShortHodnotu(row(8)),
                                CDate(row(9)),
                               row(10).ToString,
                               CDec(row(11)),
                               CShort(row(12))))
                Next

                ' Columns are defined before the data source is set, so the grid uses these bound
                ' columns instead of auto-generating its own.
                NastavHlavickuFP()
                ' Binding can select the first row, and SelectionChanged then loads that row's
                ' payment calendar.
                dgvFinancniPlneni.DataSource = FPseznam

            Catch ex As Exception

                ' The full exception text, including the stack trace, is shown to the user.
                MsgBox("Nastala chyba při pokusu o čtení detailu Smlouvy:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Pozor")

            Finally
                ' The cursor is restored in Finally so that it resets after both success and
                ' failure.
                Me.Cursor = Cursors.Default

            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Reloads the payment calendar for one contract and one financial performance key, replacing
    ''' whatever the grid showed before.
    ''' </summary>
    Private Sub NaplnitPlatebniKalendar(ByVal cisloSubjektu As Integer, ByVal financniPlneni As Integer)

        Me.Cursor = Cursors.WaitCursor
        ' The list is cleared first so that rows from the previously selected financial
        ' performance do not remain.
        PlatebniKalendarSeznam.Clear()

        Using New Noris.Clients.ServiceGate.LogOnScope(_sgc, _LogOnInfo)
            Try

                Dim req As New Noris.WS.ServiceGate.QuerySelectRequest
                ' Both keys are Integers concatenated as numeric literals; ORDER BY cislo_splatky
                ' keeps the installments in ascending number order in the grid.
                req.SelectCommand = "SELECT cislo_splatky," &
"stav," &
"datum_duzp," &
"cena_celkem," &
"uhrazeno," &
"datum_splatnosti," &
"zbyva_uhradit," &
"druh_platby," &
"typ_uhrady," &
"stav_platby," &
"uctovat," &
"poradi_platby," &
"obdobi_od," &
"obdobi_do " &
"FROM lcs.platebni_kalendar_hlavicka " &
"WHERE evidencni_list = " & cisloSubjektu &
" AND financni_plneni = " & financniPlneni &
" ORDER BY cislo_splatky"
                req.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Table
                Dim result As System.Data.DataTable = req.Process(_sgc).Table

                For Each row As DataRow In result.Rows

                    ' Most columns are passed on as text via ToString, so DBNull cells become
                    ' empty strings; only the installment number and payment order go through
                    ' DejShortHodnotu.
                    PlatebniKalendarSeznam.Add(New PlatebniKalendarSmlouvy(
                               Connector.DejShortHodnotu(row(0)),
                               row(1).ToString,
                               row(2).ToString,
                               row(3).ToString,
                               row(4).ToString,
                               row(5).ToString,
                               row(6).ToString,
                               row(7).ToString,
                               row(8).ToString,
                               row(9).ToString,
                               row(10).ToString,
                               Connector.DejShortHodnotu(row(11)),
                               row(12).ToString,
                               row(13).ToString))

                Next
                ' The same list instance is rebound, and a List does not report changes, so the
                ' source is reset to Nothing first to make the grid read the new contents.
                dgvPlatebniKalendar.DataSource = Nothing
                dgvPlatebniKalendar.DataSource = PlatebniKalendarSeznam
                ' Columns are rebuilt after binding here, unlike NastavHlavickuFP, which runs
                ' before binding.
                NastavHlavickuPK()

            Catch ex As Exception

                MsgBox("Nastala chyba při pokusu o čtení Platebního kalendáře:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Pozor")

            Finally
                Me.Cursor = Cursors.Default

            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Nastaví titulek a šířku sloupců listboxu seznamu Finančních Plnění
    ''' </summary>
    ''' <remarks>Metoda je volaná před samotným plněním listboxu.</remarks>
    Private Sub NastavHlavickuFP()

        With dgvFinancniPlneni

            ' Turning off auto-generation and clearing the columns makes the columns added below
            ' the only ones shown.
            .AutoGenerateColumns = False
            .RowHeadersVisible = False
            .AllowUserToResizeColumns = True
            ' With DisplayedCells sizing the grid fits columns to visible content, so the widths
            ' passed to PridejSloupec can be replaced.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            .Columns.Clear()

            ' This column must stay first: the SelectionChanged handler reads Cells(0) as the
            ' financial performance key; its empty name and width of 1 keep it almost hidden.
            PridejSloupec(dgvFinancniPlneni, "", "CisloSubjektu", 1, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Reference", "Reference", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Cena celkem", "CenaCelkem", 100, DataGridViewContentAlignment.MiddleRight)
            PridejSloupec(dgvFinancniPlneni, "Stav", "Stav", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Platnost od", "PlatnostOd", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Platnost do", "PlatnostDo", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Směr", "Smer", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Poč.splátek", "PocetSplatek", 200, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Interval", "IntervalSplatek", 200, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "První splátka", "DatumPrvniSplatka", 200, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvFinancniPlneni, "Typ úhrady", "TypUhrady", 200, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvFinancniPlneni, "Zbývá uhradit", "ZbyvaUhradit", 48, DataGridViewContentAlignment.MiddleRight)
            PridejSloupec(dgvFinancniPlneni, "Uhrazeno splátek", "UhrazenoSplatek", 200, DataGridViewContentAlignment.MiddleCenter)

        End With

    End Sub

    ''' <summary>
    ''' Nastaví titulek a šířku sloupců listboxu Platebního kalendáře
    ''' </summary>
    Private Sub NastavHlavickuPK()

        With dgvPlatebniKalendar

            .AutoGenerateColumns = False
            .RowHeadersVisible = False
            .AllowUserToResizeColumns = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            .Columns.Clear()

            ' Each Properta must match a public property name of PlatebniKalendarSmlouvy,
            ' otherwise the column stays empty.
            PridejSloupec(dgvPlatebniKalendar, "Splátka", "CisloSplatky", 60, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvPlatebniKalendar, "Stav", "Stav", 100, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvPlatebniKalendar, "DUZP", "DUZP", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvPlatebniKalendar, "Částka", "Castka", 100, DataGridViewContentAlignment.MiddleRight)
            PridejSloupec(dgvPlatebniKalendar, "Uhrazeno", "Uhrazeno", 100, DataGridViewContentAlignment.MiddleRight)
            PridejSloupec(dgvPlatebniKalendar, "Splatnost", "DatumSplatnosti", 100, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvPlatebniKalendar, "Zbývá", "ZbyvaUhradit", 100, DataGridViewContentAlignment.MiddleRight)
            PridejSloupec(dgvPlatebniKalendar, "Druh platby", "DruhPlatby", 200, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvPlatebniKalendar, "Typ úhrady", "TypUhrady", 200, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvPlatebniKalendar, "Stav platby", "StavPlatby", 200, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvPlatebniKalendar, "Účtovat", "Uctovat", 200, DataGridViewContentAlignment.MiddleLeft)
            PridejSloupec(dgvPlatebniKalendar, "Pořadí", "PoradiPlatby", 48, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvPlatebniKalendar, "Období od", "ObdobiOd", 200, DataGridViewContentAlignment.MiddleCenter)
            PridejSloupec(dgvPlatebniKalendar, "Období do", "ObdobiDo", 200, DataGridViewContentAlignment.MiddleCenter)

        End With

    End Sub

    ''' <summary>
    ''' Adds one unbound-style text column that is bound through DataPropertyName; Nazev becomes the
    ''' column's Name and Properta names the property read from each bound item.
    ''' </summary>
    Private Sub PridejSloupec(ByRef dgv As DataGridView,
                              ByVal Nazev As String,
                              ByVal Properta As String,
                              ByVal Sirka As Integer,
                              ByVal Zarovnani As DataGridViewContentAlignment)


        Dim col_Nazev As New DataGridViewTextBoxColumn()
        col_Nazev.Name = Nazev
        col_Nazev.DataPropertyName = Properta
        col_Nazev.Width = Sirka
        col_Nazev.DefaultCellStyle.Alignment = Zarovnani
        With dgv
            .Columns.Add(col_Nazev)
            ' The width is set again on the column just added, which is the last one in the
            ' collection.
            .Columns.Item(.Columns.Count - 1).Width = Sirka
        End With


    End Sub

    Private Sub frmSmlouvaDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The record number is shown before loading, so it is visible even when NaplnitDetail
        ' fails.
        txtCisloSubjektu.Text = _cisloSubjektu.ToString
        NaplnitDetail(_cisloSubjektu)

    End Sub

    Private Sub btnZavrit_Click(sender As Object, e As EventArgs) Handles btnZavrit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog, and the caller
        ' receives Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dgvFinancniPlneni_SelectionChanged(sender As Object, e As EventArgs) Handles dgvFinancniPlneni.SelectionChanged

        ' CurrentRow is Nothing when the grid has no rows or no selection, for example while the
        ' data source is being replaced.
        If dgvFinancniPlneni.CurrentRow IsNot Nothing Then
            ' Cells(0) is the CisloSubjektu column added first in NastavHlavickuFP; its value is
            ' implicitly converted to Integer for the query.
            NaplnitPlatebniKalendar(_cisloSubjektu, dgvFinancniPlneni.CurrentRow.Cells.Item(0).Value)
        Else
            ' With no current row the backing list is only emptied, without querying the server.
            PlatebniKalendarSeznam.Clear()
        End If

    End Sub

End Class
