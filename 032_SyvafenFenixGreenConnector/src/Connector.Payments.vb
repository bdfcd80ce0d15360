' Reads and writes payment data across two stores: a ServiceGate server reached through
' _HegConnection, queried with SQL text and changed with insert, delete and function-run requests,
' and an OleDb database opened for each call from _ConStrFenix. The lookups return a branch
' address, the organizations that have payment calendars, the payments of one calendar, or a
' single payment. ZapsatUhraduDoHeg inserts a payment on the server, then updates the calendar's
' paid and remaining totals in the OleDb database and records which document and module the
' payment came from. SmazatUhraduZHeG deletes a payment and then calls ZrusitUhrazeniPlaKal and
' SmazatZaznamDokladuUhrady. Every ServiceGate request runs inside a LogOnScope Using block, and
' outcomes are written with LogToDb.
Imports Syvafen.Fenix.Common.Economy
Imports EVA = Noris.LCS.Base.WorkingObjects.EvaluationWO
Imports EXCH = Noris.LCS.Base.WorkingObjects.ExchangeWO

Imports DATP = Noris.LCS.Base.WorkingObjects.DatovaPoznamkaWO


Partial Public Class Connector

    ''' <summary>
    ''' Fetches the address of the branch with the given subject number, joining the country table
    ''' so that the Adresa gets the country's full name rather than its key. Returns Nothing when
    ''' the query yields no rows. If several rows come back, the last one wins, because each pass of
    ''' the loop overwrites _adr. Any failure, including a query error, is rethrown as a new
    ''' Exception that carries the original exception text.
    ''' </summary>
    Public Function DejHegAdresaExpozitury(IdExpozitura As Integer) As Adresa
        Dim _adr As Adresa = Nothing
        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Try
                Dim qr = New Noris.WS.ServiceGate.QuerySelectRequest With {.SelectCommand = "SELECT e.cislo_subjektu, ulice_ds, misto, psc, zeme, pobox, z.plny_nazev AS naz_zeme, typ_expozitury, zamek, cislo_cp, cislo_co, okres, cast_obce, znak_cisla_domovniho, dodaci_posta " &
                                                                                            " FROM lcs.expozitura_cizi e" &
                                                                                            " LEFT JOIN lcs.zeme z ON (e.zeme=z.cislo_subjektu)" &
                                                                                            " WHERE e.cislo_subjektu=" & IdExpozitura,
                                                                                             .ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable}
                Dim dt As DataTable = qr.Process(Of Noris.WS.ServiceGate.QuerySelectResponse)(_HegConnection.SGC).Table

                For Each row As DataRow In dt.Rows
                    ' The fixed zeros and Nothing go into the constructor slots that are not
                    ' filled from the row. Every address built here gets the Místo_podnikání mode.
                    _adr = New Adresa(0, DejStringHodnotu(row("ulice_ds")), DejStringHodnotu(row("psc")), DejStringHodnotu(row("pobox")), DejStringHodnotu(row("misto")), DejStringHodnotu(row("naz_zeme")), DejStringHodnotu(row("cislo_co")), DejStringHodnotu(row("cislo_cp")), 0, 0, DejIntHodnotu(row("cislo_subjektu")), Nothing, DejStringHodnotu(row("okres")), DejStringHodnotu(row("cast_obce")), DejStringHodnotu(row("znak_cisla_domovniho")), DejStringHodnotu(row("dodaci_posta")), Adresa.EModAdresy.Místo_podnikání)
                Next
            Catch ex As Exception
                Throw New Exception("Nastala chyba při zjišťování adresy expozitury:" & vbCrLf & ex.ToString)
            End Try
        End Using
        Return _adr
    End Function

    ''' <summary>
    ''' Lists each organization that has at least one payment calendar header, once each because of
    ''' DISTINCT, sorted by name. Passing Všechny skips the WHERE clause, so every direction is
    ''' included. Any other value filters on the header's smer column, written as the enum's integer
    ''' inside quotes (a value of 1 becomes smer='1'). There is no exception handling, so query
    ''' errors reach the caller unchanged.
    ''' </summary>
    Public Function DejSeznamOrganizaciPlaKal(SmerPlatby As PlatebniKalendar.ESmerPlatby) As OrganizacePlaKal()
        Dim _pole() As OrganizacePlaKal
        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Dim qr = New Noris.WS.ServiceGate.QuerySelectRequest
            qr.SelectCommand = "SELECT DISTINCT o.cislo_subjektu AS cis_sub, o.nazev_subjektu AS nazev, o.ico AS ico FROM lcs.organizace o JOIN lcs.platebni_kalendar_hlavicka p ON (o.cislo_subjektu=p.organizace)"
            If SmerPlatby <> PlatebniKalendar.ESmerPlatby.Všechny Then qr.SelectCommand &= " WHERE p.smer='" & CInt(SmerPlatby).ToString & "'"
            qr.SelectCommand &= " ORDER BY o.nazev_subjektu"
            qr.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
            Dim _dt As DataTable = qr.Process(Of Noris.WS.ServiceGate.QuerySelectResponse)(_HegConnection.SGC).Table
            ' With zero rows, this ReDim gives an upper bound of -1, which is an empty array, so
            ' callers receive an empty array rather than Nothing.
            ReDim _pole(_dt.Rows.Count - 1)
            Dim index As Integer = 0
            Dim ID As Integer = 0
            For Each _radek As DataRow In _dt.Rows
                ' Each row costs an extra lookup through EksubFx, which maps the organization's
                ' subject number to the ID passed as the fourth constructor argument.
                ID = EksubFx.DejIdEkosubDleCislaSubjektu(DejIntHodnotu(_radek("cis_sub")))
                _pole(index) = New OrganizacePlaKal(DejIntHodnotu(_radek("cis_sub")), DejStringHodnotu(_radek("nazev")), DejStringHodnotu(_radek("ico")), ID)
                index += 1
            Next
        End Using

        Return _pole

    End Function

    ''' <summary>
    ''' Returns the payments linked to the given payment calendar, ordered by payment date. Many
    ''' columns are selected, but only six feed the Uhrada: id, amount, amount in currency, date,
    ''' calendar and type. As in the organization list, zero rows give an empty array.
    ''' </summary>
    Public Function DejSeznamUhradPlaKal(IdPlaKal As Integer) As Uhrada()
        Dim _pole() As Uhrada = {}
        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Dim qr = New Noris.WS.ServiceGate.QuerySelectRequest With {.SelectCommand = "SELECT cislo_nonsubjektu, datum_uhrady, castka, castka_mena, kod_meny, jednotka_kursu, kurs, dokl_uhrady_subjekt, dokl_uhrady_objekt,hraz_dokl_subjekt, typ_uhrady, datum_kurzu, prepocet_eur, kurzovy_rozdil, kurz_zisk_ztrat, utvar, splatka, dokl_uhrady_radek, timestamp, platebni_kalendar, pachatel, datum, cislo_nonsubjektu_podklad, storno, cislo_nonsubjektu_podklad_dph_dan, dobropis_dan_dokladu, splatka_hradici, podkladova_uhrada, kod_tuz_mena, cislo_poradace FROM lcs.uhrady WHERE platebni_kalendar = " & IdPlaKal.ToString}
            qr.SelectCommand &= " ORDER BY datum_uhrady"
            qr.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
            Dim _dt As DataTable = qr.Process(Of Noris.WS.ServiceGate.QuerySelectResponse)(_HegConnection.SGC).Table
            ReDim _pole(_dt.Rows.Count - 1)
            Dim index As Integer = 0
            For Each _radek As DataRow In _dt.Rows
                ' typ_uhrady is stored as a one-character string. Asc turns its first character
                ' into the numeric code used for the payment type, which mirrors the Chr
                ' conversion used when a payment is written.
                _pole(index) = New Uhrada(DejIntHodnotu(_radek("cislo_nonsubjektu")), DejDoubleHodnotu(_radek("castka")), DejDoubleHodnotu(_radek("castka_mena")), DejDateHodnotu(_radek("datum_uhrady")), DejIntHodnotu(_radek("platebni_kalendar")), Asc(DejStringHodnotu(_radek("typ_uhrady"))))
                index += 1
            Next
        End Using

        Return _pole

    End Function

    ''' <summary>
    ''' Writes one payment in three separate phases: the insert on the server, the update of the
    ''' calendar's totals and state, and the document link row. Returns the new record number, or 0
    ''' when the server sends back no records, in which case the later phases are skipped. Each
    ''' phase logs and rethrows on failure. An exception in a later phase leaves the earlier writes
    ''' in place.
    ''' </summary>
    Public Function ZapsatUhraduDoHeg(IdPlakal As Integer, Castka As Double, CastkaMena As Double, TypUhrady As Uhrada.ETypUhrady, DatumUhrady As Date, DokladFx As Integer, UlohaFx As Uhrada.EUlohaUhrady) As Integer

        Dim newstav As PlatebniKalendar.EStavFx
        Dim idRec As Integer = 0
        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Dim record As New Noris.WS.ServiceGate.DataRecord
            record = New Noris.WS.ServiceGate.DataRecord
            record.ClassId = CLS_UHR
            record.FolderId = FOL_UHR
            With record
                .Master.SetAttribute("castka", Castka)
                .Master.SetAttribute("castka_mena", CastkaMena)
                .Master.SetAttribute("datum_uhrady", DatumUhrady)
                ' The enum value is stored as its single character through Chr, the counterpart of
                ' the Asc used when payments are read back.
                .Master.SetAttribute("typ_uhrady", Chr(TypUhrady))
                .Master.SetRelation("platebni_kalendar", New Noris.WS.ServiceGate.DataRecord(CLS_PLK, IdPlakal))
                ' Both relations point to the same payment calendar record, so the paid document
                ' is the calendar itself.
                .Master.SetRelation("hraz_dokl_subjekt", New Noris.WS.ServiceGate.DataRecord(CLS_PLK, IdPlakal))
            End With

            Dim request As New Noris.WS.ServiceGate.InsertUpdateRequest
            With request
                .Action = Noris.WS.ServiceGate.InsertUpdateAction.Insert
                .Records.Add(record)

                Try
                    Dim response As Noris.WS.ServiceGate.InsertUpdateResponse = .Process(_HegConnection.SGC)
                    If response.Records IsNot Nothing Then
                        ' Only one record was sent, so the first returned record carries the new
                        ' payment's number.
                        idRec = response.Records(0).RecordNumber

                        LogToDb(Udalost.ETypUdalosti.Uhr_zápis_úhrady, "Green: zapsána úhrada " & idRec & " na částku " & Castka & " k PK " & IdPlakal)

                    End If
                Catch ex As Exception
                    LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "Green: chyba při zápisu úhrady pro PK  " & IdPlakal & " (částka " & Castka & ")" & vbCrLf & ex.ToString)
                    Throw New Exception("Nastala chyba při zápisu úhrady:" & vbCrLf & ex.ToString)
                End Try

            End With
        End Using

        If idRec > 0 Then
            'aktualizace stavu PK ve Fx:
            Try
                ' The calendar's current totals are read before the update. The new totals are
                ' computed from them by adding or subtracting this payment, rather than by summing
                ' all payments again.
                Dim pk As New PlatebniKalendar(IdPlakal, _ConStrFenix)
                If pk IsNot Nothing Then
                    Using FxInfConnection As New OleDb.OleDbConnection(_ConStrFenix)
                        FxInfConnection.Open()
                        Dim Sql As String = "UPDATE heg_platebni_kalendar_hlavicka SET uhrazeno=?, uhrazeno_mena=?, zbyva_uhradit=?, zbyva_uhradit_mena=?, fx_stav=? WHERE cislo_subjektu=?"
                        ' OleDb matches the ? markers by position, so the parameters below must be
                        ' added in exactly the order of the columns in the SQL text.
                        Using cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(Sql, FxInfConnection)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("uhrazeno", OleDb.OleDbType.Double)).Value = pk.Uhrazeno + Castka
                            cmd.Parameters.Add(New OleDb.OleDbParameter("uhrazeno_mena", OleDb.OleDbType.Double)).Value = pk.UhrazenoMena + CastkaMena
                            cmd.Parameters.Add(New OleDb.OleDbParameter("zbyva_uhradit", OleDb.OleDbType.Double)).Value = pk.ZbyvaUhradit - Castka
                            cmd.Parameters.Add(New OleDb.OleDbParameter("zbyva_uhradit_mena", OleDb.OleDbType.Double)).Value = pk.ZbyvaUhraditMena - CastkaMena
                            ' The state starts as partially paid and switches to fully paid when
                            ' the amount reaches the remaining balance within a 0.01 tolerance.
                            ' For example, with ZbyvaUhradit at 1000, a payment of 999.995 passes
                            ' 999.995 >= 999.99 and marks the calendar fully paid. A payment of
                            ' 500 leaves it partial and stores 500 as the remaining balance. Only
                            ' the home-currency amounts decide the state.
                            newstav = PlatebniKalendar.EStavFx.Částečně_uhrazeno
                            'pokud se jedná o závěrečnou úhradu, nastavit stav plně uhrazeno
                            If Castka >= (pk.ZbyvaUhradit - 0.01) Then
                                newstav = PlatebniKalendar.EStavFx.Plně_uhrazeno
                            End If
                            cmd.Parameters.Add(New OleDb.OleDbParameter("fx_stav", OleDb.OleDbType.SmallInt)).Value = CShort(newstav)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Double)).Value = IdPlakal
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                End If
                LogToDb(Udalost.ETypUdalosti.Uhr_zápis_úhrady, "Fenix: Aktualizován PK " & IdPlakal & " úhradou " & idRec)
                ' This call is reached only after the UPDATE succeeds, and it receives the same
                ' state that was written to fx_stav.
                NastavStavZpracovaniPlaKal(IdPlakal, newstav)

            Catch ex As Exception
                Dim msg As String = "Fenix: Nastala chyba při aktualizaci PK  úhradou " & idRec & vbCrLf & ex.ToString
                LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, msg)
                Throw New Exception(msg)
            End Try
            'uložení úhrady do propojovací tabulky heg_uhrada_doklad:
            Try

                ' DejIdUhradyDleDokladuUlohy later searches this link row by document and module
                ' to find the payments created for a document.
                Using FxInfConnection As New OleDb.OleDbConnection(_ConStrFenix)
                    FxInfConnection.Open()
                    Dim Sql As String = "INSERT INTO heg_uhrada_doklad (id_uhrada, id_doklad_fx, uloha_fx ) VALUES (?, ?, ?)"
                    Using cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(Sql, FxInfConnection)
                        cmd.Parameters.Add(New OleDb.OleDbParameter("id_uhrada", OleDb.OleDbType.Integer)).Value = idRec
                        cmd.Parameters.Add(New OleDb.OleDbParameter("id_doklad_fx", OleDb.OleDbType.Integer)).Value = DokladFx
                        cmd.Parameters.Add(New OleDb.OleDbParameter("uloha_fx", OleDb.OleDbType.SmallInt)).Value = UlohaFx

                        cmd.ExecuteNonQuery()

                    End Using
                End Using
                LogToDb(Udalost.ETypUdalosti.Uhr_zápis_úhrady, "Zaznamenán doklad " & DokladFx & " z úlohy " & UlohaFx.ToString & " pro úhradu " & idRec)

            Catch ex As Exception
                Dim msg As String = "Fenix: Nastala chyba při záznamu dokladu " & DokladFx & " z úlohy " & UlohaFx.ToString & " pro úhradu " & idRec & vbCrLf & ex.ToString
                LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, msg)
                Throw New Exception(msg)
            End Try


        End If
        Return idRec

    End Function

    ''' <summary>
    ''' Finds the payment ids recorded for a document and module in the link table written by
    ''' ZapsatUhraduDoHeg. Returns an empty array, not Nothing, when none exist; the list is copied
    ''' into an array only when it has entries. Errors are logged and rethrown with the document and
    ''' module in the message.
    ''' </summary>
    Public Function DejIdUhradyDleDokladuUlohy(IdDokladFx As Integer, UlohaFx As Uhrada.EUlohaUhrady) As Integer()
        Dim _Iduhrady As Integer() = {}
        Dim hodnoty As New List(Of Integer)
        Try
            Using FxInfConnection As New OleDb.OleDbConnection(_ConStrFenix)
                FxInfConnection.Open()
                Dim Sql As String = "SELECT id_uhrada FROM heg_uhrada_doklad WHERE id_doklad_fx=? AND uloha_fx=?"
                Using cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(Sql, FxInfConnection)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("id_doklad_fx", OleDb.OleDbType.Integer)).Value = IdDokladFx
                    cmd.Parameters.Add(New OleDb.OleDbParameter("uloha_fx", OleDb.OleDbType.SmallInt)).Value = UlohaFx
                    Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
                        With rd
                            Do While .Read
                                hodnoty.Add(CInt(.Item(0)))
                            Loop
                        End With
                    End Using
                End Using
            End Using
            If hodnoty.Count > 0 Then
                ReDim _Iduhrady(hodnoty.Count - 1)
                For i As Integer = 0 To hodnoty.Count - 1
                    _Iduhrady(i) = hodnoty(i)
                Next
            End If
        Catch ex As Exception
            Dim msg As String = "Fenix: Nastala chyba při zjišťování úhrady pro doklad " & IdDokladFx & " z úlohy " & UlohaFx.ToString & vbCrLf & ex.ToString
            LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, msg)
            Throw New Exception(msg)
        End Try

        Return _Iduhrady
    End Function

    ''' <summary>
    ''' Loads one payment by its record number. Unlike the other readers, a failure here is only
    ''' logged, not rethrown. Callers therefore get Nothing both when the payment does not exist and
    ''' when the query fails, and SmazatUhraduZHeG uses that Nothing to skip the deletion.
    ''' </summary>
    Public Function DejUhraduHeg(cisloNonsubjektu As Integer) As Uhrada
        Dim _uhr As Uhrada = Nothing

        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Try
                Dim qr = New Noris.WS.ServiceGate.QuerySelectRequest With {.SelectCommand = "SELECT cislo_nonsubjektu, castka, castka_mena, datum_uhrady, platebni_kalendar, typ_uhrady FROM lcs.uhrady WHERE cislo_nonsubjektu=" & cisloNonsubjektu,
                                                                                             .ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable}
                Dim dt As DataTable = qr.Process(Of Noris.WS.ServiceGate.QuerySelectResponse)(_HegConnection.SGC).Table

                For Each row As DataRow In dt.Rows
                    ' Here the character code from Asc is cast explicitly to ETypUhrady before it
                    ' is passed to the constructor.
                    _uhr = New Uhrada(DejIntHodnotu(row("cislo_nonsubjektu")), DejDoubleHodnotu(row("castka")), DejDoubleHodnotu(row("castka_mena")), DejDateHodnotu(row("datum_uhrady")), DejIntHodnotu(row("platebni_kalendar")), CType(Asc(DejStringHodnotu(row("typ_uhrady"))), Uhrada.ETypUhrady))
                Next
            Catch ex As Exception
                LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "!!! Green: chyba při vytváření instance úhrady " & cisloNonsubjektu & " : " & ex.ToString)
            End Try
        End Using
        Return _uhr
    End Function

    ''' <summary>
    ''' Deletes a payment on the server and then calls ZrusitUhrazeniPlaKal and
    ''' SmazatZaznamDokladuUhrady. The payment is loaded first because ZrusitUhrazeniPlaKal receives
    ''' it after the server record is gone. If it cannot be loaded, nothing is deleted and False is
    ''' returned.
    ''' </summary>
    Public Function SmazatUhraduZHeG(IdUhrada As Integer) As Boolean
        Dim vysledek As Boolean = False
        Try
            Dim uhr As Uhrada = DejUhraduHeg(IdUhrada)
            If uhr IsNot Nothing Then
                Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

                    Dim request As New Noris.WS.ServiceGate.DeleteRequest
                    With request
                        .Records.Add(New Noris.WS.ServiceGate.DataRecord(CLS_UHR, IdUhrada))
                    End With

                    Dim response As Noris.WS.ServiceGate.DeleteResponse = request.Process(_HegConnection.SGC)

                    ' A response that is not a success is logged and leaves the result False
                    ' without raising an exception.
                    If response.State = Noris.WS.ServiceGate.ResponseState.Success Then
                        LogToDb(Udalost.ETypUdalosti.Uhr_zápis_úhrady, "Green: Smazána úhrada " & IdUhrada.ToString)
                        vysledek = ZrusitUhrazeniPlaKal(uhr)
                        ' And is used instead of AndAlso, so SmazatZaznamDokladuUhrady still runs
                        ' when ZrusitUhrazeniPlaKal returns False. The result is True only when
                        ' both calls return True.
                        vysledek = vysledek And SmazatZaznamDokladuUhrady(IdUhrada)
                    Else
                        LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "Green: Chyba při mazání úhrady " & IdUhrada.ToString & ": " & response.Error.StackTrace.ToString)
                    End If
                End Using

            End If
        Catch ex As Exception
            Dim msg As String = "Chyba při mazání úhrady " & IdUhrada.ToString & ": " & ex.ToString
            LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, msg)
            Throw New Exception(msg)
        End Try
        Return vysledek
    End Function

    ''' <summary>
    ''' Asks the server to run a registered function, identified by number, with the settlement
    ''' subject, amount, payout date, settlement account and ISO currency code as named parameters.
    ''' Returns True on success, with errMsg set to an empty string. On a failed response or an
    ''' exception, it returns False, puts the error message in errMsg, logs the details and never
    ''' throws.
    ''' </summary>
    Public Function PcZapisSkutecneVyplaceneZalohy(cisloSubjektuVyuctovani As Integer, skutecnaCastka As Double, _
                                                skutecneDatumVyplaty As Date, ucetLikvidace As Integer, IsoKodMeny As String, ByRef errMsg As String) As Boolean

        Dim vysledek As Boolean = False

        Try
            Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Dim runFunctionRqst = New Noris.WS.ServiceGate.RunFunctionRequest() With {.Function = New Noris.WS.ServiceGate.FunctionIdentification(6583)}
                runFunctionRqst.Params.SingleRow.SetItem("VyuctovaniCisloSubjektu", cisloSubjektuVyuctovani)
                ' The amount is converted with CDec, so the function receives a Decimal value
                ' rather than a Double.
                runFunctionRqst.Params.SingleRow.SetItem("SkutecnaCastka", CDec(skutecnaCastka))
                runFunctionRqst.Params.SingleRow.SetItem("SkutecneDatumVyplaty", skutecneDatumVyplaty)
                runFunctionRqst.Params.SingleRow.SetItem("UcetLikvidace", ucetLikvidace)
                runFunctionRqst.Params.SingleRow.SetItem("IsoKodMeny", IsoKodMeny)
                Dim response As Noris.WS.ServiceGate.RunFunctionResponse = runFunctionRqst.Process(_HegConnection.SGC)
                If response.State = Noris.WS.ServiceGate.ResponseState.Success Then
                    LogToDb(Udalost.ETypUdalosti.PC_Zápis_Vyúčtování, "Green: Zapsána vyplacená záloha PC s ID:" & cisloSubjektuVyuctovani.ToString)
                    errMsg = ""
                    vysledek = True
                Else
                    errMsg = response.Error.Message
                    LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "Green: Chyba při zápisu vyplacené zálohy PC s ID:" & cisloSubjektuVyuctovani.ToString & ": " & response.Error.StackTrace.ToString)
                End If
            End Using

        Catch ex As Exception
            vysledek = False
            errMsg = ex.Message
            Dim msg As String = "Chyba při zápisu vyplacené zálohy s č.subjketu <" & cisloSubjektuVyuctovani.ToString & "> : " & ex.ToString
            LogToDb(Udalost.ETypUdalosti.ERR_PC_Zápis_Vyúčtování, msg)
        End Try

        Return vysledek
    End Function

End Class
