' Checks and creates cash documents through ServiceGate, and pushes Fenix debtors and claim
' instalments into Green with optional progress reporting. The cash-document members run
' ServiceGate queries on the class-63 folder and template tables. PokladniDokladZalozNovyDoGreenu
' finds or creates the organization before it sends the document with its item rows. The
' instalment sync runs in two steps: AktualizovatPredpisyDoGreenu selects variable symbols over
' OLE DB, then AktualizovatPredpisyDoGreenuDleVSKarty pushes each one's instalments and payments.
' Within one variable-symbol pass, the class fields _PredpisyHegList and _SplatkaHegList map Fenix
' ids to the ids Green returns.
Imports System.IO

Imports Noris.Clients.ServiceGate
Imports Noris.WS.ServiceGate
Imports Lcs.ServiceGateAdapter

Imports Syvafen.Fenix.Pohl.Business
Imports Syvafen.Fenix.Com.UniServer
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb


Partial Public Class Connector


#Region "Constants"

    '---------------------------------------------------------------------------------------------------
    ' Constant: ClassId
    ' Required unique identifier for each COM class, used for registry entry.
    '---------------------------------------------------------------------------------------------------

#End Region

#Region "Class Constants"

#End Region

#Region "Private fields"
#End Region

#Region "SKP Specific - Pokladní doklady"

    ''' <summary>
    ''' Returns True when at least one class-63 folder has the given number. A missing row leaves
    ''' pocet at 0, which gives False.
    ''' </summary>
    Public Function PokladniDokladPlatnyPoradac(ByVal cisloPoradacPok As Integer) As Boolean
        Dim q = New Noris.WS.ServiceGate.QuerySelectRequest()
        Dim pocet As Integer = 0

        ' The LogOnScope makes the query run under the connection's logon, and it is disposed when
        ' the Using block ends.
        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            q.SelectCommand = "SELECT COUNT(*) FROM lcs.noris_folders WHERE cislo_tridy = 63 AND cislo_poradace = " & cisloPoradacPok
            q.ResultType = (QuerySelectResultType.DataTable)
            Dim table = q.Process(Me.HegConnection.SGC).Table
            ' COUNT(*) yields a single row, so the loop only reads its first cell and leaves at
            ' once.
            For Each dr As System.Data.DataRow In table.Rows
                pocet = DejIntHodnotu(dr(0))
                Exit For
            Next
        End Using

        If pocet = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the lowest class-63 folder number, or 0 when there is none; the ascending ORDER BY
    ''' and the Exit For keep only the first row.
    ''' </summary>
    Public Function PokladniDokladPrvniPoradac() As Integer
        Dim q = New Noris.WS.ServiceGate.QuerySelectRequest()
        Dim ret As Integer = 0

        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            q.SelectCommand = "SELECT cislo_poradace FROM lcs.noris_folders WHERE cislo_tridy = 63 ORDER BY cislo_poradace"
            q.ResultType = (QuerySelectResultType.DataTable)
            Dim table = q.Process(Me.HegConnection.SGC).Table
            For Each dr As System.Data.DataRow In table.Rows
                ret = DejIntHodnotu(dr(0))
                Exit For
            Next
        End Using

        Return ret
    End Function

    ''' <summary>
    ''' Works like PokladniDokladPlatnyPoradac, but checks the given number against the class-63
    ''' templates.
    ''' </summary>
    Public Function PokladniDokladPlatnaTiskSabloba(ByVal cisloTiskSabl As Integer) As Boolean
        Dim q = New Noris.WS.ServiceGate.QuerySelectRequest()
        Dim pocet As Integer = 0

        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            q.SelectCommand = "SELECT COUNT(*) FROM lcs.noris_templates WHERE cislo_tridy = 63 AND cislo_template = " & cisloTiskSabl
            q.ResultType = (QuerySelectResultType.DataTable)
            Dim table = q.Process(Me.HegConnection.SGC).Table
            For Each dr As System.Data.DataRow In table.Rows
                pocet = DejIntHodnotu(dr(0))
                Exit For
            Next
        End Using

        If pocet = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the lowest class-63 template number above 3800000, or 0 when no template qualifies.
    ''' </summary>
    Public Function PokladniDokladPrvniTiskovaSabloba() As Integer
        Dim q = New Noris.WS.ServiceGate.QuerySelectRequest()
        Dim ret As Integer = 0

        Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            q.SelectCommand = "SELECT cislo_template FROM lcs.noris_templates WHERE cislo_tridy = 63 AND cislo_template > 3800000 ORDER BY cislo_template"
            q.ResultType = (QuerySelectResultType.DataTable)
            Dim table = q.Process(Me.HegConnection.SGC).Table
            For Each dr As System.Data.DataRow In table.Rows
                ret = DejIntHodnotu(dr(0))
                Exit For
            Next
        End Using

        Return ret
    End Function

    ''' <summary>
    ''' Returns True only when Green sends back a created record, and then fills cisloSubjektuPD and
    ''' cisloPD from it. Every other path reaches End Function without a Return and yields the
    ''' default False, with the reason left in errMsg.
    ''' </summary>
    Public Function PokladniDokladZalozNovyDoGreenu(ByVal pokladniDoklad As PokladniDokladFx, ByRef cisloSubjektuPD As Integer, ByRef cisloPD As String, ByRef errMsg As String) As Boolean
        Try
            ' The ByRef outputs are cleared first, so a failed call never hands back values from
            ' an earlier call.
            cisloPD = ""
            cisloSubjektuPD = 0
            errMsg = ""
            Dim i As Integer
            Dim cisloSubjektuOrganizace As Integer = 0
            ' For a natural person, the debtor number is passed as a string to the lookup by RČ.
            ' When that finds nothing (0), a second lookup uses birth date, first name and
            ' surname.
            If pokladniDoklad.Organizace.Typ = DluznikFx.ETypDluznika.Fyzická Then
                'Fx: Neobsahuje RČ - Green: Nenajde
                cisloSubjektuOrganizace = DejCisloSubjektuOrganizaceDleRc(pokladniDoklad.Organizace.CisloDluznika.ToString())
                If cisloSubjektuOrganizace = 0 Then
                    cisloSubjektuOrganizace = DejCisloSubjektuOrganizaceFODleParam(pokladniDoklad.Organizace.DatumNarozeni, pokladniDoklad.Organizace.Jmeno, pokladniDoklad.Organizace.Prijmeni)
                End If
            ElseIf pokladniDoklad.Organizace.Typ = DluznikFx.ETypDluznika.FyzickaPodnikajici Then
                ' A person in business is looked up by Ico only.
                cisloSubjektuOrganizace = DejCisloSubjektuOrganizaceDleIca(pokladniDoklad.Organizace.Ico.ToString())
            Else
                ' Any other debtor type ends the call before anything is written to Green.
                LogToDb(Udalost.ETypUdalosti.ERR_POK_UKLADANIPOKLDOKLADU, "Není definován typ osoby(Organizace), pokladní doklad nebude uložen!")
                errMsg = "Green: chyba při volání  ZalozNovyPokladniDokladDoGreen: Není definován typ osoby((Organizace)), pokladní doklad nebude uložen!"
                Return False
            End If

            Dim prijemceId As String = ""
            ' When no organization is found, one is created from the debtor. nastavitTypyAdres
            ' runs first with prijemceId, which is then passed into the insert.
            If cisloSubjektuOrganizace = 0 Then
                nastavitTypyAdres(prijemceId)
                cisloSubjektuOrganizace = InsertUpdateHegOrganizaceFromDluznik(pokladniDoklad.Organizace, prijemceId, False)
            End If


            ' Still 0 here means both the lookup and the creation failed.
            If cisloSubjektuOrganizace = 0 Then
                LogToDb(Udalost.ETypUdalosti.ERR_POK_UKLADANIPOKLDOKLADU, "Nepodařila se dohledat/pořídit ORGANIZACE, pokladní doklad nebude uložen!")
                errMsg = "Green: chyba při volání  ZalozNovyPokladniDokladDoGreen: Nepodařila se dohledat/pořídit ORGANIZACE, pokladní doklad nebude uložen!"
                Return False
            End If

            Using New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Dim doHegu As New Noris.WS.ServiceGate.DataRecord
                With doHegu
                    .ClassId = CLS_POKLADNIDOKLAD
                    .FolderId = pokladniDoklad.CisloPoradace
                    'Přenášíme originalni číslo, které může obsahovat neplatné znaky
                    If pokladniDoklad.CisloPDEx <> "" Then .Name = CType(pokladniDoklad.CisloPDEx, Noris.WS.ServiceGate.RecordName)
                    If pokladniDoklad.CisloPD <> "" Then .Reference = CType(pokladniDoklad.CisloPD, Noris.WS.ServiceGate.RecordReference)

                    If pokladniDoklad.VariabilniSymbol <> "" Then .Master.SetAttribute("variabilni_symbol", pokladniDoklad.VariabilniSymbol)
                    .Master.SetAttribute("datum_porizeni", pokladniDoklad.DatumPorizeni)
                    .Master.SetAttribute("poznamka", pokladniDoklad.Poznamka)
                    .Master.SetAttribute("ucel_platby", pokladniDoklad.UcelPlatby)
                    .Master.SetAttribute("typ", pokladniDoklad.TypPokladna)
                    .Master.SetAttribute("zpusob_uhrady", pokladniDoklad.ZpusobUhrady)
                    ' The document is linked to the organization found or created above, by its
                    ' subject number.
                    .Master.SetRelation("organizace", New Noris.WS.ServiceGate.DataRecord(CLS_ORG, cisloSubjektuOrganizace))

                    'SLAVE RECORDS PLNENI
                    If Not (pokladniDoklad.Polozky Is Nothing) Then
                        .Slaves = New SlaveDataRowList
                        For i = 0 To (pokladniDoklad.Polozky.Length - 1)
                            Dim srPolozka As New Noris.WS.ServiceGate.SlaveDataRow
                            With srPolozka
                                'Zdroje Fx - nutnost vsechny polozky nacpat
                                .SetAttribute("nazev", pokladniDoklad.Polozky(i).Nazev, True)
                                .SetAttribute("cena_zaklad", pokladniDoklad.Polozky(i).CenaZaklad, True)
                                ' The item's variable symbol goes into parovaci_znak with the flag
                                ' False, while nazev, cena_zaklad and kod_dph are set with True.
                                If pokladniDoklad.Polozky(i).VariabilniSymbol <> "" Then .SetAttribute("parovaci_znak", pokladniDoklad.Polozky(i).VariabilniSymbol, False)
                                If pokladniDoklad.Polozky(i).KodDPH <> "" Then .SetAttribute("kod_dph", pokladniDoklad.Polozky(i).KodDPH, True)
                            End With
                            .Slaves.Add(srPolozka)
                        Next
                    End If

                End With

                Dim req As New Noris.WS.ServiceGate.InsertUpdateRequest
                req.Action = Noris.WS.ServiceGate.InsertUpdateAction.Create
                req.Records.Add(doHegu)

                Try
                    ' A failure in this call is caught by the inner Try. It only sets errMsg and
                    ' is not logged to the database the way the outer Catch logs.
                    Dim resp = req.Process(_HegConnection.SGC)
                    If Not (resp.Records Is Nothing) Then
                        ' Only the first returned record is read; its RecordNumber and Reference
                        ' become the outputs.
                        cisloSubjektuPD = resp.Records(0).RecordNumber
                        cisloPD = resp.Records(0).Reference
                        Return True
                    End If
                    ' A response without records falls through to here, and the function returns
                    ' False.
                    errMsg = "Green: chyba při volání  ZalozNovyPokladniDokladDoGreenu: Green nevrátil založený záznam, pokladní doklad nebyl uložen!"
                Catch ex As Exception
                    errMsg = "Green: chyba při volání  ZalozNovyPokladniDokladDoGreenu: " & ex.ToString
                End Try
            End Using
        Catch ex As Exception
            LogToDb(Udalost.ETypUdalosti.ERR_POK_UKLADANIPOKLDOKLADU, "Green: chyba při volání  ZalozNovyPokladniDokladDoGreenu: " & ex.ToString)
            errMsg = "Green: chyba při volání  ZalozNovyPokladniDoklad: " & ex.ToString
        End Try
    End Function


