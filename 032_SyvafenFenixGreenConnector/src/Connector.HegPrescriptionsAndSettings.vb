' Sends Fenix receivables (předpisy) and their payments (splátky) to Green as ServiceGate
' insert-or-update requests, and links each payment to its receivable with a pairing record that
' carries the paired amount. InsertUpdateHegPredpisFromFxPredpis returns the receivable's Green
' number. InsertUpdateHegSplatkaFromFxSplatka pairs a payment only when _PredpisyHegList already
' holds a Green number for the receivable's Fenix id. Every Green call runs inside a LogOnScope
' over the shared _HegConnection, and each outcome is written both to the log file and to the
' event table. AktualizovatStavNararovaneSplatkyZVypDoFenix writes pairing state back to Fenix,
' and the public members initialize connections and open the settings and log dialogs when
' _FenixReady is set.
Imports System.Windows.Forms
Imports Noris.LCS.Base.WorkScheduling
Imports System.Threading
Imports Noris.Clients.ServiceGate
Imports Syvafen.Fenix.Pohl.Business
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.Ados

Partial Public Class Connector
#Region "constantY"
    'ID subjektů v Pohodě
#End Region


#Region "Prom"
#End Region

#Region "Metody"
    ''' <summary>
    ''' vrací číslo subjektu "Předpis" v Green
    ''' </summary>
    ''' <param name="predpis">předpis Fenix</param>
    ''' <param name="poradoveCisloPrePredpis">Pořadové číslo pro Reference a Name</param>
    Friend Function InsertUpdateHegPredpisFromFxPredpis(ByVal predpis As PohPredpisFx, _
                                                        ByRef poradoveCisloPrePredpis As Integer, _
                                                        ByVal LogFileName As String) As Integer
        ' Cislo stays 0 unless Green returns a record, so a 0 result tells the caller the
        ' receivable was not synchronized; JeToNovyPredpis only decides whether a Reference is
        ' generated.
        Dim JeToNovyPredpis As Boolean = False
        Dim Cislo As Integer = 0
        ' Each of the four guards below rejects the receivable when a Green number needed for a
        ' relation (partner, book, book year, type) is missing; it logs an error event and returns
        ' 0 without advancing the sequence number.
        If predpis.DluznikIdHeg = 0 Then
            'Dluznik nema cislo subjektu v heg(nesynchronizovany heg-Orgw), 
            'takze to jde heglikovat(objekt v Greenu nelze vytvorit)
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_SYNCHRO, ("Pozor - nesynchronizovaný dlužník na předpisu " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ")"))
            Return 0
        End If
        If predpis.KnihaIdHeg = 0 Then
            'Nema cislo v greenu - neexistuje kniha, nemuzu heglikovat
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_SYNCHRO, ("Pozor - nesynchronizovaná kniha na předpisu " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ")"))
            Return 0
        End If
        If predpis.KnihaRokIdHeg = 0 Then
            'Nema cislo v greenu - neexistuje rok knihy, nemuzu heglikovat
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_SYNCHRO, ("Pozor - nesynchronizovaný rok knihy na předpisu " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ")"))
            Return 0
        End If
        If predpis.TypPredpisuIdHeg = 0 Then
            'Nema cislo v greenu - neexistuje typ predpisu, nemuzu heglikovat
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_SYNCHRO, ("Pozor - nesynchronizovaný evidenční typ na předpisu " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ")"))
            Return 0
        End If
        ' The catch sits inside the Using block, so the Green session is released at End Using
        ' even when Process throws; the early returns above never open a session.
        Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
            Dim dr As New Noris.WS.ServiceGate.DataRecord
            Dim ReferenceHeg As String = String.Empty
            'pokud nema neobsahuje - updatuje zaznam - tzn existuje uz v Greenu - nema nastavene cislo v Green
            If predpis.OcPlatIdHeg > 0 Then
                ' A positive OcPlatIdHeg binds the record to the existing Green number so
                ' InsertOrUpdate updates it; otherwise the blank record created above is kept and
                ' Green inserts a new one.
                dr = New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PREDPIS, predpis.OcPlatIdHeg)
            Else
                JeToNovyPredpis = True
            End If
            With dr
                .ClassId = CLS_PRE_PREDPIS
                .FolderId = FOL_PRE_PREDPIS
                ' Only new receivables get a Reference. Example: ZkratkaTypuPohledavky 7 and
                ' sequence number 42 give the type prefix + "007" + two-digit due year +
                ' "0000042".
                If JeToNovyPredpis Then
                    ReferenceHeg = PohPredpisFx.DejTypPredpisuZkrHeg(predpis.OcPlatFx.TypOcplat.ToString)
                    .Reference = CType(ReferenceHeg & predpis.ZkratkaTypuPohledavky.ToString("000") & predpis.OcPlatFx.DatumSplatnosti.ToString("yy") & poradoveCisloPrePredpis.ToString("0000000"), Noris.WS.ServiceGate.RecordReference)
                End If
                .Name = CType(.Reference.ToString, Noris.WS.ServiceGate.RecordName)
                With .Master
                    .SetAttribute("datum_vystaveni", predpis.OcPlatFx.DatumVytvoreni)
                    .SetAttribute("datum_splatnosti", predpis.OcPlatFx.DatumSplatnosti)
                    .SetAttribute("celkova_castka", predpis.OcPlatFx.PlatbaOc)
                    .SetAttribute("kod_mena", "CZK")
                    ' IIf returns Object, and the attribute receives the flag "A" or "N" according
                    ' to JeBlokaceUhrad.
                    .SetAttribute("blokovat_uhrady", IIf(predpis.OcPlatFx.JeBlokaceUhrad, "A", "N"))
                    .SetAttribute("externi_id", predpis.OcPlatFx.OcplatId)
                    .SetAttribute("externi_agenda", "A")
                    .SetAttribute("predpis_vznikl", 1)
                    ' The current sequence number is written on updates as well; the counter
                    ' itself advances only after Green accepts the record.
                    .SetAttribute("poradove_cislo", poradoveCisloPrePredpis)
                    .SetAttribute("poznamka", predpis.OcPlatFx.Text)
                    .SetAttribute("predmet_plneni", predpis.OcPlatFx.Text)
                    .SetAttribute("prepinac_mena", "N")
                    .SetAttribute("specificky_symbol", predpis.SpecifickySymbol)
                    .SetAttribute("variabilni_symbol", predpis.VariabilniSymbol)
                    ' This value is always overwritten by the balance-based branch below, so the
                    ' stored state ends as 5, 4 or 2.
                    .SetAttribute("stav", 1)
                    .SetAttribute("zpusob_platby", 1)
                    .SetAttribute("zustatek", predpis.OcPlatFx.ZustatekVypocitany)
                    'Stav dle Fenixu
                    If predpis.OcPlatFx.ZustatekVypocitany = 0 Then
                        .SetAttribute("stav", 5)
                    ElseIf predpis.OcPlatFx.ZustatekVypocitany <> predpis.OcPlatFx.PlatbaOc Then
                        .SetAttribute("stav", 4)
                    Else
                        .SetAttribute("stav", 2)
                    End If
                    ' The partner relation is always set because DluznikIdHeg was checked above;
                    ' the address relations are added only when their Green numbers are positive
                    ' and are otherwise left out of the record.
                    .SetRelation("partner", New Noris.WS.ServiceGate.DataRecord(CLS_ORG, predpis.DluznikIdHeg))
                    If predpis.AdresaFakturacniHeg > 0 Then .SetRelation("fakturacni_adresa", New Noris.WS.ServiceGate.DataRecord(CLS_ADR, predpis.AdresaFakturacniHeg))
                    If predpis.AdresaDorucovaciHeg > 0 Then .SetRelation("dorucovaci_adresa", New Noris.WS.ServiceGate.DataRecord(CLS_ADR, predpis.AdresaDorucovaciHeg))
                    .SetRelation("kniha", New Noris.WS.ServiceGate.DataRecord(CLS_PRE_KNIHA, predpis.KnihaIdHeg))
                    .SetRelation("rok_knihy", New Noris.WS.ServiceGate.DataRecord(CLS_PRE_KNIHA_ROKY, predpis.KnihaRokIdHeg))
                    .SetRelation("typ_predpisu", New Noris.WS.ServiceGate.DataRecord(CLS_PRE_TYP_PREDPISU, predpis.TypPredpisuIdHeg))
                End With
            End With

            ' A single-record request, so the result is read from Records(0) only.
            Dim req As New Noris.WS.ServiceGate.InsertUpdateRequest
            req.Action = Noris.WS.ServiceGate.InsertUpdateAction.InsertOrUpdate
            req.Records.Add(dr)
            Try
                Dim res As Noris.WS.ServiceGate.InsertUpdateResponse = req.Process(Me._HegConnection.SGC)
                ' When Records is Nothing, nothing is written back, Cislo stays 0 and the counter
                ' is not advanced.
                If res.Records IsNot Nothing Then
                    With predpis
                        Cislo = res.Records(0).RecordNumber
                        ' The ByRef counter advances only on success, so a skipped or failed
                        ' receivable does not use up a number in the next Reference built by the
                        ' caller.
                        poradoveCisloPrePredpis += 1
                        ' The Green number is stored back on the Fenix receivable before
                        ' VymazatPredpisChanged runs; both calls happen only when Green returned a
                        ' record.
                        .NastavitCisloSubjektuPredpis(Cislo)
                        .VymazatPredpisChanged()
                        LogToFile(LogFileName, "Green: aktualizována/přidán předpis: " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ") subjekt " & Cislo.ToString, True, False)
                        LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_SYNCHRO, "Green: aktualizován/přidán předpis: " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ") subjekt " & Cislo.ToString)
                    End With
                End If
            Catch ex As Exception
                ' The exception is logged but not rethrown, so the caller only sees the 0 result.
                LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání předpisu: " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_SYNCHRO, "Green: chyba při Aktualizaci/přidání předpisu: " & predpis.OcPlatFx.OcplatId & " (" & predpis.VariabilniSymbol & "-" & predpis.OcPlatFx.DatumSplatnosti & ")" & vbNewLine & ex.ToString)
            End Try
        End Using
        Return Cislo
    End Function

    ''' <summary>
    ''' Writes the pairing state for a Green pairing number back to Fenix when PohSplatkaFx reports
    ''' a difference. varSym is used only in log text. The result is True only when the update ran
    ''' and succeeded, so False covers zero input, nothing to change, a failed update and an
    ''' exception.
    ''' </summary>
    Friend Function AktualizovatStavNararovaneSplatkyZVypDoFenix(ByVal parovaniHeg As Integer, _
                                ByVal varSym As Double, _
                                ByVal stavNaparovanePlatby As Integer, _
                                ByVal logFileName As String) As Boolean
        Dim vysledekOprace As Boolean = False
        ' A zero pairing number cannot be matched to a receivable, so the method logs an event and
        ' returns False without touching Fenix.
        If parovaniHeg = 0 Then
            'platba se nenachází v párování - pravděpodobně hegblokace probíhala už dříve
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_BLOKACE, "Pozor - párování splátky bez vazby na předpis ")
            Return vysledekOprace
        End If
        Try
            'pokud je potřeba aktualizovat, aktualizuje ji
            If PohSplatkaFx.JeNutneAktualizovatStavNaparovaneSplatky(parovaniHeg, stavNaparovanePlatby) Then
                vysledekOprace = PohSplatkaFx.AktualizujStavNaparovaneSplatky(parovaniHeg, stavNaparovanePlatby)
                If vysledekOprace = True Then
                    LogToFile(logFileName, "Fenix: aktualizován stav napárované platby: (parovaniHeg =" & parovaniHeg & ",STAV =" & stavNaparovanePlatby & ",VS =" & varSym.ToString, True, False)
                    LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_BLOKACE, "Fenix: aktualizován stav napárované platby: (parovaniHeg =" & parovaniHeg & ",STAV =" & stavNaparovanePlatby & ",VS =" & varSym.ToString)
                Else
                    LogToFile(logFileName, "Fenix: aktualizován stav napárované platby: (parovaniHeg =" & parovaniHeg & ",STAV =" & stavNaparovanePlatby & ",VS =" & varSym.ToString, True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_BLOKACE, "Fenix: aktualizován stav napárované platby: (parovaniHeg =" & parovaniHeg & ",STAV =" & stavNaparovanePlatby & ",VS =" & varSym.ToString)
                End If
            End If

        Catch ex As Exception
            ' The text "je povoleno pouze jedno" is checked on the exception and on one level of
            ' InnerException only. When it is found, the thread sleeps 120000 ms (two minutes)
            ' after logging and then returns False.
            Dim blokovat As Boolean = ex.Message.Contains("je povoleno pouze jedno")
            If Not ex.InnerException Is Nothing Then
                blokovat = blokovat Or ex.InnerException.Message.Contains("je povoleno pouze jedno")
            End If
            LogToFile(logFileName, "!!! Fenix: chyba při hromadné aktualizaci blokace napárovaných úhrad na předpisy z VYP do Fx1: " & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_BLOKACE, "Fenix: chyba při hromadné aktualizaci blokace napárovaných úhrad na předpisy z VYP do Fx1: " & vbNewLine & ex.ToString)
            If blokovat Then
                Thread.Sleep(120000)
            End If
        End Try
        Return vysledekOprace
    End Function

    ''' <summary>
    ''' V Greenu přidá či updatuje splátku
    ''' </summary>
    ''' <param name="ocplatId">celé číslo předpisu</param>
    ''' <param name="castka">částka na splátce</param>
    ''' <returns>číslo subjektu splátky v Green</returns>
    Friend Function InsertUpdateHegSplatkaFromFxSplatka(ByVal splatka As Splatka, _
                                            ByRef ocplatId As Integer, _
                                            ByVal castka As Decimal, _
                                            ByVal LogFileName As String) As Integer
        ' Resolves the payment's Green number (stored id first, then a lookup) and inserts the
        ' payment into Green only when none exists. It then creates or updates the pairing to the
        ' receivable with castka. The result is the payment's Green number, or 0. ocplatId is
        ' ByRef but is not reassigned here.
        Dim JeToNovaSplatka As Boolean = False
        Dim JeToNoveParovani As Boolean = False
        Dim cisloSubjektuSplatky As Integer = 0
        Dim cisloSubjektuPredpisu As Integer = 0
        Dim cisloNonsubjektuParovaniPlatbaPredpis As Integer = 0
        Dim zpusobPlatby As Integer = 0
        Dim splatkaFx As New PohSplatkaFx
        ' Without a receivable id there is nothing to pair, so the method returns 0 before any
        ' Green call.
        If ocplatId = 0 Then
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKY_SYNCHRO, ("Pozor - splátka bez vazby na předpis " & splatka.SplatkaId & " (" & splatka.VarSym & "-" & splatka.DatSpl & ")"))
            Return cisloSubjektuSplatky 'pokud předpis nemá cisloSubjektuSplatky nemusí se další práce s ním řešit
        End If
        ' DoplnIdSplatbaHeg fills SplatkaIdHeg from the stored mapping, and only a positive value
        ' is taken as the payment's Green number.
        splatkaFx.DoplnIdSplatbaHeg(splatka.SplatkaId)
        splatkaFx.SplatkaFx = splatka
        If splatkaFx.SplatkaIdHeg > 0 Then
            cisloSubjektuSplatky = splatkaFx.SplatkaIdHeg
        End If
        Using logon As New LogOnScope(Me._HegConnection.SGC, Me._HegConnection.LogonInfo)
            Dim dr As New Noris.WS.ServiceGate.DataRecord
            Dim ReferenceHeg As String = String.Empty
            'pokud nema neobsahuje - updatuje zaznam - tzn existuje uz v Greenu - nema nastavene cislo v Green
            If cisloSubjektuSplatky = 0 Then
                ' Fallback lookup when no mapping was stored; a result of 0 still marks the
                ' payment as new.
                cisloSubjektuSplatky = DejCisloSubjektuSplatky(splatka.SplatkaId)
            End If
            If cisloSubjektuSplatky > 0 Then
                ' The pairing number is read only for existing payments. For a new payment it
                ' stays 0, which later forces a new pairing record.
                cisloNonsubjektuParovaniPlatbaPredpis = PohSplatkaFx.DejCisloNonSubjektuParovani(ocplatId, splatka.SplatkaId)
            Else
                JeToNovaSplatka = True
            End If
            ' Only new payments are sent; an existing payment's attributes are not updated by this
            ' method.
            If JeToNovaSplatka Then
                With dr
                    .ClassId = CLS_PRE_PLATBA
                    .FolderId = FOL_PRE_PLATBA
                    .Master.SetAttribute("datum", splatka.DatSpl)
                    ' The payment-method letter becomes Green's code: "P" is 1, "B" is 2, "U" is
                    ' 3, and any other value falls back to 2, like "B".
                    Select Case splatka.ZpPlatby
                        Case "P" : zpusobPlatby = 1
                        Case "B" : zpusobPlatby = 2
                        Case "U" : zpusobPlatby = 3
                        Case Else : zpusobPlatby = 2
                    End Select
                    .Master.SetAttribute("zpusob_platby", zpusobPlatby)
                    ' Example: ZpPlatby "B", SplatkaId 123 and CID 45 give
                    ' "BIDS0000123CID0000045".
                    .Reference = CType(splatka.ZpPlatby & "IDS" & splatka.SplatkaId.ToString("0000000") & "CID" & splatka.CID.ToString("0000000"), Noris.WS.ServiceGate.RecordReference)
                    .Name = CType(.Reference.ToString, Noris.WS.ServiceGate.RecordName)
                    .Master.SetAttribute("stav_platby", 1)
                    .Master.SetAttribute("specificky_symbol", splatka.SpecSym)
                    .Master.SetAttribute("castka", splatka.ZaplCast)
                    .Master.SetAttribute("variabilni_symbol", splatka.VarSym)
                    .Master.SetAttribute("prepinac_mena", "N")
                    .Master.SetAttribute("kod_meny", "CZK")
                    .Master.SetAttribute("typ", 1)
                    .Master.SetAttribute("externi_id", splatka.SplatkaId)
                End With
                Dim req As New Noris.WS.ServiceGate.InsertUpdateRequest
                req.Action = Noris.WS.ServiceGate.InsertUpdateAction.InsertOrUpdate
                req.Records.Add(dr)
                Try
                    Dim res As Noris.WS.ServiceGate.InsertUpdateResponse = req.Process(Me._HegConnection.SGC)
                    ' If Green returns no records or throws, cisloSubjektuSplatky stays 0. The
                    ' pairing step is then skipped and 0 is returned.
                    If res.Records IsNot Nothing Then
                        With splatkaFx
                            cisloSubjektuSplatky = res.Records(0).RecordNumber
                            .NastavitCisloSubjektuPlatba(cisloSubjektuSplatky)
                            LogToFile(LogFileName, "Green: aktualizována/přidán splátky: " & splatka.SplatkaId & " (" & splatka.VarSym & "-" & splatka.DatSpl & ") subjekt " & cisloSubjektuSplatky.ToString, True, False)
                            LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_SYNCHRO, "Green: aktualizován/přidán předpis: " & splatka.SplatkaId & " (" & splatka.VarSym & "-" & splatka.DatSpl & ") subjekt " & cisloSubjektuSplatky.ToString)
                        End With
                    End If
                Catch ex As Exception
                    LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání splátky: " & splatka.SplatkaId & " (" & splatka.VarSym & "-" & splatka.DatSpl & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKY_SYNCHRO, "Green: chyba při Aktualizaci/přidání splátky: " & splatka.SplatkaId & " (" & splatka.VarSym & "-" & splatka.DatSpl & ")" & vbNewLine & ex.ToString)
                End Try
            End If
            'párování předpisu platby
            If _PredpisyHegList.ContainsKey(ocplatId) Then cisloSubjektuPredpisu = _PredpisyHegList(ocplatId)
            ' Pairing needs both Green numbers. When the receivable is missing from
            ' _PredpisyHegList, no pairing is made but the payment number is still returned.
            If cisloSubjektuSplatky > 0 And cisloSubjektuPredpisu > 0 Then
                ' A fresh record, so the payment record sent above is not reused for the pairing.
                dr = New Noris.WS.ServiceGate.DataRecord
                'pokud jsou platné rozhraní pak smazání, pokud ne, tak máme mezičísla namísto celých 
                If cisloNonsubjektuParovaniPlatbaPredpis < 0 Then
                    PohPredpisFx.VymazParovaniHeg(cisloNonsubjektuParovaniPlatbaPredpis)
                    'pokud vazba neexistuje v Greenu už smažeme i tam
                    Dim detailOperace As String = String.Empty
                    If Not PohPredpisFx.VymazParovaniPredpisPlatbaGreenVExistujiciInstanci(Math.Abs(cisloNonsubjektuParovaniPlatbaPredpis), Me._HegConnection, detailOperace) Then
                        LogToFile(LogFileName, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonsubjektuParovaniPlatbaPredpis) & ", detail " & detailOperace, True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_DELETE, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonsubjektuParovaniPlatbaPredpis) & ", detail " & detailOperace)
                        Return 0
                    Else
                        LogToFile(LogFileName, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonsubjektuParovaniPlatbaPredpis) & ", detail " & detailOperace, True, False)
                        LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_DELETE, "Green: vymazaní párování splátky a předpisu: cislo_nonsubjektu=" & Math.Abs(cisloNonsubjektuParovaniPlatbaPredpis) & ", detail " & detailOperace)
                    End If

                End If
                'Pokud je to nový záznam
                If cisloNonsubjektuParovaniPlatbaPredpis > 0 Then
                    dr = New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PAROVANI_PLATBY, cisloNonsubjektuParovaniPlatbaPredpis)
                Else
                    JeToNoveParovani = True
                    With dr
                        .ClassId = CLS_PRE_PAROVANI_PLATBY
                        .FolderId = FOL_PRE_PAROVANI_PLATBY
                    End With
                End If
                With dr.Master
                    .SetAttribute("castka", castka)
                    .SetRelation("predpis", New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PREDPIS, cisloSubjektuPredpisu))
                    .SetRelation("platba", New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PLATBA, cisloSubjektuSplatky))
                    ' Every pairing sent from here gets state 0, whether new or updated.
                    .SetAttribute("stav", 0)
                End With
                Dim reqparovani As New Noris.WS.ServiceGate.InsertUpdateRequest
                reqparovani.Action = Noris.WS.ServiceGate.InsertUpdateAction.InsertOrUpdate
                reqparovani.Records.Add(dr)
                Try
                    Dim response As Noris.WS.ServiceGate.InsertUpdateResponse = reqparovani.Process(Me._HegConnection.SGC)
                    If response.Records IsNot Nothing Then
                        With splatkaFx
                            cisloNonsubjektuParovaniPlatbaPredpis = response.Records(0).RecordNumber
                            ' Only a new pairing has its Green number stored locally against
                            ' ocplatId; updated pairings already have one.
                            If JeToNoveParovani Then .NastavitCisloNonSubjektuParovani(cisloNonsubjektuParovaniPlatbaPredpis, ocplatId)
                            LogToFile(LogFileName, "Green: aktualizováno/přidáno párování: předpis ID, splátka ID, částka  (" & cisloSubjektuPredpisu & "-" & cisloSubjektuSplatky & "-" & castka & ")", True, False)
                            LogToDb(Udalost.ETypUdalosti.PRE_SPLATKA_PAROVANI_SYNCHRO, "Green: aktualizováno/přidáno párování: předpis ID, splátka ID, částka  (" & cisloSubjektuPredpisu & "-" & cisloSubjektuSplatky & "-" & castka & ")")
                        End With
                    End If
                Catch ex As Exception
                    ' Pairing errors are logged but not rethrown, so the payment's Green number is
                    ' still returned.
                    LogToFile(LogFileName, "!!!Green: chyba při Aktualizaci/přidání párování: předpis ID, splátka ID, částka  (" & cisloSubjektuPredpisu & "-" & cisloSubjektuSplatky & "-" & castka & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKY_SYNCHRO, "Green: chyba při Aktualizaci/přidání párování: předpis ID, splátka ID, částka  (" & cisloSubjektuPredpisu & "-" & cisloSubjektuSplatky & "-" & castka & ")" & vbNewLine & ex.ToString)
                End Try
            End If
        End Using
        Return cisloSubjektuSplatky
    End Function

#End Region

    ''' <summary>
    ''' The DSN-style connect string is converted to a .NET connection string and kept in
    ''' _ConStrFenix before connections are initialized and verified, and that verification result
    ''' is returned.
    ''' </summary>
    Public Function Initialize(ByVal gConnect As String, ByVal vAppName As String, ByVal vUserName As String) As Boolean
        _ConStrFenix = SpojeniDb.GetNetConstrFromDsnConnect(gConnect)
        Return InitializeAndVerifyConnections(_ConStrFenix, vAppName, vUserName, False)
    End Function

    ''' <summary>
    ''' Without a Fenix connection a message is shown and Exit Function returns the default False.
    ''' Otherwise the modal settings dialog runs, saved settings are reloaded from the Fenix
    ''' database, and the Green verification result is returned; its error message is discarded.
    ''' </summary>
    Public Function ZobrazNastaveniHegConnector() As Boolean
        If Not _FenixReady Then
            MsgBox("Není nastaveno platné připojení k databázi Fenix", MsgBoxStyle.Critical, "Pozor")
            Exit Function
        End If
        Dim frm As New frmSettings(ConStrFenix, Me)
        frm.ShowDialog()
        Me.HegConnection.LoadSavedSettings(ConStrFenix)
        Dim errMessage As String = ""
        Return Me.HegConnection.VerifyHeGConnect(errMessage)
    End Function

    ''' <summary>
    ''' The event-log dialog reads Fenix data, so it opens only when the Fenix connection is ready.
    ''' </summary>
    Public Sub ZobrazLog()
        If Not _FenixReady Then
            MsgBox("Není nastaveno platné připojení k databázi Fenix", MsgBoxStyle.Critical, "Pozor")
            Exit Sub
        End If
        Dim frm As New frmUdalostiLog(Me)
        frm.ShowDialog()
    End Sub


End Class
