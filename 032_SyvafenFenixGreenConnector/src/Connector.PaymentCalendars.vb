' Reads, filters and updates payment-calendar header rows in the OLE DB database named by
' _ConStrFenix, and reads or writes matching records through the ServiceGate connection held in
' _HegConnection. SynchronizePredpisuVyp runs two synchronization passes in a fixed order, logging
' to a daily file and to the database around each pass, with an optional progress form shown for
' its duration. DejFxPlatebniKalendare builds one WHERE clause that a count query and a data query
' share, so the result array can be sized before any row is read. NastavStavZpracovaniPlaKal
' writes a state first through the service and then to the database. The bank-connection lookups
' open a LogOnScope around each service query.
Option Explicit On
Option Strict Off

Imports Syvafen.Fenix.Com.UniServer
Imports System.Data.OleDb
Imports Noris.WS.ServiceGate
Imports Noris.Clients.ServiceGate
Imports Noris.Clients
Imports System.Runtime.Serialization.Formatters.Binary
Imports Syvafen.Fenix.Pohl

Imports System.Linq


Partial Public Class Connector

#Region "Konstanty"

#Region "Heg Objekty"


#End Region

#End Region

#Region "Proměnné"

#End Region

#Region "CLS - Publikování dat z FX do Heg (pro WS)"

