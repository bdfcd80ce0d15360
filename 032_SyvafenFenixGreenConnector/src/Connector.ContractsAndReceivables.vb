' Sends local Fenix data to a remote system through the ServiceGate client. It publishes a
' contract record, finds existing contract records by order key, and pushes receivable books,
' prescriptions, instalments and debtors; it also deletes prescriptions and instalments together
' with their pairings. Contract writing first reads folder and contract-type settings from the
' local table fenix.heg_sml_poradace over OleDb, then fills a DataRecord and sends it inside a
' LogOnScope built from _HegConnection. The sync and delete wrappers share one pattern: update the
' optional progress form, hand off to a helper, and on an exception log to the database. A
' recognised port-exhaustion message also raises the shared _incidentCounter and pauses the thread
' for five minutes.
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization
Imports Syvafen.Fenix.Sestava.Ucto
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.Sestava
Imports Noris.Clients.Win.Components
Imports Noris.LCS.Base.WorkingObjects
Imports uniRad01
Imports Syvafen.Fenix.Pohl.Business
Imports Noris.WS.ServiceGate
Imports Noris.Clients.ServiceGate

Partial Public Class Connector

#Region "Declarations"

#End Region ' Declarations

#Region "HegConnection"

#End Region

#Region "heg smlouva"

    ''' <summary>
    ''' Returns the remote record number of the written contract, or 0 with errMsg set when the
    ''' settings table is empty or the service reports a state other than 1; unexpected exceptions
    ''' are logged and rethrown.
    ''' </summary>
    Public Function ZapsatSmlouvuDoHeG(Ico As Integer, CisloSmlouvy As Integer, KlicObjednavky As Integer, CisloObjednavky As String, NazevObjednavky As String, _
     CisloPartnera As Integer, CastkaBezDPH As Double, CastkaDPH As Double, CastkaCelkem As Double, DatumSchvaleni As Date, Vystavil As String, ByRef errMsg As String, Poradac As Integer, _
     Stav As Integer, DatumUcinnosti As Date, DatumPlanovanehoUkonceni As Date) As Integer
        Dim icoRadku As Integer
        Dim retval As Integer = 0
        Dim classIdSmlouvyHeg As Integer = 651
        Dim porad As Integer
        ' Records whether the caller supplied a folder, so the table's folder from column 0 is
        ' used only when Poradac was 0 or negative.
        Dim NastaveniPoradacHeg As Boolean = False
        Dim organizaceHeg As OrganizaceHeg

        ' The partner is looked up only for positive numbers; the result decides later how the
        ' partner reference is built.
        If CisloPartnera > 0 Then
            organizaceHeg = OrganizaceHegList.DejOrganizaci(CisloPartnera, _HegConnection.SGC, _HegConnection.LogonInfo)
        Else
            organizaceHeg = Nothing
        End If


        'Ziskani poradce
        If Poradac > 0 Then NastaveniPoradacHeg = True
        ' The local settings are read before any remote call and outside the Try below, so OleDb
        ' exceptions here reach the caller without being logged.
        Using _connection As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            _connection.Open()
            Using _command As New OleDb.OleDbCommand("SELECT * FROM fenix.heg_sml_poradace order by ico", _connection)
                ' ExecuteScalar gives the first column of the first row; an empty table yields
                ' Nothing, which CInt turns into 0, so the method stops with errMsg and returns 0.
                If CInt(_command.ExecuteScalar()) = 0 Then
                    retval = 0
                    errMsg = "Neexistuje záznam v tabulce heg_sml_poradace (zveřejnění objednávek)!"
                    LogToDb(Udalost.ETypUdalosti.ERR_Zápis_smlouvy, errMsg)
                    Return retval
                Else
                    ' The same query is executed again, this time read row by row.
                    Using _reader As OleDb.OleDbDataReader = _command.ExecuteReader
                        With _reader
                            While .Read()
                                If Not IsDBNull(.Item(2)) Then icoRadku = .Item(2)
                                ' Rows come ordered by ico, so a row with ico 0 acts as the
                                ' default and a later row equal to Ico overrides it and ends the
                                ' scan. icoRadku is not reset per row, so a NULL ico keeps the value
                                ' read from the previous row.
                                If icoRadku = Ico Or icoRadku = 0 Then
                                    'Poradce napevno, pokud neni nastaven v schose a v ponuce
                                    If NastaveniPoradacHeg = False Then Poradac = .Item(0)
                                    ' Column 1 is the contract-type key that is later sent as
                                    ' cislo_subjektu on the related type record.
                                    If Not IsDBNull(.Item(1)) Then porad = .Item(1)
                                    If icoRadku = Ico Then Exit While
                                End If
                            End While
                        End With
                    End Using
                End If
            End Using
        End Using
        Try
            ' All Process calls run inside this scope, and the session lives only until the End
            ' Using.
            Using _logon As New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Dim _irInsertPredpis As New Noris.WS.ServiceGate.InsertUpdateRequest(New Noris.WS.ServiceGate.DataRecord())
                Dim drPredpis As New Noris.WS.ServiceGate.DataRecord
                Dim irr As New Noris.WS.ServiceGate.InsertUpdateResponse
                'GREEN nové
                drPredpis = _irInsertPredpis.Records(0)

                ' drPredpis now refers to the request's own record, so every attribute set below
                ' goes into what Process sends; the objects created on the two previous lines are
                ' not used.
                drPredpis.ClassId = classIdSmlouvyHeg
                drPredpis.FolderId = Poradac
                drPredpis.Reference = CisloObjednavky

                ' For an existing contract, a first request carrying only stav 1 is sent. Its
                ' outcome only sets errMsg, and the full record is still built and sent
                ' afterwards.
                If CisloSmlouvy > 0 Then
                    drPredpis.RecordNumber = CisloSmlouvy
                    drPredpis.Master.SetAttribute("stav", 1)
                    irr = _irInsertPredpis.Process(_logon.Connector)
                    If irr.State = 1 Then
                        errMsg = ""
                    Else
                        errMsg = irr.State & " " & irr.Error.Message
                        retval = 0
                    End If
                End If
                'Domaci_identifikace
                drPredpis.Master.SetAttribute("nazev_subjektu", KlicObjednavky, True)
                'Nazev
                drPredpis.Master.SetAttribute("nazev", NazevObjednavky, True)
                'Castka_bez_DPH 
                drPredpis.Master.SetAttribute("castka_bez_dph", CDec(CastkaBezDPH))
                'Castka_DPH 
                drPredpis.Master.SetAttribute("castka_dph", CDec(CastkaDPH))
                'Castka_celkem 
                drPredpis.Master.SetAttribute("castka_celkem", CastkaCelkem)
                'Datum_schvaleni  
                drPredpis.Master.SetAttribute("datum_uzavreni", DatumSchvaleni)
                'Vystavil 
                drPredpis.Master.SetAttribute("umisteni_smlouvy_text_oe", Vystavil)
                drPredpis.Master.SetAttribute("zpusob_zverejneni", 1) 'Zverejneni prostrednictvim ISVS
                ' A zero or negative state falls back to 2.
                If Stav <= 0 Then
                    Stav = 2
                End If
                drPredpis.Master.SetAttribute("stav", Stav) 'zveřejněno
                ' Dates on or before 1/1/1990, including an unset Date, are not sent, so the
                ' remote record keeps whatever value it had.
                If DatumUcinnosti > #1/1/1990# Then drPredpis.Master.SetAttribute("datum_ucinnosti", DatumUcinnosti)
                If DatumPlanovanehoUkonceni > #1/1/1990# Then drPredpis.Master.SetAttribute("datum_planovaneho_ukonceni", DatumPlanovanehoUkonceni)
                ' The contract type goes in as a related record of class 650 identified by
                ' cislo_subjektu = porad, not by record number.
                Dim typSmlouvy As New Noris.WS.ServiceGate.DataRecord(650, 0)
                typSmlouvy.IdentifierSettings.KeyDataItems = New KeyDataItemList("cislo_subjektu")
                typSmlouvy.Master.SetAttribute("cislo_subjektu", porad)
                drPredpis.Master.SetRelation("typ_smlouvy", True, typSmlouvy)


                ' A partner row is added for any positive partner and also for every new contract.
                ' With CisloPartnera 0 and CisloSmlouvy 0, organizaceHeg is Nothing and the
                ' reference becomes "0".
                If CisloPartnera > 0 Or CisloSmlouvy = 0 Then
                    Dim slave As New Noris.WS.ServiceGate.SlaveDataRow
                    slave.RowOrdinalNumber = 1

                    Dim recPartner As New Noris.WS.ServiceGate.DataRecord()
                    ' The partner is resolved by reference in folder FOL_ORG, using the default
                    ' key preset.
                    recPartner.FolderId = FOL_ORG
                    recPartner.IdentifierSettings.KeyDataItems = New KeyDataItemList(KeyDataItemPresets.KlicDefaultni)
                    If organizaceHeg Is Nothing Then
                        ' Without a looked-up organisation, the partner number's text is converted
                        ' directly into a RecordReference.
                        recPartner.Reference = CType(CisloPartnera.ToString, Noris.WS.ServiceGate.RecordReference)
                    Else
                        recPartner.Reference = organizaceHeg.Referenece
                    End If

                    slave.SetRelation(5448, RelationItemSide.First, True, recPartner)
                    ' Any existing slave rows are replaced by a list holding only this partner
                    ' row.
                    drPredpis.Slaves = New Noris.WS.ServiceGate.SlaveDataRowList
                    drPredpis.Slaves.Add(slave)
                End If


                ' State 1 counts as success, and the number of the first returned record becomes
                ' the result.
                irr = _irInsertPredpis.Process(_logon.Connector)
                If irr.State = 1 Then
                    errMsg = ""
                    retval = irr.Records(0).RecordNumber
                Else
                    errMsg = irr.State & " " & irr.Error.Message
                    retval = 0
                End If
            End Using

        Catch ex As Exception
            ' Only the text of the original exception is carried into the new one, not the
            ' exception object itself.
            Dim message As String = "Fenix: Nastala chyba při zapsání smlouvy " + CisloObjednavky.ToString + ", chyba " & ex.ToString()
            LogToDb(Udalost.ETypUdalosti.ERR_Zápis_smlouvy, message)
            Throw New Exception(message)
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Returns True as soon as any record has nazev_subjektu equal to the order key. When that
    ''' record's cislo_subjektu differs from the value passed in, it is written back through the
    ''' ByRef parameter.
    ''' </summary>
    Public Function NajitSmlouvuVHeG(KlicObjednavky As Integer, ByRef cislo_subjektu As Integer) As Boolean
        Dim _Request As New Noris.WS.ServiceGate.QuerySelectRequest
        Dim _totoCisloExistujeVGreenu As Boolean = False
        Using Logon As New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            ' The integer key is inserted as a quoted string literal, so the match is a text
            ' comparison. Rows come ordered by reference, so the first match by reference wins.
            _Request.SelectCommand = "SELECT reference_subjektu, s.cislo_subjektu FROM lcs.subjekty AS s Where s.nazev_subjektu = '" & KlicObjednavky & "' ORDER BY s.reference_subjektu"
            _Request.ResultType = QuerySelectResultType.DataTable
            Dim dtsmlouvy As DataTable = _Request.Process(Me.HegConnection.SGC).Table
            ' Example: passing 0 when the first row holds 123 sets cislo_subjektu to 123 and
            ' returns True.
            For Each row As DataRow In dtsmlouvy.Rows
                ' The flag is set before the conversion. A row whose number cannot be converted is
                ' skipped, but the method still ends up returning True.
                Try
                    _totoCisloExistujeVGreenu = True
                    If CInt(row(1)) = cislo_subjektu Then
                        Return _totoCisloExistujeVGreenu
                    Else
                        cislo_subjektu = row(1)
                        Return _totoCisloExistujeVGreenu
                    End If


                Catch ex As Exception
                End Try
            Next
        End Using

        Return _totoCisloExistujeVGreenu
    End Function


    ''' <summary>
    ''' Builds a Smlouva for the given record number using the current connection's service client
    ''' and logon.
    ''' </summary>
    Public Function DejHegSmlouvu(ByVal cisloSubjektu As Integer) As Smlouva
        Return New Smlouva(cisloSubjektu, _HegConnection.SGC, _HegConnection.LogonInfo)
    End Function

