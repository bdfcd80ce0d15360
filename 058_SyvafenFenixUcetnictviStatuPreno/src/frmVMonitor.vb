' Lets a logged-in responsible person query the V-Monitor services and show the answer in a grid.
' A click checks who is logged in and gets connection details, by certificate or by user name and
' password. It then calls the service picked in the combo box with the report date from the year
' and period combos, the IČO values of the selected accounting units, or a message ID from the
' selected result row. Each service binds its result list to dgvVMonitor and applies that result
' type's column header settings.
Imports System.Security.Cryptography.X509Certificates

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.VMonitor

Public Class frmVMonitor
    ''' <summary>
    ''' User name and password fields, kept for the life of the form and passed to the connector on
    ''' each click when certificate login is not active.
    ''' </summary>
    Private WsUid As String = ""
    Private WsPwd As String = ""
    Dim CsuisCertifikat As X509Certificate2 = Nothing

    Public Sub New()
        ' Volání návrháře vyžaduje metoda InitializeComponent(). 
        InitializeComponent()
        ' The combo holds the enum values themselves, so the click handler converts SelectedItem
        ' with CInt and then casts it back to ESluzbaVMonitor.
        Me.cboSluzbaVMonitor.DataSource = [Enum].GetValues(GetType(ESluzbaVMonitor))
        Me.cboSluzbaVMonitor.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Builds the first day of the chosen month, adds one month, then subtracts one day, giving the
    ''' month's last day: period 4 gives day 30 and period 2 gives day 28 or 29. CInt throws if
    ''' either combo text is not a number.
    ''' </summary>
    Private Function dejDatumVykazu() As Date

        Dim datumVykazu As New DateTime(CInt(Me.cboRok.Text), CInt(Me.cboObdobi.Text), 1)
        datumVykazu = DateAdd(DateInterval.Month, 1, datumVykazu)
        datumVykazu = DateAdd(DateInterval.Day, -1, datumVykazu)
        Return datumVykazu
    End Function


    ''' <summary>
    ''' Takes the formatted first cell of each selected unit row, in SelectedRows order. If no row
    ''' is selected it returns an empty list, which is still passed to the service calls.
    ''' </summary>
    Private Function DejSeznamIc() As List(Of String)
        Dim seznIc As New List(Of String)
        For Each uhRadek As DataGridViewRow In Me.dgvUcetniJednotky.SelectedRows
            seznIc.Add(uhRadek.Cells(0).FormattedValue.ToString())
        Next
        Return seznIc
    End Function

    Private Sub btnVMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMonitor.Click

        ' Only a logged-in user who has a responsible-person record that is not inactive may
        ' query. Otherwise a warning is shown and nothing is called.
        If PrihlasenaOsobaUSP.ZodpovednaOsoba Is Nothing Then
            MsgBox("Přihlášená osoba <" + Bussines.PrihlasenaOsobaUSP.UzivatelFx.Login _
                   + "> není Zodpovědnou osobou" + vbCrLf _
                   + "Nelze zpracovat výkazy", MsgBoxStyle.Exclamation, "Pozor")
            Return
        ElseIf PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
            MsgBox("Přihlášená zodpovědná osoba " + PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny + vbCrLf _
                   + "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
            Return
        End If
        Dim vmon As Bussines.VMonitor
        ' The login type decides which connector overload and which VMonitor constructor are used.
        ' A False return from the connector ends the click with no query.
        If Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            If Not WsPripojovac.DejPripojovaciUdaje(CsuisCertifikat) Then
                Return
            Else
                vmon = New Bussines.VMonitor(CsuisCertifikat)
            End If
        Else
            If Not WsPripojovac.DejPripojovaciUdaje(WsUid, WsPwd) Then
                Return
            Else
                vmon = New Bussines.VMonitor(WsUid, WsPwd)
            End If

        End If


        Dim zpravaId As String = ""
        With Me.dgvVMonitor
            Dim sluzbaVMon As ESluzbaVMonitor
            zpravaId = ""
            ' The selected result row must be read before DataSource is cleared below, because
            ' unbinding removes the rows. An ID is kept only when the selected service has integer
            ' value 3 and exactly one row bound to VMonSeznamVykazuOdpovedValues is selected.
            If CInt(Me.cboSluzbaVMonitor.SelectedItem) = 3 AndAlso dgvVMonitor.SelectedRows.Count = 1 AndAlso TypeOf (dgvVMonitor.SelectedRows(0).DataBoundItem) Is Bussines.VMonSeznamVykazuOdpovedValues Then
                zpravaId = DirectCast(dgvVMonitor.SelectedRows(0).DataBoundItem, Bussines.VMonSeznamVykazuOdpovedValues).ZpravaId
            End If
            ' The grid is emptied before the switch, so a rejected selection or an invalid service
            ' leaves it blank instead of showing stale results.
            .DataSource = Nothing

            sluzbaVMon = CType(CInt(Me.cboSluzbaVMonitor.SelectedItem), Bussines.VMonitor.ESluzbaVMonitor)
            Select Case sluzbaVMon
                Case ESluzbaVMonitor.DetailStavuZpracZpravy
                    ' An empty ID means no suitable report row was selected in the previous
                    ' result, so the service is not called.
                    If zpravaId = "" Then
                        MsgBox("Tuto službu lze volat pouze nad vybraným konkrétním výkazem", vbInformation, "Upozornění")
                    Else
                        .DataSource = vmon.DejStavovouZpravuVal(zpravaId).DetailyZpracovani
                        Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonDetailZpracovaniValues.GetDataGridWiewColumnHeaderParams())
                    End If

                Case ESluzbaVMonitor.PrehledKontroly
                    .DataSource = vmon.DejPrehledKrizovychKontrolList(dejDatumVykazu)
                    Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonKRKPrehledValues.GetDataGridWiewColumnHeaderParams())

                Case ESluzbaVMonitor.DetailKontroly
                    ' The unit-specific services need exactly one selected unit, whose bound
                    ' UcetniJednotka supplies the IČO.
                    If Me.dgvUcetniJednotky.SelectedRows.Count = 1 Then
                        .DataSource = vmon.DejDetailKrizoveKontrolyStavVal(dejDatumVykazu, CType(dgvUcetniJednotky.SelectedRows(0).DataBoundItem, Bussines.UcetniJednotka).ICO).VazbaKontrolni
                        Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonVazbaKontrolniValues.GetDataGridWiewColumnHeaderParams())
                    Else
                        MsgBox("Pro volání této služby je nutno vybrat právě jednu účetní jednotku", MsgBoxStyle.Exclamation, "Upozornění")
                    End If

                Case ESluzbaVMonitor.StavZpracovaniVykazu
                    .DataSource = vmon.DejPrehledZpracovaniList(Me.dejDatumVykazu, Me.DejSeznamIc())
                    Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonPrehledZpracovaniOdpovedValues.GetDataGridWiewColumnHeaderParams())

                Case ESluzbaVMonitor.SeznamVykazu
                    .DataSource = vmon.DejSeznamDorucenychVykazuList(Me.dejDatumVykazu, Me.DejSeznamIc())
                    Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonSeznamVykazuOdpovedValues.GetDataGridWiewColumnHeaderParams())

                Case ESluzbaVMonitor.SeznamZO
                    If Me.dgvUcetniJednotky.SelectedRows.Count = 1 Then
                        .DataSource = vmon.DejSeznamZOList(CType(dgvUcetniJednotky.SelectedRows(0).DataBoundItem, Bussines.UcetniJednotka).ICO)
                        Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonSeznamZOOdpovedValues.GetDataGridWiewColumnHeaderParams())
                    Else
                        MsgBox("Pro volání této služby je nutno vybrat právě jednu účetní jednotku", MsgBoxStyle.Exclamation, "Upozornění")
                    End If

                Case ESluzbaVMonitor.SeznamPrirazenychUJ
                    .DataSource = vmon.DejSeznamPrirazenychUJList()
                    Bussines.DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(Me.dgvVMonitor, Bussines.VMonSeznamPrirazenychUJOdpovedValues.GetDataGridWiewColumnHeaderParams())

                Case Else
                    MsgBox("Není vybrán platný typ služby V-Monitor", MsgBoxStyle.Exclamation, "Upozornění")
            End Select

        End With

    End Sub
End Class