#Region "Aktualizace předpisů"

    ''' <summary>
    ''' The return value only reports whether _Initialized was set: False means nothing ran, and
    ''' True is returned after both passes whatever they did. frmP may be Nothing, in which case the
    ''' run has no progress UI.
    ''' </summary>
    Public Function SynchronizePredpisuVyp(frmP As frmProgress) As Boolean

        If Not _Initialized Then Return False
        ' The log file name carries only the date, formatted as yyyy-MM-dd, so every run on the
        ' same day writes to the same file in the application directory.
        Dim logPath As String = My.Application.Info.DirectoryPath & "\" & Format(Now, "yyyy-MM-dd") & "_Synchro.log"
        If frmP IsNot Nothing Then
            frmP.Show()
            frmP.Zobraz("Spuštěna kompletní synchronizace předpisů z Vymáhání do Fenixu", "", 0)
        End If

        LogToFile(logPath, "Spuštěna synchronizace", False, True)
        ' _incidentCounter is a class field, so it is reset here to keep a previous run's count
        ' out of this one.
        _incidentCounter = 0
        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_FX_SYNCHRO, "Spuštěna synchronizace")

        ' The order is fixed: the first pass runs and is closed in the database log before the
        ' second pass starts under its own event type. Each pass gets the same log path and
        ' progress form.
        AktualizovatPredpisyZVypDoFenixu(logPath, frmP)

        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_FX_SYNCHRO, "Ukončena synchronizace")

        LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_BLOKACE, "Spuštěna synchronizace")
        AktualizovatStavyNararovanychSplatekZVypDoFenixu(logPath, frmP)
        LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_BLOKACE, "Ukončena synchronizace")

        LogToFile(logPath, "Ukončena synchronizace", True, True)
        ' An 80-character row of "=" and a blank line close this run's section in the shared daily
        ' file.
        LogToFile(logPath, StrDup(80, "="), True, False)
        LogToFile(logPath, "", True, False)

        If frmP IsNot Nothing Then
            frmP.Close()
        End If

        Return True
    End Function

#End Region

    Public Sub PublikovatRozpocet()
    End Sub


    ''' <summary>
    ''' Each filter argument left at its default adds nothing to the WHERE clause: an empty string,
    ''' an organization id of 0, the date #1/1/1990#, or a direction whose numeric value is 0.
    ''' Passing exactly #1/1/1990# as a real bound therefore disables that bound. FxStavyPlaKal is
    ''' only read. The method returns an empty array, not Nothing, when no row matches.
    ''' </summary>
    Public Function DejFxPlatebniKalendare(ByRef FxStavyPlaKal() As PlatebniKalendar.EStavFx,
                                           Optional ByVal SmerPlatby As PlatebniKalendar.ESmerPlatby = PlatebniKalendar.ESmerPlatby.Všechny,
                                           Optional ByVal IdOrganizaceHeg As Integer = 0, Optional ByVal DatumSplatnostiOd As Date = #1/1/1990#,
                                           Optional ByVal DatumSplatnostiDo As Date = #1/1/1990#,
                                           Optional ByVal Trideni As PlatebniKalendar.ETrideni = PlatebniKalendar.ETrideni.Číslo_subjektu,
                                           Optional ByVal Sestupne As Boolean = False,
                                           Optional ByVal Uctovat As String = "",
                                           Optional ByVal SmlouvaReference As String = "",
                                           Optional ByVal VariabilniSymbol As String = "") As PlatebniKalendar()

        ' A bound of -1 declares a zero-length array, so the function returns an empty array when
        ' the count is 0.
        Dim pLst(-1) As PlatebniKalendar
        Dim InxMax As Integer = 0
        Dim InxS As Integer = 0

        Using conN As New OleDbConnection(_ConStrFenix)
            conN.Open()

            Dim FxStavy As String = ""
            ' Each state is written as its numeric value followed by a comma, and "-1" is
            ' appended. States 1 and 3 give "1,3,-1". An empty array gives "-1", so the IN list is
            ' never empty and never ends in a comma.
            For i As Integer = 0 To FxStavyPlaKal.Length - 1
                FxStavy &= CShort(FxStavyPlaKal(i)).ToString & ","
            Next
            FxStavy &= "-1"
            Dim sSQL0 As String = "SELECT COUNT(*) FROM heg_platebni_kalendar_hlavicka "
            Dim sWhere As String = " WHERE fx_stav IN (" & FxStavy & ")"

            ' Numeric filters are concatenated straight into the text. Date and string filters use
            ' "?" placeholders and get their values as parameters below.
            If CInt(SmerPlatby) <> 0 Then sWhere &= " AND smer=" & CInt(SmerPlatby)

            If IdOrganizaceHeg <> 0 Then sWhere &= " AND organizace=" & IdOrganizaceHeg
            If DatumSplatnostiOd <> #1/1/1990# Then sWhere &= " AND datum_splatnosti >= ?"
            If DatumSplatnostiDo <> #1/1/1990# Then sWhere &= " AND datum_splatnosti <= ?"

            If Uctovat <> "" Then sWhere &= " AND uctovat = ?"
            If SmlouvaReference <> "" Then sWhere &= " AND smlouva_reference = ?"
            If VariabilniSymbol <> "" Then sWhere &= " AND variabilni_symbol = ?"

            ' OLE DB "?" placeholders are matched by position, not name. The parameters must be
            ' added in the same order as the conditions were appended above: from date, to date,
            ' uctovat, smlouva_reference, variabilni_symbol. Reordering either block shifts values
            ' into the wrong conditions.
            Using cmdCount As New OleDbCommand(sSQL0 & sWhere, conN)
                If DatumSplatnostiOd <> #1/1/1990# Then cmdCount.Parameters.Add(New OleDbParameter("datum_splatnosti_od", OleDbType.Date)).Value = DatumSplatnostiOd

                If DatumSplatnostiDo <> #1/1/1990# Then cmdCount.Parameters.Add(New OleDbParameter("datum_splatnosti_do", OleDbType.Date)).Value = DatumSplatnostiDo

                If Uctovat <> "" Then
                    cmdCount.Parameters.Add(New OleDbParameter("uctovat", OleDbType.Char)).Value = Uctovat
                End If
                If SmlouvaReference <> "" Then cmdCount.Parameters.Add(New OleDbParameter("smlouva_reference", OleDbType.VarChar)).Value = SmlouvaReference
                If VariabilniSymbol <> "" Then cmdCount.Parameters.Add(New OleDbParameter("variabilni_symbol", OleDbType.VarChar)).Value = VariabilniSymbol

                ' ExecuteScalar returns an Object; Option Strict Off lets it convert implicitly to
                ' Integer here.
                InxMax = cmdCount.ExecuteScalar

                If InxMax > 0 Then
                    ' The array is sized to the counted rows, and the read loop fills indices 0 to
                    ' InxMax-1 in order. If the data query returns fewer rows than were counted,
                    ' the trailing elements stay Nothing.
                    ReDim pLst(InxMax - 1)

                    ' The same command object is reused, so its Parameters collection still holds
                    ' the filter values. The data query repeats sWhere unchanged, so the
                    ' placeholders line up again without re-adding anything.
                    With cmdCount
                        .CommandText = "SELECT reference_subjektu, cena_celkem, cena_celkem_mena, " &
                                          "sazba1, zaklad1, dan1, " &
                                          "sazba2, zaklad2, dan2," &
                                          "sazba3, zaklad3, dan3, " &
                                          "sazba4, zaklad4, dan4, kod_meny, jednotka_kursu, " &
                                          "kurs, datum_kurzu, smer, typ_uhrady," &
                                          "variabilni_symbol, konstantni_symbol, specificky_symbol, cislo_bankovni_spojeni, " &
                                          "cislo_ban_spoj_vlastni_pp, zaokrouhleni_celkem, zaokrouhleni_celkem_mena, " &
                                          "stav_pp, financni_plneni, druh_platby, cislo_splatky, " &
                                          "datum_splatnosti, uhrazeno, uhrazeno_mena, zbyva_uhradit, zbyva_uhradit_mena, castka_pp, castka_pp_mena, " &
                                          "organizace, uctovat, stav, datum_stornovani, stornoval, datum_porizeni, " &
                                          "datum_duzp, expozitura, samovymereni, fx_stav, fx_doklad, " &
                                          "cislo_subjektu , organizace_nazev, organizace_ico, smlouva_cislo_subjektu, smlouva_reference FROM heg_platebni_kalendar_hlavicka" & sWhere & " ORDER BY "
                        ' The sort column comes only from fixed literals chosen by Trideni. Any
                        ' value not listed, including the default Číslo_subjektu, sorts by
                        ' cislo_subjektu.
                        Select Case Trideni
                            Case PlatebniKalendar.ETrideni.Cena
                                .CommandText &= "cena_celkem"
                            Case PlatebniKalendar.ETrideni.Datum_splatnosti
                                .CommandText &= "datum_splatnosti"
                            Case PlatebniKalendar.ETrideni.Datum_pořízení
                                .CommandText &= "datum_porizeni"
                            Case PlatebniKalendar.ETrideni.ICO
                                .CommandText &= "organizace_ico"
                            Case PlatebniKalendar.ETrideni.Organizace
                                .CommandText &= "organizace_nazev"
                            Case PlatebniKalendar.ETrideni.Reference
                                .CommandText &= "reference_subjektu"
                            Case PlatebniKalendar.ETrideni.Variabilní_symbol
                                .CommandText &= "variabilni_symbol"
                            Case PlatebniKalendar.ETrideni.Reference_smlouvy
                                .CommandText &= "smlouva_reference"
                            Case Else
                                .CommandText &= "cislo_subjektu"
                        End Select
                        ' DESC applies to the single sort column; with Sestupne False the
                        ' database's default ascending order is used.
                        If Sestupne Then .CommandText &= " DESC"

                        Using rdrPK As OleDbDataReader = .ExecuteReader
                            With rdrPK
                                Do While .Read
                                    ' The constructor arguments are read by ordinal position in
                                    ' the SELECT list above, and the DbVal helpers convert each
                                    ' field to its type. Adding, removing or reordering a column
                                    ' in the SELECT text means re-checking every index in this
                                    ' call.
                                    pLst(InxS) = New PlatebniKalendar(DbVal.ToInt(.Item(FOL_ORG)),
                                                                     DbVal.ToStr(.Item(0)),
                                                                     DbVal.ToDbl(.Item(1)), DbVal.ToDbl(.Item(2)),
                                                                     DbVal.ToDbl(.Item(3)), DbVal.ToDbl(.Item(4)), DbVal.ToDbl(.Item(5)),
                                                                     DbVal.ToDbl(.Item(6)), DbVal.ToDbl(.Item(7)), DbVal.ToDbl(.Item(8)),
                                                                     DbVal.ToDbl(.Item(9)), DbVal.ToDbl(.Item(10)),
                                                                     DbVal.ToDbl(.Item(CLS_TRI)), DbVal.ToDbl(.Item(CLS_ORG)),
                                                                     DbVal.ToDbl(.Item(13)), DbVal.ToDbl(.Item(14)),
                                                                     DbVal.ToStr(.Item(15)), DbVal.ToInt(.Item(16)), DbVal.ToDbl(.Item(17)),
                                                                     DbVal.ToDate(.Item(18)),
                                                                     DbVal.ToStr(.Item(19)), DbVal.ToStr(.Item(20)),
                                                                     DbVal.ToStr(.Item(21)), DbVal.ToStr(.Item(22)), DbVal.ToStr(.Item(23)),
                                                                     DbVal.ToInt(.Item(CLS_KON_OS)), DbVal.ToInt(.Item(25)), DbVal.ToDbl(.Item(26)), DbVal.ToDbl(.Item(27)),
                                                                     DbVal.ToInt(.Item(28)), DbVal.ToInt(.Item(29)), DbVal.ToStr(.Item(30)),
                                                                     DbVal.ToInt(.Item(31)), DbVal.ToDate(.Item(32)),
                                                                     DbVal.ToDbl(.Item(33)), DbVal.ToDbl(.Item(34)), DbVal.ToDbl(.Item(CLS_BAN_USTAV)), DbVal.ToDbl(.Item(36)),
                                                                     DbVal.ToDbl(.Item(37)), DbVal.ToDbl(.Item(38)), DbVal.ToInt(.Item(39)),
                                                                     DbVal.ToStr(.Item(CLS_EXP)), DbVal.ToStr(.Item(41)), DbVal.ToDate(.Item(42)),
                                                                     DbVal.ToInt(.Item(CLS_BAN_SPOJ_CIZ)), DbVal.ToDate(.Item(44)), DbVal.ToDate(.Item(45)),
                                                                     DbVal.ToInt(.Item(46)), DbVal.ToStr(.Item(47)), DbVal.ToInt(.Item(48)), DbVal.ToInt(.Item(49)),
                                                                     DbVal.ToStr(.Item(51)), DbVal.ToStr(.Item(52)),
                                                                     DbVal.ToInt(.Item(53)), DbVal.ToStr(.Item(54)))

                                    ' NaplnPolozkyFx is called on each new calendar with the
                                    ' connection string while the reader is still open. That work
                                    ' happens once per returned row, before the array is handed
                                    ' back.
                                    pLst(InxS).NaplnPolozkyFx(_ConStrFenix)
                                    InxS += 1
                                Loop
                            End With
                        End Using
                    End With
                End If
            End Using
        End Using

        Return pLst
    End Function

    ''' <summary>
    ''' Looking up one calendar is left entirely to the PlatebniKalendar constructor that takes a
    ''' number and the connection string.
    ''' </summary>
    Public Function DejFxPlatebniKalendar(ByVal cisloSubjektu As Integer) As PlatebniKalendar
        Return New PlatebniKalendar(cisloSubjektu, _ConStrFenix)
    End Function

    ''' <summary>
    ''' Two stores are updated in order. If the service update fails, a wrapped exception leaves the
    ''' function and the database is not touched. If the database update fails, the error is
    ''' swallowed and False is returned. LogToDb runs whenever no exception escaped, including the
    ''' False case.
    ''' </summary>
    Public Function NastavStavZpracovaniPlaKal(ByVal IdPlaKal As Integer, ByVal FxStav As PlatebniKalendar.EStavFx) As Boolean
        Dim vysledek As Boolean = True

        ' Every state above 5 is sent to the service as "6", while the database below receives the
        ' exact value. For example, 7 becomes "6" and 3 stays "3". IIf evaluates both branches
        ' before choosing.
        Dim stateId As String = IIf(FxStav > 5, "6", CStr(CInt(FxStav))).ToString()

        'Zápis stavu do Heg (doplňkový atribut ručně)
        Using New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            ' The record is addressed by CLS_PLK and IdPlaKal with folder FOL_PLK. Only the one
            ' attribute is set, and the request uses the Update action, so other attributes are
            ' not sent.
            Dim rec As New Noris.WS.ServiceGate.DataRecord(CLS_PLK, IdPlaKal)
            rec.ClassId = CLS_PLK
            rec.FolderId = FOL_PLK
            rec.Master.SetAttribute("lcs_uda_plat_kalendar_hlavicka_stav_exp_imp_fenix", stateId)

            Dim req As New Noris.WS.ServiceGate.InsertUpdateRequest()
            req.Action = Noris.WS.ServiceGate.InsertUpdateAction.Update
            req.Records.Add(rec)

            ' The original exception text is appended to the new message, so the caller sees one
            ' exception type that still carries the full service error.
            Try
                Dim resp = req.Process(_HegConnection.SGC).Records
                vysledek = True
            Catch ex As System.Exception
                vysledek = False
                Throw New Exception("Chyba při nastavení stavu PK v HeG: " & vbCrLf & ex.ToString)
            End Try
        End Using


        Try
            Using conN As New OleDbConnection(_ConStrFenix)
                conN.Open()

                Dim sSQL As String = "UPDATE heg_platebni_kalendar_hlavicka SET fx_stav=? " &
                                        "WHERE cislo_subjektu=?"

                Using cmd As New OleDbCommand(sSQL, conN)
                    ' The parameters follow the order of the two "?" marks: the state first, then
                    ' the row key.
                    cmd.Parameters.Add(New OleDbParameter("fx_stav", OleDbType.SmallInt)).Value = CShort(FxStav)
                    cmd.Parameters.Add(New OleDbParameter("cislo_subjektu", OleDbType.Integer)).Value = IdPlaKal
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            vysledek = False
        End Try

        LogToDb(Udalost.ETypUdalosti.PK_zpracování, "Platební kalendář s ID = " & IdPlaKal.ToString & " nastaven do stavu " & FxStav.ToString)

        Return vysledek
    End Function

    ''' <summary>
    ''' The invoice id is written to fx_doklad of the row whose cislo_subjektu equals IdPlakal. Any
    ''' exception is caught, logged under the error event type and reported as False. An update that
    ''' matches no row still logs success and returns True.
    ''' </summary>
    Public Function NastavFakturuDoPlaKal(IdPlakal As Integer, IdFaktura As Integer) As Boolean
        Dim vysledek As Boolean = False
        Try
            Using conN As New OleDbConnection(_ConStrFenix)
                conN.Open()

                Dim sSQL As String = "UPDATE heg_platebni_kalendar_hlavicka SET fx_doklad=? " &
                                        "WHERE cislo_subjektu=?"

                Using cmd As New OleDbCommand(sSQL, conN)
                    cmd.Parameters.Add(New OleDbParameter("fx_doklad", OleDbType.Integer)).Value = IdFaktura
                    cmd.Parameters.Add(New OleDbParameter("cislo_subjektu", OleDbType.Integer)).Value = IdPlakal
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            LogToDb(Udalost.ETypUdalosti.PK_zpracování, "Byla zapsána faktura " & IdFaktura.ToString & " do PK " & IdPlakal.ToString)
            vysledek = True
        Catch ex As Exception
            LogToDb(Udalost.ETypUdalosti.ERR_PK_zpracování, "Nastala chyba při nastavení faktury " & IdFaktura.ToString & " do PK " & IdPlakal.ToString & ": " & ex.ToString)
            vysledek = False
        End Try
        Return vysledek
    End Function

