' Writes one source subject, its bank accounts and its addresses into the target system through
' the service gate. It then records the returned record numbers back on the source objects, so
' later runs update those records instead of creating new ones. The person record is saved first,
' because every account, address and address link refers to its number, held in eksubIdOrgHeg.
' Each section opens its own logon scope and sends each record as a single-record Update request;
' the first response record supplies the number. Failures are logged to file and database and
' mostly skipped, so one bad account or address does not stop the rest.
Option Strict On

Imports System.Linq
Imports Noris.Clients.ServiceGate
Imports Noris.LCS.Base
Imports Noris.LCS.Base.WorkingObjects
Imports Noris.WS.ServiceGate
Imports Noris.WS.ServiceGate.Common
Imports Noris.WS.ServiceGate.StorageOperations
Imports Noris.LCS.ServiceGateAdapter

Partial Public Class Connector


    ''' <summary>
    ''' Returns True when the subject is only linked by its company number, or when at least one
    ''' request to the target returned without an exception. Returns False for an empty subject, for
    ''' a failed first save of a subject with no stored number, or when every attempted request
    ''' threw. LogFileName is passed to every file log call and to the postcode lookups.
    ''' </summary>
    Friend Function InsertUpdateHegObcanFromEksub(eksub As EksubFx, LogFileName As String) As Boolean
        Dim vysledekSynchronizace As Boolean = False
        Dim aktualizovanoCokoliv As Boolean = False
        Dim eksubIdOrgHeg As Integer
        ' Set when the subject has no stored number, so that a failed person save ends the run.
        ' Without it the code would go on with a subject number that is not positive.
        Dim prazdnySubjektProReject As Boolean = False
        'kontrola ze dany zaznam neni prazdny
        If eksub.Nazev = "" And eksub.Prijmeni = "" Then
            ' Both the name and the surname are empty, so nothing is sent and the call reports
            ' False. In VB a Nothing string compares equal to an empty one here.
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Pozor - prázdný eksub " & eksub.Nazev & " (" & eksub.Id & ")")
            Return False
        End If

        ' Looks up an existing organisation by the company number; the test below treats only a
        ' positive result as a match.
        eksubIdOrgHeg = DejCisloSubjektuOrganizaceDleIca(eksub.Ico.ToString)

        'kontrola, zda neexistuje organizace s dane ico
        If eksubIdOrgHeg > 0 And eksub.CisloSubjektuHeg = 0 Then
            ' A match on a subject that is not yet linked is only recorded. The number is stored
            ' on the source, its change date is cleared and True is returned, so no person,
            ' account or address is written in this run.
            eksub.NastavitCisloSubjektuHeg(eksubIdOrgHeg)
            VymazatDatumZmeny(eksub.Id, Connector.ETypUdalosti.ExportEksubu)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: eksub: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ") propojen dle IČ se subjektem " & eksubIdOrgHeg.ToString)
            Return True
        End If

        ' zapis_eksub_do_heg_ob„ani
        Using logon As New LogOnScope(Me._HegConnection.SGC, Me._HegConnection.LogonInfo)

            ' With a stored number, the record is opened under CLS_ORG with that number, and its
            ' class is switched to CLS_OBC below. Otherwise it stays a blank record, and
            ' eksubIdOrgHeg keeps the non-positive value from the lookup.
            Dim organizaceDr As New DataRecord
            If eksub.CisloSubjektuHeg > 0 Then
                organizaceDr = New DataRecord(CLS_ORG, eksub.CisloSubjektuHeg)
                eksubIdOrgHeg = eksub.CisloSubjektuHeg
            Else
                prazdnySubjektProReject = True
            End If

            ' Naplnìní atributù ob‡an
            With organizaceDr
                .ClassId = CLS_OBC
                .FolderId = FOL_OBC
                .Name = eksub.Nazev
                .Reference = ("OBC" & Format(eksub.Id, F6NUL))
                ' The name and the PO box pass through LeftUtf8 with limits 100 and 20, and the
                ' prefix title passes through Left with 20; the other fields go as they are.
                .Master.SetAttribute("nazev_subjektu", LeftUtf8(eksub.Nazev, 100))
                .Master.SetAttribute("nazev_zkraceny", eksub.Zkratka)
                .Master.SetAttribute("e_mail", eksub.Email)
                .Master.SetAttribute("adresa_www", eksub.Www)
                .Master.SetAttribute("cislo_co", eksub.CisloOrientacni)
                .Master.SetAttribute("cislo_cp", eksub.CisloPopisne)
                .Master.SetAttribute("misto", eksub.Misto)
                .Master.SetAttribute("pobox", LeftUtf8(eksub.PObox, 20))
                .Master.SetAttribute("poznamka", eksub.Poznamka)
                ' Any person type other than "F", including an empty one, is sent as "PO".
                If eksub.TypOsoby = "F" Then
                    .Master.SetAttribute("pravni_forma", "SO")
                Else
                    .Master.SetAttribute("pravni_forma", "PO")
                End If
                .Master.SetAttribute("psc", eksub.PSC)
                ' The postcode goes both as text and as a relation to the postcode record number
                ' that DejHegPscId finds within this logon scope.
                .Master.SetRelation("psc_sv", New DataRecord(CLS_PSC, DejHegPscId(eksub.PSC, logon, LogFileName)))
                .Master.SetAttribute("ulice", eksub.Ulice)
                .Master.SetAttribute("ulice_ds", eksub.Ulice)
                .Master.SetAttribute("cislo_co", eksub.CisloOrientacni)
                .Master.SetAttribute("cislo_cp", eksub.CisloPopisne)
                ' Inactive subjects get state "3" and active ones get "2". IIf returns Object,
                ' hence the ToString under Option Strict.
                .Master.SetAttribute("stav", IIf(eksub.Neaktivni, "3", "2").ToString)
                .Master.SetAttribute("telefon", eksub.Telefon)
                .Master.SetAttribute("fax", eksub.Fax)
                .Master.SetAttribute("id_schranky", eksub.IdDS)
                ' A positive value is sent as it is; zero or less clears the attribute with
                ' DBNull.Value.
                If eksub.InsolvencniRestrik > 0 Then
                    .Master.SetAttribute("insolvencni_rejstrik", eksub.InsolvencniRestrik)
                Else
                    .Master.SetAttribute("insolvencni_rejstrik", DBNull.Value)
                End If
                ' The date literal in this test marks an unset date, so for that value the
                ' attribute is not set at all; the birth date below is handled the same way.
                If eksub.RozhodneDatum <> #1/1/1990# Then .Master.SetAttribute("rozhodne_datum", eksub.RozhodneDatum)
                ' Country and district go as relations to numbers found by name lookups.
                .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, DejHegIdZemeDleNazvu(eksub.ZemeCesky)))
                .Master.SetRelation("okres", New DataRecord(CLS_OKR, DejHegIdOkresDleNazvu(eksub.Okres)))
                .Master.SetAttribute("cast_obce", eksub.CastObce)
                Dim znakCislaDomovnihoEksub As String
                ' Only the first character counts. For example "E..." gives "2" and "X..." gives
                ' "3", while anything else, including an empty value, gives "1".
                Select Case Left(eksub.ZnakCisDom, 1)
                    Case "E"
                        znakCislaDomovnihoEksub = "2"
                    Case "X"
                        znakCislaDomovnihoEksub = "3"
                    Case Else
                        znakCislaDomovnihoEksub = "1"
                End Select
                .Master.SetAttribute("znak_cisla_domovniho", znakCislaDomovnihoEksub)
                .Master.SetAttribute("dodaci_posta", eksub.DodaciPosta)
                .Master.SetAttribute("prijmeni", eksub.Prijmeni)
                .Master.SetAttribute("jmeno", eksub.Jmeno)
                .Master.SetAttribute("titul_pred", Left(eksub.TitulPred, 20))
                .Master.SetAttribute("titul_po", eksub.TitulZa)
                If eksub.DatumNarozeni <> #1/1/1990# Then .Master.SetAttribute("datum_narozeni", eksub.DatumNarozeni)
            End With

            ' The same Update request is used whether the record carries a stored number or is
            ' blank.
            Dim oir As New InsertUpdateRequest With {.Action = InsertUpdateAction.Update}
            oir.Records.Add(organizaceDr)

            Try
                ' eksubIdOrgHeg keeps the stored subject number, if any, unless this response
                ' replaces it. The accounts and addresses below are linked to that number.
                Dim response As InsertUpdateResponse = oir.Process(Me._HegConnection.SGC)
                ' When the response has records, the first one's number is stored on the source
                ' and its change date is cleared. With no records, the stored number and the
                ' change date stay as they were.
                If Not response.Records Is Nothing Then
                    eksubIdOrgHeg = response.Records(0).RecordNumber
                    eksub.NastavitCisloSubjektuHeg(eksubIdOrgHeg)
                    VymazatDatumZmeny(eksub.Id, Connector.ETypUdalosti.ExportEksubu)
                    LogToFile(LogFileName, "Green: aktualizován/přidán občan: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ") subjekt " & eksubIdOrgHeg.ToString, True, False)
                    LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizován/přidán občan: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ") subjekt " & eksubIdOrgHeg.ToString)
                End If
                ' Reached whenever Process returns without throwing, even if the response has no
                ' records.
                aktualizovanoCokoliv = True
            Catch ex As Exception
                LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání občana: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při Aktualizaci/přidání občan: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString)
                ' If the subject had a stored number, a failed save is logged and the accounts and
                ' addresses are still written against that stored number. Only a subject without a
                ' stored number stops here with False.
                If prazdnySubjektProReject Then
                    Return False
                End If
            End Try
        End Using

        'aktualizace ucty
        If eksub.BankovniSpojeni.Count > 0 Then
            ' Accounts are written in their own logon scope, one request per account.
            Dim bankaId As Integer = 0
            'ziskani id banky
            Using logon As New LogOnScope(Me._HegConnection.SGC, Me._HegConnection.LogonInfo)
                Dim bankaDr As New DataRecord
                For Each bankovniSpojeni As BankovniUcet In eksub.BankovniSpojeni
                    ' The bank is looked up by code for every account before the foreign check,
                    ' but the result is only tested for domestic accounts.
                    bankaId = DejHegIdBankyDleKodu(bankovniSpojeni.KodBanky)

                    ' Foreign accounts are never sent; they only get a database log entry.
                    ' Domestic accounts also need a positive bank id, otherwise they are logged as
                    ' not added.
                    If bankovniSpojeni.UcetJeZahranicni = False Then
                        If bankaId > 0 Then
                            If bankovniSpojeni.CisloSubjektuHeg > 0 Then
                                bankaDr = New DataRecord(CLS_BAN_SPOJ_CIZ, bankovniSpojeni.CisloSubjektuHeg)
                            Else
                                bankaDr = New DataRecord
                            End If

                            With bankaDr
                                .ClassId = CLS_BAN_SPOJ_CIZ
                                .FolderId = FOL_BAN_SPOJ_CIZ
                                ' Inside this branch the account is always domestic, so the name
                                ' is the account number, a slash and the bank code. For example,
                                ' "123456" and "0100" give "123456/0100".
                                .Name = IIf(bankovniSpojeni.UcetJeZahranicni, "", bankovniSpojeni.CisloUctu & "/" & bankovniSpojeni.KodBanky).ToString
                                .Reference = bankovniSpojeni.CisloUctu
                                .Master.SetAttribute("cislo_uctu", bankovniSpojeni.CisloUctu)
                                .Master.SetAttribute("interni_cislo_uctu", bankovniSpojeni.CisloUctu)
                                .Master.SetAttribute("cislo_uctu_iban", bankovniSpojeni.IBAN)
                                .Master.SetAttribute("kod_meny", bankovniSpojeni.KodMenyUctu)
                                ' An active account is sent unlocked as "N", and an inactive one
                                ' as "A".
                                .Master.SetAttribute("zamek", IIf(bankovniSpojeni.UcetAktivni, "N", "A").ToString)
                                .Master.SetAttribute("typ_uctu", "BU")
                                ' The account is tied to the person record by eksubIdOrgHeg,
                                ' which is the stored number or the number returned when the
                                ' person was saved above.
                                .Master.SetRelation(1019, RelationItemSide.Right, New DataRecord() {New DataRecord(CLS_OBC, eksubIdOrgHeg)})
                                .Master.SetRelation("cislo_bank_ustav", New DataRecord(CLS_BAN_USTAV, DejHegIdBankyDleKodu(bankovniSpojeni.KodBanky)))
                                .Master.SetAttribute("cislo_organizace_cispor", FOL_OBC)
                            End With

                            Dim oir As New InsertUpdateRequest With {.Action = InsertUpdateAction.Update}
                            oir.Records.Add(bankaDr)

                            Try
                                Dim response As InsertUpdateResponse = oir.Process(Me._HegConnection.SGC)
                                If Not response.Records Is Nothing Then
                                    ' The returned number is stored on the account, so the next
                                    ' run opens it by that number under CLS_BAN_SPOJ_CIZ.
                                    bankovniSpojeni.NastavitCisloSubjektuHeg(response.Records(0).RecordNumber)
                                    LogToFile(LogFileName, "Green: aktualizováno/přidáno bankovní spojení: " & bankovniSpojeni.CisloUctu & "/" & bankovniSpojeni.KodBanky & ",  subjekt " & eksubIdOrgHeg.ToString, True, False)
                                    LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizováno/přidáno bankovní spojení: " & bankovniSpojeni.CisloUctu & "/" & bankovniSpojeni.KodBanky & ",  subjekt " & eksubIdOrgHeg.ToString)
                                End If
                                aktualizovanoCokoliv = True
                            Catch ex As Exception
                                ' A failing account is logged and the loop goes on with the next
                                ' one; aktualizovanoCokoliv keeps its previous value.
                                LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání bankovního spojení: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Gree: chyba při Aktualizaci/přidání bankovního spojení: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString)
                            End Try
                        Else
                            LogToFile(LogFileName, "! Green: účet " & bankovniSpojeni.CisloUctu & " nemohl být přidán k subjektu " & eksubIdOrgHeg.ToString & " protože dle kódu banky (" & bankovniSpojeni.KodBanky & ") nebyla nalezena banka", True, False)
                            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: účet " & bankovniSpojeni.CisloUctu & " nemohl být přidán k subjektu " & eksubIdOrgHeg.ToString & " protože dle kódu banky (" & bankovniSpojeni.KodBanky & ") nebyla nalezena banka")
                        End If
                    Else
                        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: Nebyl vytvořen účet s IBAN " & bankovniSpojeni.IBAN & " pro subjekt " & eksub.Nazev & ", protože ve Fenix je veden jako zahraniční")
                    End If
                Next

            End Using
        End If

        'ošetrení adres
        If eksub.Adresy.Count > 0 Then
            ' Addresses share one logon scope. For each address, the address record is saved first
            ' and then its link to the subject, because the link needs the address number.
            Using logon As New LogOnScope(Me._HegConnection.SGC, Me._HegConnection.LogonInfo)
                Dim adresaDr As New DataRecord
                ' adresaId starts each iteration from the stored address number and takes the
                ' number received. The link below is sent only when it holds a number.
                Dim adresaId As Integer = 0
                Dim adresavazbaId As Integer = 0
                For Each adresa In eksub.Adresy
                    adresaId = adresa.CisloSubjektuHeg

                    If adresa.CisloSubjektuHeg > 0 Then
                        adresaDr = New DataRecord(CLS_ADR, adresa.CisloSubjektuHeg)
                    Else
                        adresaDr = New DataRecord
                    End If

                    adresaDr.ClassId = CLS_ADR
                    adresaDr.FolderId = FOL_ADR
                    ' The name joins the place and the street, and the reference is the source
                    ' address id as text.
                    adresaDr.Name = adresa.Misto & ", " & adresa.Ulice
                    adresaDr.Reference = CStr(adresa.IdAdresa)

                    With adresaDr
                        .Master.SetAttribute("cislo_co", adresa.CisloOrientacni)
                        .Master.SetAttribute("cislo_cp", adresa.CisloDomovni)
                        ' The owning subject is given under class CLS_ORG, while the link record
                        ' below refers to the same number under CLS_OBC.
                        .Master.SetRelation("cislo_organizace", New DataRecord(CLS_ORG, eksubIdOrgHeg))
                        .Master.SetAttribute("obec", adresa.Misto)
                        .Master.SetAttribute("pobox", adresa.PObox)
                        .Master.SetAttribute("psc", adresa.PSC)
                        .Master.SetRelation("psc_sv", New DataRecord(CLS_PSC, DejHegPscId(adresa.PSC, logon, LogFileName)))
                        .Master.SetAttribute("ulice", adresa.Ulice)
                        .Master.SetAttribute("ulice_ds", adresa.Ulice)
                        ' Every address is sent unlocked with address state 1, whatever its state
                        ' in the source.
                        .Master.SetAttribute("zamek", "N")
                        .Master.SetAttribute("psc", adresa.PSC)
                        .Master.SetAttribute("stav_adresy", 1)
                        .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, DejHegIdZemeDleNazvu(adresa.Zeme)))
                    End With

                    Dim oir As New InsertUpdateRequest With {.Action = InsertUpdateAction.Update}
                    oir.Records.Add(adresaDr)

                    Try
                        Dim response As InsertUpdateResponse = oir.Process(Me._HegConnection.SGC)
                        If Not response.Records Is Nothing Then
                            adresaId = response.Records(0).RecordNumber
                            adresa.NastavitCisloSubjektuHeg(adresaId)
                            LogToFile(LogFileName, "Green: aktualizována/přidána adresa: " & adresa.Misto & ", " & adresa.Ulice, True, False)
                            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána adresa: " & adresa.Misto & ", " & adresa.Ulice)
                        End If
                        aktualizovanoCokoliv = True
                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání adresy: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "!!! Green: chyba při Aktualizaci/přidání adresy: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString)
                    End Try

                    ' A new address whose save failed therefore gets no link. An address with a
                    ' stored number still gets one, even if this save failed.
                    If adresaId = 0 Then Continue For

                    'teď přidám vazbu adresy
                    If adresa.AdresaVazbaHeg > 0 Then
                        ' A stored link number reopens the existing link record; otherwise a blank
                        ' one is created.
                        adresaDr = New DataRecord(CLS_VADR, adresa.AdresaVazbaHeg)
                    Else
                        adresaDr = New DataRecord
                    End If

                    adresaDr.ClassId = CLS_VADR
                    adresaDr.FolderId = FOL_VADR
                    With adresaDr
                        ' The address type is a relation to a fixed CLS_TYPADR record number, the
                        ' same for every address.
                        .Master.SetRelation("typ_adresy", New DataRecord(CLS_TYPADR, 62678))
                        .Master.SetRelation("adresa", New DataRecord(CLS_ADR, adresaId))
                        .Master.SetRelation("subjekt", New DataRecord(CLS_OBC, eksubIdOrgHeg))
                        ' The subject's class is passed as a relation to CLS_TRI whose record
                        ' number is the value of CLS_OBC itself.
                        .Master.SetRelation("subjekt_classnumber", New DataRecord(CLS_TRI, CLS_OBC))
                    End With

                    Dim oirAdresaVazba As New InsertUpdateRequest With {.Action = InsertUpdateAction.Update}
                    oirAdresaVazba.Records.Add(adresaDr)

                    Try
                        Dim response As InsertUpdateResponse = oirAdresaVazba.Process(Me._HegConnection.SGC)
                        If Not response.Records Is Nothing Then
                            adresavazbaId = response.Records(0).RecordNumber
                            ' The link number and the address number are stored together on the
                            ' source address.
                            adresa.NastavitCisloAdresaVazbaHeg(adresavazbaId, adresaId)
                            LogToFile(LogFileName, "Green: aktualizována/přidána adresa vazba subjektu: " & eksubIdOrgHeg, True, False)
                            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána adresa vazba subjektu: " & eksubIdOrgHeg)
                        End If
                        aktualizovanoCokoliv = True
                    Catch ex As Exception
                        ' A failed link is only logged, and the loop goes on with the next
                        ' address.
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání adresy vazba: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "!!! Green: chyba při Aktualizaci/přidání adresy vazba: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & vbNewLine & ex.ToString)
                    End Try

                Next
            End Using
        End If

        ' True once any request in the three sections returned without an exception. A run where
        ' every attempted request threw gives False.
        vysledekSynchronizace = aktualizovanoCokoliv
        Return vysledekSynchronizace

    End Function

End Class