#End Region

#Region "PREDPIS"

    ''' <summary>
    ''' Selects the variable symbols whose instalments should go to Green and calls
    ''' AktualizovatPredpisyDoGreenuDleVSKarty once per selected row. The progress form, when given,
    ''' is only used for display.
    ''' </summary>
    Public Sub AktualizovatPredpisyDoGreenu(ByVal logFileName As String, ByVal frmP As frmProgress)
        'Pokladáme za předpis vše co je
        'lze vytvořit přes tlačítko Vyhodnocení
        'nebo platné Ocplat na Pohl s vazbou na heg_pohl_changed

        Dim pocpohl As Integer = 0 '  počet platných předpisů k přenosu
        Dim aktpohl As Integer = 0 ' Aktuální předpis
        ' VarSym is read as Decimal and widened to the Double parameter of the per-symbol method.
        Dim VarSym As Decimal = 0
        Dim DluznikHeg As Integer = 0
        Dim KnihaHeg As Integer = 0
        Dim PohlIdChange As Integer = 0

        ' If the claims library fails to initialise, the method leaves without querying anything.
        If InicializeceKnihovnyPoh(LogFileName:=logFileName) = False Then Exit Sub

        Using lokConn As New OleDbConnection(ConnectionKeeper.ConnString)
            lokConn.Open()

            ' The count query and the data query share sqlCast, so both work on the same set of
            ' groups.
            Dim sqlCast As String = " FROM poh_pohl pohl "
            sqlCast += " JOIN poh_typpoh typ On typ.typ_pohl  = pohl.typ_pohl"
            sqlCast += " LEFT JOIN heg_pohl_changed pohlzmena On pohlzmena.id = pohl.pohl"
            'musíme i technicky ošetřit, že i když se změní desítkový zlomek, tak to neuděláme předpis 2x do Greenu
            sqlCast += " JOIN poh_pohl pohlvsechnyroky On pohlvsechnyroky.var_sym = pohl.var_sym"
            sqlCast += " JOIN poh_ocplat prvsechnyroky On prvsechnyroky.pohl = pohlvsechnyroky.pohl"
            sqlCast += " LEFT JOIN poh_ocplat_heg prheg On prheg.ocplat = prvsechnyroky.ocplat"
            sqlCast += " LEFT JOIN poh_dluznik_heg dlheg On  dlheg.dluznik = pohl.dluznik"
            sqlCast += " WHERE pohl.rok = 0"
            sqlCast += " AND typ.synchroheg = 1"
            'předpis jako předpis
            sqlCast += " AND (pohlzmena.id Is Not NULL"

            '   - Změnil se předpis (heg_pohl_changed -> Heg Update) nebo
            '   - není v Hegu a je po splatnosti

            sqlCast += " OR (pohl.stav_pohl > 0 AND prheg.ocplatheg Is Null AND prvsechnyroky.typ_ocplat <> 'Q' AND prvsechnyroky.dat_spl < GETDATE () AND (prvsechnyroky.vydano <> 2 AND prvsechnyroky.vymahat <> '!' )))"

            ' Only debtors that already have a positive Green id and claim types mapped to a Green
            ' book are taken.
            sqlCast += " AND dlheg.dluznikheg IS NOT NULL AND dlheg.dluznikheg > 0"
            sqlCast += " AND typ.poh_typheg IS NOT NUll AND typ.poh_typheg > 0"
            ' Budeme odesílat Předpisy i pro dlužníky, kteří jsou již část Exekučního řízení, 
            '   pokud nemají přiřazeny záznamy v Green pro exekuce (Exekuce, Exekutor, ExekucniUrad, Insolvence) a tím pádem ani v poh_dluznik_exeku tabulce
            'V GROUUP zahrnout dlheg.dluznikheg ,typ.poh_typheg
            sqlCast += " GROUP BY pohl.var_sym,pohlzmena.id,dlheg.dluznikheg ,typ.poh_typheg"

            ' ROW_NUMBER sorted descending puts the highest number first, so the first row read is
            ' the group count; for example 3 groups come back as 3, 2, 1 and 3 is read.
            Using lokCommSel As New OleDbCommand("SELECT ROW_NUMBER() over(order by pohl.var_sym,pohlzmena.id,dlheg.dluznikheg ,typ.poh_typheg ) as pocet " & sqlCast & " ORDER BY pocet desc", lokConn)
                ' Without a progress form the count query is skipped, and pocpohl is set to 1 so
                ' the data query below still runs.
                If frmP Is Nothing Then
                    pocpohl = 1
                Else
                    Using lokReadSel As OleDbDataReader = lokCommSel.ExecuteReader()
                        ' On an empty result Read returns False and HasRows is False, so pocpohl
                        ' stays 0 and nothing is processed.
                        lokReadSel.Read()
                        If lokReadSel.HasRows Then
                            pocpohl = DbVal.ToInt(lokReadSel.Item(0))
                        End If
                    End Using
                End If

                If pocpohl > 0 Then
                    ' The same command is reused with new text; the count reader has already been
                    ' disposed, so the connection has no open reader.
                    lokCommSel.CommandText = "SELECT pohl.var_sym,pohlzmena.id pohlzmena, dlheg.dluznikheg, typ.poh_typheg " & sqlCast & " ORDER BY pohl.var_sym"

                    Using lokDRSel As OleDbDataReader = lokCommSel.ExecuteReader()
                        While lokDRSel.Read
                            If frmP IsNot Nothing Then
                                ' Progress is computed before the counter is incremented; with
                                ' pocpohl 4 the bar shows 0, 25, 50 and 75 percent of Maximum.
                                frmP.pgbPrubeh.Value = CInt((frmP.pgbPrubeh.Maximum * aktpohl) / pocpohl)
                                frmP.lblAkce.Text = "Přenos předpisů Fx do Knih Heg (" & (aktpohl + 1).ToString & "/" & pocpohl.ToString & ")"
                            End If
                            VarSym = DbVal.ToDec(lokDRSel.Item(0))
                            PohlIdChange = DbVal.ToInt(lokDRSel.Item(1))
                            DluznikHeg = DbVal.ToInt(lokDRSel.Item(2))
                            KnihaHeg = DbVal.ToInt(lokDRSel.Item(3))

                            ' Only the key values are passed here; the called method reloads the
                            ' whole claim by its variable symbol.
                            AktualizovatPredpisyDoGreenuDleVSKarty(VarSym, DluznikHeg, KnihaHeg, PohlIdChange, logFileName, frmP)
                            aktpohl = aktpohl + 1
                            ' The counter is capped at pocpohl, so the label and the bar never go
                            ' past the total.
                            If aktpohl > pocpohl Then
                                aktpohl = pocpohl
                            End If
                        End While
                    End Using
                End If
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Aktualizace konkrétního předpisu do Greenu
    ''' </summary>
    ''' <param name="varSymbol"></param>
    ''' <param name="dluznikHeg">ID dlužníka</param>
    ''' <param name="knihaHeg">ID knihy</param>
    ''' <param name="pohlIdChange">ID z tabulky heg_pohl_changed</param>
    ''' <param name="logFileName"></param>
    ''' <param name="frmP"></param>
    Public Sub AktualizovatPredpisyDoGreenuDleVSKarty(ByVal varSymbol As Double, ByVal dluznikHeg As Integer, ByVal knihaHeg As Integer, ByVal pohlIdChange As Integer, ByVal logFileName As String, ByVal frmP As frmProgress)
        ' Loads the claim for one variable symbol and sends each qualifying instalment to Green,
        ' keeping the returned ids in _PredpisyHegList. For each payment it then sends the parts
        ' allocated to those instalments and deletes pairings that are marked for removal.
        If InicializeceKnihovnyPoh(LogFileName:=logFileName) = False Then Exit Sub

        Dim poh As Pohledavka
        poh = New Pohledavka
        'POKUD EXISTUJE UPRAVENY NEUZAVRENY PREDPIS, ZKUSIME NACIST VSECHNY PREDPISY I SPLATKY Z DANEHO ROKU
        _PredpisyHegList = New Dictionary(Of Integer, Integer)
        _SplatkaHegList = New Dictionary(Of Integer, Integer)

        Dim err As String = ""
        Dim rsCislo As Integer = 0 'pro vraceni cisla radku stranky

        ' The claim is loaded as of the current date and time.
        poh.NaplnitDleVs(varSymbol, Date.Now)
        ' When the claim is not ready, CheckReadyForStatements gets one chance to make it ready.
        ' If that fails, the error is logged to file and database and nothing is sent.
        If poh.IsReadyForStatements = False Then
            If poh.CheckReadyForStatements(err) = False Then
                LogToFile(LogFileName:=logFileName, msg:="!!! Green: chyba při VYHODNOCENÍ poh.IsReadyForStatements :" & err, vypisConsoleDeb:=True, bezTime:=False)
                LogToDb(Udalost.ETypUdalosti.ERR_PRE_POH_DOPOCET_ZUSTATKU, "Green: chyba při VYHODNOCENÍ poh.IsReadyForStatements: " & err)
                Exit Sub
            End If
        End If


        For Each ocplat As Syvafen.Fenix.Pohl.Business.Ocplat In poh.OcplatSezAll


            Dim pohlPredpisFx As New PohPredpisFx
            pohlPredpisFx.OcPlatFx = ocplat

            With pohlPredpisFx
                ' Před běžným zpracováním jakéhokoliv Předpisu provedu kontrolu, zda již v Greenue máme Předpis vložen.
                ' - Pokud nemáme, tak provádím vložení do Greenu
                ' Následně, pokud je ID != 0, jedná se o editaci tohoto Předpisu
                ' ID = 0 jedná se o připis možná již provedeného Přepisu, kdy Splátky na něj navázani byly, ale Přepis se uložil až nyní.

                .DoplnIdOcplatHeg(pohlPredpisFx.OcPlatFx.OcplatId)


                'podminka pro prenos predpisu
                If (pohlPredpisFx.OcPlatFx.ZustatekVypocitany > 0 And
                    pohlPredpisFx.OcPlatFx.JeZustatekZMinulychLet = False And
                    pohlPredpisFx.OcPlatFx.NezahrnovatDoZustatku = False And
                    (Trim(UCase(pohlPredpisFx.OcPlatFx.TypOcplat)) <> "Q" _
                    And pohlPredpisFx.OcPlatFx.DatumSplatnosti < Date.Now)) _
                    Or (pohlPredpisFx.OcPlatIdHeg > 0 _
                    AndAlso (pohlPredpisFx.OcPlatIdHeg > 0 And pohlIdChange > 0)) Or pohlPredpisFx.OcPlatIdHeg = 0 Then

                    .DluznikId = poh.DluznikId

                    ' ID dluznika v Green
                    .DluznikIdHeg = dluznikHeg
                    ' ID knihy Green
                    .KnihaIdHeg = knihaHeg
                    ' The Green book-year id is chosen by the year of the instalment's due date.
                    .KnihaRokIdHeg = PohKnihaRokyFx.DejKnihaRokIdHeg(.KnihaIdHeg, pohlPredpisFx.OcPlatFx.DatumSplatnosti.Year, HegConnection)

                    .TypPredpisuIdHeg = PohPredpisFx.DejTypPredpisIdHeg(PohPredpisFx.DejTypPredpisuZkrHeg(pohlPredpisFx.OcPlatFx.TypOcplat.ToString), HegConnection)
                    ' The address types are passed as quoted literals, 'T' for billing and 'D' for
                    ' delivery.
                    .AdresaFakturacniHeg = DluznikFx.DejIdAdresaExterniProTyp(pohlPredpisFx.DluznikId, "'T'")
                    .AdresaDorucovaciHeg = DluznikFx.DejIdAdresaExterniProTyp(pohlPredpisFx.DluznikId, "'D'")
                    .VariabilniSymbol = poh.VarSym
                    .SpecifickySymbol = poh.SpecifickySymbol
                    .ZkratkaTypuPohledavky = poh.TypPohledavky.ZkratkaPohledavky
                    ' A fresh sequence number for the book is fetched before each instalment is
                    ' sent.
                    rsCislo = PohPredpisFx.DejPoradoveCisloProKnihu(.KnihaIdHeg, HegConnection)
                    Dim rsIdPredpis = AktualizovatPredpisDoGreenu(pohlPredpisFx, rsCislo, logFileName, frmP)
                    ' Only a positive Green id is recorded, and only recorded instalments have
                    ' their payments sent below.
                    If rsIdPredpis > 0 Then
                        _PredpisyHegList.Add(pohlPredpisFx.OcPlatFx.OcplatId, rsIdPredpis)
                    End If
                End If

            End With
        Next

        ' Payments are only handled when at least one instalment got a Green id in this call.
        If _PredpisyHegList.Count > 0 Then
            For Each splatka4 As Splatka In poh.SplatkaSezAll
                'PARLevel2 - PREDPIS:xxxx < SPLATKA:xxxxx parovani v Greenu

                For Each PARsplatkaAsOcplat4 As AsSplatkaOcplat In splatka4.AsSplatkaOcplatSez
                    ' Each allocation of the payment is matched against the sent instalments. The
                    ' payment is sent once per match with that allocation's amount, and
                    ' _SplatkaHegList keeps the first Green id per payment.
                    For Each IDfx2 As KeyValuePair(Of Integer, Integer) In _PredpisyHegList
                        If IDfx2.Key = PARsplatkaAsOcplat4.OcplatId Then
                            Dim idSplatkyHeg = AktualizovatSplatkaDoGreenu(splatka4, PARsplatkaAsOcplat4.OcplatId, PARsplatkaAsOcplat4.Castka, logFileName, frmP)
                            If idSplatkyHeg > 0 AndAlso Not _SplatkaHegList.ContainsKey(splatka4.SplatkaId) Then
                                _SplatkaHegList.Add(splatka4.SplatkaId, idSplatkyHeg)
                            End If
                        End If
                    Next
                Next

                For Each IDfx2 As KeyValuePair(Of Integer, Integer) In _PredpisyHegList
                    Dim cisloNonSubjektuParovani As Integer = 0
                    Dim errParovani As String = String.Empty
                    'IDfx2.Key=PohldFxId, IDfx2.Value cisloNonsubjektu HEG

                    cisloNonSubjektuParovani = PohSplatkaFx.DejCisloNonSubjektuParovani(IDfx2.Key, splatka4.SplatkaId)
                    If cisloNonSubjektuParovani < 0 Then
                        ' A failed delete is logged as an error. The local pairing is kept, so the
                        ' same negative number comes back on the next run.
                        If PohPredpisFx.VymazParovaniPredpisPlatbaGreen(Math.Abs(cisloNonSubjektuParovani), HegConnection, errParovani) = False Then
                            LogToFile(logFileName, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonSubjektuParovani) & ", detail " & errParovani, True, False)
                            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_DELETE, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonSubjektuParovani) & ", detail " & errParovani)
                        Else
                            PohPredpisFx.VymazParovaniHeg(cisloNonSubjektuParovani)
                            LogToFile(logFileName, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonSubjektuParovani) & ", detail " & errParovani, True, False)
                            LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_DELETE, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonSubjektuParovani) & ", detail " & errParovani)
                        End If
                    End If
                Next

            Next
        End If
    End Sub