#End Region


    ''' <summary>
    ''' Pushes every book flagged synchroheg = 1, ordered by zkr_pohl. It returns how many positive
    ''' book ids were processed, not how many succeeded, because each book's errors are handled
    ''' inside AktualizovatKnihuDoGreenu.
    ''' </summary>
    Public Function AktualizovatKnihyDoGreenu(logFileName As String, frmP As frmProgress) As Integer
        Dim pocet As Integer = 0
        Dim idKniha As Integer = 0, poradi As Integer = 0

        Using connection As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            connection.Open()
            ' The count is taken first so the progress bar can be scaled before the rows are read
            ' with the same command.
            Using command As New OleDb.OleDbCommand("SELECT COUNT(*) FROM poh_typpoh WHERE synchroheg = 1", connection)
                pocet = command.ExecuteScalar()
                If (pocet > 0) Then
                    command.CommandText = "SELECT typ_pohl FROM poh_typpoh WHERE synchroheg = 1 ORDER BY zkr_pohl"
                    Using reader As OleDb.OleDbDataReader = command.ExecuteReader()
                        With reader
                            While .Read()
                                idKniha = .Item(0)
                                If (idKniha > 0) Then
                                    If (Not frmP Is Nothing) Then
                                        ' The progress is set before each book. With Maximum 100,
                                        ' pocet 4 and poradi 1 the bar shows 25, so it never
                                        ' reaches Maximum during the loop.
                                        frmP.pgbPrubeh.Value = frmP.pgbPrubeh.Maximum * poradi / pocet
                                        frmP.lblAkce.Text = "Přenos Knih Fx do Knih Heg (" & (poradi + 1).ToString() & "/" & pocet.ToString() & ")"
                                    End If
                                    AktualizovatKnihuDoGreenu(idKniha, logFileName, frmP)

                                    poradi += 1

                                    ' Caps the counter if more rows come back than the earlier
                                    ' count reported.
                                    If (poradi > pocet) Then poradi = pocet

                                End If

                            End While
                        End With
                    End Using
                End If
            End Using
        End Using

        Return poradi
    End Function

    ''' <summary>
    ''' Returns the helper's result, or 0 when the library cannot be initialised, when predpis is
    ''' Nothing, or after an exception. The ByRef order number is passed straight to the helper.
    ''' </summary>
    Friend Function AktualizovatPredpisDoGreenu(predpis As PohPredpisFx, ByRef poradoveCisloPrePredpis As Integer, logFileName As String, frmP As frmProgress) As Integer
        ' The receivables library has to be initialised first; if it fails, nothing is sent.
        If (Not InicializeceKnihovnyPoh(logFileName)) Then Return 0
        Try

            If (Not predpis Is Nothing) Then
                If (Not frmP Is Nothing) Then
                    frmP.lblAktStav.Text = "Zpracovává se předpis pohledávky s klíčem ocplat " & predpis.OcPlatFx.OcplatId & ", Variabilní symbol " & predpis.VariabilniSymbol & ", Splatno " & predpis.OcPlatFx.DatumSplatnosti
                End If
                Return InsertUpdateHegPredpisFromFxPredpis(predpis, poradoveCisloPrePredpis, logFileName)
            End If

        Catch ex As Exception
            ' A port-exhaustion incident is recognised only by this fixed Czech text appearing in
            ' the exception message or its direct inner exception.
            Dim incident As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If (Not ex.InnerException Is Nothing) Then
                incident = incident Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_SYNCHRO, "Green: chyba při přenosu Předpisu POH FX do Greenu: " & IIf(incident, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbCrLf & ex.ToString)
            If (incident) Then
                ' The counter is a shared field, so the total shown on the form adds up incidents
                ' from all sync and delete methods of this connector.
                _incidentCounter += 1

                If (Not frmP Is Nothing) Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString()
                    frmP.lblIncident.Refresh()
                End If
                ' Blocks the calling thread for 300000 ms (five minutes) before returning 0, which
                ' gives the network resources time to free up before the caller moves on.
                Threading.Thread.Sleep(300000)
            End If


        End Try
    End Function

    ''' <summary>
    ''' Works the same way as the prescription variant, but for an instalment: the ByRef ocplatId
    ''' and the amount go to the instalment helper, and 0 is returned on any failure.
    ''' </summary>
    Friend Function AktualizovatSplatkaDoGreenu(splatka As Syvafen.Fenix.Pohl.Business.Splatka, ByRef ocplatId As Integer, castka As Decimal, logFileName As String, frmP As frmProgress) As Integer
        If (Not InicializeceKnihovnyPoh(logFileName)) Then Return 0

        Try

            If (Not splatka Is Nothing) Then
                If (Not frmP Is Nothing) Then
                    frmP.lblAktStav.Text = "Zpracovává se předpis pohledávky s klíčem ocplat " & splatka.SplatkaId & ", Variabilní symbol " & splatka.VarSym & ", Datum splátky " & splatka.DatSpl
                End If
                Return InsertUpdateHegSplatkaFromFxSplatka(splatka, ocplatId, castka, logFileName)
            End If

        Catch ex As Exception
            ' Uses the same port-exhaustion detection and five-minute pause as the prescription
            ' sync, but logs under the instalment event type.
            Dim incident As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If (Not ex.InnerException Is Nothing) Then
                incident = incident Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKY_SYNCHRO, "Green: chyba při přenosu Splátky POH FX do Greenu: " & IIf(incident, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbCrLf & ex.ToString)
            If (incident) Then
                _incidentCounter += 1

                If (Not frmP Is Nothing) Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString()
                    frmP.lblIncident.Refresh()
                End If
                Threading.Thread.Sleep(300000)
            End If
        End Try
    End Function


    ''' <summary>
    ''' Deletes the remote pairing first when there is one, then the remote prescription. Local rows
    ''' are removed only after both remote deletes succeed, so a remote failure leaves local keys in
    ''' place for a retry.
    ''' </summary>
    Public Function VymazatPredpisZGreenu(predpisHeg As Integer, parovaniHeg As Integer, logFileName As String, frmP As frmProgress) As Boolean
        Dim detail As String = ""
        Try
            If (parovaniHeg > 0) Then
                ' A failed pairing delete returns False at once, without logging and without
                ' touching the prescription.
                If Not PohPredpisFx.VymazParovaniPredpisPlatbaGreen(parovaniHeg, Me._HegConnection, detail) Then Return False
                LogToFile(logFileName, "Green: vymazaní párování splátky a předpisu: " & "cislo_nonsubjektu=" & parovaniHeg & ", detail " & detail, True, False)
                LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_DELETE, "Green: vymazaní párování splátky a předpisu: " & "cislo_nonsubjektu=" & parovaniHeg & ", detail " & detail)
            End If


            ' detail is filled in by the delete call and reused in the log text for both outcomes.
            If (Not PohPredpisFx.VymazPredpisGreen(predpisHeg, Me._HegConnection, detail)) Then
                LogToFile(logFileName, "Green: vymazaní předpisu z PrePredpis: " & "cislo_subjektu=" & predpisHeg & ", chyba " & detail, True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_DELETE, "Green: vymazaní předpisu z PrePredpis: " & "cislo_subjektu=" & predpisHeg & ", chyba " & detail)
                Return False
            End If
            LogToFile(logFileName, "Green: vymazaní předpisu z PrePredpis: " & "cislo_subjektu=" & predpisHeg & ", detail " & detail, True, False)
            LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_DELETE, "Green: vymazaní předpisu z PrePredpis: " & "cislo_subjektu=" & predpisHeg & ", detail " & detail)


            ' Local cleanup runs after the remote delete has succeeded. An exception here is
            ' caught below, and the method then returns False even though the remote record is
            ' already gone.
            PohPredpisFx.VymazOcplatHeg(predpisHeg)
            If (parovaniHeg > 0) Then
                PohPredpisFx.VymazParovaniHeg(parovaniHeg)
            End If
            Return True

        Catch ex As Exception
            ' Uses the same port-exhaustion handling as the sync methods; after any exception the
            ' method returns False.
            Dim incident As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If (Not ex.InnerException Is Nothing) Then
                incident = incident Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_DELETE, "Green: chyba při mazání Předpisů Green: " & IIf(incident, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbCrLf & ex.ToString)
            If (incident) Then
                _incidentCounter += 1

                If (Not frmP Is Nothing) Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString()
                    frmP.lblIncident.Refresh()
                End If
                Threading.Thread.Sleep(300000)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Follows the same remote-then-local order as VymazatPredpisZGreenu, but the record deleted is
    ''' an instalment.
    ''' </summary>
    Public Function VymazatSplatkuZGreenu(splatkaHeg As Integer, parovaniHeg As Integer, logFileName As String, frmP As frmProgress) As Boolean
        Dim detail As String = ""
        Try
            If (parovaniHeg > 0) Then
                ' The pairing between instalment and prescription is removed through the
                ' prescription class before the instalment itself.
                If Not PohPredpisFx.VymazParovaniPredpisPlatbaGreen(parovaniHeg, Me._HegConnection, detail) Then Return False
                LogToFile(logFileName, "Green: vymazaní párování splátky a předpisu: " & "cislo_nonsubjektu=" & parovaniHeg & ", detail " & detail, True, False)
                LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_DELETE, "Green: vymazaní párování splátky a předpisu: " & "cislo_nonsubjektu=" & parovaniHeg & ", detail " & detail)
            End If


            If (Not PohSplatkaFx.VymazSplatkuGreen(splatkaHeg, Me._HegConnection, detail)) Then
                LogToFile(logFileName, "Green: vymazaní splátky z PrePlatba: " & "cislo_subjektu=" & splatkaHeg & ", chyba " & detail, True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_DELETE, "Green: vymazaní splátky z PrePlatba: " & "cislo_subjektu=" & splatkaHeg & ", chyba " & detail)
                Return False
            End If
            LogToFile(logFileName, "Green: vymazaní splátky z PrePlatba: " & "cislo_subjektu=" & splatkaHeg & ", detail " & detail, True, False)
            LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_DELETE, "Green: vymazaní splátky z PrePlatba: " & "cislo_subjektu=" & splatkaHeg & ", detail " & detail)


            ' The local instalment row is removed first, then the local pairing row when there is
            ' one.
            PohSplatkaFx.VymazSplatkaHeg(splatkaHeg)
            If (parovaniHeg > 0) Then
                PohPredpisFx.VymazParovaniHeg(parovaniHeg)
            End If

            Return True

        Catch ex As Exception
            Dim incident As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If (Not ex.InnerException Is Nothing) Then
                incident = incident Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_DELETE, "Green: chyba při mazání Splátky Green: " & IIf(incident, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbCrLf & ex.ToString)
            If (incident) Then
                _incidentCounter += 1

                If (Not frmP Is Nothing) Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString()
                    frmP.lblIncident.Refresh()
                End If
                Threading.Thread.Sleep(300000)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns the helper's result for one book, or 0 after an exception.
    ''' </summary>
    Public Function AktualizovatKnihuDoGreenu(idKniha As Integer, logFileName As String, frmP As frmProgress) As Integer
        ' The book is loaded outside the Try, so an exception from its constructor goes to the
        ' caller instead of being logged here.
        Dim kniha As New PohKnihaFx(idKniha)
        Try
            If (Not kniha Is Nothing) Then
                If (Not frmP Is Nothing) Then
                    frmP.lblAktStav.Text = "Zpracovává se kniha: " & kniha.Nazev
                End If
                ' Loading the book, updating the label and sending happen in that order, so the
                ' label names the book being sent.
                Return InsertUpdateHegKnihaFromFxKniha(kniha, logFileName)
            End If
        Catch ex As Exception
            Dim incident As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If (Not ex.InnerException Is Nothing) Then
                incident = incident Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_KNIHY_SYNCHRO, "Green: chyba při přenosu KNIHY POH FX do Greenu: " & IIf(incident, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbCrLf & ex.ToString)
            If (incident) Then
                _incidentCounter += 1

                If (Not frmP Is Nothing) Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString()
                    frmP.lblIncident.Refresh()
                End If
                Threading.Thread.Sleep(300000)
            End If
        End Try
    End Function


    ''' <summary>
    ''' Pushes one debtor as an organisation and returns the helper's result, or 0 after an
    ''' exception. The debtor is loaded outside the Try, just like the book.
    ''' </summary>
    Public Function AktualizovatDluznikaDoGreenu(IdDluznik As Integer, LogFileName As String, frmP As frmProgress) As Integer

        Dim organizace As DluznikFx = New DluznikFx(IdDluznik)
        Try
            If (organizace IsNot Nothing) Then
                If (frmP IsNot Nothing) Then
                    frmP.lblAktStav.Text = "Zpracovává se: " & organizace.JmenoDluznika
                End If
                ' The address types are loaded lazily the first time a debtor is sent, because
                ' _TypAdresyTrvala is still 0 until nastavitTypyAdres has run.
                If _TypAdresyTrvala = 0 Then
                    Me.nastavitTypyAdres(LogFileName)
                End If
                Return Me.InsertUpdateHegOrganizaceFromDluznik(organizace, LogFileName, True)

            End If
        Catch ex As Exception
            Dim incident As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If (Not ex.InnerException Is Nothing) Then
                incident = incident Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při přenosu Eksubu do Greenu: " & IIf(incident, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbCrLf & ex.ToString)
            If (incident) Then
                _incidentCounter += 1

                If (Not frmP Is Nothing) Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString()
                    frmP.lblIncident.Refresh()
                End If
                Threading.Thread.Sleep(300000)
            End If
        End Try

    End Function

End Class
