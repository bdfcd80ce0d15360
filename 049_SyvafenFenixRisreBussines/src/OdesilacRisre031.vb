' Sends budget measures (ROP) and budget reservations to RISRE through WsRisreConnector031, reads
' them back, and requests budget and spending-state batches. Each public method first settles the
' person who signs the request, builds an accounting unit from an ICO, makes one connector call
' and maps the reply onto the passed Fenix object or a stored header row. The outcome is reported
' through the ByRef status. Sending or updating a reservation can open a certificate picker and a
' message box when signing is switched on. NacistRop only works after OdeslatRop has given the
' measure an IdentifikatorRis, and a successful AktualizovatRezervaci refreshes the reservation
' through NacistRezervaciInfo.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.Risre.Bussines.WsRisre031

''' <summary>
''' Keeps no fields. Each call creates a new connector and accounting unit, so nothing carries over
''' between calls except what is written into the passed RozpoctoveOpatreniFx or RezervaceFx
''' objects.
''' </summary>
Public Class OdesilacRisre031

    ''' <summary>
    ''' Chooses the change that AktualizovatRezervaci asks RISRE for. The value goes both into the
    ''' request builder and into UpdateAktualizaceRezervace, and Uzavrit also changes the wording of
    ''' the logged event.
    ''' </summary>
    Public Enum ETypAkceRezervace
        Aktualizovat
        Uzavrit
        ' The same values under the names the main program (058) uses.
        Uprava = Aktualizovat
        Uzavreni = Uzavrit
    End Enum

    ''' <summary>
    ''' Builds a prefix from the highest message type, then appends every item's text. For example,
    ''' TypMaximum "W" with items "A" and "B" gives "Varování: A" CRLF "B" CRLF. A Nothing result
    ''' gives an empty string, which callers pass on as the error text.
    ''' </summary>
    Friend Shared Function dejTextHlasky(ByVal hlaseni As ZpracovaniHlaseniType) As String

        Dim strHlaseni As String = ""
        If Not hlaseni Is Nothing Then
            With hlaseni
                ' A type letter other than I, W or E adds no prefix, and only the item texts are
                ' returned.
                Select Case .TypMaximum.Value
                    Case "I"
                        strHlaseni = "Info: "
                    Case "W"
                        strHlaseni = "Varování: "
                    Case "E"
                        strHlaseni = "Chyba: "
                End Select
                ' projdu položky
                For i As Integer = 0 To .Polozka.Length - 1
                    ' Every item is followed by CRLF, so the text ends with a line break whenever
                    ' there is at least one item.
                    strHlaseni = strHlaseni & .Polozka(i).Text.Value & vbCrLf
                Next
            End With
        End If

        Return strHlaseni

    End Function


    ''' <summary>
    ''' Sends a measure that has not been sent yet. It writes the RIS state back into RopFx and sets
    ''' status to OK only when RISRE returns a document state and the local update succeeds.
    ''' </summary>
    Public Sub OdeslatRop(ByVal RopFx As RozpoctoveOpatreniFx, ByVal ico As String, ByRef status As StatusZpracovani)

        ' Only the logged-in person can send here. Unlike the reservation methods, no other user
        ' name can be supplied.
        If Not UcetnictviStatuPrenosy.Bussines.PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Exit Sub
        End If

        If Not RopFx Is Nothing Then
            ' A missing or empty identifier means not yet sent. In VB a Nothing string compares
            ' equal to "", so the second test alone already covers Nothing.
            If RopFx.IdentifikatorRis Is Nothing Or RopFx.IdentifikatorRis = "" Then ' zatím nebylo odesláno
                ' odeslat
                Dim ujo As New UcetniJednotka(ico)
                Dim ws As New WsRisreConnector031
                ' The request is built from RopFx and signed by the logged-in responsible person.
                ' The ico parameter only selects the accounting unit.
                Dim odpoved As RozpoctoveOpatreniOdpovedType = ws.OdeslatPozadavekROP(RopFx.DejRozpoctoveOpatreniRis031,
                                                                                       PrihlasenaOsobaUSP.ZodpovednaOsoba,
                                                                                       ujo)
                If Not odpoved Is Nothing Then
                    ' A returned document state is the only sign of acceptance. Without it, the
                    ' reply is treated as a rejection even if it is not Nothing.
                    If Not odpoved.DokladRozpoctovyStav Is Nothing Then
                        ' zpracování bylo OK
                        If RopFx.UpdateRozpoctoveOpatreni(odpoved) Then
                            If Not odpoved.DokladRozpoctovyStav.DokladStatus Is Nothing Then
                                ' Val reads the leading number of the status text. "3" gives 3,
                                ' and text without leading digits gives 0.
                                RopFx.ZapsatStavRopFx(Val(odpoved.DokladRozpoctovyStav.DokladStatus.Value))
                            End If
                            ' Status is OK even when RISRE sent no DokladStatus. In that case the
                            ' stored RIS state is simply left as it was.
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.OK)
                        Else
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, _
                                    "Nastala chyba při aktualizaci ROP ve Fenix")
                        End If
                    Else
                        ' neúspěšné zpracování většinou - Chyba
                        If Not odpoved.ZpracovaniVysledek Is Nothing Then
                            ' The processing result is logged first, and the same result is then
                            ' turned into the text returned to the caller.
                            WsRisreConnector031.logovatHlaseni(odpoved.ZpracovaniVysledek, "")
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, OdesilacRisre031.dejTextHlasky(odpoved.ZpracovaniVysledek))
                        Else
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nebyl nastaven výsledek zpracování v RISRE")
                        End If
                        ' Both rejection branches mark the measure RIS_chyba, so the local state
                        ' shows the failure whatever text was produced.
                        RopFx.ZapsatStavRopFx(RozpoctoveOpatreniFx.EStavRis.RIS_chyba)
                    End If
                Else
                    status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se odeslat ROP do RISRE")
                    ' A Nothing reply is also stored as RIS_chyba.
                    RopFx.ZapsatStavRopFx(RozpoctoveOpatreniFx.EStavRis.RIS_chyba)
                End If
            Else
                ' již bylo odesláno dříve
                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Toto rozpočtové opatření už bylo dříve odesláno do RIS a má přidělen identifikátor <" & RopFx.IdentifikatorRis & ">")
            End If
        Else
            ' A Nothing RopFx produces this error, and the responsible-person check above still
            ' runs first.
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Není vybráno platné rozpočtové opatření")
        End If

    End Sub

    ''' <summary>
    ''' Reads a measure that was already sent and copies the RISRE listing into RopFx. The request
    ''' is built by the same DejRozpoctoveOpatreniRis031 used for sending.
    ''' </summary>
    Public Sub NacistRop(ByVal RopFx As RozpoctoveOpatreniFx, ByVal ico As String, ByRef status As StatusZpracovani)

        If Not UcetnictviStatuPrenosy.Bussines.PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Exit Sub
        End If

        If Not RopFx Is Nothing Then
            ' This is the reverse of the test in OdeslatRop: only a measure with a non-empty
            ' identifier is read.
            If Not RopFx.IdentifikatorRis Is Nothing And Not RopFx.IdentifikatorRis = "" Then ' bylo dříve odesláno
                ' nacist
                Dim ujo As New UcetniJednotka(ico)
                Dim ws As New WsRisreConnector031
                Dim odpoved As RozpoctoveOpatreniVypisType = ws.NacistROP(RopFx.DejRozpoctoveOpatreniRis031,
                                                                          PrihlasenaOsobaUSP.ZodpovednaOsoba,
                                                                          ujo)
                If Not odpoved Is Nothing Then
                    If Not odpoved.ZpracovaniVysledek Is Nothing Then
                        ' Only the "I" type counts as success. A result whose highest type is "W"
                        ' is reported as an error carrying the warning text, and RopFx is not
                        ' updated.
                        If odpoved.ZpracovaniVysledek.TypMaximum.Value = "I" Then
                            ' zpracování bylo OK
                            If RopFx.UpdateRozpoctoveOpatreni(odpoved) Then
                                status = New StatusZpracovani(StatusZpracovani.ERetCode.OK)
                            Else
                                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, _
                                        "Nastala chyba při aktualizaci ROP ve Fenix")
                            End If
                        Else
                            ' neúspěch - některá z Chyb
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, dejTextHlasky(odpoved.ZpracovaniVysledek))
                        End If
                    Else
                        ' A reply without a processing result is treated as failure, because
                        ' success cannot be judged without TypMaximum.
                        status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se zjistit stav ROP z RISRE")
                    End If
                Else
                    status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se načíst ROP z RISRE")
                End If
            Else
                ' dosud nebylo odesláno
                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Toto rozpočtové opatření ještě nebylo odesláno do RISRE")
            End If
        Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Není vybráno platné rozpočtové opatření")
        End If

    End Sub

    ''' <summary>
    ''' Creates the reservation in RISRE and updates RezFx from the reply. An optional certificate
    ''' signs the request, and UzivFenix lets the request be signed as a named user instead of the
    ''' logged-in one.
    ''' </summary>
    Public Sub OdeslatRezervaci(ByVal RezFx As RezervaceFx, ByRef status As StatusZpracovani, Optional ByVal certPodpis As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing, Optional ByVal UzivFenix As String = Nothing)

        Dim osoba As ZodpovednaOsoba = Nothing
        ' A given user name builds the responsible person directly. Otherwise the logged-in one is
        ' used, and only a Nothing result stops the call here.
        If Not UzivFenix Is Nothing Then
            osoba = New ZodpovednaOsoba(UzivFenix)
        Else
            osoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
        End If
        If osoba Is Nothing Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Exit Sub
        End If

        If Not RezFx Is Nothing Then
            ' Uses the same not-yet-sent rule as OdeslatRop: a missing or empty identifier.
            If RezFx.IdentifikatorRis Is Nothing Or RezFx.IdentifikatorRis = "" Then ' zatím nebylo odesláno
                ' otestuju jestli je nastaveno nebo ne nastavený cert pro podpis
                If Nastaveni.Risre.SignCert Then
                    ' musí být certifikát pro podpis
                    If certPodpis Is Nothing Then
                        ' The picker opens only when the setting requires signing and the caller
                        ' passed no certificate.
                        certPodpis = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podpis rezervace odesílané do RISRE:")
                    End If
                    If certPodpis Is Nothing Then
                        ' DefaultButton2 makes "No" the default answer. Answering "Yes" continues
                        ' with certPodpis still Nothing, so the reservation is sent unsigned.
                        If MsgBox("Není zadán certifikát pro podpis rezervace odesílané do RISRE" & vbCrLf & _
                                  "Opravdu chcete zprávu odeslat nepodepsanou?", MsgBoxStyle.YesNo Or _
                                 MsgBoxStyle.Critical Or MsgBoxStyle.Question Or _
                                 MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nebyl zadán certifikát pro podpis zprávy")
                            Exit Sub
                        End If
                    End If
                End If
                ' odeslat
                Dim ujo As New UcetniJednotka(RezFx.Ico)
                ' The accounting unit comes from the reservation's own Ico, since this method has
                ' no ico parameter.
                Dim ws As New WsRisreConnector031
                ' When SignCert is off, any certificate the caller passed is still handed to the
                ' connector unchanged.
                Dim odpoved As RezervaceOdpovedType = ws.OdeslatZalozeniRezervaceDirect(RezFx.DejRezervaciRis031, _
                                                                                       osoba, ujo, certPodpis)
                If Not odpoved Is Nothing Then
                    ' Any non-Nothing reply counts as an answer. Whether it was accepted is left
                    ' to UpdateRezervace, whose Boolean result decides the status.
                    If RezFx.UpdateRezervace(odpoved) Then
                        status = New StatusZpracovani(StatusZpracovani.ERetCode.OK)
                        ' The event is recorded only after both the send and the local update
                        ' succeeded.
                        UdalostList.ZapisUdalost("Rezervace " & RezFx.CisloEkis & " byla úspěšně odeslána do RISRE", Udalost.ETypUdalosti.éRISRE)
                    Else
                        status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, _
                                "Nastala chyba při aktualizaci rezervace ve Fenix")
                    End If
                Else
                    ' neúspěch - některá z Chyb
                    status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se odeslat rezervaci do RISRE")
                End If
            Else
                ' již bylo odesláno dříve
                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Tato rezervace už byla dříve odeslána do RIS a má přidělen identifikátor <" & RezFx.IdentifikatorRis & ">")
            End If
        Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Není vybrána platná rezervace rozpočtu")
        End If

    End Sub

    ''' <summary>
    ''' Sends an update or a closing of an existing reservation, depending on typAkce. It takes the
    ''' same signing steps as OdeslatRezervaci and refreshes the reservation from RISRE after a
    ''' success.
    ''' </summary>
    Public Sub AktualizovatRezervaci(ByVal RezFx As RezervaceFx, ByVal typAkce As ETypAkceRezervace, ByRef status As StatusZpracovani, Optional ByVal certPodpis As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing, Optional ByVal UzivFenix As String = Nothing)

        Dim osoba As ZodpovednaOsoba = Nothing
        If Not UzivFenix Is Nothing Then
            osoba = New ZodpovednaOsoba(UzivFenix)
        Else
            osoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
        End If
        If osoba Is Nothing Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Exit Sub
        End If

        If Not RezFx Is Nothing Then
            ' neuzavřená musí mít stav Z
            If RezFx.StavRis <> "Z" Then
                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Rezervace není ve stavu 'Založená', nelze ji tedy uzavřít")
                Exit Sub
            End If

            ' otestuju jestli je nastaveno nebo ne nastavený cert pro podpis
            If Nastaveni.Risre.SignCert Then
                ' musí být certifikát pro podpis
                If certPodpis Is Nothing Then
                    ' Uses the same certificate rule as in OdeslatRezervaci: pick one only if
                    ' signing is required and none was given.
                    certPodpis = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podpis rezervace odesílané do RISRE:")
                End If
                If certPodpis Is Nothing Then
                    If MsgBox("Není zadán certifikát pro podpis rezervace odesílané do RISRE" & vbCrLf & _
                              "Opravdu chcete zprávu odeslat nepodepsanou?", MsgBoxStyle.YesNo Or _
                             MsgBoxStyle.Critical Or MsgBoxStyle.Question Or _
                             MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                        status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nebyl zadán certifikát pro podpis zprávy")
                        Exit Sub
                    End If
                End If
            End If
            ' odeslat
            Dim ujo As New UcetniJednotka(RezFx.Ico)
            Dim ws As New WsRisreConnector031
            ' One connector call serves both actions. The difference lies only in the request that
            ' DejAktualizaciRezervaceRis031 builds from typAkce.
            Dim odpoved As RezervaceZmenaOdpovedType = Nothing
            ' zde se odliší, jestli aktualizace nebo uzavření
            odpoved = ws.OdeslatAktualizaciRezervaceDirect(RezFx.DejAktualizaciRezervaceRis031(typAkce), _
                                                                                   osoba, ujo, certPodpis)
            If Not odpoved Is Nothing Then
                If Not odpoved.RezervaceAktualizovanaPriznak Is Nothing Then
                    ' Success needs the flag to be present and True. A missing flag, a False flag,
                    ' a failed local update and a Nothing reply all produce the same message.
                    If odpoved.RezervaceAktualizovanaPriznak.Value Then
                        ' The flag value passed on is always True at this point, together with the
                        ' chosen action.
                        If RezFx.UpdateAktualizaceRezervace(odpoved.RezervaceAktualizovanaPriznak.Value, typAkce) Then
                            ' načtu info o rezervaci
                            ' načtení nemělo vliv na zda je rezervace aktualizována nebo ne, proto nepředávám výsledek funkce, ale pokud nešlo aktualizovat, tak nedohledám důvody.

                            NacistRezervaciInfo(RezFx, status, UzivFenix)

                            ' This replaces whatever status NacistRezervaciInfo set, so a failed
                            ' refresh does not change the reported outcome of the update.
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.OK)
                            ' IIf gives "Uzavřena" for Uzavrit (1) and "Aktualizace" otherwise.
                            ' ToString is needed because IIf returns Object.
                            UdalostList.ZapisUdalost("Rezervace " & RezFx.CisloEkis & " byla úspěšně aktualizována v RISRE - " & IIf(typAkce = ETypAkceRezervace.Uzavrit, "Uzavřena", "Aktualizace").ToString(), Udalost.ETypUdalosti.éRISRE)
                        Else
                            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se aktualizovat rezervaci do RISRE")
                        End If
                    Else
                        status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se aktualizovat rezervaci do RISRE")
                    End If
                Else
                    status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se aktualizovat rezervaci do RISRE")
                End If
            Else
                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se aktualizovat rezervaci do RISRE")
            End If
        Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Není vybrána platná rezervace rozpočtu")
        End If

    End Sub

    ''' <summary>
    ''' Reads the current reservation from RISRE and lets RezFx take over the returned document. The
    ''' status produced by RezFx becomes this method's status.
    ''' </summary>
    Public Sub NacistRezervaciInfo(ByVal RezFx As RezervaceFx, ByRef status As StatusZpracovani, Optional ByVal UzivFenix As String = Nothing)

        Dim osoba As ZodpovednaOsoba = Nothing
        If Not UzivFenix Is Nothing Then
            osoba = New ZodpovednaOsoba(UzivFenix)
        Else
            osoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
        End If
        If osoba Is Nothing Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Exit Sub
        End If

        If Not RezFx Is Nothing Then
            Dim ujo As New UcetniJednotka(RezFx.Ico)
            Dim ws As New WsRisreConnector031
            ' The request comes from DejRezervaciRis031, the same builder used for sending. No
            ' identifier check is made before reading.
            Dim odpoved As RezervaceVypisType = ws.NacistRezervaci(RezFx.DejRezervaciRis031,
                                                                      osoba, ujo)
            If Not odpoved Is Nothing Then
                With odpoved
                    If Not .RezervaceDoklad Is Nothing Then ' získána rezervace OK
                        ' This UpdateRezervace call takes the reservation document and returns a
                        ' StatusZpracovani, unlike the Boolean result used after sending.
                        status = RezFx.UpdateRezervace(.RezervaceDoklad)
                        ' The event is written after every update attempt, whatever status RezFx
                        ' returned.
                        UdalostList.ZapisUdalost("Rezervace " & RezFx.CisloEkis.ToString() & " byla zaktualizována z RISRE", Udalost.ETypUdalosti.éRISRE)
                    Else ' neúspěch - některá z Chyb
                        ' If ZpracovaniVysledek is also Nothing, dejTextHlasky returns "" and the
                        ' error carries no text.
                        status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, OdesilacRisre031.dejTextHlasky(.ZpracovaniVysledek))
                    End If
                End With
            Else
                status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se načíst rezervaci z RISRE")
            End If
        Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Není vybrána platná rezervace rozpočtu")
        End If

    End Sub

    ''' <summary>
    ''' Asks RISRE for a budget-state batch and stores a header row for it, returning the result of
    ''' UlozSe. The return is 0 when no person is found, the call fails, or no batch state comes
    ''' back.
    ''' </summary>
    Public Function NacistHlavickuRozpocetStav(ByVal RozpocetPozadavek As RozpocetStavPozadavekType, ByVal rok As Short, ByVal ico As String, _
                                               ByVal datumStavu As DateTime, ByVal UzivFenix As String, ByVal NazevDavky As String, _
                                               ByVal FinancniMisto As String, ByRef status As StatusZpracovani) As Integer

        ' Stays 0 unless a header is actually saved, so callers can treat 0 as nothing stored.
        Dim ret As Integer = 0
        Dim osoba As ZodpovednaOsoba = Nothing
        If Not UzivFenix Is Nothing Then
            osoba = New ZodpovednaOsoba(UzivFenix)
        Else
            osoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
        End If
        If osoba Is Nothing Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Return ret
        End If

        Dim ujo As New UcetniJednotka(ico)
        Dim ws As New WsRisreConnector031
        ' The request object is passed on exactly as the caller built it, and only the person and
        ' the accounting unit are added here.
        Dim odp As DavkaOdpovedType = ws.NacistRozpocetHlavicka(RozpocetPozadavek, osoba, ujo)

        If Not odp Is Nothing Then
            With odp
                ' Without a batch state the method returns 0 and leaves status as the caller
                ' passed it.
                If Not .Stav Is Nothing Then
                    With .Stav                    'nastavím příznak "Pořízeno"
                        ' The header records rok, ico, the batch name, the state date and
                        ' FinancniMisto, with 0 as its first argument. It also records the batch
                        ' id and expected finish time from RISRE, and Now as the creation time, in
                        ' state Pořízeno.
                        Dim hlav As New RisreHlavickaStav(0, rok, ico, NazevDavky, datumStavu, _
                                                            FinancniMisto, RisreHlavickaStav.ETypDavky.Stav_rozpočtu, RisreHlavickaStav.EStavZpracovani.Pořízeno, _
                                                            .DavkaIdZpracovani.Value, .ZpracovaniUkonceniPredpokladaneDatumCas.Value, Now)
                        ' Whatever UlozSe returns becomes the method's result.
                        ret = hlav.UlozSe
                    End With
                End If
            End With
        Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se načíst rozpočet z RISRE")
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Follows the same flow as NacistHlavickuRozpocetStav. It differs only in the connector call
    ''' for spending and in storing the header as Stav_čerpání.
    ''' </summary>
    Public Function NacistHlavickuRozpocetCerpani(ByVal RozpocetPozadavek As RozpocetCerpaniStavPozadavekType, ByVal rok As Short, ByVal ico As String, _
                                                  ByVal datumStavu As DateTime, ByVal UzivFenix As String, ByVal NazevDavky As String, _
                                                   ByVal FinancniMisto As String, ByRef status As StatusZpracovani) As Integer

        Dim ret As Integer = 0
        Dim osoba As ZodpovednaOsoba = Nothing
        If Not UzivFenix Is Nothing Then
            osoba = New ZodpovednaOsoba(UzivFenix)
        Else
            osoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
        End If
        If osoba Is Nothing Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Přihlášená osoba není zodpovědnou osobou")
            Return ret
        End If

        Dim ujo As New UcetniJednotka(ico)
        Dim ws As New WsRisreConnector031
        Dim odp As DavkaOdpovedType = ws.NacistCerpaniRozpoctuHlavicka(RozpocetPozadavek, osoba, ujo)

        If Not odp Is Nothing Then
            With odp
                ' As in the state variant, a missing batch state returns 0 without touching
                ' status.
                If Not .Stav Is Nothing Then
                    With .Stav                    'nastavím příznak "Pořízeno"
                        Dim hlav As New RisreHlavickaStav(0, rok, ico, NazevDavky, datumStavu, _
                                                            FinancniMisto, RisreHlavickaStav.ETypDavky.Stav_čerpání, RisreHlavickaStav.EStavZpracovani.Pořízeno, _
                                                            .DavkaIdZpracovani.Value, .ZpracovaniUkonceniPredpokladaneDatumCas.Value, Now)
                        ret = hlav.UlozSe
                    End With
                End If
            End With
        Else
            ' Uses the same message as the budget-state variant, so the text alone does not tell
            ' which request failed.
            status = New StatusZpracovani(StatusZpracovani.ERetCode.Chyba, "Nepodařilo se načíst rozpočet z RISRE")
        End If

        Return ret

    End Function
End Class
