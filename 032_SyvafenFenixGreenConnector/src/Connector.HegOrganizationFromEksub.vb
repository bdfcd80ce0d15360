' Pushes one EksubFx record into the target system through ServiceGate InsertUpdate requests, as
' part of the partial Connector class. The method first tries to link an existing organization by
' IČ; otherwise it writes the main organization record, then optionally a DIČ record and its
' back-link, then bank accounts, addresses with their link records, and contact persons. Each
' stage opens a LogOnScope and sends one record per request. The organization number from the
' first stage is the relation target for every later stage, and each returned record number is
' written back onto the source object through its Nastavit methods. Failures are logged to file
' and database; only a failed insert of a new organization stops the later stages.
Imports Noris.WS.ServiceGate
Imports Noris.Clients.ServiceGate

Partial Public Class Connector


    ''' <summary>
    ''' Returns False when both names are empty or when inserting a new organization throws, and
    ''' True when linking by IČ succeeds. Otherwise it returns True if at least one request in any
    ''' stage finished without throwing, even when that request returned no records.
    ''' </summary>
    Friend Function InsertUpdateHegOrganizaceFromEksub(eksub As EksubFx, LogFileName As String) As Boolean
        Dim bylaChyba As Boolean = False
        Dim cisloSubjektuOrganizace As Integer
        Dim cisloSubjektuDic As Integer

        ' Only when both the company name and the surname are empty. Exit Function then yields the
        ' default False and nothing is sent.
        If eksub.Nazev = "" And eksub.Prijmeni = "" Then
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Pozor - prázdný eksub " & eksub.Nazev & " (" & eksub.Id & ")")
            Exit Function
        End If

        ' Val reads only a leading number, so an IČ such as "12345" is looked up, while one
        ' starting with letters gives 0 and skips the lookup.
        If Val(eksub.Ico) > 0 Then cisloSubjektuOrganizace = DejCisloSubjektuOrganizaceDleIca(eksub.Ico.ToString())

        ' An IČ match on a record that has no stored number only stores the link, clears the
        ' change date and returns True. No attributes are written in this case.
        If cisloSubjektuOrganizace > 0 And eksub.CisloSubjektuHeg = 0 Then
            With eksub
                .NastavitCisloSubjektuHeg(cisloSubjektuOrganizace)
                VymazatDatumZmeny(.Id, ETypUdalosti.ExportEksubu)
                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: eksub: " & .Id & " (" & .Ico & "-" & .Nazev & ") propojen dle IČ se subjektem " & cisloSubjektuOrganizace.ToString())
            End With
            Return True
        End If

        'PŘIDÁNÍ/UPDATE HLAVNÍCH DAT SUBJEKTU === up==
        Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            ' Starts as a blank record, which stands for an insert. It is replaced by a numbered
            ' record when the source already carries a number.
            Dim subjekt As New DataRecord


            Dim novySubjekt As Boolean = False
            If eksub.CisloSubjektuHeg > 0 Then
                'UPDATE SUBJEKTU
                subjekt = New DataRecord(CLS_ORG, eksub.CisloSubjektuHeg)
                ' Setting the number here means that, if the update later throws, the later stages
                ' still link to this existing organization.
                cisloSubjektuOrganizace = eksub.CisloSubjektuHeg
            Else
                'ADD NOVÉHO SUBJEKTU
                novySubjekt = True
            End If

            With subjekt
                .ClassId = CLS_ORG
                .FolderId = FOL_ORG
                .Name = eksub.Nazev

                .Master.SetAttribute("dic", eksub.Dic)
                ' Text fields with a length limit go through LeftUtf8 or Left so that longer
                ' source values are cut to 100, 80 or 20 characters.
                .Master.SetAttribute("nazev_subjektu", LeftUtf8(eksub.Nazev, 100))
                .Master.SetAttribute("nazev_zkraceny", eksub.Zkratka)
                .Master.SetAttribute("e_mail", eksub.Email)
                .Master.SetAttribute("adresa_www", eksub.Www)

                .Master.SetAttribute("cislo_co", eksub.CisloOrientacni)
                .Master.SetAttribute("cislo_cp", eksub.CisloPopisne)

                .Master.SetAttribute("doplnujici_nazev", LeftUtf8(eksub.DoplnujiciNazev, 80))

                .Master.SetAttribute("misto", eksub.Misto)


                ' IIf returns Object, so ToString turns the chosen "A"/"N" into the string the
                ' attribute gets.
                .Master.SetAttribute("platce_dph", IIf(eksub.PlatceDPH, "A", "N").ToString())
                .Master.SetAttribute("pobox", LeftUtf8(eksub.PObox, 20))
                .Master.SetAttribute("poznamka", eksub.Poznamka)

                ' "F" selects the person branch; every other value, including empty, is handled as
                ' a legal entity.
                If eksub.TypOsoby = "F" Then
                    'FYZICKÉ OSOBY
                    .Master.SetAttribute("pravni_forma", "SO")
                    ' A birth date equal to the #1/1/1990# literal is not written, so the
                    ' attribute keeps whatever value it already had.
                    If eksub.DatumNarozeni <> #1/1/1990# Then .Master.SetAttribute("datum_narozeni", eksub.DatumNarozeni)
                    ' For persons the Ico value is written as rodne_cislo when it reads as a
                    ' positive number; otherwise the field is cleared with DBNull.
                    If Val(eksub.Ico) > 0 Then
                        .Master.SetAttribute("rodne_cislo", eksub.Ico)
                    Else
                        .Master.SetAttribute("rodne_cislo", DBNull.Value)
                    End If
                Else
                    'PRÁVNICKÉ OSOBY
                    .Master.SetAttribute("pravni_forma", "PO")
                    ' Values longer than 7 characters are passed unchanged, even if they are not
                    ' numeric. Shorter values are padded only when Val reads them as positive.
                    If eksub.Ico.Length > 7 Then
                        .Master.SetAttribute("ico", eksub.Ico)
                    ElseIf Val(eksub.Ico) > 0 Then
                        ' Pads to 8 digits: "12345" becomes "0000000012345", and Right keeps
                        ' "00012345".
                        Dim ico As String = Right("00000000" & eksub.Ico, 8)
                        .Master.SetAttribute("ico", ico)
                    Else
                        .Master.SetAttribute("ico", DBNull.Value)
                    End If
                End If

                .Master.SetAttribute("psc", eksub.PSC)
                ' The PSC lookup receives the active logon scope and the log file name, and its
                ' result becomes the id of the psc_sv relation record.
                .Master.SetRelation("psc_sv", New DataRecord(CLS_PSC, DejHegPscId(eksub.PSC, logon, LogFileName)))


                .Master.SetAttribute("ulice_ds", eksub.Ulice)

                .Master.SetAttribute("cislo_co", eksub.CisloOrientacni)
                .Master.SetAttribute("cislo_cp", eksub.CisloPopisne)

                ' Inactive sources get stav "3" and active ones get "2".
                .Master.SetAttribute("stav", IIf(eksub.Neaktivni, "3", "2").ToString())
                .Master.SetAttribute("telefon", eksub.Telefon)
                .Master.SetAttribute("fax", eksub.Fax)

                .Master.SetAttribute("id_schranky", eksub.IdDS)
                ' A positive value is written as is; zero or a negative value clears the field.
                If eksub.InsolvencniRestrik > 0 Then
                    .Master.SetAttribute("insolvencni_rejstrik", eksub.InsolvencniRestrik)
                Else
                    .Master.SetAttribute("insolvencni_rejstrik", DBNull.Value)
                End If

                If eksub.RozhodneDatum <> #1/1/1990# Then .Master.SetAttribute("rozhodne_datum", eksub.RozhodneDatum)

                ' Country and district are resolved by name into relation ids. The DIČ stage
                ' resolves the country from a different property, Zeme, instead of ZemeCesky.
                .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, DejHegIdZemeDleNazvu(eksub.ZemeCesky)))
                .Master.SetRelation("okres", New DataRecord(CLS_OKR, DejHegIdOkresDleNazvu(eksub.Okres)))

                .Master.SetAttribute("cast_obce", eksub.CastObce)

                ' Only the first character decides the code: "E" gives "2", "X" gives "3", and
                ' anything else, including an empty string, gives "1".
                Dim zn As String = Left(eksub.ZnakCisDom, 1)
                Dim znakCislaDomovniho As String
                Select Case zn
                    Case "E"
                        znakCislaDomovniho = "2"
                    Case "X"
                        znakCislaDomovniho = "3"
                    Case Else
                        znakCislaDomovniho = "1"
                End Select
                .Master.SetAttribute("znak_cisla_domovniho", znakCislaDomovniho)


                .Master.SetAttribute("dodaci_posta", eksub.DodaciPosta)

                .Master.SetAttribute("prijmeni", eksub.Prijmeni)
                .Master.SetAttribute("jmeno", eksub.Jmeno)
                .Master.SetAttribute("titul_pred", Left(eksub.TitulPred, 20))
                .Master.SetAttribute("titul_po", eksub.TitulZa)

                If eksub.DatumNarozeni <> #1/1/1990# Then .Master.SetAttribute("datum_narozeni", eksub.DatumNarozeni)
            End With

            Dim ru As New InsertUpdateRequest() '//vstupní parametr metody InsertUpdate
            ' The Update action is used for both cases. A blank record carries no number and a
            ' numbered record names its target, so the response's first record number is the one
            ' stored back in either case.
            ru.Action = InsertUpdateAction.Update
            ru.Records.Add(subjekt)

            Try
                Dim rpIU As InsertUpdateResponse = ru.Process(_HegConnection.SGC)

                If rpIU.Records IsNot Nothing Then
                    With eksub
                        ' Records(0) is read without checking the count. An empty list throws
                        ' inside the Try and ends in the Catch below.
                        cisloSubjektuOrganizace = rpIU.Records(0).RecordNumber
                        .NastavitCisloSubjektuHeg(cisloSubjektuOrganizace)
                        VymazatDatumZmeny(eksub.Id, ETypUdalosti.ExportEksubu)
                        LogToFile(LogFileName, "Green: aktualizována/přidána organizace: " & .Id & " (" & .Ico & "-" & .Nazev & ") subjekt " & cisloSubjektuOrganizace.ToString(), True, False)
                        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána organizace: " & .Id & " (" & .Ico & "-" & .Nazev & ") subjekt " & cisloSubjektuOrganizace.ToString())
                    End With
                End If
                ' Reached only when Process did not throw, whether or not records came back.
                bylaChyba = True
            Catch ex As Exception
                LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání organizace: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při Aktualizaci/přidání organizace: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString)
                ' Only a failed new insert returns False. A failed update falls through so that
                ' the DIČ, accounts, addresses and contacts are still written against the existing
                ' number.
                If novySubjekt Then
                    Return False
                End If
            End Try


        End Using


        'PŘIDÁNÍ DIC PROPOJENÉHO S ORGANIZACÍ=== DIC up==
        If eksub.Dic <> "" And eksub.PlatceDPH Then
            Dim idZeme As Integer = 0
            ' Country names containing "ČR" or "Česk", or an empty name, map to a fixed id without
            ' a lookup. For example, "Česká republika" contains "Česk" and gets the fixed id.
            If eksub.Zeme.Contains("ČR") Or eksub.Zeme.Contains("Česk") Or eksub.Zeme = "" Then
                idZeme = 25 'ČESKÁ REPUBLIKA
            Else
                idZeme = DejHegIdZemeDleNazvu(eksub.Zeme)
            End If


            ' A lookup result of 0 or less means no DIČ request is sent; only the two log lines
            ' below are written.
            If idZeme > 0 Then
                Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

                    Dim dic As New DataRecord
                    ' The existing DIČ record is updated when the source carries its number;
                    ' otherwise the blank record leads to an insert.
                    If eksub.CisloSubjektuDIC > 0 Then
                        dic = New DataRecord(CLS_DIC, eksub.CisloSubjektuDIC)
                    End If
                    dic.ClassId = CLS_DIC
                    dic.FolderId = FOL_DIC

                    dic.Name = eksub.Dic
                    ' The DIČ string serves as the record name, the reference and the
                    ' nazev_subjektu value.
                    dic.Reference = eksub.Dic

                    With dic
                        .Master.SetAttribute("dic", eksub.Dic)
                        .Master.SetAttribute("nazev_subjektu", eksub.Dic)
                        .Master.SetAttribute("platce_dph", IIf(eksub.PlatceDPH, "A", "N").ToString())
                        ' Links the DIČ back to the organization number resolved in the first
                        ' stage.
                        .Master.SetRelation("organizace", New DataRecord(CLS_ORG, cisloSubjektuOrganizace))
                        .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, idZeme))
                    End With

                    Dim r As New InsertUpdateRequest()
                    r.Action = InsertUpdateAction.Update
                    r.Records.Add(dic)

                    Try
                        Dim rp As InsertUpdateResponse = r.Process(_HegConnection.SGC)
                        If rp.Records IsNot Nothing Then
                            With eksub
                                ' The returned number is kept in cisloSubjektuDic, which the
                                ' back-link block below needs before it sends anything.
                                cisloSubjektuDic = rp.Records(0).RecordNumber
                                .NastavitCisloSubjektuDic(cisloSubjektuDic)
                                LogToFile(LogFileName, "Green: aktualizováno/přidáno DIČ: " & .Dic & " (" & .Ico & "-" & .Nazev & ") subjekt " & cisloSubjektuDic.ToString(), True, False)
                                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizováno/přidáno DIČ: " & .Dic & " (" & .Ico & "-" & .Nazev & ") subjekt " & cisloSubjektuDic.ToString())
                            End With
                        End If
                        ' As in the organization stage, this records that the DIČ request
                        ' completed without throwing.
                        bylaChyba = True
                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání DIČ: " & eksub.Dic & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při Aktualizaci/přidání DIČ: " & eksub.Dic & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString)
                    End Try

                End Using

            Else
                LogToFile(LogFileName, "! Green: nemohlo být vloženo DIČ: " & eksub.Dic & " (" & eksub.Ico & "-" & eksub.Nazev & "), protože nebyla nalezena země: " & eksub.Zeme, True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: nemohlo být vloženo DIČ: " & eksub.Dic & " (" & eksub.Ico & "-" & eksub.Nazev & "), protože nebyla nalezena země: " & eksub.Zeme)
            End If


            'připojím dic díky části tvořící dic. evidenci k organizaci => jen aktualizace organizace, insert dic je již v akci IU výše
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                ' This runs whenever DIČ and PlatceDPH are set, even if the country lookup failed
                ' or the DIČ request threw. In those cases cisloSubjektuDic is still 0 and the
                ' request is not sent, so the existing evidence_dic stays.
                Dim org As New DataRecord(CLS_ORG, cisloSubjektuOrganizace)
                org.ClassId = CLS_ORG
                org.FolderId = FOL_ORG
                ' The evidence_dic relation on the organization points at the DIČ record number
                ' from the request above.
                org.Master.SetRelation("evidence_dic", New DataRecord(CLS_DIC, cisloSubjektuDic))

                Dim u As New InsertUpdateRequest
                u.Action = InsertUpdateAction.Update
                u.Records.Add(org)

                Try
                    If cisloSubjektuDic > 0 Then u.Process(_HegConnection.SGC)
                Catch ex As Exception
                    LogToFile(LogFileName, "!!! Green: chyba při připojení DIČ k Organizaci: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při připojení DIČ k Organizaci: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString)
                End Try
            End Using

        End If


        'PŘIDÁNÍ BANKOVNÍCH SPOJENÍ
        If eksub.BankovniSpojeni.Count > 0 Then
            '//při práci se vztahy je důležité používat using scope
            '//je-li celá práce, která související s vyvoláním jedné funkčnosti uzavřena, using scope se uzavře
            Dim iKodBanky As Integer = 0
            ' One scope covers the whole account loop, so every account request in this loop runs
            ' under the same logon.
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Dim bu As New DataRecord

                For Each ucet As BankovniUcet In eksub.BankovniSpojeni

                    ' The bank is looked up for every account, including foreign ones that are
                    ' skipped just below.
                    iKodBanky = DejHegIdBankyDleKodu(ucet.KodBanky)

                    'BANKOVNÍ SPOJENÍ PRO ZAHRANIČNÍ OSOBY NEEVIDUJEME

                    If Not ucet.UcetJeZahranicni Then

                        ' Without a bank id, the account is only logged as not added, and the loop
                        ' moves on.
                        If iKodBanky > 0 Then
                            'HLAVNÍ UDÁJE BANKOVNÍHO SPOJENÍ
                            If ucet.CisloSubjektuHeg > 0 Then
                                'UPDATE
                                bu = New DataRecord(CLS_BAN_SPOJ_CIZ, ucet.CisloSubjektuHeg)
                            Else
                                'ADD
                                bu = New DataRecord
                            End If

                            With bu
                                .ClassId = CLS_BAN_SPOJ_CIZ
                                .FolderId = FOL_BAN_SPOJ_CIZ

                                ' Inside this branch the account is never foreign, so the name is
                                ' always account number, slash, bank code; for example "1234567"
                                ' with "1234" gives "1234567/1234".
                                .Name = IIf(ucet.UcetJeZahranicni, "", ucet.CisloUctu & "/" & ucet.KodBanky).ToString()
                                .Reference = ucet.CisloUctu

                                .Master.SetAttribute("cislo_uctu", ucet.CisloUctu)
                                .Master.SetAttribute("interni_cislo_uctu", ucet.CisloUctu)
                                .Master.SetAttribute("cislo_uctu_iban", ucet.IBAN)
                                .Master.SetAttribute("kod_meny", ucet.KodMenyUctu)
                                ' The lock flag is the inverse of the active flag: an active
                                ' account gets "N" and an inactive one gets "A".
                                .Master.SetAttribute("zamek", IIf(ucet.UcetAktivni, "N", "A").ToString())
                                .Master.SetAttribute("typ_uctu", "BU") ' běžný účet
                                ' Each account is tied to the organization number resolved in the
                                ' first stage.
                                .Master.SetRelation("cislo_organizace", New DataRecord(CLS_ORG, cisloSubjektuOrganizace))
                                .Master.SetRelation("cislo_bank_ustav", New DataRecord(CLS_BAN_USTAV, DejHegIdBankyDleKodu(ucet.KodBanky)))
                                .Master.SetAttribute("cislo_organizace_cispor", FOL_ORG) 'ČÍSELNÁ ŘADA
                            End With


                            Dim rb As New InsertUpdateRequest() '//vstupní parametr metody InsertUpdate
                            rb.Action = InsertUpdateAction.Update
                            rb.Records.Add(bu)

                            Try
                                Dim rp As InsertUpdateResponse = rb.Process(_HegConnection.SGC)

                                If rp.Records IsNot Nothing Then
                                    With ucet
                                        .NastavitCisloSubjektuHeg(rp.Records(0).RecordNumber)
                                        LogToFile(LogFileName, "Green: aktualizováno/přidáno bankovní spojení: " & .CisloUctu & "/" & .KodBanky & ",  subjekt " & cisloSubjektuOrganizace.ToString(), True, False)
                                        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizováno/přidáno bankovní spojení: " & .CisloUctu & "/" & .KodBanky & ",  subjekt " & cisloSubjektuOrganizace.ToString())
                                    End With
                                End If
                                ' A failing account is logged and the loop continues with the next
                                ' one.
                                bylaChyba = True
                            Catch ex As Exception
                                LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání bankovního spojení: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Gree: chyba při Aktualizaci/přidání bankovního spojení: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString)
                            End Try

                        Else
                            LogToFile(LogFileName, "! Green: účet " & ucet.CisloUctu & " nemohl být přidán k subjektu " & cisloSubjektuOrganizace.ToString() & " protože dle kódu banky (" & ucet.KodBanky & ") nebyla nalezena banka", True, False)
                            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: účet " & ucet.CisloUctu & " nemohl být přidán k subjektu " & cisloSubjektuOrganizace.ToString() & " protože dle kódu banky (" & ucet.KodBanky & ") nebyla nalezena banka")
                        End If

                    Else
                        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: Nebyl vytvořen účet s IBAN " & ucet.IBAN & " pro subjekt " & eksub.Nazev & ", protože ve Fenix je veden jako zahraniční")

                    End If

                Next

            End Using
        End If


        'PŘIDÁNÍ ADRES
        If eksub.Adresy.Count > 0 Then
            ' Each address needs two requests: the address record and then a link record that ties
            ' it to the organization with an address type.
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

                Dim adr As New DataRecord
                ' These values carry over from one address to the next. cisloAdresy starts each
                ' pass at the address's own stored number. If an address request throws or
                ' returns no records and that number is 0, no link record is sent.
                Dim cisloAdresy As Integer = 0, cisloAdresaVazby As Integer = 0, typAdresy As Integer = 0, sidloPridano As Boolean = False
                For Each adresaHeg As Adresa In eksub.Adresy
                    ' Starts from the stored number so that an existing address can still be
                    ' linked when its update throws.
                    cisloAdresy = adresaHeg.CisloSubjektuHeg

                    If adresaHeg.CisloSubjektuHeg > 0 Then
                        'UPDATE
                        adr = New DataRecord(CLS_ADR, adresaHeg.CisloSubjektuHeg)
                    Else
                        'ADD
                        adr = New DataRecord
                    End If

                    With adr
                        .ClassId = CLS_ADR
                        .FolderId = FOL_ADR

                        ' The record name joins the place and the street with a comma, for example
                        ' "Brno, Hlavní".
                        .Name = adresaHeg.Misto & ", " & adresaHeg.Ulice
                        .Reference = CStr(adresaHeg.IdAdresa)

                        .Master.SetAttribute("cislo_co", adresaHeg.CisloOrientacni)
                        .Master.SetAttribute("cislo_cp", adresaHeg.CisloDomovni)
                        .Master.SetRelation("cislo_organizace", New DataRecord(CLS_ORG, cisloSubjektuOrganizace))
                        .Master.SetAttribute("obec", adresaHeg.Misto)
                        .Master.SetAttribute("pobox", adresaHeg.PObox)
                        .Master.SetAttribute("psc", adresaHeg.PSC)
                        .Master.SetRelation("psc_sv", New DataRecord(CLS_PSC, DejHegPscId(adresaHeg.PSC, logon, LogFileName)))

                        .Master.SetAttribute("ulice", adresaHeg.Ulice)
                        .Master.SetAttribute("ulice_ds", adresaHeg.Ulice)
                        ' Every address sent here is written with zamek "N" and stav_adresy 1,
                        ' regardless of what the source holds.
                        .Master.SetAttribute("zamek", "N") 'otevřeno

                        .Master.SetAttribute("psc", adresaHeg.PSC)
                        .Master.SetAttribute("stav_adresy", 1)
                        .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, DejHegIdZemeDleNazvu(adresaHeg.Zeme)))

                    End With

                    'INSERT/UPDATE
                    Dim radr As New InsertUpdateRequest()
                    radr.Action = InsertUpdateAction.Update
                    radr.Records.Add(adr)

                    Try
                        Dim rp As InsertUpdateResponse = radr.Process(_HegConnection.SGC)
                        If rp.Records IsNot Nothing Then
                            With adresaHeg
                                cisloAdresy = rp.Records(0).RecordNumber
                                ' The returned number replaces the stored one and is the number
                                ' the link record below points at.
                                .NastavitCisloSubjektuHeg(cisloAdresy)
                                LogToFile(LogFileName, "Green: aktualizována/přidána adresa: " & .Misto & ", " & .Ulice, True, False)
                                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána adresa: " & .Misto & ", " & .Ulice)
                            End With
                        End If
                        bylaChyba = True
                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání adresy: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "!!! Green: chyba při Aktualizaci/přidání adresy: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString)
                    End Try


                    ' A new address whose insert threw or returned nothing has no number, so its
                    ' link is skipped. Such an address also does not set sidloPridano.
                    If cisloAdresy = 0 Then Continue For

                    'PŘIDÁNÍ ADRESOVÉ VAZBY
                    If adresaHeg.AdresaVazbaHeg > 0 Then
                        'UPDATE
                        adr = New DataRecord(CLS_VADR, adresaHeg.AdresaVazbaHeg)
                    Else
                        'ADD
                        adr = New DataRecord
                    End If

                    With adr
                        .ClassId = CLS_VADR
                        .FolderId = FOL_VADR
                        ' Persons get the permanent type for a Sídlo address and organizations get
                        ' the Sídlo type; every other mode gets the undefined type.
                        If eksub.TypOsoby = "F" Then
                            'OSOBY
                            If adresaHeg.ModAdresy = Adresa.EModAdresy.Sídlo Then
                                typAdresy = _TypAdresyTrvala
                            Else
                                typAdresy = _TypAdresyNedefinovano
                            End If
                        Else
                            'ORGANIZACE
                            If adresaHeg.ModAdresy = Adresa.EModAdresy.Sídlo Then
                                typAdresy = _TypAdresySidlo
                            Else
                                typAdresy = _TypAdresyNedefinovano
                            End If
                        End If
                        ' Only the first Sídlo address that reaches this point keeps its special
                        ' type. For example, with two Sídlo addresses on an "F" source, the first
                        ' gets _TypAdresyTrvala and the second gets _TypAdresyNedefinovano.
                        If sidloPridano Then typAdresy = _TypAdresyNedefinovano
                        sidloPridano = (adresaHeg.ModAdresy = Adresa.EModAdresy.Sídlo) Or sidloPridano

                        .Master.SetRelation("typ_adresy", New DataRecord(CLS_TYPADR, typAdresy))
                        .Master.SetRelation("adresa", New DataRecord(CLS_ADR, cisloAdresy))
                        .Master.SetRelation("subjekt", New DataRecord(CLS_ORG, cisloSubjektuOrganizace))
                        ' The class number is passed as the record number of a CLS_TRI relation,
                        ' which marks the linked subject as an organization.
                        .Master.SetRelation("subjekt_classnumber", New DataRecord(CLS_TRI, CLS_ORG))
                    End With

                    'INSERT/UPDATE
                    Dim ra As New InsertUpdateRequest()
                    ra.Action = InsertUpdateAction.Update
                    ra.Records.Add(adr)

                    Try
                        Dim rp As InsertUpdateResponse = ra.Process(_HegConnection.SGC)
                        If rp.Records IsNot Nothing Then
                            cisloAdresaVazby = rp.Records(0).RecordNumber
                            ' Both the link number and the address number are stored back on the
                            ' address object together.
                            adresaHeg.NastavitCisloAdresaVazbaHeg(cisloAdresaVazby, cisloAdresy)
                            LogToFile(LogFileName, "Green: aktualizována/přidána adresa vazba subjektu: " & cisloSubjektuOrganizace, True, False)
                            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána adresa vazba subjektu: " & cisloSubjektuOrganizace)
                        End If
                        bylaChyba = True
                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání adresy vazba: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "!!! Green: chyba při Aktualizaci/přidání adresy vazba: " & eksub.Id & " (" & eksub.Ico & "-" & eksub.Nazev & ")" & Chr(13) & Chr(10) & ex.ToString)
                    End Try
                Next
            End Using
        End If


        'PŘIDÁNÍ KONTAKTNÍCH OSOB
        If eksub.KontaktniOsoby.Count > 0 Then
            ' Contact persons are written last, each as a CLS_KON_OS record tied to the
            ' organization number.
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Dim ko As New DataRecord
                For Each kontaktniOsoba As KontaktniOsoba In eksub.KontaktniOsoby

                    If kontaktniOsoba.CisloSubjektuHeg > 0 Then
                        'UPDATE
                        ko = New DataRecord(CLS_KON_OS, kontaktniOsoba.CisloSubjektuHeg)
                    Else
                        'ADD
                        ko = New DataRecord
                    End If

                    With ko
                        .ClassId = CLS_KON_OS
                        .FolderId = FOL_KON_OS

                        ' The record name is the surname, a space and the first name; the
                        ' reference is the source person id as a string.
                        .Name = kontaktniOsoba.Prijmeni & " " & kontaktniOsoba.Jmeno
                        .Reference = CStr(kontaktniOsoba.IdOsoba)

                        .Master.SetAttribute("e_mail", kontaktniOsoba.Email)
                        .Master.SetAttribute("fax_prace", kontaktniOsoba.Fax)
                        .Master.SetAttribute("jmeno", kontaktniOsoba.Jmeno)
                        .Master.SetAttribute("popis_funkce", kontaktniOsoba.Funkce)
                        .Master.SetAttribute("prijmeni", kontaktniOsoba.Prijmeni)
                        .Master.SetAttribute("telefon_prace", kontaktniOsoba.TelZam)
                        .Master.SetAttribute("telefon_domu", kontaktniOsoba.TelDom)
                        .Master.SetAttribute("telefon_mobil", kontaktniOsoba.Mobil)

                        ' The single Titul value goes into titul_pred; the contact record has no
                        ' field for a title after the name.
                        .Master.SetAttribute("titul_pred", kontaktniOsoba.Titul)
                        .Master.SetRelation("cislo_organizace", New DataRecord(CLS_ORG, cisloSubjektuOrganizace))
                    End With

                    'INSERT/UPDATE
                    Dim rko As New InsertUpdateRequest()
                    rko.Action = InsertUpdateAction.Update
                    rko.Records.Add(ko)

                    Try
                        Dim rp As InsertUpdateResponse = rko.Process(_HegConnection.SGC)
                        If rp.Records IsNot Nothing Then
                            With kontaktniOsoba
                                .NastavitCisloSubjektuHeg(rp.Records(0).RecordNumber)
                                LogToFile(LogFileName, "Green: aktualizována/přidána kontaktní osoba: " & .Prijmeni & " " & .Jmeno, True, False)
                                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána kontaktní osoba: " & .Prijmeni & " " & .Jmeno)
                            End With
                        End If
                        ' A failing contact is logged by name and the loop continues with the next
                        ' person.
                        bylaChyba = True

                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání kontaktní osoby: " & kontaktniOsoba.Prijmeni & " " & kontaktniOsoba.Jmeno & Chr(13) & Chr(10) & ex.ToString & Chr(13) & Chr(10) & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při Aktualizaci/přidání kontaktní osoby: " & kontaktniOsoba.Prijmeni & " " & kontaktniOsoba.Jmeno & Chr(13) & Chr(10) & ex.ToString)
                    End Try
                Next
            End Using
        End If

        ' The value reflects only whether some request completed without throwing. It does not say
        ' whether every stage succeeded.
        Return bylaChyba
    End Function


End Class
