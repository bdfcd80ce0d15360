' Pushes a debtor into the organization register of the target system through ServiceGate
' requests, and sets up the database link of a receivables library. The main function first tries
' to match an unlinked debtor by birth number or company id; on a match it only links the two and
' returns. Otherwise it upserts the organization, then an optional tax-id record tied back to it,
' then every address through a server function. Each step runs in its own logon scope and reuses
' the organization number from the first step. Results are written back onto the debtor and its
' addresses, and failures are logged to file and database instead of being thrown.
Imports Syvafen.Fenix.SpolecneKlient
Imports Noris.WS.ServiceGate
Imports Syvafen.Fenix.Pohl

Partial Public Class Connector


#Region "heg"



#End Region

    ''' <summary>
    ''' V Greenu si zajistí přípravu všech podmínek a založí subjekt organizace
    ''' </summary>
    ''' <param name="dluznik"></param>
    ''' <param name="LogFileName">Název logovacího souboru, na který se mají odlogovat úkony spojené s provedením synchronizace</param>
    ''' <param name="GererujReferenci"></param>
    ''' <returns>Vrací číslo subjektu v Greenu</returns>
    ''' <remarks></remarks>
    Friend Function InsertUpdateHegOrganizaceFromDluznik(ByVal dluznik As DluznikFx, ByVal LogFileName As String, Optional ByVal GererujReferenci As Boolean = True) As Int32
        ' Holds the record number of the upserted tax-id record. It stays 0 unless that upsert
        ' returns records, and the later relation update is sent only when it is above 0.
        Dim heg As New Integer
        Dim nazev As String
        ' Gets the joined tax id only when full data is pushed. While it stays empty, the whole
        ' tax-id and relation block below is skipped.
        Dim reference As String = String.Empty
        Dim idOrganizace As Integer = 0
        Dim idPsc As Integer
        Dim IdOkres As Integer
        Dim insertNovehoZaznamu As Boolean = False
        Dim adresa As Adresa = Nothing
        ' Decides whether every debtor field is written. When it is False, only the registry
        ' verification date goes out as pobyt_od, and the function returns right after that
        ' upsert.
        Dim PrenositOdjinud As Boolean = True

        'být při synchronizaci opatrni, aby se zaznamy neprepisovaly pouzitím empty stringu!!!!

        If dluznik.JmenoDluznika = "" And dluznik.Prijmeni = "" Then
            ' A debtor with neither a full name nor a surname is never sent. The 0 return tells
            ' callers that no subject exists.
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Pozor - prázdný eksub " & dluznik.JmenoDluznika & " (" & dluznik.IdDluznik & ")")
            Return 0
        End If
        'nejprve zkontroluju, zda NENÍ dluznik již v Greenu
        If (Val(dluznik.CisloDluznika) > 0 And (dluznik.IdDluznikHeg = 0)) Then
            idOrganizace = DejCisloSubjektuOrganizaceDleRc(dluznik.CisloDluznika)
            If idOrganizace = 0 Then
                idOrganizace = DejCisloSubjektuOrganizaceDleIca(dluznik.CisloDluznika)
            End If
        End If

        If idOrganizace > 0 And (dluznik.IdDluznikHeg = 0) Then
            'Green si již někdo vytvořil
            With dluznik
                ' An existing match is only linked and its change flag cleared. No fields, tax id
                ' or addresses are pushed for it in this call.
                .NastavitCisloSubjektuDluznik(idOrganizace)
                .VymazatDluznikChanged()
                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: eksub: " & .IdDluznik & " (" & .CisloDluznika & "-" & .JmenoDluznika & ") propojen dle IČ se subjektem " & idOrganizace.ToString)
            End With
            Return idOrganizace
        End If

        If dluznik.Adresy.Count > 0 Then
            ' Only the T-typed address feeds the address attributes on the organization itself. It
            ' stays Nothing when no such address exists, and those attributes are then left out.
            adresa = dluznik.DejAdresuProTyp("T")
        End If

        '24.11.2010 - kontrola data u fyzických a právnických osob
        Dim datum As Date = #1/1/1990#
        ' 1/1/1990 works as the "no date" marker here. The stored update date is fetched only for
        ' already linked debtors.
        If dluznik.IdDluznikHeg > 0 Then
            datum = OrganizaceHeg.DejDatumAktualizaceRobOrganizace(dluznik.IdDluznikHeg, Me._HegConnection)
        End If
        If datum > #1/1/1990# Then
            ' If the target record was updated after the debtor's central registry verification
            ' date, its data is treated as newer and is not overwritten.
            If Date.Compare(datum, dluznik.CentralniRegistrOvereni) > 0 Then
                PrenositOdjinud = False
            End If
        End If

        ' Every request inside this block is processed under this logon. Disposing the scope at
        ' End Using ends it, including on the early return further down.
        Using si As New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            Dim organizace As New DataRecord
            ' A record built with a number updates the existing subject. One built without a
            ' number makes the upsert create a new subject.
            If dluznik.IdDluznikHeg > 0 Then
                organizace = New DataRecord(CLS_ORG, dluznik.IdDluznikHeg)
                idOrganizace = dluznik.IdDluznikHeg
            Else
                insertNovehoZaznamu = True
            End If

            With organizace
                .ClassId = CLS_ORG
                '17.5.2010 rozlisovani validnich dat a fyz a pravnich osob
                If PrenositOdjinud = True Then
                    ' The full debtor name wins. Otherwise surname and first name are joined and
                    ' trimmed, so surname "A" with an empty first name gives "A".
                    If dluznik.JmenoDluznika.Length > 0 Then
                        nazev = dluznik.JmenoDluznika
                    Else
                        If dluznik.Prijmeni.Length > 0 Then
                            nazev = (dluznik.Prijmeni & " " & dluznik.Jmeno).Trim
                        Else
                            nazev = String.Empty
                        End If
                    End If
                    .Name = nazev
                    ' The reference is generated only for new records when the caller asks for it,
                    ' so existing references are never overwritten.
                    If insertNovehoZaznamu = True And GererujReferenci Then
                        .Reference = "DLU" & Format(dluznik.IdDluznik, F6NUL)
                    End If

                    ' Both tax-id parts must be present. Otherwise the dic attribute is written as
                    ' an empty string, and the tax-id block below does not run.
                    If dluznik.DicEU.Length > 0 And dluznik.Dic.Length > 0 Then
                        reference = dluznik.DicEU & dluznik.Dic
                    Else
                        reference = String.Empty
                    End If
                    .Master.SetAttribute("dic", reference)

                    ' The subject name attribute is cut to 100 by LeftUtf8. The record Name above
                    ' keeps the full text.
                    .Master.SetAttribute("nazev_subjektu", LeftUtf8(nazev, 100))

                    .Master.SetAttribute("e_mail", dluznik.Email)

                    If Not adresa Is Nothing Then
                        .Master.SetAttribute("cislo_co", adresa.CisloOrientacni)
                        .Master.SetAttribute("cislo_cp", adresa.CisloDomovni)
                        .Master.SetAttribute("misto", adresa.Misto)
                        .Master.SetAttribute("psc", adresa.PSC)

                        ' The postcode text is always written. The postcode relation is added only
                        ' when the lookup returns a positive id, and the district relation below
                        ' follows the same rule.
                        idPsc = DejHegPscId(adresa.PSC, si, LogFileName)
                        If idPsc > 0 Then
                            .Master.SetRelation("psc_sv", New DataRecord(CLS_PSC, idPsc))
                        End If
                        .Master.SetAttribute("ulice_ds", adresa.Ulice)

                        IdOkres = DejHegIdOkresDleNazvu(adresa.Okres)
                        If IdOkres > 0 Then
                            .Master.SetRelation("okres", New DataRecord(CLS_OKR, IdOkres))
                        End If
                        .Master.SetAttribute("cast_obce", adresa.CastObce)
                        Dim znakCisDom As String
                        ' Only the first character counts. "E" maps to 2, "X" to 3, and anything
                        ' else, including an empty value, maps to 1.
                        Select Case Left(adresa.ZnakCisDom, 1)
                            Case "E" : znakCisDom = "2"
                            Case "X" : znakCisDom = "3"
                            Case Else : znakCisDom = "1"
                        End Select
                        .Master.SetAttribute("znak_cisla_domovniho", znakCisDom)
                    End If

                    ' Both branches use the same folder. The debtor number goes to rodne_cislo for
                    ' a natural person and to ico otherwise.
                    If dluznik.Typ = DluznikFx.ETypDluznika.Fyzická Then
                        .FolderId = FOL_ORG
                        .Master.SetAttribute("pravni_forma", "SO")
                        .Master.SetAttribute("rodne_cislo", dluznik.CisloDluznika)
                    Else
                        .FolderId = FOL_ORG
                        .Master.SetAttribute("pravni_forma", "PO")
                        .Master.SetAttribute("ico", dluznik.CisloDluznika)
                    End If
                    ' Only the value 1 counts as active (state 2). Every other value gives state
                    ' 3.
                    If dluznik.AktivniDluznik = 1 Then
                        .Master.SetAttribute("stav", "2")
                    Else
                        .Master.SetAttribute("stav", "3")
                    End If
                    ' O and Z pass through unchanged. Any other evidence code, including empty, is
                    ' sent as E.
                    If dluznik.Evidence = "O" Then
                        .Master.SetAttribute("stav_osoby", "O")
                    ElseIf dluznik.Evidence = "Z" Then
                        .Master.SetAttribute("stav_osoby", "Z")
                    Else
                        .Master.SetAttribute("stav_osoby", "E")
                    End If
                    .Master.SetAttribute("telefon", dluznik.Telefon)
                    .Master.SetAttribute("telefon_mobil", dluznik.TelefonMobil)
                    .Master.SetAttribute("fax", dluznik.Fax)
                    .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, DejHegIdZemeDleNazvu(dluznik.Zeme)))

                    .Master.SetAttribute("prijmeni", dluznik.Prijmeni)
                    .Master.SetAttribute("jmeno", dluznik.Jmeno)

                    ' Only the leading title is cut, to 20 characters. The trailing title is sent
                    ' as it is.
                    .Master.SetAttribute("titul_pred", Left(dluznik.TitulPred, 20))
                    .Master.SetAttribute("titul_po", dluznik.TitulZa)
                    'vkladani dat null, pokud se udaje do greenu nepredavaji
                    If dluznik.DatumNarozeni <> #1/1/1990# Then
                        .Master.SetAttribute("datum_narozeni", dluznik.DatumNarozeni)
                    End If
                    If dluznik.DatumUmrti <> #1/1/1990# Then
                        .Master.SetAttribute("datum_umrti", dluznik.DatumUmrti)
                    End If
                ElseIf Date.Compare(dluznik.CentralniRegistrOvereni, #1/1/1990#) > 0 Then
                    ' In the restricted case only pobyt_od is set, and only when a real
                    ' verification date exists. Otherwise the record carries nothing but its
                    ' class.
                    .Master.SetAttribute("pobyt_od", dluznik.CentralniRegistrOvereni)
                End If
            End With

            Dim iu As New InsertUpdateRequest
            iu.Action = InsertUpdateAction.Upsert
            iu.Records.Add(organizace)

            Try
                Dim res As InsertUpdateResponse = iu.Process(_HegConnection.SGC)
                If Not (res.Records Is Nothing) Then
                    With dluznik
                        ' The first returned record gives the subject number. Storing it on the
                        ' debtor and clearing its change flag marks the debtor as synchronized.
                        idOrganizace = CType(res.Records(0), DataRecord).RecordNumber
                        .NastavitCisloSubjektuDluznik(idOrganizace)
                        .VymazatDluznikChanged()
                        If PrenositOdjinud = True Then 'nepresouvej adresy z tabulky organizace, pokud data nejsou prebirana
                            ' The phone-generating server function is called for the subject only
                            ' when at least one of phone, mobile or fax is filled.
                            If .Telefon.Length > 0 Or .TelefonMobil.Length > 0 Or .Fax.Length > 0 Then
                                Dim r As New RunFunctionRequest With {.[Function] = New FunctionIdentification(FUN_GENERUJ_TELEFON)}
                                r.Records.Add(idOrganizace)
                                r.Process(_HegConnection.SGC)
                            End If

                            LogToFile(LogFileName, "Green: aktualizována/přidána organizace: " & .IdDluznik & " (" & .CisloDluznika & "-" & .JmenoDluznika & ") subjekt " & idOrganizace.ToString, True, False)
                            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána organizace: " & .IdDluznik & " (" & .CisloDluznika & "-" & .JmenoDluznika & ") subjekt " & idOrganizace.ToString)
                        Else
                            LogToFile(LogFileName, "Green: předán datum ověření organizace v ZR do položky pobyt_od : " & .IdDluznik & " (" & .CisloDluznika & "-" & .CentralniRegistrOvereni.ToString & ") subjekt " & idOrganizace.ToString, True, False)
                            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána organizace: " & .IdDluznik & " (" & .CisloDluznika & "-" & .CentralniRegistrOvereni.ToString & ") subjekt " & idOrganizace.ToString)

                            ' Returning here skips the tax-id and address steps whenever data was
                            ' not pushed.
                            Return idOrganizace
                        End If


                    End With
                End If
            Catch ex As Exception
                LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání organizace: " & dluznik.IdDluznik & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při Aktualizaci/přidání organizace: " & dluznik.IdDluznik & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString)
                ' A failed insert returns 0, because no subject number is known yet. A failed
                ' update falls through, so the tax id and addresses still go to the existing
                ' subject.
                If insertNovehoZaznamu = True Then
                    Return idOrganizace
                End If
            End Try

        End Using


        'vložení DIČ, je v případě, že bylo DIČ zadáno při kontrole klienta
        If reference <> String.Empty Then
            Dim ZemeId As Integer = 0
            ' A country name containing "ČR" or "Česk", or an empty one, is given a fixed country
            ' id. Other names are resolved by lookup, and a result of 0 blocks the tax-id insert.
            If dluznik.Zeme.Contains("ČR") Or dluznik.Zeme.Contains("Česk") Or dluznik.Zeme = "" Then
                ZemeId = 25
            Else
                ZemeId = DejHegIdZemeDleNazvu(dluznik.Zeme)
            End If

            If ZemeId > 0 Then
                Using (New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
                    Dim DIC As New DataRecord
                    ' A known tax-id subject number updates that record. Otherwise the upsert
                    ' creates a new one.
                    If dluznik.CisloSubjektuDIC > 0 Then
                        DIC = New DataRecord(CLS_DIC, dluznik.CisloSubjektuDIC)
                    End If
                    With DIC
                        .ClassId = CLS_DIC
                        .FolderId = FOL_DIC
                        .Name = reference
                        .Reference = reference
                    End With
                    With DIC
                        .Master.SetAttribute("dic", reference)
                        .Master.SetAttribute("nazev_subjektu", reference)
                        .Master.SetAttribute("platce_dph", "A")
                        .Master.SetRelation("organizace", New DataRecord(CLS_ORG, idOrganizace))
                        .Master.SetRelation("zeme", New DataRecord(CLS_ZEME, ZemeId))
                    End With


                    Dim iu As New InsertUpdateRequest
                    iu.Action = InsertUpdateAction.Upsert
                    iu.Records.Add(DIC)

                    Try
                        Dim res As InsertUpdateResponse = iu.Process(_HegConnection.SGC)
                        If Not (res.Records Is Nothing) Then
                            With dluznik
                                ' This number both goes back onto the debtor and enables the
                                ' relation update below.
                                heg = CType(res.Records(0), DataRecord).RecordNumber
                                .NastavitCisloSubjektuDic(heg)
                                LogToFile(LogFileName, "Green: aktualizováno/přidáno DIČ: " & reference & " (" & .CisloDluznika & "-" & .JmenoDluznika & ") subjekt " & heg.ToString, True, False)
                                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizováno/přidáno DIČ: " & reference & " (" & .CisloDluznika & "-" & .JmenoDluznika & ") subjekt " & heg.ToString)
                            End With
                        End If
                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání DIČ: " & reference & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při Aktualizaci/přidání DIČ: " & reference & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString)
                    End Try
                End Using
            Else
                LogToFile(LogFileName, "! Green: nemohlo být vloženo DIČ: " & reference & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & "), protože nebyla nalezena země: " & dluznik.Zeme, True, False)
                LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: nemohlo být vloženo DIČ: " & reference & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & "), protože nebyla nalezena země: " & dluznik.Zeme)
            End If


            ' The relation is sent only when the DIČ record number is known. After a failed DIČ
            ' upsert or an unknown country heg is still 0 and the existing relation is kept.
            Using (New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
                ' Only the evidence_dic relation is filled in. The upsert changes that link on the
                ' existing organization and leaves its other fields as they are.
                Dim DLU As New DataRecord(CLS_ORG, idOrganizace)
                With DLU
                    .ClassId = CLS_ORG
                    .FolderId = FOL_ORG
                    .Master.SetRelation("evidence_dic", New DataRecord(CLS_DIC, heg))
                End With

                Dim iu2 As New InsertUpdateRequest
                iu2.Action = InsertUpdateAction.Upsert
                iu2.Records.Add(DLU)
                Try
                    If heg > 0 Then iu2.Process(_HegConnection.SGC)
                Catch ex As Exception
                    LogToFile(LogFileName, "!!! Green: chyba při připojení DIČ k Organizaci: " & reference & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při připojení DIČ k Organizaci: " & reference & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString)
                End Try

            End Using
        End If

        'nově se pro všechny typy Kontrola, doručovací,dodací, trvalá i sídlo
        If dluznik.Adresy.Count > 0 Then
            Using (New Noris.Clients.ServiceGate.LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))

                Dim zaznam As New DataRecord

                ' Receives the record number returned for each address in turn, so it is
                ' overwritten on every pass.
                Dim strIdFo As Integer = 0
                Dim typAdresy As Integer = 0
                ' Shared across loop passes. It records whether a T address has already claimed
                ' the main type.
                Dim isAdresaUrcena As Boolean = False

                For Each adr As Adresa In dluznik.Adresy

                    ' A new request is built for each address. The organization is passed both as
                    ' the request record and as the class_number/record_number parameters.
                    Dim pridejAdresu As New RunFunctionRequest
                    pridejAdresu.[Function] = New FunctionIdentification(FUN_PRIDAT_ADRESU)
                    pridejAdresu.Records.Add(CLS_ORG, idOrganizace)
                    pridejAdresu.Params.SingleRow.SetItem("class_number", CLS_ORG)
                    pridejAdresu.Params.SingleRow.SetItem("record_number", idOrganizace)
                    pridejAdresu.Params.SingleRow.SetItem("ulice", adr.Ulice)
                    pridejAdresu.Params.SingleRow.SetItem("cislo_cp", adr.CisloDomovni)
                    pridejAdresu.Params.SingleRow.SetItem("cislo_co", adr.CisloOrientacni)
                    pridejAdresu.Params.SingleRow.SetItem("pismeno_co", adr.CisloOrientacniZnak)
                    pridejAdresu.Params.SingleRow.SetItem("obec", adr.Misto)
                    pridejAdresu.Params.SingleRow.SetItem("psc", adr.PSC)
                    pridejAdresu.Params.SingleRow.SetItem("cast_obce", adr.CastObce)
                    pridejAdresu.Params.SingleRow.SetItem("okres", adr.Okres)
                    ' The first T address becomes the permanent address for a person or the seat
                    ' for a company. Any later T address becomes undefined, so only one address
                    ' gets the main type. A code other than T, D or K becomes undefined.
                    Select Case adr.TypAdresyDluznik
                        Case "T" : If dluznik.Typ = DluznikFx.ETypDluznika.Fyzická Then
                                typAdresy = _TypAdresyTrvala
                            Else
                                typAdresy = _TypAdresySidlo
                            End If
                            If isAdresaUrcena = True Then 'pokud trvala adresa je -> pouzij nedefinovanou adresu
                                typAdresy = _TypAdresyNedefinovano
                            End If
                            isAdresaUrcena = True
                        Case "D" : typAdresy = _TypAdresyDorucovaci
                        Case "K" : typAdresy = _TypAdresyDodaci1 'kontaktni adresa se v Greenu vede jako dodaci
                        Case Else : typAdresy = _TypAdresyNedefinovano
                    End Select
                    pridejAdresu.Params.SingleRow.SetItem("typ_adresy", typAdresy)

                    Try
                        ' Each address is sent separately. A failure is logged and the loop goes
                        ' on with the next address, so one bad address does not stop the rest.
                        Dim odpovedAdresa As RunFunctionResponse = pridejAdresu.Process(_HegConnection.SGC)
                        If Not (odpovedAdresa.Records Is Nothing) Then
                            strIdFo = CType(odpovedAdresa.Records(0), DataRecord).RecordNumber
                            With adr
                                ' The returned number is stored on the debtor's address object,
                                ' linking it to its counterpart.
                                .NastavitCisloSubjektuHeg(strIdFo)
                                LogToFile(LogFileName, "Green: aktualizována/přidána adresa: " & .Misto & ", " & .Ulice, True, False)
                                LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: aktualizována/přidána adresa: " & .Misto & ", " & .Ulice)
                            End With

                        End If
                    Catch ex As Exception
                        LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání adresy: " & dluznik.IdDluznik & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                        LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "!!! Green: chyba při Aktualizaci/přidání adresy: " & dluznik.IdDluznik & " (" & dluznik.CisloDluznika & "-" & dluznik.JmenoDluznika & ")" & vbNewLine & ex.ToString)
                    End Try
                Next
            End Using
        End If

        ' Returns the linked or upserted organization number. It is 0 when nothing could be
        ' created.
        Return idOrganizace
    End Function
    ''' <summary>
    ''' Makes sure the receivables library can reach its database. If the first test fails, a
    ''' connection built from the configured server and database is handed to the library, and the
    ''' test is repeated once.
    ''' </summary>
    Public Function InicializeceKnihovnyPoh(ByVal LogFileName As String) As Boolean
        Dim bResult As Boolean
        'TEST ZDA UZ JSOU KNIHY POHL.DLL NAPOJENY NA DATABÁZI
        Dim testSpojeni As New Syvafen.Fenix.Pohl.Business.ConnectionTest
        Dim SqlConnectionStringPohl As String = "Server=" & _FxServer & ";Database=" & _FxDatabase & ";User Id=fenix; Password=<DB_PASSWORD>;"
        Dim ErrMsg As String = ""
        Try
            ' ErrMsg is passed to Test and then logged when the retest fails.
            If testSpojeni.Test(ErrMsg) = True Then
                'OK, mas uz napojeno
                bResult = True
            Else
                'vytvor si databazove pripojeni a nech jej rucne napojit
                Dim conn As IDbConnection
                conn = New SqlClient.SqlConnection(SqlConnectionStringPohl)
                Dim uniServer As New Syvafen.Fenix.Com.UniServer.CUniServer
                ' The connection object is only passed to the library here. Nothing in this method
                ' opens it.
                uniServer.NaplnitPodleDbConnection(conn)

                'opakuju test, kdyz tak uz to bude ok
                testSpojeni = New Syvafen.Fenix.Pohl.Business.ConnectionTest
                bResult = testSpojeni.Test(ErrMsg)
                If bResult = False Then LogToFile(LogFileName, "!!! Green: chyba při NÁVÁZÁNÍ SPOJENÍ KNIHOVNY POHL.DLL S DB :" & ErrMsg, True, False)
                If bResult = False Then LogToDb(Udalost.ETypUdalosti.ERR_PRE_KNIHY_SYNCHRO, "Green: chyba při NÁVÁZÁNÍ SPOJENÍ KNIHOVNY POHL.DLL S DB: " & ErrMsg)
            End If
        Catch ex As Exception
            LogToFile(LogFileName, "!!! Green: chyba při NÁVÁZÁNÍ SPOJENÍ KNIHOVNY POHL.DLL S DB :" & ex.ToString, True, False)
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_KNIHY_SYNCHRO, "Green: chyba při NÁVÁZÁNÍ SPOJENÍ KNIHOVNY POHL.DLL S DB: " & ex.ToString)
        End Try
        ' If an exception is caught, bResult keeps its default False, so callers see a failure.
        Return bResult
    End Function

End Class