#End Region


    Public Function DejFxEksubDleIdOrganizace(ByVal IdOrganizace As Integer) As EksubFx
        ' The second constructor argument is True; the method throws only when the result is
        ' Nothing.
        Dim eksub As EksubFx = New EksubFx(IdOrganizace, True)
        If eksub Is Nothing Then
            Throw New Exception("Nepodařilo se identifikovat ekonomický subjekt - možná není synchronizován s Organizací Helios Green")
        Else
            Return eksub
        End If
    End Function

    Public Function DejFxBankovniSpojeni(ByVal IdBankovniSpojeniHeg As Integer) As BankovniUcet
        Dim ucet As BankovniUcet = New BankovniUcet(IdBankovniSpojeniHeg)

        ' An account whose IdUctu is 0 is turned into Nothing, so callers check for Nothing rather
        ' than for a zero id.
        If Not ucet Is Nothing AndAlso ucet.IdUctu = 0 Then
            ucet = Nothing
        End If

        Return ucet

    End Function

    ''' <summary>
    ''' The integer id is concatenated into the query text sent through the service. The result is
    ''' Nothing when no row comes back; with several rows, the last one read wins because each pass
    ''' of the loop replaces ucet.
    ''' </summary>
    Public Function DejHegBankovniSpojeniCizi(ByVal IdBankovniSpojeniHeg As Integer) As BankovniUcet
        Dim ucet As BankovniUcet = Nothing

        Using New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            Dim request As New QuerySelectRequest()

            request.SelectCommand = "SELECT cislo_uctu, cislo_uctu_iban, nazev_subjektu, kod_meny, zamek, s.cislo_subjektu, specificky_symbol FROM lcs.subjekty s JOIN lcs.bankovni_spojeni_cizi b ON s.cislo_subjektu=b.cislo_subjektu WHERE b.cislo_subjektu=" & IdBankovniSpojeniHeg
            request.ResultType = QuerySelectResultType.DataTable

            Dim response = request.Process(_HegConnection.SGC)

            Dim tabulka As DataTable = response.Table

            For Each row As DataRow In tabulka.Rows


                ' A zamek value of "A" maps to False, and any other value, including an empty one,
                ' maps to True. The first argument is 0, and the subject number and
                ' specificky_symbol from the joined row go in the last two positions.
                ucet = New BankovniUcet(0,
                                            DejStringHodnotu(row("cislo_uctu")),
                                            DejStringHodnotu(row("cislo_uctu_iban")),
                                            DejStringHodnotu(row("nazev_subjektu")),
                                            DejStringHodnotu(row("kod_meny")),
                                            IIf(DejStringHodnotu(row("zamek")) = "A", False, True),
                                            False,
                                            "",
                                            DejIntHodnotu(row("cislo_subjektu")),
                                            DejStringHodnotu(row("specificky_symbol"))
                                            )

            Next
        End Using

        Return ucet

    End Function

    ''' <summary>
    ''' Works the same way as the function above but joins bankovni_spojeni_vlastni. That query
    ''' selects no specificky_symbol, so an empty string takes its place in the constructor call.
    ''' </summary>
    Public Function DejHegBankovniSpojeniVlastni(ByVal IdBankovniSpojeniHeg As Integer) As BankovniUcet
        Dim ucet As BankovniUcet = Nothing

        Using New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            Dim request As New QuerySelectRequest()
            request.SelectCommand = "SELECT cislo_uctu, cislo_uctu_iban, nazev_subjektu, kod_meny, zamek, s.cislo_subjektu  FROM lcs.subjekty s JOIN lcs.bankovni_spojeni_vlastni b ON s.cislo_subjektu=b.cislo_subjektu WHERE b.cislo_subjektu=" & IdBankovniSpojeniHeg
            request.ResultType = QuerySelectResultType.DataTable

            Dim response = request.Process(_HegConnection.SGC)

            Dim tabulka As DataTable = response.Table

            For Each row As DataRow In tabulka.Rows

                ucet = New BankovniUcet(0,
                                        DejStringHodnotu(row("cislo_uctu")),
                                        DejStringHodnotu(row("cislo_uctu_iban")),
                                        DejStringHodnotu(row("nazev_subjektu")),
                                        DejStringHodnotu(row("kod_meny")),
                                        IIf(DejStringHodnotu(row("zamek")) = "A", False, True),
                                        False,
                                        "",
                                        DejIntHodnotu(row("cislo_subjektu")),
                                        ""
                                        )

            Next
        End Using

        Return ucet

    End Function
End Class
