' Moves economic subjects, organizations, contracts and payment calendars between the Fenix
' database and Green. Fenix is reached through OleDb with ConnectionKeeper.ConnString or
' _ConStrFenix, and Green through the service gate client in _HegConnection. Each Green query in
' these methods runs inside a LogOnScope. Synchronize and SynchronizePohledavek are the run entry
' points: they return False until _Initialized is set, log to a daily file and the database, and
' call their steps in a fixed order. Dates saved with UlozPosledniDatum and read with
' DejPosledniDatum mark where each incremental read ended. _incidentCounter is reset per run and
' counts port-overload errors from AktualizovatEksubDoGreenu.
Imports Syvafen.Fenix.Pohl
Imports [Shared] = Syvafen.Fenix.Com.UniServer.Shared
Imports Noris.Clients
Imports Noris.Clients.ServiceGate
Imports Noris.WS.ServiceGate
Imports Noris.LCS.Base.WorkingTypes
Imports Noris.LCS.Base.WorkingEntities
Imports System.ServiceModel.Description
Imports System.Threading
Imports Syvafen.Fenix.SpolecneKlient
Imports Noris.Clients.Binary

Partial Public Class Connector

    ''' <summary>
    ''' Shows the Green application server and database profile together with the Fenix server and
    ''' database name from _FxServer and _FxDatabase in one information box; it only reads these
    ''' values.
    ''' </summary>
    Public Sub ZobrazInfoPripojeni()
        MsgBox("Aktuální připojení do Helios Green je:" & vbNewLine &
               StrDup(50, "-") & vbNewLine &
               "Aplikační server:  " & HegConnection.AppServer & vbNewLine &
               "Databázový profil: " & HegConnection.DbProfil & vbNewLine & vbNewLine & vbNewLine &
               "Aktuální připojení do Helios Fenix je:" & vbNewLine &
               StrDup(50, "-") & vbNewLine &
               "Databázový serever: " & _FxServer & vbNewLine &
               "Jméno databáze:      " & _FxDatabase, MsgBoxStyle.Information, "Info")
    End Sub

    ''' <summary>
    ''' Lists the Green contracts whose items name the partner organization with the given IČO, lets
    ''' the user pick one in frmSmlouvaSeznam and raises ReturnValuesSml with the chosen subject
    ''' number.
    ''' </summary>
    Public Sub ZobrazSeznamSmluv(ico As String)
        Dim ListSmluv As New List(Of Smlouva)
        Using LogOn As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            Try
                ' Apostrophes are doubled so the IČO stays inside the SQL literal. The join
                ' through smlouvy_polozka gives one row per matching item; DISTINCT lists a
                ' contract with several items for this partner only once.
                Dim sqlDt As DataTable = (New QuerySelectRequest() With {
                .SelectCommand = "SELECT DISTINCT h.cislo_subjektu, reference_subjektu, nazev, (castka_bez_dph + castka_dph) as castka_celkem, charakter_smlouvy, datum_uzavreni,datum_ucinnosti,typ_smlouvy,typ_subjektu_vlastni_strany, h.stav, castka_bez_dph, castka_dph,datum_planovaneho_ukonceni" &
                    " FROM lcs.smlouvy_hlavicka h LEFT JOIN lcs.smlouvy_polozka p ON (h.cislo_subjektu=p.cislo_subjektu)" &
                    " JOIN lcs.organizace o ON (p.partner=o.cislo_subjektu)" &
                    " WHERE o.ico='" & Replace(ico, "'", "''") & "'",
                .ResultType = QuerySelectResultType.FillDataTable
                }).Process(_HegConnection.SGC).Table()

                ' Column positions follow the SELECT list: 0 subject number, 1 reference, 2 name,
                ' 3 total, 4 character, 5 conclusion date, 6 effective date, 9 state, 12 planned
                ' end date.
                For Each r As DataRow In sqlDt.Rows
                    ' Null dates are replaced by one fixed default Date built from a tick count,
                    ' so Smlouva always gets a Date; zacatek takes datum_uzavreni and konec takes
                    ' datum_ucinnosti.
                    Dim zacatek As Date = New Date(552877920000000000)
                    Dim konec As Date = New Date(552877920000000000)
                    Dim planKonec As Date = New Date(552877920000000000)
                    If Not IsDBNull(r(5)) Then zacatek = r(5)
                    If Not IsDBNull(r(6)) Then konec = r(6)
                    If Not IsDBNull(r(12)) Then planKonec = r(12)

                    ' charakter_smlouvy "P" becomes Pohledávka, and any other value becomes
                    ' Závazek, NULL included because DBNull.ToString gives an empty string; a NULL
                    ' state becomes Návrh, otherwise the stored value is cast to Smlouva.EStav.
                    ListSmluv.Add(New Smlouva(r(0), r(1).ToString, r(2).ToString, CDbl(DejDecHodnotu(r(3))), IIf(r(4).ToString = "P", Smlouva.ECharakter.Pohledávka, Smlouva.ECharakter.Závazek), zacatek, konec, planKonec, If(IsDBNull(r(9)), Smlouva.EStav.Návrh, CType(r(9), Smlouva.EStav))))
                Next

            Catch ex As Exception
                ' Rows converted before an error stay in ListSmluv, so the form may still open
                ' with a partial list; if none were converted, the empty-list message below
                ' follows this error box.
                MsgBox("Nastala chyba při pokusu o čtení Smluv:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Pozor")
            End Try
        End Using

        If ListSmluv.Count = 0 Then
            MsgBox("Pro IČO " & ico & " nejsou evidovány žádné smlouvy", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        End If

        Dim frmSz As New frmSmlouvaSeznam(_HegConnection.SGC, _HegConnection.LogonInfo)
        frmSz.Text = "Seznam smluv s IČ " & ico
        frmSz.dgvSmlouvy.DataSource = ListSmluv

        frmSz.ShowDialog()

        ' The picked number is read from the form after ShowDialog returns and before Dispose; 0
        ' or less means nothing was picked and no event is raised.
        If frmSz.cisloSubjektu > 0 Then
            RaiseEvent ReturnValuesSml(frmSz.cisloSubjektu)
        End If
        frmSz.Dispose()
    End Sub


    ''' <summary>
    ''' Sends one Fenix economic subject to Green, as a citizen when jeEksubObcan says so and as an
    ''' organization otherwise, returning the insert/update result. After an exception nothing is
    ''' returned explicitly, so the result is False, the Boolean default, and callers count only
    ''' successful transfers.
    ''' </summary>
    Public Function AktualizovatEksubDoGreenu(IdEksub As Integer, LogFileName As String, frmP As frmProgress) As Boolean

        Dim Eksub As New EksubFx(IdEksub, False)

        Try
            If Eksub IsNot Nothing Then
                If frmP IsNot Nothing Then
                    frmP.lblAktStav.Text = "Zpracovává se: " & Eksub.Nazev
                End If

                If jeEksubObcan(Eksub) Then
                    Return InsertUpdateHegObcanFromEksub(Eksub, LogFileName)
                Else
                    Return InsertUpdateHegOrganizaceFromEksub(Eksub, LogFileName)
                End If

            End If
        Catch ex As Exception
            ' A port-overload error is recognized by the text "je povoleno pouze jedno" in the
            ' exception message or in its direct inner exception; deeper inner exceptions are not
            ' checked.
            Dim bIncidentOver As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If ex.InnerException IsNot Nothing Then bIncidentOver = bIncidentOver Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při přenosu Eksubu do Greenu: " & IIf(bIncidentOver, "ZAHLCENY PORTY - upravte konfiguraci síťových prostředků!! ", "").ToString & vbNewLine & ex.ToString)
            ' Such an error is counted in _incidentCounter, shown on the progress form, and the
            ' thread is blocked for 300000 ms (five minutes) before False is returned, so the
            ' calling loop moves to its next subject only after the pause.
            If bIncidentOver Then
                _incidentCounter += 1
                If frmP IsNot Nothing Then
                    frmP.lblIncident.Visible = True
                    frmP.lblIncident.Text = "Incident zahlcení portů: " & _incidentCounter.ToString
                    ' Refresh repaints the label now, because the Sleep below blocks this thread
                    ' and nothing would repaint on it until the pause ends.
                    frmP.lblIncident.Refresh()
                End If
                Thread.Sleep(300000)
            End If

        End Try

    End Function

    ''' <summary>
    ''' Finds the name of a Green unit of measure by its subject number through a browse of table
    ''' 90, returning "&lt;N/A&gt;" when no row matches or the browse fails; a failure is also shown
    ''' in a message box.
    ''' </summary>
    Public Function DejHegMernouJednotkuDleId(Id As Integer) As String
        Dim Vysledek As String = "<N/A>"
        Dim TableId As Integer = 90


        Using LogOn As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Try
                Dim request As BrowseRequest = New BrowseRequest(TableId, BrowseLookupType.Standard)

                Dim rf As RowFilter = New RowFilter
                rf.FilterItems.Add(New RowFilterItem("merna_jednotka_cislo_subjektu", New CompareCondition(CompareOperator.Equal, Id)))
                request.RowFilter = rf
                ' The browse is limited to rows 1 to 999 of the filtered result; the loop takes
                ' only the row whose first column equals Id, and its second column gives the name.
                request.Bounds.LowerBound = 1
                request.Bounds.UpperBound = 999
                Dim response As BrowseResponse = request.Process(_HegConnection.SGC)
                Dim merneJednotky As DataTable = response.Data.MainTable

                For Each r As DataRow In merneJednotky.Rows
                    If CInt(r(0)) = Id Then
                        Vysledek = r(1).ToString
                        Exit For
                    End If
                Next

            Catch ex As Exception
                MsgBox("Nastala chyba při pokusu o čtení Měrné jednotky:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Pozor")
            End Try
        End Using

        Return Vysledek
    End Function

    ''' <summary>
    ''' Maps a bank code to a Green bank id through _BankyHegList, which NaplnSeznamBank fills on
    ''' the first call; later calls reuse it while it is not Nothing. A code not present as a key
    ''' gives 0.
    ''' </summary>
    Public Function DejHegIdBankyDleKodu(KodBanky As String) As Integer
        Dim Vysledek As Integer = 0
        If _BankyHegList Is Nothing Then NaplnSeznamBank()


        If _BankyHegList.ContainsKey(KodBanky) Then Vysledek = _BankyHegList(KodBanky)

        Return Vysledek
    End Function

    ''' <summary>
    ''' Same pattern for countries keyed by Czech name, filled by NaplnSeznamZemi on first use; a
    ''' name not present as a key gives 0.
    ''' </summary>
    Public Function DejHegIdZemeDleNazvu(NazevZemeCesky As String) As Integer
        Dim Vysledek As Integer = 0
        If _ZemeHegList Is Nothing Then NaplnSeznamZemi()


        If _ZemeHegList.ContainsKey(NazevZemeCesky) Then Vysledek = _ZemeHegList(NazevZemeCesky)

        Return Vysledek
    End Function


    ''' <summary>
    ''' First transfer of Fenix economic subjects not yet linked to Green (cislo_subjektu_ext NULL
    ''' or 0, typ_cinnosti not 2), each sent through AktualizovatEksubDoGreenu; returns True
    ''' whatever the per-subject results were.
    ''' </summary>
    Public Function PrenestNepreneseneEksubDoHeg() As Boolean
        Dim PocitadloPreneseni As Integer = 0
        Dim PocitadloVse As Integer = 0

        ' One log file per day in the application folder, named by today's date in yyyy-MM-dd form
        ' plus "_Synchro.log"; Synchronize and SynchronizePohledavek build the same name and
        ' append to it.
        Dim LogFileName As String = My.Application.Info.DirectoryPath & "\" & Format(Now(), "yyyy-MM-dd") & "_Synchro.log"

        nastavitTypyAdres(LogFileName)

        LogToFile(LogFileName, "Spuštěn prvotní přenos ekonomických subjektů do Organizací Helios Green", False, True)

        Dim frmP As New frmProgress
        If frmP IsNot Nothing Then
            frmP.Show()
        End If

        ' Reset per run so the incident count shown on the progress form covers only this
        ' transfer.
        _incidentCounter = 0
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Dim Sql As String = "SELECT count(*) FROM kdf_ekosub WHERE (cislo_subjektu_ext IS NULL OR cislo_subjektu_ext = 0) AND typ_cinnosti<>2"

            Using cmd As New System.Data.OleDb.OleDbCommand(Sql, conn)

                ' The count comes first so progress can be shown as a fraction; when it is 0 the
                ' reader is never opened, which also keeps the progress division below from
                ' dividing by zero.
                PocitadloVse = cmd.ExecuteScalar()
                If PocitadloVse > 0 Then
                    ' Subjects are sent by stav descending, then dat_zap, then naz_org; the WHERE
                    ' matches the count query, so both cover the same rows unless data change
                    ' between the two queries.
                    cmd.CommandText = "SELECT ek_sub FROM kdf_ekosub WHERE (cislo_subjektu_ext IS NULL OR cislo_subjektu_ext = 0) AND typ_cinnosti<>2 ORDER BY stav DESC, dat_zap, naz_org"
                    Using DataReader As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader

                        With DataReader
                            While .Read()

                                If frmP IsNot Nothing Then
                                    frmP.lblAkce.Text = "Prvotní naplnění organizací (" & (PocitadloPreneseni + 1).ToString & "/" & PocitadloVse.ToString & ")"
                                    ' PocitadloPreneseni counts successes only, so the label
                                    ' position and the bar advance only when a subject succeeds.
                                    ' Example: Maximum 100 with 3 successes of 12 subjects gives
                                    ' 100 * 3 / 12 = 25.
                                    frmP.pgbPrubeh.Value = (frmP.pgbPrubeh.Maximum * PocitadloPreneseni) / PocitadloVse
                                End If

                                ' On a port-overload error this call returns only after its
                                ' five-minute pause, and the reader stays open meanwhile.
                                If AktualizovatEksubDoGreenu(.Item(0), LogFileName, frmP) Then
                                    PocitadloPreneseni += 1
                                End If
                            End While
                        End With
                    End Using
                End If

            End Using

            conn.Close()
        End Using

        If frmP IsNot Nothing Then
            frmP.Close()
        End If

        ' The next Synchronize takes this moment as datumSynchroStart, the start of its
        ' organization window.
        UlozPosledniDatum(ETypUdalosti.CteniOrganizaci, Now())

        LogToFile(LogFileName, "Dokončen prvotní přenos ekonomických subjektů do Organizací Helios Green; přeneseno bylo " & PocitadloPreneseni.ToString & " záznamů", True, True)
        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Dokončen prvotní přenos ekonomických subjektů do Organizací Helios Green; přeneseno bylo " & PocitadloPreneseni.ToString & " záznamů")
        LogToFile(LogFileName, StrDup(80, "="), True, False)
        LogToFile(LogFileName, "", True, False)
        Return True
    End Function

    ''' <summary>
    ''' Reads Green payment calendars changed since the last saved calendar date, writes each to
    ''' Fenix and marks the written ones as Načteno; returns how many were written. frmP is optional
    ''' and only shows progress.
    ''' </summary>
    Public Function AktualizujPlatebniKalendarDleHeG(Optional frmP As frmProgress = Nothing) As Integer
        Dim Vysledek As Integer = 0

        ' DatumDo is fixed once, so the query's upper bound and the date saved after the read are
        ' the same moment.
        Dim DatumPosledniSynchronizace As Date = DejPosledniDatum(Connector.ETypUdalosti.CteniPlatebnihoKalendare)

        Dim PredavanePlatebniKalendare As New List(Of PlatebniKalendar)
        Dim DatumDo As Date = Now()

        If frmP IsNot Nothing Then
            frmP.Zobraz("Přenos platebních kalendářů do Fenixu", "", 0)
        End If

        Using LogOn As LogOnScope = New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Try
                Dim Request As QuerySelectRequest = New QuerySelectRequest()
                ' The LEFT JOIN to uda_plat_kalendar_hlavicka is filtered with "<> '7'" in the
                ' WHERE clause; calendars with no such row (NULL) are kept as well. The
                ' last_update window runs from the last saved date to DatumDo.
                Request.SelectCommand = "SELECT h.cislo_subjektu AS cis_sub, h.reference_subjektu AS ref_sub, cena_celkem, cena_celkem_mena, sazba1, zaklad1, dan1, sazba2, zaklad2, dan2, sazba3, zaklad3, dan3, sazba4, zaklad4, dan4, h.kod_meny, h.jednotka_kursu, h.kurs, h.datum_kurzu, smer, typ_uhrady, variabilni_symbol, konstantni_symbol, specificky_symbol, cislo_bankovni_spojeni, cislo_ban_spoj_vlastni_pp, zaokrouhleni_celkem, zaokrouhleni_celkem_mena, stav_pp, financni_plneni, druh_platby, cislo_splatky, datum_splatnosti, uhrazeno, uhrazeno_mena, zbyva_uhradit, zbyva_uhradit_mena, castka_pp, castka_pp_mena, organizace, uctovat, h.stav, datum_stornovani, stornoval, datum_porizeni, datum_duzp, expozitura, samovymereni " &
                    " ,o.nazev_subjektu AS org_naz, o.ico AS org_ico" &
                    ", sm.cislo_subjektu AS sml_cis, ssm.reference_subjektu AS sml_ref" &
                    ", u.stav_exp_imp_fenix AS stav_fx" &
                    " FROM lcs.platebni_kalendar_hlavicka h JOIN lcs.subjekty s ON (h.cislo_subjektu=s.cislo_subjektu) " &
                    " LEFT JOIN lcs.uda_plat_kalendar_hlavicka u ON (h.cislo_subjektu=u.cislo_subjektu)" &
                    " LEFT JOIN lcs.organizace o ON (h.organizace=o.cislo_subjektu)" &
                    " LEFT JOIN lcs.smlouvy_hlavicka sm ON (h.evidencni_list=sm.cislo_subjektu)" &
                    " LEFT JOIN lcs.subjekty ssm ON (sm.cislo_subjektu=ssm.cislo_subjektu)" &
                    " WHERE h.stav<>'S'" &
                    " AND s.last_update>='" & DatumProSQL(DatumPosledniSynchronizace) & "'" &
                    " AND s.last_update<='" & DatumProSQL(DatumDo) & "'" &
                    " AND (u.stav_exp_imp_fenix IS NULL OR u.stav_exp_imp_fenix <> '7')"
                Request.ResultType = QuerySelectResultType.FillDataTable
                Dim sqlDt As DataTable = Request.Process(_HegConnection.SGC).Table


                For Each row As DataRow In sqlDt.Rows
                    ' Columns go through the Dej*Hodnotu helpers by name; stav_fx is cast to
                    ' PlatebniKalendar.EStavFx from DejIntHodnotu's result, and a constant 0 fills
                    ' the argument between it and the organization name.
                    Dim PK As New PlatebniKalendar(DejIntHodnotu(row("cis_sub")), DejStringHodnotu(row("ref_sub")), DejDoubleHodnotu(row("cena_celkem")), DejDoubleHodnotu(row("cena_celkem_mena")),
                                                   DejDoubleHodnotu(row("sazba1")), DejDoubleHodnotu(row("zaklad1")), DejDoubleHodnotu(row("dan1")), DejDoubleHodnotu(row("sazba2")),
                                                   DejDoubleHodnotu(row("zaklad2")), DejDoubleHodnotu(row("dan2")), DejDoubleHodnotu(row("sazba3")), DejDoubleHodnotu(row("zaklad3")),
                                                   DejDoubleHodnotu(row("dan3")), DejDoubleHodnotu(row("sazba4")), DejDoubleHodnotu(row("zaklad4")), DejDoubleHodnotu(row("dan4")),
                                                   DejStringHodnotu(row("kod_meny")), DejIntHodnotu(row("jednotka_kursu")), DejDoubleHodnotu(row("kurs")), DejDateHodnotu(row("datum_kurzu")), DejStringHodnotu(row("smer")),
                                                   DejStringHodnotu(row("typ_uhrady")), DejStringHodnotu(row("variabilni_symbol")), DejStringHodnotu(row("konstantni_symbol")),
                                                   DejStringHodnotu(row("specificky_symbol")), DejIntHodnotu(row("cislo_bankovni_spojeni")), DejIntHodnotu(row("cislo_ban_spoj_vlastni_pp")),
                                                   DejDoubleHodnotu(row("zaokrouhleni_celkem")), DejDoubleHodnotu(row("zaokrouhleni_celkem_mena")), DejShortHodnotu(row("stav_pp")),
                                                   DejIntHodnotu(row("financni_plneni")), DejStringHodnotu(row("druh_platby")), DejShortHodnotu(row("cislo_splatky")), DejDateHodnotu(row("datum_splatnosti")),
                                                   DejDoubleHodnotu(row("uhrazeno")), DejDoubleHodnotu(row("uhrazeno_mena")), DejDoubleHodnotu(row("zbyva_uhradit")),
                                                   DejDoubleHodnotu(row("zbyva_uhradit_mena")), DejDoubleHodnotu(row("castka_pp")), DejDoubleHodnotu(row("castka_pp_mena")),
                                                   DejIntHodnotu(row("organizace")), DejStringHodnotu(row("uctovat")), DejStringHodnotu(row("stav")), DejDateHodnotu(row("datum_stornovani")),
                                                   DejIntHodnotu(row("stornoval")), DejDateHodnotu(row("datum_porizeni")), DejDateHodnotu(row("datum_duzp")), DejIntHodnotu(row("expozitura")), DejStringHodnotu(row("samovymereni")),
                                                   CType(DejIntHodnotu(row("stav_fx")), PlatebniKalendar.EStavFx), 0, DejStringHodnotu(row("org_naz")), DejStringHodnotu(row("org_ico")), DejIntHodnotu(row("sml_cis")), DejStringHodnotu(row("sml_ref")))

                    PredavanePlatebniKalendare.Add(PK)
                Next

                ' This count is of calendars read; the ones actually written are logged one by one
                ' below.
                LogToDb(Udalost.ETypUdalosti.PK_načtení, "Z Green do Fenix předáváno: " & PredavanePlatebniKalendare.Count.ToString & " platebních kalendářů")

                ' The date is saved only if the query and the read succeed. After an exception the
                ' same window is read again next time. The saved date is the end of the window
                ' read, so a calendar changed after the query is read next time. It is saved
                ' before the calendars are written to Fenix, so a calendar whose write fails is
                ' read again only once its last_update reaches the saved date.
                UlozPosledniDatum(ETypUdalosti.CteniPlatebnihoKalendare, DatumDo)

            Catch ex As Exception
                ' After an error the calendars already added stay in the list and are still
                ' written below, while the saved calendar date is left as it was.
                LogToDb(Udalost.ETypUdalosti.ERR_PK_načtení, "!!! Green: chyba při načítání platebního kalendáře: " & ex.ToString)
            End Try
        End Using

        If PredavanePlatebniKalendare.Count > 0 Then
            For Each PK As PlatebniKalendar In PredavanePlatebniKalendare
                PK.NaplnPolozkyZHeG(_HegConnection)
                ' Only a successful write sets the Green state to Načteno and adds to the result;
                ' a failed calendar is logged and not marked.
                If PK.UlozSeDoFenixu(_ConStrFenix) Then
                    NastavStavZpracovaniPlaKal(PK.CisloSubjektu, PlatebniKalendar.EStavFx.Načteno)
                    LogToDb(Udalost.ETypUdalosti.PK_načtení, "Do Fenix načten PK " & PK.ReferenceSubjektu & " (" & PK.CisloSubjektu & ") pro: " & PK.OrganizaceNazev)
                    Vysledek += 1
                Else
                    LogToDb(Udalost.ETypUdalosti.PK_načtení, "Do Fenix NEBYL načten PK " & PK.ReferenceSubjektu & " (" & PK.CisloSubjektu & ") pro: " & PK.OrganizaceNazev)
                End If

            Next
        End If


        Return Vysledek
    End Function

    ''' <summary>
    ''' Incremental run: sends changed subjects to Green, reads Green organizations into Fenix for
    ''' the window from the last saved organization date to now, then transfers payment calendars.
    ''' Returns False only when not initialized; step results are not checked, so True means the run
    ''' reached its end.
    ''' </summary>
    Public Function Synchronize(frmP As frmProgress) As Boolean
        If _Initialized = False Then
            Return False
        End If

        Dim LogFileName As String = My.Application.Info.DirectoryPath & "\" & Format(Now(), "yyyy-MM-dd") & "_Synchro.log"

        If frmP IsNot Nothing Then
            frmP.Show()
            frmP.Zobraz("Spuštěna synchronizace", "", 0)
        End If

        ' Both window bounds are fixed before any step runs; datumSynchronizace is the
        ' organization window's end and is also saved as the ExportEksubu date and the next run's
        ' start.
        Dim datumSynchroStart As Date = DejPosledniDatum(Connector.ETypUdalosti.CteniOrganizaci)
        Dim datumSynchronizace As Date = Now()

        LogToFile(LogFileName, "Spuštěna synchronizace", False, True)

        _incidentCounter = 0

        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Spuštěna synchronizace")

        'aktualizovat eksub v Green vcetne typu subjektu
        UlozPosledniDatum(ETypUdalosti.ExportEksubu, datumSynchronizace)
        ' The ExportEksubu date is already saved before this step, so it stays stored even if the
        ' step fails partway.
        AktualizujOrganizaceDleEksubu(LogFileName, frmP)

        'vložit vyse lcs_org v GREEN do FENIXu
        NactiOrganizaceHegDoFenixu(datumSynchroStart, datumSynchronizace, LogFileName, frmP)

        ' The next run's organization window starts where this run's window ended.
        UlozPosledniDatum(ETypUdalosti.CteniOrganizaci, datumSynchronizace)

        'nacist platebni kalendar
        AktualizujPlatebniKalendarDleHeG(frmP)

        ' The run is closed in the database log and in the shared daily file, where a separator
        ' line and a blank line end this run's block.
        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Ukončena synchronizace")


        LogToFile(LogFileName, "Ukončena synchronizace", True, True)
        LogToFile(LogFileName, StrDup(80, "="), True, False)
        LogToFile(LogFileName, "", True, False)

        ' Closing a form shown with Show also disposes it, so the caller cannot show frmP again
        ' after this returns.
        If frmP IsNot Nothing Then frmP.Close()

        Return True
    End Function

    ''' <summary>
    ''' Full receivables run calling VymazatSplatkyZGreenu, VymazatPredpisyZGreenu,
    ''' AktualizujDluznikyDoGreenu, AktualizovatKnihyDoGreenu and AktualizovatPredpisyDoGreenu in
    ''' that order, each bracketed by start and end entries under its own event type. Unlike
    ''' Synchronize it reads and saves no last-run dates; it returns False only when not
    ''' initialized.
    ''' </summary>
    Public Function SynchronizePohledavek(frmP As frmProgress) As Boolean
        If _Initialized = False Then
            Return False
        End If

        Dim LogFileName As String = My.Application.Info.DirectoryPath & "\" & Format(Now(), "yyyy-MM-dd") & "_Synchro.log"

        If frmP IsNot Nothing Then
            frmP.Show()
            frmP.Zobraz("Spuštěna kompletní synchronizace pohledávek", "", 0)
        End If

        LogToFile(LogFileName, "Spuštěna synchronizace", False, True)

        _incidentCounter = 0

        LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_DELETE, "Spuštěna synchronizace")
        VymazatSplatkyZGreenu(LogFileName, frmP)
        LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_DELETE, "Ukončena synchronizace")

        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_DELETE, "Spuštěna synchronizace")
        VymazatPredpisyZGreenu(LogFileName, frmP)
        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_DELETE, "Ukončena synchronizace")

        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Spuštěna synchronizace")
        AktualizujDluznikyDoGreenu(LogFileName, frmP)
        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Ukončena synchronizace")

        LogToDb(Udalost.ETypUdalosti.PRE_KNIHY_SYNCHRO, "Spuštěna synchronizace")
        AktualizovatKnihyDoGreenu(LogFileName, frmP)
        LogToDb(Udalost.ETypUdalosti.PRE_KNIHY_SYNCHRO, "Ukončena synchronizace")

        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_SYNCHRO, "Spuštěna synchronizace")
        AktualizovatPredpisyDoGreenu(LogFileName, frmP)
        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_SYNCHRO, "Ukončena synchronizace")

        LogToFile(LogFileName, "Ukončena synchronizace", True, True)
        LogToFile(LogFileName, StrDup(80, "="), True, False)
        LogToFile(LogFileName, "", True, False)

        If frmP IsNot Nothing Then frmP.Close()

        Return True
    End Function

End Class
