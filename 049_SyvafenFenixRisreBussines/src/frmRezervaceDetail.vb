''' <summary>
''' Shows one reservation and its linked order in a tabbed detail form. The constructor takes the
''' reservation, builds the order from the reservation's CisloEkis value, then fills the controls
''' once through NaplnDetail. The two fields _rezFx and _objFx are the shared state: NaplnDetail
''' reads both and skips each block whose object is Nothing. The order grid's header is set up
''' before its data source is bound, and the close button ends the dialog with Cancel.
''' </summary>
Public Class frmRezervaceDetail

#Region "Private promenne"

    ''' <summary>
    ''' Reservation passed to the constructor. When it is Nothing, no order is created and every
    ''' control keeps its designer value.
    ''' </summary>
    Private _rezFx As RezervaceFx

    ''' <summary>
    ''' Order looked up by the reservation's CisloEkis. It stays Nothing only when no reservation
    ''' was given.
    ''' </summary>
    Private _objFx As Objednavka

#End Region

    ''' <summary>
    ''' Konstruktor formulare
    ''' </summary>
    Public Sub New(ByVal rezFx As RezervaceFx)
        ' The wait cursor covers the whole load, including both grid queries in NaplnDetail, and
        ' is reset at the end of the constructor.
        Me.Cursor = Cursors.WaitCursor

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _rezFx = rezFx
        If Not _rezFx Is Nothing Then
            ' The order is found through the reservation, so it can only be built when a
            ' reservation exists.
            _objFx = New Objednavka(_rezFx.CisloEkis)
        End If
        tbcRezervace.TabPages.Item(0).Select()
        Call NaplnDetail()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Naplneni defailu
    ''' </summary>
    Private Sub NaplnDetail()
        If Not _rezFx Is Nothing Then
            With _rezFx
                txtId.Text = .IdRezervace.ToString
                txtCisloRezervaceEkis.Text = .CisloEkis.ToString
                txtDatAktRozpoctu.Text = .DatumAktualizaceRozpoctu.ToString("dd.MM.yyyy")
                txtDruh.Text = .Druh
                txtTyp.Text = .Typ.ToString
                txtIco.Text = .Ico
                txtIdentifikatorRis.Text = .IdentifikatorRis
                txtInkaso.Text = .Inkaso.ToString
                ' The bank code is zero-padded to four digits, so 800 becomes 0800.
                txtKodBan.Text = Format(.InkasoKodBanky, "0000")
                txtKontrola.Text = .Kontrola.ToString
                txtLoginPoridil.Text = .PoridilLogin
                txtPopis.Text = .Popis
                txtPorizeno.Text = .PorizenoDatum.ToString("dd.MM.yyyy")
                txtPoznamka.Text = .Poznamka
                txtRok.Text = .Rok.ToString
                txtSpecifickySymbol.Text = .InkasoSpecifickyS
                txtStavEkis.Text = .StavEkis
                txtStavRis.Text = .StavRis
                txtUcet.Text = .InkasoUcet
                txtUcetMaj.Text = .InkasoUcetMaj
                txtVariabilniSymbol.Text = .InkasoVariabilniS
                txtZakazka.Text = .Zakazka
                'naplneni datagrid view radky rezervace
                dgvRadkyRezervace.DataSource = RezervacePolozkaFxList.DejSeznamRezervacePolozka(.IdRezervace)
            End With
        End If

        'naplneni detailu objednavky
        If Not _objFx Is Nothing Then
            With _objFx
                txtObjId.Text = .IdObjednavky.ToString
                txtObjCislo.Text = .CisloObjednavky
                txtObjAdresa.Text = .Adresa
                ' When a date has no value, its text box keeps the designer text instead of
                ' showing a default date.
                If .DatumDodani.HasValue Then txtObjDatDodani.Text = .DatumDodani.Value.ToString("dd.MM.yyyy")
                If .DatumSchvaleni.HasValue Then txtObjDatSchvaleni.Text = .DatumSchvaleni.Value.ToString("dd.MM.yyyy")
                If .DatumVystaveni.HasValue Then txtObjDatVystaveni.Text = .DatumVystaveni.Value.ToString("dd.MM.yyyy")
                txtObjDodavatel.Text = .Dodavatel
                txtObjPoznamka.Text = .Poznamka
                txtObjRok.Text = .Rok.ToString
                txtObjSchvalil.Text = .Schvalil
                txtObjSr.Text = .SpravceRozpoctu
                txtObjStav.Text = .Stav.ToString
                txtObjText.Text = .Text
                txtObjTyp.Text = .TypObjednavky.ToString
                ' NastavHlavickuObj turns RowHeadersVisible off, so this check lets it run only
                ' once, before the rows are bound.
                If dgvRadkyObjednavky.RowHeadersVisible Then
                    Call NastavHlavickuObj()
                End If
                'naplneni datagrid view radky objednavky
                dgvRadkyObjednavky.DataSource = ObjednavkaRadekList.DejSeznamRadkuObjednavky(.IdObjednavky)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Nastavení hlavičky
    ''' </summary>
    Private Sub NastavHlavickuObj()
        With dgvRadkyObjednavky
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        End With
    End Sub

    Private Sub btnZavrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZavrit.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns Cancel to the
        ' caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