#End Region

#Region "DLUZNIK"  '**************************************************************************************
    ''' <summary>
    ''' Counts the debtors to sync, then sends each distinct debtor id through
    ''' AktualizovatDluznikaDoGreenu and logs a summary to file and database.
    ''' </summary>
    Public Sub AktualizujDluznikyDoGreenu(ByVal LogFileName As String, ByVal frmP As frmProgress)
        Dim dluznikIdEksubu As Integer = 0
        Dim aktdluz As Integer = 0 'Aktualizovany dluznik
        Dim pocdluz As Integer = 0 'Pocet dluzniku k aktualizaci

        'dluznika synchronizujeme do Greenu, pokud nema zaznam v poh_dluznik_heg nebo je v heg_dluznik_changed
        nastavitTypyAdres(LogFileName) 'pro nacteni tabulky enumu adres
        Dim sqlCast As String
        Using ConnPoh As New OleDbConnection(ConnectionKeeper.ConnString)
            ConnPoh.Open()

            ' A debtor qualifies when it has no Green mapping or has a heg_dluznik_changed row,
            ' and has at least one claim with rok 0, stav_pohl > 0 and a type with synchroheg 1.
            sqlCast = " FROM poh_dluznik dl" & _
                " LEFT JOIN poh_dluznik_heg dlheg ON dl.dluznik = dlheg.dluznik" & _
                " JOIN poh_pohl ka ON ka.dluznik = dl.dluznik" & _
                " JOIN poh_typpoh typ ON typ.typ_pohl = ka.typ_pohl" & _
                " LEFT JOIN heg_dluznik_changed dlch ON dlch.id = dl.dluznik" & _
                " WHERE (dluznikheg is NULL OR dlch.id is NOT NULL)" & _
                " AND typ.synchroheg  = 1" & _
                " AND ka.rok = 0" & _
                " AND ka.stav_pohl > 0"

            ' COUNT(*) counts joined claim rows, not distinct debtors. A debtor with three
            ' matching claims adds 3 to pocdluz but is processed once, so the progress bar can
            ' stop short of the end.
            Using CommandOrg As New OleDbCommand("SELECT COUNT(*) " & sqlCast, ConnPoh)
                ' ExecuteScalar returns Object, which is converted to Integer by implicit
                ' conversion.
                pocdluz = CommandOrg.ExecuteScalar
                If pocdluz > 0 Then

                    CommandOrg.CommandText = "SELECT distinct (dl.dluznik) " & sqlCast


                    Using ReadOrg As OleDbDataReader = CommandOrg.ExecuteReader()

                        While ReadOrg.Read

                            dluznikIdEksubu = ReadOrg.Item(0) 'jinak byla chyba mezi int generic a int

                            ' Ids of 0 or below are skipped and not counted in aktdluz.
                            If dluznikIdEksubu > 0 Then
                                If frmP IsNot Nothing Then
                                    frmP.pgbPrubeh.Value = CInt((frmP.pgbPrubeh.Maximum * aktdluz) / pocdluz)
                                    frmP.lblAkce.Text = "Přenos dlužníků do Organizací (" & (aktdluz + 1).ToString & "/" & pocdluz.ToString & ")"
                                Else
                                    ' Without a progress form, the progress of each debtor is
                                    ' written to the database log.
                                    LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Přenos dlužníků do Organizací (" & (aktdluz + 1).ToString & "/" & pocdluz.ToString & ")")
                                End If
                                AktualizovatDluznikaDoGreenu(dluznikIdEksubu, LogFileName, frmP)
                                aktdluz = aktdluz + 1
                                If aktdluz > pocdluz Then aktdluz = pocdluz
                            End If
                        End While
                    End Using
                End If
            End Using

            ConnPoh.Close()
        End Using

        ' aktdluz counts the debtors handed to AktualizovatDluznikaDoGreenu, so the summary does
        ' not show whether each update succeeded.
        If aktdluz > 0 Then
            LogToFile(LogFileName, "Green: bylo aktualizováno " & aktdluz.ToString & " dlužníků z Fenix", vypisConsoleDeb:=True, bezTime:=False)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: bylo aktualizováno " & aktdluz.ToString & " dlužníků z Fenix")
        Else
            LogToFile(LogFileName, "Green: v Helios Fenix nebyli zjištěni žádní přidaní či změnění dlužníci k synchronizaci", vypisConsoleDeb:=True, bezTime:=False)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: v Helios Fenix nebyli zjištěni žádní přidaní či změnění dlužníci k synchronizaci")
        End If
    End Sub


#End Region '***************************************************************************************************

#Region "Class enumerators"
    ' !! POZOR ! POZOR ! POZOR !! 
    ' tyto hodnoty jsou ulozeny v databazi a MUSI JE BEZPODMINECNE SPADAT
    ' S UDALOSTMI V tabulce slovnik.typ_udalosti
    Friend Enum ETypUdalosti
        ''' <summary>
        ''' The values start at 0 and go down by one, and the database stores these numbers.
        ''' </summary>
        ExportEksubu = 0
        CteniOrganizaci = -1
        CteniPlatebnihoKalendare = -2
        ExportDluznikuPohledavek = -3
        ExportTypuPohledavek = -4
        ExportPredpisuPohledavek = -5
    End Enum
#End Region

#Region "Delegates"
    ''' <summary>
    ''' A handler receives a single integer ID.
    ''' </summary>
    Public Delegate Sub ReturnValuesSmlEventHandler(ByVal ID As Integer)
#End Region

End Class
