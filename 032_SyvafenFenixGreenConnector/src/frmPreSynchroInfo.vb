' Shows a summary before synchronization runs: how many changed eksub rows wait locally, how many
' organizations and payment calendar headers changed since their last read, and when those events
' last happened. The constructor keeps the gateway logon data from the passed connector. The
' form's Load handler calls ZobrazitPocty once. That method fills every text box from one local
' OleDb count, two ServiceGate queries and the last-event dates from Connector.
Imports Noris.Clients.Win
Imports Noris.Clients
Imports Syvafen.Fenix.SpolecneKlient
Imports Noris.WS.ServiceGate
Imports Syvafen.Fenix.Com.UniServer.ServiceGate

Public Class frmPreSynchroInfo

    Private _conStr As String

    ''' <summary>
    ''' Taken from the passed connector so that each gateway query below can open its own LogOnScope
    ''' with the same session data.
    ''' </summary>
    Private _li As ServiceGate.LogOnInfo
    Private _sgc As ServiceGate.ServiceGateConnector


    Public Sub New(conStr As String, HegCon As Connector)

        ' Toto volání je vyžadováno Windows Form Designerem.
        InitializeComponent()
        _conStr = conStr
        ' HegCon and its HegConnection must be non-null, or the constructor throws
        ' NullReferenceException.
        _li = HegCon.HegConnection.LogonInfo
        _sgc = HegCon.HegConnection.SGC

    End Sub

    Private Sub ZobrazitPocty()

        Dim dtStartEks As Date
        Dim dtKonecEks As Date

        ' The eksub count reads the database given by ConnectionKeeper.ConnString.
        Using dbConnection As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            dbConnection.Open()

            ' Only rows with typ 0 and a positive id are counted. COUNT(*) always yields one row,
            ' so ExecuteScalar returns a number even when the table is empty.
            Using cmd As New OleDb.OleDbCommand("SELECT COUNT(*) FROM heg_eksub_changed WHERE typ=0 AND id > 0", dbConnection)
                txtEksuby.Text = cmd.ExecuteScalar().ToString
            End Using
            dbConnection.Close()

        End Using

        ' dtKonecEks, the last organization read, is both displayed and used as the lower bound of
        ' the organization query.
        dtStartEks = Connector.DejPosledniDatum(Connector.ETypUdalosti.ExportEksubu)
        dtKonecEks = Connector.DejPosledniDatum(Connector.ETypUdalosti.CteniOrganizaci)

        ' If a gateway query fails, a message box is shown and txtOrganizace keeps its earlier
        ' text. The date boxes below are still filled afterwards.
        Using (New ServiceGate.LogOnScope(_sgc, _li))
            Try

                Dim request As New QuerySelectRequest
                ' Selects organizations whose subject last_update lies between the last
                ' organization read and Now, both ends inclusive, and whose cislo_poradace is 50.
                ' The shown count is the number of rows returned.
                request.SelectCommand = "SELECT o.cislo_subjektu AS cissub" & _
                ",o.cislo_poradace AS cispor " & _
                ",o.reference_subjektu AS refsub " & _
                ",o.nazev_subjektu AS nazsub" & _
                ",ico ,dic ,ulice,misto, psc ,zeme ,pobox,telefon ,fax ,poznamka ,pravni_forma " & _
                ",stav ,e_mail ,doplnujici_nazev ,telefon_mobil ,adresa_www ,stav_aktivity" & _
                ",nazev_zkraceny ,platce_dph ,evidence_dic ,psc_sv ,insolvencni_rejstrik ,rozhodne_datum" & _
                " ,cislo_co ,cislo_cp ,ulice_ds,id_schranky ,typ_schranky, z.plny_nazev AS nazzem , so.nazev_subjektu AS okres" & _
                ", cast_obce, znak_cisla_domovniho, dodaci_posta, prijmeni, jmeno, titul_pred, titul_po" & _
                ", datum_narozeni" & _
                " FROM lcs.organizace o JOIN lcs.subjekty s ON (o.cislo_subjektu=s.cislo_subjektu) " & _
                " LEFT JOIN lcs.zeme z ON (o.zeme=z.cislo_subjektu) " & _
                " LEFT JOIN lcs.subjekty so ON (o.okres=so.cislo_subjektu) " & _
                " WHERE s.last_update>='" & Connector.DatumProSQL(dtKonecEks) & "' AND s.last_update<='" & Connector.DatumProSQL(Now) & "' " & _
                "AND o.cislo_poradace=" & (50).ToString
                request.ResultType = QuerySelectResultType.Table
                Dim response = request.Process(_sgc)

                Dim tblZamestnanec = response.Table
                txtOrganizace.Text = response.Table.Rows.Count.ToString()

            Catch ex As Exception
                MsgBox("Nastala chyba při pokusu o čtení Organizace:" & vbCrLf & ex.ToString(), MsgBoxStyle.Critical, "Pozor")
            End Try

        End Using

        ' 1 January 1990 is treated as "never happened" and shown as the placeholder. Any other
        ' value is formatted as day.month.year and 24-hour time.
        If dtStartEks = New DateTime(1990, 1, 1) Then
            txtStartSyn.Text = "<neproběhlo>"
        Else
            txtStartSyn.Text = dtStartEks.ToString("dd.MM.yyyy HH:mm")
        End If
        If dtKonecEks = New DateTime(1990, 1, 1) Then
            txtKonecSyn.Text = "<neproběhlo>"
        Else
            txtKonecSyn.Text = dtKonecEks.ToString("dd.MM.yyyy HH:mm")
        End If

        ' The last payment calendar read is the lower bound of the next query and is also
        ' displayed below.
        Dim dtPlaKal As DateTime = Connector.DejPosledniDatum(Connector.ETypUdalosti.CteniPlatebnihoKalendare)

        Using (New ServiceGate.LogOnScope(_sgc, _li))
            Try

                Dim request As New QuerySelectRequest
                ' Leaves out headers with stav 'S' and rows whose export state is '7'. Because u
                ' comes from a LEFT JOIN, a header with no u row has a NULL state. The <> test is
                ' then not true, so that header is excluded as well.
                request.SelectCommand = "SELECT h.cislo_subjektu AS cis_sub, h.reference_subjektu AS ref_sub, cena_celkem, cena_celkem_mena, sazba1, zaklad1, dan1, sazba2, zaklad2," & _
                " dan2, sazba3, zaklad3, dan3, sazba4, zaklad4, dan4, h.kod_meny, h.jednotka_kursu, h.kurs, h.datum_kurzu, smer, typ_uhrady" & _
                ", variabilni_symbol, konstantni_symbol, specificky_symbol, cislo_bankovni_spojeni, cislo_ban_spoj_vlastni_pp, zaokrouhleni_celkem" & _
                ", zaokrouhleni_celkem_mena, stav_pp, financni_plneni, druh_platby, cislo_splatky, datum_splatnosti, uhrazeno, uhrazeno_mena" & _
                ", zbyva_uhradit, zbyva_uhradit_mena, castka_pp, castka_pp_mena, organizace, uctovat" & _
                ", h.stav, datum_stornovani, stornoval, datum_porizeni, datum_duzp, expozitura, samovymereni " & _
                " ,o.nazev_subjektu AS org_naz, o.ico AS org_ico, sm.cislo_subjektu AS sml_cis, ssm.reference_subjektu AS sml_ref" & _
                ", u.stav_exp_imp_fenix AS stav_fx" & _
                " FROM lcs.platebni_kalendar_hlavicka h JOIN lcs.subjekty s ON (h.cislo_subjektu=s.cislo_subjektu) " & _
                " LEFT JOIN lcs.uda_plat_kalendar_hlavicka u ON (h.cislo_subjektu=u.cislo_subjektu)" & _
                " LEFT JOIN lcs.organizace o ON (h.organizace=o.cislo_subjektu)" & _
                " LEFT JOIN lcs.smlouvy_hlavicka sm ON (h.evidencni_list=sm.cislo_subjektu)" & _
                " LEFT JOIN lcs.subjekty ssm ON (sm.cislo_subjektu=ssm.cislo_subjektu)" & _
                " WHERE h.stav<>'S' AND s.last_update>='" & Connector.DatumProSQL(dtPlaKal) & "' AND s.last_update<='" & Connector.DatumProSQL(Now) & "'" & _
                " AND u.stav_exp_imp_fenix <> '7'"
                'Stav 7 = Stav, kdy v Greenu prebírá vyhotovený PO její správce a ten mu automaticky v Greenu vymaže tuto
                'pozici z úkolníku a úkolníček se vyprázdní. Někde se díky tomu zapíše LastUpdate.


                request.ResultType = QuerySelectResultType.Table
                Dim response = request.Process(_sgc)

                Dim tblPlatKal = response.Table
                ' As with organizations, the box shows only the row count of the returned table.
                txtPlaKal.Text = response.Table.Rows.Count.ToString()


            Catch ex As Exception
                Dim sEx As String = ex.ToString
                MsgBox("Nastala chyba při pokusu o čtení Platebních kalendářů:" & vbCrLf & sEx, MsgBoxStyle.Critical, "Pozor")
            End Try
        End Using
        If dtPlaKal = New DateTime(1990, 1, 1) Then
            txtPosledniPlaKal.Text = "<neproběhlo>"
        Else
            txtPosledniPlaKal.Text = dtPlaKal.ToString("dd.MM.yyyy HH:mm")
        End If

    End Sub

    Private Sub btnZavrit_Click(sender As Object, e As EventArgs) Handles btnZavrit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmPreSynchroInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' All queries run synchronously on the UI thread during Load, so the wait cursor stays
        ' until the counts are filled.
        Me.Cursor = Cursors.WaitCursor

        Call ZobrazitPocty()

        Me.Cursor = Cursors.Default

    End Sub
End Class
