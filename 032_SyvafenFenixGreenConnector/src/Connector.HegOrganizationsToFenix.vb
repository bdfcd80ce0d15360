' Loads organisations changed in a date window from the HEG ServiceGate, converts them to EksubFx
' objects and passes them to AktualizujEksubsFenix. It also has two OleDb helpers for the
' _ConStrFenix database: one deletes payment-document records and one reverses a payment posted to
' a payment calendar. The import runs one query for the organisations. For each organisation it
' then queries bank accounts, branch addresses with their contact persons, and organisation-level
' contact persons, all inside one ServiceGate logon scope. Progress goes to an optional
' frmProgress, errors go to LogToFile and LogToDb, and each helper opens its own connection and
' reports success as a Boolean.
Imports Syvafen.Fenix.Pohl
Partial Public Class Connector

    ''' <summary>
    ''' OdDatumu and DoDatumu bound every query by last_update, inclusive at both ends. frmP may be
    ''' Nothing, in which case no progress is shown. The return value is True only when every
    ''' organisation row was read without an exception. The Fenix update after the Using block does
    ''' not depend on that result and runs whenever at least one organisation was built.
    ''' </summary>
    Private Function NactiOrganizaceHegDoFenixu(ByVal OdDatumu As Date, ByVal DoDatumu As Date, ByVal LogFileName As String, ByVal frmP As frmProgress) As Boolean
        Dim vysledek As Boolean = False
        ' Built up inside the Try and read after the Using block ends. If an exception stops the
        ' loop part way, the organisations completed before it stay in the list and are still sent
        ' to AktualizujEksubsFenix.
        Dim seznamEksub As New List(Of EksubFx)

        Using lc As New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Try
                Dim req = New Noris.WS.ServiceGate.QuerySelectRequest
                ' Selects organisations in folder FOL_ORG whose subject record's last_update falls
                ' within the window, and skips references that start with "DLU". Country and
                ' district are LEFT JOINs, so an organisation with no country or district is still
                ' returned with those names empty. The dates are inserted as quoted literals
                ' formatted by DatumProSQL.
                req.SelectCommand = "SELECT o.cislo_subjektu AS cissub," _
                            & "o.cislo_poradace AS cispor " _
                            & ",o.reference_subjektu AS refsub" _
                            & " ,o.nazev_subjektu AS nazsub" _
                            & ",ico " _
                            & ",dic " _
                            & ",ulice" _
                            & ",misto" _
                            & ", psc " _
                            & ",zeme " _
                            & ",pobox" _
                            & ",telefon " _
                            & ",fax " _
                            & ",poznamka " _
                            & ",pravni_forma " _
                            & ",stav " _
                            & ",e_mail " _
                            & ",doplnujici_nazev " _
                            & ",telefon_mobil " _
                            & ",adresa_www " _
                            & ",stav_aktivity" _
                            & ",nazev_zkraceny " _
                            & ",platce_dph " _
                            & ",evidence_dic " _
                            & ",psc_sv " _
                            & ",insolvencni_rejstrik " _
                            & ",rozhodne_datum " _
                            & ",cislo_co " _
                            & ",cislo_cp " _
                            & ",ulice_ds" _
                            & ",id_schranky " _
                            & ",typ_schranky" _
                            & ", z.plny_nazev AS nazzem " _
                            & ", so.nazev_subjektu AS okres" _
                            & ", cast_obce, znak_cisla_domovniho, dodaci_posta" _
                            & ", prijmeni, jmeno, titul_pred, titul_po, datum_narozeni" _
                            & " FROM lcs.organizace o" _
                            & " JOIN lcs.subjekty s ON (o.cislo_subjektu=s.cislo_subjektu) " _
                            & " LEFT JOIN lcs.zeme z ON (o.zeme=z.cislo_subjektu) " _
                            & " LEFT JOIN lcs.subjekty so ON (o.okres=so.cislo_subjektu) " _
                            & " WHERE s.last_update>='" & DatumProSQL(OdDatumu) & "'" _
                            & " AND s.last_update<='" & DatumProSQL(DoDatumu) & "'" _
                            & " AND o.cislo_poradace=" & Connector.FOL_ORG.ToString() & " AND SUBSTRING(o.reference_subjektu,1,3) <> 'DLU'"

                req.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
                ' The whole result is loaded into one DataTable before the loop starts, so the row
                ' count used for progress is known up front.
                Dim dataOrganizaci As DataTable = req.Process(_HegConnection.SGC).Table

                Dim stav As Integer
                Dim pravniForma As String = ""
                ' Declared outside the loop but assigned on every row before it is read, so
                ' nothing carries over between organisations.
                Dim znakCisDom As String = "P"


                Dim pocZaznamu As Integer = dataOrganizaci.Rows.Count
                Dim akt As Integer = 0
                For Each dRow As DataRow In dataOrganizaci.Rows
                    If Not frmP Is Nothing Then
                        ' Progress is scaled before akt is incremented. With Maximum 100 and 4
                        ' rows the bar shows 0, 25, 50 and 75 as each row starts, and never
                        ' reaches 100 inside the loop.
                        frmP.pgbPrubeh.Value = CInt((frmP.pgbPrubeh.Maximum * akt) / pocZaznamu)
                        ' Shows akt + 1 because akt still holds the count of finished rows. The
                        ' first row reads (1/4).
                        frmP.lblAkce.Text = "Přenos Organizací do Eksubů (" & (akt + 1).ToString & "/" & pocZaznamu.ToString & ")"
                    End If
                    akt += 1
                    Dim newEs As New EksubFx
                    With newEs
                        .Nazev = DejStringHodnotu(dRow("nazsub"))
                        If Not frmP Is Nothing Then
                            frmP.lblAktStav.Text = "Zpracovává se: " & .Nazev
                        End If
                        .CisloOrientacni = DejStringHodnotu(dRow("cislo_co"))
                        .CisloPopisne = DejStringHodnotu(dRow("cislo_cp"))
                        ' CType on a DBNull cissub would throw. The Catch would then end the whole
                        ' run and keep only the organisations already built.
                        .CisloSubjektuHeg = CType(dRow("cissub"), Integer)
                        .Dic = DejStringHodnotu(dRow("dic"))
                        .DoplnujiciNazev = DejStringHodnotu(dRow("doplnujici_nazev"))
                        .Email = DejStringHodnotu(dRow("e_mail"))
                        ' Val reads the leading numeric part of refsub, so "123ABC" gives EvidCis
                        ' 123, while the IsNumeric check below gives Id 0 for the same value. A
                        ' fully numeric "123" gives 123 for both.
                        If dRow("refsub") Is DBNull.Value Then
                            .EvidCis = 0
                        Else
                            .EvidCis = CInt(Val(dRow("refsub")))
                        End If
                        .Fax = DejStringHodnotu(dRow("fax"))
                        .Ico = DejStringHodnotu(dRow("ico"))
                        If IsNumeric(dRow("refsub")) Then
                            .Id = DejIntHodnotu(dRow("refsub"))
                        Else
                            .Id = 0
                        End If

                        .IdDS = DejStringHodnotu(dRow("id_schranky"))
                        .InsolvencniRestrik = DejIntHodnotu(dRow("insolvencni_rejstrik"))
                        .Misto = DejStringHodnotu(dRow("misto"))
                        stav = DejIntHodnotu(dRow("stav"))
                        ' Stav values 3, 4 and 6 mark the organisation inactive. Every other
                        ' value, including whatever DejIntHodnotu returns for a missing stav,
                        ' leaves it active.
                        Select Case stav
                            Case 3, 4, 6
                                .Neaktivni = True
                            Case Else
                                .Neaktivni = False
                        End Select
                        ' Only the exact string "A" makes the organisation a VAT payer. Any other
                        ' value, including lower-case "a" or empty, gives False.
                        .PlatceDPH = CType(IIf(DejStringHodnotu(dRow("platce_dph")) = "A", True, False), Boolean)
                        .PObox = DejStringHodnotu(dRow("pobox"))
                        .Poznamka = DejStringHodnotu(dRow("poznamka"))
                        .PSC = DejStringHodnotu(dRow("psc"))
                        .RozhodneDatum = DejDateHodnotu(dRow("rozhodne_datum"))
                        .Telefon = DejStringHodnotu(dRow("telefon"))
                        .TypOsoby = IIf(DejStringHodnotu(dRow("pravni_forma")) = "SO", "F", "P").ToString
                        pravniForma = DejStringHodnotu(dRow("pravni_forma"))
                        ' This assignment decides TypOsoby. The legal forms SO, FO, 101, 102 and
                        ' 105 give "F" and everything else gives "P", so "112" or an empty value
                        ' gives "P".
                        If (pravniForma = "SO" OrElse pravniForma = "FO" OrElse pravniForma = "101" OrElse pravniForma = "102" OrElse pravniForma = "105") Then
                            .TypOsoby = "F"
                        Else
                            .TypOsoby = "P"
                        End If

                        .Ulice = DejStringHodnotu(dRow("ulice_ds"))
                        .Www = DejStringHodnotu(dRow("adresa_www"))
                        ' Both country fields take the full name from the joined country record.
                        ' Because the country join is a LEFT JOIN, they receive whatever
                        ' DejStringHodnotu makes of DBNull when no country is linked.
                        .Zeme = DejStringHodnotu(dRow("nazzem"))
                        .ZemeCesky = DejStringHodnotu(dRow("nazzem"))
                        .Zkratka = DejStringHodnotu(dRow("nazev_zkraceny"))
                        .Okres = DejStringHodnotu(dRow("okres"))
                        .CastObce = DejStringHodnotu(dRow("cast_obce"))


                        ' znak_cisla_domovniho "2" maps to "E" and "3" to "X". Any other value,
                        ' including empty, maps to "P". znakCisDom is reassigned on every row, so no value
                        ' carries over from the previous organisation.
                        Select Case DejStringHodnotu(dRow("znak_cisla_domovniho"))
                            Case "2"
                                znakCisDom = "E"
                            Case "3"
                                znakCisDom = "X"
                            Case Else
                                znakCisDom = "P"
                        End Select
                        .ZnakCisDom = znakCisDom
                        .DodaciPosta = DejStringHodnotu(dRow("dodaci_posta"))
                        .Prijmeni = DejStringHodnotu(dRow("prijmeni"))
                        .Jmeno = DejStringHodnotu(dRow("jmeno"))
                        .TitulPred = DejStringHodnotu(dRow("titul_pred"))
                        .TitulZa = DejStringHodnotu(dRow("titul_po"))
                        .DatumNarozeni = DejDateHodnotu(dRow("datum_narozeni"))


                        ' Bank accounts are restricted to the same last_update window, so an
                        ' organisation changed in the window only gets accounts whose own subject
                        ' record also changed in it. Each organisation costs three queries plus
                        ' one per branch. For example, 10 organisations with 2 branches each need
                        ' 1 + 30 + 20 = 51 requests.
                        Dim req1 = New Noris.WS.ServiceGate.QuerySelectRequest
                        req1.SelectCommand = "SELECT cislo_uctu, cislo_uctu_iban, nazev_subjektu, kod_meny, zamek, s.cislo_subjektu" _
                            & ", specificky_symbol" _
                            & " FROM lcs.subjekty s" _
                            & " JOIN lcs.bankovni_spojeni_cizi b ON s.cislo_subjektu=b.cislo_subjektu" _
                            & " WHERE last_update>='" & DatumProSQL(OdDatumu) & "'" _
                            & " AND last_update<='" & DatumProSQL(DoDatumu) & "'" _
                            & " AND cislo_organizace=" & .CisloSubjektuHeg
                        req1.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
                        Dim dataBus As DataTable = req1.Process(_HegConnection.SGC).Table
                        For Each drBus As DataRow In dataBus.Rows
                            ' The sixth argument is inverted from zamek: "A" passes False and any
                            ' other value passes True. Accounts are appended to the list already
                            ' on the new EksubFx.
                            .BankovniSpojeni.Add(New BankovniUcet(0,
                                                                  DejStringHodnotu(drBus("cislo_uctu")) _
                                                                  , DejStringHodnotu(drBus("cislo_uctu_iban")) _
                                                                  , DejStringHodnotu(drBus("nazev_subjektu")) _
                                                                  , DejStringHodnotu(drBus("kod_meny")) _
                                                                  , CType(IIf(DejStringHodnotu(drBus("zamek")) = "A", False, True), Boolean) _
                                                                  , False _
                                                                  , "" _
                                                                  , DejIntHodnotu(drBus("cislo_subjektu")) _
                                                                  , DejStringHodnotu(drBus("specificky_symbol"))))
                        Next
                        ' Branch addresses for this organisation, again limited to records changed
                        ' inside the window. Each row becomes one Adresa with its own
                        ' contact-person query.
                        Dim rSub As New Noris.WS.ServiceGate.QuerySelectRequest
                        rSub.SelectCommand = "SELECT s.cislo_subjektu AS cis_sub, ulice, misto, psc, zeme, pobox, telefon, fax, e_mail, zamek, psc_sv, " _
                            & " cislo_cp, cislo_co, ulice_ds, okres, cast_obce, znak_cisla_domovniho, dodaci_posta " _
                            & " FROM lcs.subjekty s JOIN lcs.expozitura_cizi e ON s.cislo_subjektu=e.cislo_subjektu" _
                            & " WHERE last_update>='" & DatumProSQL(OdDatumu) & "'" _
                            & " AND last_update<='" & DatumProSQL(DoDatumu) & "'" _
                            & " AND cislo_organizace=" & .CisloSubjektuHeg
                        rSub.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
                        Dim dataExpoz As DataTable = rSub.Process(_HegConnection.SGC).Table
                        Dim okres As String = ""
                        For Each drExpoz As DataRow In dataExpoz.Rows
                            ' The district comes from the branch's okres id through
                            ' DejHegOkresDleId, not from a join as in the main query. okres is
                            ' overwritten for each branch.
                            okres = DejHegOkresDleId(DbVal.ToInt(drExpoz("okres")))
                            Dim adr As New Adresa(0, DbVal.ToStr(drExpoz("ulice_ds")) _
                                                  , DbVal.ToStr(drExpoz("psc")) _
                                                  , DbVal.ToStr(drExpoz("pobox")) _
                                                  , DbVal.ToStr(drExpoz("misto")) _
                                                  , "Česká republika" _
                                                  , DbVal.ToStr(drExpoz("cislo_co")) _
                                                  , DbVal.ToStr(drExpoz("cislo_cp")) _
                                                  , 2 _
                                                  , 0 _
                                                  , DbVal.ToInt(drExpoz("cis_sub")) _
                                                  , New List(Of KontaktniOsoba) _
                                                  , okres _
                                                  , DbVal.ToStr(drExpoz("cast_obce")) _
                                                  , DbVal.ToStr(drExpoz("znak_cisla_domovniho")) _
                                                  , DbVal.ToStr(drExpoz("dodaci_posta")) _
                                                  , Adresa.EModAdresy.Místo_podnikání)

                            ' Contact persons are filtered by both organisation and branch, so
                            ' this list holds only people attached to this branch.
                            Dim rKos As New Noris.WS.ServiceGate.QuerySelectRequest
                            rKos.SelectCommand = "SELECT s.cislo_subjektu AS cis_sub, jmeno, prijmeni, popis_funkce, titul_pred, telefon_domu, telefon_prace, " _
                                    & "fax_prace, e_mail, cislo_organizace, cislo_expozitury, telefon_mobil " _
                                    & " FROM lcs.subjekty s JOIN lcs.kontaktni_osoby k ON s.cislo_subjektu=k.cislo_subjektu" _
                                    & " WHERE last_update>='" & DatumProSQL(OdDatumu) & "'" _
                                    & " AND last_update<='" & DatumProSQL(DoDatumu) & "'" _
                                    & " AND cislo_organizace=" & .CisloSubjektuHeg _
                                    & " AND cislo_expozitury=" & adr.CisloSubjektuHeg
                            rKos.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
                            Dim kosTab As DataTable = rKos.Process(_HegConnection.SGC).Table
                            For Each drKos As DataRow In kosTab.Rows
                                adr.KontaktniOsoby.Add(New KontaktniOsoba(0,
                                                                          0,
                                                                          DbVal.ToStr(drKos("jmeno")),
                                                                          DbVal.ToStr(drKos("prijmeni")),
                                                                          DbVal.ToStr(drKos("titul_pred")),
                                                                          DbVal.ToStr(drKos("popis_funkce")),
                                                                          DbVal.ToStr(drKos("telefon_prace")),
                                                                          DbVal.ToStr(drKos("telefon_domu")),
                                                                          DbVal.ToStr(drKos("telefon_mobil")),
                                                                          DbVal.ToStr(drKos("fax_prace")),
                                                                          DbVal.ToStr(drKos("e_mail")),
                                                                          DbVal.ToInt(drKos("cis_sub"))))
                            Next

                            .Adresy.Add(adr)
                        Next

                        ' This query filters only by cislo_organizace with no cislo_expozitury
                        ' condition, so it returns every contact person of the organisation
                        ' changed in the window. That includes persons already added under a
                        ' branch above.
                        Dim rKosOrg As New Noris.WS.ServiceGate.QuerySelectRequest
                        rKosOrg.SelectCommand = "SELECT s.cislo_subjektu AS cis_sub, jmeno, prijmeni, popis_funkce, titul_pred, telefon_domu, telefon_prace, " _
                                & "fax_prace, e_mail, cislo_organizace, cislo_expozitury, telefon_mobil " _
                                & " FROM lcs.subjekty s JOIN lcs.kontaktni_osoby k ON s.cislo_subjektu=k.cislo_subjektu" _
                                & " WHERE last_update>='" & DatumProSQL(OdDatumu) & "'" _
                                & " AND last_update<='" & DatumProSQL(DoDatumu) & "'" _
                                & " AND cislo_organizace=" & .CisloSubjektuHeg
                        rKosOrg.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
                        Dim kosOrgTab As DataTable = rKosOrg.Process(_HegConnection.SGC).Table
                        For Each drKos1 As DataRow In kosOrgTab.Rows
                            .KontaktniOsoby.Add(New KontaktniOsoba(0,
                                                                   0,
                                                                   DbVal.ToStr(drKos1("jmeno")),
                                                                   DbVal.ToStr(drKos1("prijmeni")),
                                                                   DbVal.ToStr(drKos1("titul_pred")),
                                                                   DbVal.ToStr(drKos1("popis_funkce")),
                                                                   DbVal.ToStr(drKos1("telefon_prace")),
                                                                   DbVal.ToStr(drKos1("telefon_domu")),
                                                                   DbVal.ToStr(drKos1("telefon_mobil")),
                                                                   DbVal.ToStr(drKos1("fax_prace")),
                                                                   DbVal.ToStr(drKos1("e_mail")),
                                                                   DbVal.ToInt(drKos1("cis_sub"))))
                        Next
                    End With
                    ' An organisation reaches the list only after all of its detail queries
                    ' finished, so partly filled EksubFx objects are never passed on.
                    seznamEksub.Add(newEs)
                Next
                ' Reached only when the loop finished every row. Any exception jumps to the Catch
                ' with vysledek still False.
                vysledek = True
            Catch ex As Exception
                ' The full exception text, followed by an 80-dash separator line, goes to the log
                ' file, and the same message is recorded in the database as an
                ' ERR_Org_synchronizace event.
                LogToFile(LogFileName, "!!! Green: chyba při načítání organizace: " & vbCrLf & ex.ToString & vbCrLf & StrDup(80, "-"), True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při načítání organizace: " & vbCrLf & ex.ToString)
            End Try
        End Using
        ' Runs after the logon scope is closed. Any organisations collected, including a partial
        ' set left by an exception, are handed to AktualizujEksubsFenix with the same log file.
        If seznamEksub.Count > 0 Then
            AktualizujEksubsFenix(seznamEksub, LogFileName)
        Else
            ' An empty list, whether because nothing changed or because the first organisation
            ' failed, is logged as a normal Org_synchronizace event with no error.
            LogToFile(LogFileName, "Fenix: v Helios Green nebyly zjištěny žádné přidané či změněné organizace k synchronizaci", True, False)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: v Helios Green nebyly zjištěny žádné přidané či změněné organizace k synchronizaci")
        End If
        Return vysledek
    End Function
    ''' <summary>
    ''' Returns True when the DELETE runs without an exception, even if no row matched IdUhrada.
    ''' Errors are logged to the database and give False.
    ''' </summary>
    Private Function SmazatZaznamDokladuUhrady(IdUhrada As Integer) As Boolean
        Dim ok = False
        Try
            Using conn As New OleDb.OleDbConnection(_ConStrFenix)
                conn.Open()
                ' OleDb placeholders are positional, so the "?" binds to the first parameter
                ' added, whatever name it has.
                Using cmd As New OleDb.OleDbCommand("DELETE heg_uhrada_doklad WHERE id_uhrada=?", conn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("id_uhrada", OleDb.OleDbType.Integer)).Value = IdUhrada
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            ok = True
        Catch ex As Exception
            LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "Chyba při mazání záznamu o dokladu úhrady " & IdUhrada.ToString & "; " & vbCrLf & ex.ToString)
        End Try
        Return ok
    End Function
    ''' <summary>
    ''' Reverses one payment on the payment calendar header identified by Uhrada.IdPlaKal. It
    ''' subtracts the amount from the paid totals and adds it back to the outstanding totals, in
    ''' both base and foreign currency, then recomputes fx_stav.
    ''' </summary>
    Private Function ZrusitUhrazeniPlaKal(Uhrada As Uhrada) As Boolean
        Dim vysledek As Boolean = False
        Try
            ' The new totals are computed from the values loaded here and written as absolute
            ' values. They are not applied as increments in the UPDATE itself.
            Dim pk As PlatebniKalendar = New PlatebniKalendar(Uhrada.IdPlaKal, Connector._ConStrFenix)
            If pk Is Nothing Then
                LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "Chyba při rušení Úhrady " & Uhrada.CisloNonsubjektu & " - nezdařilo se vytvořit PK " & Uhrada.IdPlaKal)
                Return False
            End If
            Using conn As New OleDb.OleDbConnection(_ConStrFenix)
                conn.Open()
                Dim rSql As String
                ' The five SET placeholders and the WHERE placeholder are bound in the order the
                ' parameters are added below, so adding or reordering columns needs the same
                ' change to the parameter list.
                rSql = "UPDATE heg_platebni_kalendar_hlavicka" _
                    & " SET uhrazeno=?, uhrazeno_mena=?, zbyva_uhradit=?, zbyva_uhradit_mena=?, fx_stav=?"
                rSql += " WHERE cislo_subjektu=?"
                Using cmd As New OleDb.OleDbCommand(rSql, conn)
                    ' With Uhrazeno 1000, ZbyvaUhradit 0 and Castka 400, the row becomes uhrazeno
                    ' 600 and zbyva_uhradit 400.
                    cmd.Parameters.Add(New OleDb.OleDbParameter("uhrazeno", OleDb.OleDbType.Double)).Value = pk.Uhrazeno - Uhrada.Castka
                    cmd.Parameters.Add(New OleDb.OleDbParameter("uhrazeno_mena", OleDb.OleDbType.Double)).Value = pk.UhrazenoMena - Uhrada.CastkaMena
                    cmd.Parameters.Add(New OleDb.OleDbParameter("zbyva_uhradit", OleDb.OleDbType.Double)).Value = pk.ZbyvaUhradit + Uhrada.Castka
                    cmd.Parameters.Add(New OleDb.OleDbParameter("zbyva_uhradit_mena", OleDb.OleDbType.Double)).Value = pk.ZbyvaUhraditMena + Uhrada.CastkaMena
                    ' Partly paid is the default state. The two checks below can replace it, and
                    ' the second one wins when both match.
                    Dim stavFx As PlatebniKalendar.EStavFx = PlatebniKalendar.EStavFx.Částečně_uhrazeno
                    ' A remaining amount at or below about half a hundredth counts as fully paid.
                    ' With ZbyvaUhradit -400 and Castka 400 the sum is 0, which gives
                    ' Plně_uhrazeno.
                    If pk.ZbyvaUhradit + Uhrada.Castka <= 0.00499999 Then stavFx = PlatebniKalendar.EStavFx.Plně_uhrazeno
                    ' When the reversal takes the paid total to exactly 0, for example Uhrazeno
                    ' 400 and Castka 400, the state becomes Vystaven_doklad, even if the
                    ' fully-paid check above also matched.
                    If pk.Uhrazeno - Uhrada.Castka = 0 Then stavFx = PlatebniKalendar.EStavFx.Vystaven_doklad
                    cmd.Parameters.Add(New OleDb.OleDbParameter("fx_stav", OleDb.OleDbType.SmallInt)).Value = CType(stavFx, Short)
                    ' The header row is matched on cislo_subjektu using the calendar id from the
                    ' payment.
                    cmd.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Double)).Value = Uhrada.IdPlaKal
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            ' The success event is logged only after ExecuteNonQuery returns, and the method
            ' returns True whether or not a row was updated.
            LogToDb(Udalost.ETypUdalosti.Uhr_zápis_úhrady, "Fenix: zrušeno připsání úhrady " & Uhrada.CisloNonsubjektu.ToString & " k PK " & pk.CisloSubjektu)
            Return True
        Catch ex As Exception
            LogToDb(Udalost.ETypUdalosti.ERR_Uhr_zápis_úhrady, "Chyba při rušení Úhrady " & Uhrada.CisloNonsubjektu & " pro PK " & Uhrada.IdPlaKal & "; " & vbCrLf & ex.ToString)
        End Try
        ' Reached only after the Catch, so this always returns False.
        Return vysledek
    End Function
End Class
