' Sends budget measures and budget reservations to the RISRE web service, reads them back, and
' requests budget state and spending batches. Each public method of OdesilacRisre follows the same
' path. It resolves the responsible person, builds a UcetniJednotka from the numeric ICO text, and
' calls one WsRisreConnector method. It then writes the response back into the local object and
' reports the outcome through the ByRef StatusZpracovani instead of throwing. DokladRis is a
' read-only holder for one document row: its item list is filled only on demand by NaplnPolozky,
' and SetDokladRisValue writes back to the row by its Id.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.Risre.Bussines.WsRisre
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.DbFunkce

Public Class OdesilacRisre

  ''' <summary>
  ''' Picks the kind of change for AktualizovatRezervaci, which passes it to both
  ''' DejAktualizaciRezervaceRis and UpdateAktualizaceRezervace; Uzavrit also selects the "Uzavřena"
  ''' wording in the logged event.
  ''' </summary>
  Public Enum ETypAkceRezervace
    Aktualizovat = 0
    Uzavrit = 1
  End Enum

  ''' <summary>
  ''' Flattens a processing result into one message: a prefix chosen by TypMaximum, then each item
  ''' text followed by CRLF. For example, "E" with items "A" and "B" gives "Chyba: A" CRLF "B" CRLF.
  ''' An unknown type gets no prefix, and a Nothing result gives an empty string.
  ''' </summary>
  Friend Shared Function dejTextHlasky(ByVal hlaseni As ZpracovaniHlaseniType) As String
    Dim hlaska As String = ""
    If hlaseni IsNot Nothing Then
      With hlaseni
        Select Case .TypMaximum.Value
          Case "I"
            hlaska = "Info: "
          Case "W"
            hlaska = "Varování: "
          Case "E"
            hlaska = "Chyba: "
        End Select
        For li As Integer = 0 To .Polozka.Length - 1
          hlaska &= .Polozka(li).Text.Value & vbCrLf
        Next
      End With
    End If
    Return hlaska
  End Function

  ''' <summary>
  ''' Odešle ROP do RISRE a po úspěchu zapíše do databáze informace o novém stavu.
  ''' </summary>
  Public Sub OdeslatRop(ByVal RopFx As RozpoctoveOpatreniFx, ByVal ico As String, ByRef status As StatusZpracovani)
    ' The person check comes first, so a non-responsible user gets this error even when RopFx is
    ' Nothing.
    If Not PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return
    End If

    If RopFx IsNot Nothing Then
      ' In VB a Nothing string compares equal to "", so this branch runs for both a missing and an
      ' empty identifier; only a measure without an identifier may be sent.
      If RopFx.IdentifikatorRis Is Nothing Or RopFx.IdentifikatorRis = "" Then
        ' CDec needs ico to be numeric text; anything else throws here, outside the status
        ' reporting.
        Dim uj As New UcetniJednotka(CDec(ico))

        Dim wsRis As New Syvafen.Fenix.Risre.Bussines.WsRisreConnector
        Dim ropOdpoved As RozpoctoveOpatreniOdpovedType =
          wsRis.OdeslatPozadavekROP(RopFx.DejRozpoctoveOpatreniRis, PrihlasenaOsobaUSP.ZodpovednaOsoba, uj)

        If ropOdpoved IsNot Nothing Then
          ' A present DokladRozpoctovyStav is treated as acceptance; without it the response is
          ' read as a rejection, and the local state is set to RIS_chyba.
          If ropOdpoved.DokladRozpoctovyStav IsNot Nothing Then
            If RopFx.UpdateRozpoctoveOpatreni(ropOdpoved) Then
              If ropOdpoved.DokladRozpoctovyStav.DokladStatus IsNot Nothing Then
                ' Val turns the status text into a number and yields 0 for text that does not
                ' start with digits. When DokladStatus is absent, the state is left unchanged but
                ' the result is still OK.
                RopFx.ZapsatStavRopFx(Val(ropOdpoved.DokladRozpoctovyStav.DokladStatus.Value))
              End If
              status = New StatusZpracovani(StatusZpracovani.ERetCode.OK, "")
            Else
              status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nastala chyba při aktualizaci ROP ve Fenix")
            End If
          Else
            If ropOdpoved.ZpracovaniVysledek IsNot Nothing Then
              ' The rejection is logged through the connector before its text becomes the error
              ' message.
              WsRisreConnector.logovatHlaseni(ropOdpoved.ZpracovaniVysledek, "")
              status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, dejTextHlasky(ropOdpoved.ZpracovaniVysledek))
            Else
              status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nebyl nastaven výsledek zpracování v RISRE")
            End If
            RopFx.ZapsatStavRopFx(RozpoctoveOpatreniFx.EStavRis.RIS_chyba)
          End If
        Else
          status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se odeslat ROP do RISRE")
          ' A Nothing response (the request itself failed) also marks the measure with RIS_chyba,
          ' so the local state reflects the failed attempt.
          RopFx.ZapsatStavRopFx(RozpoctoveOpatreniFx.EStavRis.RIS_chyba)
        End If
      Else
        status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Toto rozpočtové opatření už bylo dříve odesláno do RIS a má přidělen identifikátor <" & RopFx.IdentifikatorRis & ">")
      End If
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Není vybráno platné rozpočtové opatření")
    End If
  End Sub

  ''' <summary>
  ''' Reverse of OdeslatRop: it requires an existing identifier, asks RISRE for the current record,
  ''' and copies it into RopFx. It writes no RIS state and logs no message.
  ''' </summary>
  Public Sub NacistRop(ByVal RopFx As RozpoctoveOpatreniFx, ByVal ico As String, ByRef status As StatusZpracovani)
    If Not PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return
    End If

    If RopFx IsNot Nothing Then
      ' With Nothing, "<> """ evaluates to False in VB, so a missing identifier lands in the "not
      ' yet sent" branch rather than failing.
      If RopFx.IdentifikatorRis IsNot Nothing And RopFx.IdentifikatorRis <> "" Then
        Dim uj As New UcetniJednotka(CDec(ico))

        Dim wsRis As New WsRisreConnector
        Dim ropOdpoved As RozpoctoveOpatreniVypisType =
          wsRis.NacistROP(RopFx.DejRozpoctoveOpatreniRis, PrihlasenaOsobaUSP.ZodpovednaOsoba, uj)

        If ropOdpoved IsNot Nothing Then
          If ropOdpoved.ZpracovaniVysledek IsNot Nothing Then
            ' Only an overall "I" result counts as success; a "W" result is reported as an error
            ' carrying the warning text, and the local measure is not updated.
            If ropOdpoved.ZpracovaniVysledek.TypMaximum.Value = "I" Then
              If RopFx.UpdateRozpoctoveOpatreni(ropOdpoved) Then
                status = New StatusZpracovani(StatusZpracovani.ERetCode.OK, "")
              Else
                status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nastala chyba při aktualizaci ROP ve Fenix")
              End If
            Else
              status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, dejTextHlasky(ropOdpoved.ZpracovaniVysledek))
            End If
          Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se zjistit stav ROP z RISRE")
          End If
        Else
          status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se načíst ROP z RISRE")
        End If
      Else
        status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Toto rozpočtové opatření ještě nebylo odesláno do RISRE")
      End If
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Není vybráno platné rozpočtové opatření")
    End If
  End Sub

  ''' <summary>
  ''' Creates the reservation in RISRE, optionally signed with certPodpis. UzivFenix lets a caller
  ''' act for another user, in which case the logged-in person is not consulted.
  ''' </summary>
  Public Sub OdeslatRezervaci(ByVal RezFx As RezervaceFx, ByRef status As StatusZpracovani, Optional ByVal certPodpis As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing, Optional UzivFenix As String = Nothing)

    ' 05.07.2021   2021.1 - Přidáno za použití zastupování
    Dim zodpOsoba As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba = Nothing
    If UzivFenix IsNot Nothing Then
      ' New never yields Nothing, so the check below can only fail when no UzivFenix is given and
      ' the logged-in person has no responsible-person record.
      zodpOsoba = New ZodpovednaOsoba(UzivFenix)
    Else
      zodpOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
    End If
    If zodpOsoba Is Nothing Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return
    End If

    If RezFx IsNot Nothing Then
      ' As in OdeslatRop, a reservation that already holds an identifier is refused, so it cannot
      ' be created twice.
      If RezFx.IdentifikatorRis Is Nothing Or RezFx.IdentifikatorRis = "" Then

        ' Signing is required unless the setting is nepodepisovat; in that case a certificate
        ' passed by the caller is still forwarded unchanged.
        If Nastaveni.Risre.SignCert <> Nastaveni.Risre.ESignAlgor.nepodepisovat Then
          If certPodpis Is Nothing Then
            certPodpis = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podpis rezervace odesílané do RISRE:")
          End If
          ' The dialog defaults to No; only an explicit Yes lets the message go out unsigned, with
          ' certPodpis left as Nothing.
          If certPodpis Is Nothing AndAlso MsgBox("Není zadán certifikát pro podpis rezervace odesílané do RISRE" & vbCrLf &
                     "Opravdu chcete zprávu odeslat nepodepsanou?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Pozor") = MsgBoxResult.No Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nebyl zadán certifikát pro podpis zprávy")
            Return
          End If
        End If

        ' The accounting unit comes from the reservation's own Ico, not from a parameter as in the
        ' ROP methods.
        Dim uj As New UcetniJednotka(CDec(RezFx.Ico))

        Dim wsRis As New WsRisreConnector
        Dim rezOdpoved As RezervaceOdpovedType = wsRis.OdeslatZalozeniRezervaceDirect(RezFx.DejRezervaciRis,
              zodpOsoba, uj, certPodpis)
        If rezOdpoved IsNot Nothing Then
          If RezFx.UpdateRezervace(rezOdpoved) Then
            status = New StatusZpracovani(StatusZpracovani.ERetCode.OK, "")
            ' The event is written only after the local update succeeded, so a failed write-back
            ' leaves no success entry.
            UdalostList.ZapisUdalost("Rezervace " & RezFx.CisloEkis & " byla úspěšně odeslána do RISRE", Udalost.ETypUdalosti.Změna_stavu_objektu, 0)
          Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nastala chyba při aktualizaci rezervace ve Fenix")
          End If
        Else
          status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se odeslat rezervaci do RISRE")
        End If
      Else
        status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Tato rezervace už byla dříve odeslána do RIS a má přidělen identifikátor <" & RezFx.IdentifikatorRis & ">")
      End If
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Není vybrána platná rezervace rozpočtu")
    End If
  End Sub

  ''' <summary>
  ''' Sends an update or a close for an existing reservation, then refreshes it from RISRE. Person
  ''' resolution and signing follow the same rules as in OdeslatRezervaci.
  ''' </summary>
  Public Sub AktualizovatRezervaci(ByVal RezFx As RezervaceFx, ByVal typAkce As ETypAkceRezervace,
                                   ByRef status As StatusZpracovani, Optional ByVal certPodpis As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing, Optional UzivFenix As String = Nothing)

    ' 05.07.2021   2021.1 - Přidáno za použití zastupování
    Dim zodpOsoba As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba = Nothing
    If UzivFenix IsNot Nothing Then
      zodpOsoba = New ZodpovednaOsoba(UzivFenix)
    Else
      zodpOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
    End If
    If zodpOsoba Is Nothing Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return
    End If

    If RezFx IsNot Nothing Then
      ' Both action types require RIS state "Z"; any other state stops here before a certificate
      ' is requested.
      If RezFx.StavRis <> "Z" Then
        status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Rezervace není ve stavu 'Založená', nelze ji tedy uzavřít")
        Return
      End If

      If Nastaveni.Risre.SignCert <> Nastaveni.Risre.ESignAlgor.nepodepisovat Then
        If certPodpis Is Nothing Then
          certPodpis = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podpis rezervace odesílané do RISRE:")
        End If
        If certPodpis Is Nothing AndAlso MsgBox("Není zadán certifikát pro podpis rezervace odesílané do RISRE" & vbCrLf &
                   "Opravdu chcete zprávu odeslat nepodepsanou?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Pozor") = MsgBoxResult.No Then
          status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nebyl zadán certifikát pro podpis zprávy")
          Return
        End If
      End If

      Dim uj As New UcetniJednotka(CDec(RezFx.Ico))
      Dim wsRis As New WsRisreConnector
      Dim rezOdpoved As RezervaceZmenaOdpovedType = Nothing

      rezOdpoved = wsRis.OdeslatAktualizaciRezervaceDirect(RezFx.DejAktualizaciRezervaceRis(typAkce),
                                 zodpOsoba, uj, certPodpis)

      ' Four distinct failures (no response, no flag, flag false, local update failed) all produce
      ' the same message, so the text does not tell them apart.
      If rezOdpoved IsNot Nothing Then
        If rezOdpoved.RezervaceAktualizovanaPriznak IsNot Nothing Then
          If rezOdpoved.RezervaceAktualizovanaPriznak.Value Then
            ' The flag value passed in is always True at this point, since the enclosing If only
            ' continues when it is.
            If RezFx.UpdateAktualizaceRezervace(rezOdpoved.RezervaceAktualizovanaPriznak.Value, typAkce) Then
              ' The refresh runs under the same person as the update.
              ' Whatever status it sets is replaced by OK on the next line.
              Me.NacistRezervaciInfo(RezFx, status, UzivFenix)
              status = New StatusZpracovani(StatusZpracovani.ERetCode.OK, "")
              ' IIf returns Object, hence the ToString before concatenation.
              UdalostList.ZapisUdalost("Rezervace " & RezFx.CisloEkis & " byla úspěšně aktualizována v RISRE - " & IIf(typAkce = ETypAkceRezervace.Uzavrit, "Uzavřena", "Aktualizace").ToString, Udalost.ETypUdalosti.Změna_stavu_objektu, 0)
            Else
              status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se aktualizovat rezervaci do RISRE")
            End If
          Else
            status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se aktualizovat rezervaci do RISRE")
          End If
        Else
          status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se aktualizovat rezervaci do RISRE")
        End If
      Else
        status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se aktualizovat rezervaci do RISRE")
      End If
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Není vybrána platná rezervace rozpočtu")
    End If
  End Sub

  ''' <summary>
  ''' Reloads a reservation from RISRE and applies it locally. Unlike the send methods, it does not
  ''' check IdentifikatorRis and asks for no certificate.
  ''' </summary>
  Public Sub NacistRezervaciInfo(ByVal RezFx As RezervaceFx, ByRef status As StatusZpracovani, Optional ByVal UzivFenix As String = Nothing)

    ' 05.07.2021   2021.1 - Přidáno za použití zastupování
    Dim zodpOsoba As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba = Nothing
    If UzivFenix IsNot Nothing Then
      zodpOsoba = New ZodpovednaOsoba(UzivFenix)
    Else
      zodpOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
    End If
    If zodpOsoba Is Nothing Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return
    End If

    If RezFx IsNot Nothing Then
      Dim uj As New UcetniJednotka(CDec(RezFx.Ico))

      Dim wsRis As New WsRisreConnector
      ' The request is built by the same DejRezervaciRis used for creation, so the query carries
      ' the reservation's current data.
      Dim rezOdpoved As RezervaceVypisType = wsRis.NacistRezervaci(RezFx.DejRezervaciRis, zodpOsoba, uj)
      If rezOdpoved IsNot Nothing Then
        With rezOdpoved
          If .RezervaceDoklad IsNot Nothing Then
            ' This UpdateRezervace overload takes the returned document and yields a
            ' StatusZpracovani directly. The event below is logged whatever status it returns.
            status = RezFx.UpdateRezervace(.RezervaceDoklad)
            UdalostList.ZapisUdalost("Rezervace " & RezFx.CisloEkis.ToString & " byla zaktualizována z RISRE", Udalost.ETypUdalosti.Změna_stavu_objektu, 0)
          Else
            ' When RISRE returns no document, its processing result becomes the error text; if
            ' that is also Nothing, dejTextHlasky gives an empty message.
            status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, dejTextHlasky(.ZpracovaniVysledek))
          End If
        End With
      Else
        status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se načíst rezervaci z RISRE")
      End If
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Není vybrána platná rezervace rozpočtu")
    End If
  End Sub

  ''' <summary>
  ''' Odešle požadavek na výpis rozpočtu na WS SŘ
  ''' </summary>
  ''' <returns>Pokud se povede, pak vrací ID uloženého RisreHlavickaStav</returns>
  Public Function NacistHlavickuRozpocetStav(ByVal RozpocetPozadavek As RozpocetStavPozadavekType, ByVal rok As Int16, ByVal ico As String, ByVal datumStavu As Date, ByVal UzivFenix As String, ByVal NazevDavky As String, ByVal FinancniMisto As String, ByRef status As StatusZpracovani) As Integer

    ' 05.07.2021   2021.1 - Přidáno za použití zastupování
    Dim davkaStav = 0
    Dim zodpOsoba As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba = Nothing
    If UzivFenix IsNot Nothing Then
      zodpOsoba = New ZodpovednaOsoba(UzivFenix)
    Else
      zodpOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
    End If
    If zodpOsoba Is Nothing Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return davkaStav
    End If

    ' ico is used both as the numeric accounting unit here and as text stored with the saved
    ' header.
    Dim uj As New UcetniJednotka(CDec(ico))

    Dim wsRis As New WsRisreConnector
    Dim davka As DavkaOdpovedType =
      wsRis.NacistRozpocetHlavicka(RozpocetPozadavek, zodpOsoba, uj)
    If davka IsNot Nothing Then
      With davka
        If .Stav IsNot Nothing Then
          Dim davkaStavajici As DavkaZpracovaniStavType = .Stav

          ' The header starts with id 0 and state Pořízeno. It stores the RISRE batch id and the
          ' expected completion time so that the batch can be collected later, and Now is recorded
          ' as the time of the request.
          Dim daStav As New RisreHlavickaStav(0, rok, ico, NazevDavky, datumStavu, FinancniMisto, RisreHlavickaStav.ETypDavky.Stav_rozpočtu, RisreHlavickaStav.EStavZpracovani.Pořízeno, davkaStavajici.DavkaIdZpracovani.Value, davkaStavajici.ZpracovaniUkonceniPredpokladaneDatumCas.Value, Now)

          ' UlozSe saves the header, and its result is what the caller receives as the header id.
          davkaStav = daStav.UlozSe

        End If
      End With
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se načíst rozpočet z RISRE")
    End If

    Return davkaStav
  End Function


  ''' <summary>
  ''' Odešle požadavek na výpis čerpání rozpočtu na WS SŘ
  ''' </summary>
  ''' <returns>Pokud se povede, pak vrací ID uloženého RisreHlavickaStav</returns>
  Public Function NacistHlavickuRozpocetCerpani(ByVal RozpocetPozadavek As RozpocetCerpaniStavPozadavekType, ByVal rok As Int16, ByVal ico As String, ByVal datumStavu As Date, ByVal UzivFenix As String, ByVal NazevDavky As String, ByVal FinancniMisto As String, ByRef status As StatusZpracovani) As Integer

    Dim davkaStav = 0

    ' 05.07.2021   2021.1 - Přidáno za použití zastupování
    Dim zodpOsoba As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba = Nothing
    If UzivFenix IsNot Nothing Then
      zodpOsoba = New ZodpovednaOsoba(UzivFenix)
    Else
      zodpOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
    End If
    If zodpOsoba Is Nothing Then
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Přihlášená osoba není zodpovědnou osobou")
      Return davkaStav
    End If

    Dim uj As New UcetniJednotka(CDec(ico))

    Dim wsRis As New WsRisreConnector
    Dim davka As DavkaOdpovedType = wsRis.NacistCerpaniRozpoctuHlavicka(RozpocetPozadavek,
                                                                   zodpOsoba, uj)
    If davka IsNot Nothing Then
      With davka
        If .Stav IsNot Nothing Then
          Dim davkaStavajici As DavkaZpracovaniStavType = .Stav
          Dim daStav As New RisreHlavickaStav(0, rok, ico, NazevDavky, datumStavu, FinancniMisto, RisreHlavickaStav.ETypDavky.Stav_čerpání, RisreHlavickaStav.EStavZpracovani.Pořízeno, davkaStavajici.DavkaIdZpracovani.Value, davkaStavajici.ZpracovaniUkonceniPredpokladaneDatumCas.Value, Now)

          ' Returns the id from UlozSe, which is 0 on the same three failure paths as the state
          ' variant.
          davkaStav = daStav.UlozSe
        End If
      End With
    Else
      status = New StatusZpracovani(StatusZpracovani.ERetCode.CHYBA, "Nepodařilo se načíst rozpočet z RISRE")
    End If

    Return davkaStav
  End Function


End Class

''' <summary>
''' Read-only view of one uc_doklad_ris row. Its values come only through the constructor, except
''' for the item list, filled by NaplnPolozky, and the database update done by SetDokladRisValue.
''' </summary>
Public Class DokladRis

#Region " Fields "

  Private _Id As Integer
  Private _Rok As Int16
  Private _Doklad As Int32
  Private _StavPreuct As String
  Private _DavkaRis As String
  Private _Polozka As Int16
  Private _DruhPreuct As String
  Private _IdentifEkis As String
  Private _Poznamka As String
  Private _UcDatumRis As Date
  Private _PoridilLogin As String
  Private _DatumPorizeni As Date
  ''' <summary>
  ''' Created empty so Polozky is never Nothing. It stays empty until NaplnPolozky runs, and the
  ''' same instance is kept afterwards.
  ''' </summary>
  Private _Polozky As New List(Of DokladRisPolozka)
  Private _Ico As String

  Private _DokladRis As String
  ''' <summary>
  ''' Nullable so that a document without a posting date can be represented.
  ''' </summary>
  Private _DatumPreuctovani As Nullable(Of DateTime)

#End Region

#Region " Constructors "

  ''' <summary>
  ''' Every field except the item list is set here, and the items are not loaded at construction.
  ''' </summary>
  Public Sub New(ByVal Id As Integer, _
                 ByVal Rok As Int16, _
                 ByVal Doklad As Int32, _
                 ByVal StavPreuct As String, _
                 ByVal DavkaRis As String, _
                 ByVal Polozka As Int16, _
                 ByVal DruhPreuct As String, _
                 ByVal IdentifEkis As String, _
                 ByVal Poznamka As String, _
                 ByVal UcDatumRis As Date, _
                 ByVal PoridilLogin As String, _
                 ByVal DatumPorizeni As Date, _
                 ByVal Ico As String, _
                 ByVal DokladRis As String, _
                 ByVal DatumPreuctovani As Nullable(Of DateTime))
    Me._Id = Id
    Me._Rok = Rok
    Me._Doklad = Doklad
    Me._StavPreuct = StavPreuct
    Me._DavkaRis = DavkaRis
    Me._Polozka = Polozka
    Me._DruhPreuct = DruhPreuct
    Me._IdentifEkis = IdentifEkis
    Me._Poznamka = Poznamka
    Me._UcDatumRis = UcDatumRis
    Me._PoridilLogin = PoridilLogin
    Me._DatumPorizeni = DatumPorizeni
    Me._Ico = Ico

    Me._DokladRis = DokladRis
    Me._DatumPreuctovani = DatumPreuctovani
  End Sub

#End Region

#Region " Properties "

  Public ReadOnly Property Id() As Integer
    Get
      Return Me._Id
    End Get
  End Property

  Public ReadOnly Property Rok() As Int16
    Get
      Return Me._Rok
    End Get
  End Property

  Public ReadOnly Property Doklad() As Int32
    Get
      Return Me._Doklad
    End Get
  End Property

  Public ReadOnly Property StavPreuct() As String
    Get
      Return Me._StavPreuct
    End Get
  End Property

  Public ReadOnly Property DavkaRis() As String
    Get
      Return Me._DavkaRis
    End Get
  End Property

  Public ReadOnly Property Polozka() As Int16
    Get
      Return Me._Polozka
    End Get
  End Property

  Public ReadOnly Property DruhPreuct() As String
    Get
      Return Me._DruhPreuct
    End Get
  End Property

  Public ReadOnly Property IdentifEkis() As String
    Get
      Return Me._IdentifEkis
    End Get
  End Property

  Public ReadOnly Property Poznamka() As String
    Get
      Return Me._Poznamka
    End Get
  End Property

  Public ReadOnly Property UcDatumRis() As Date
    Get
      Return Me._UcDatumRis
    End Get
  End Property

  Public ReadOnly Property PoridilLogin() As String
    Get
      Return Me._PoridilLogin
    End Get
  End Property

  Public ReadOnly Property DatumPorizeni() As Date
    Get
      Return Me._DatumPorizeni
    End Get
  End Property

  ''' <summary>
  ''' Returns the live list rather than a copy, so callers see later refills and can change its
  ''' contents.
  ''' </summary>
  Public ReadOnly Property Polozky() As List(Of DokladRisPolozka)
    Get
      Return Me._Polozky
    End Get
  End Property

  Public ReadOnly Property Ico() As String
    Get
      Return Me._Ico
    End Get
  End Property

  Public ReadOnly Property DokladRis() As String
    Get
      Return Me._DokladRis
    End Get
  End Property

  Public ReadOnly Property DatumPreuctovani() As Nullable(Of DateTime)
    Get
      Return Me._DatumPreuctovani
    End Get
  End Property

  Public ReadOnly Property UcDatumRisStr() As String
    Get
      ' The maximum date literal marks an unset accounting date and is shown as an empty string;
      ' any other value uses the short date format of the current culture.
      If _UcDatumRis = #12/31/9999# Then
        Return ""
      Else
        Return _UcDatumRis.ToShortDateString
      End If
    End Get
  End Property

#End Region

#Region " Functions "

  ''' <summary>
  ''' Loads the items by this document's Id and replaces the list contents in place. Calling it
  ''' again does not duplicate items, and references already handed out see the new contents.
  ''' </summary>
  Public Sub NaplnPolozky()
    Dim polozky As DokladRisPolozkaList = DokladRisPolozkaList.DejSeznamPolozekDokladuRis(Me.Id)
    Me._Polozky.Clear()

    For Each polozka As DokladRisPolozka In polozky
      Me._Polozky.Add(polozka)
    Next
  End Sub

  ''' <summary>
  ''' Stores the RISRE document number and transfer state on this row, and sets uc_datum_ris to the
  ''' database server's current date rather than the client clock.
  ''' </summary>
  Public Function SetDokladRisValue(ByVal vDoklRis As String, ByVal vStavPreuct As String) As Boolean
    Dim result As Boolean = True
    Dim sSql As String

    ' SQLGetDate() is placed straight into the SQL text, so the date comes from the server at
    ' execution time, while the values go through parameters.
    sSql = "UPDATE uc_doklad_ris SET doklad_ris = ?, stav_preuct = ?, uc_datum_ris = " & SQLGetDate() & " WHERE id_doklad_ris = ?"

    Try
      Using dbConn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
        dbConn.Open()
        Using cmd As New OleDb.OleDbCommand(sSql, dbConn)
          ' OleDb binds parameters by position, not by name, so these Add calls must keep the
          ' order of the three question marks.
          cmd.Parameters.Add(New OleDb.OleDbParameter("doklad_ris", OleDb.OleDbType.VarChar)).Value = vDoklRis
          ' Only the first character of the state is stored, so "OK" would be written as "O".
          cmd.Parameters.Add(New OleDb.OleDbParameter("stav_preuct", OleDb.OleDbType.VarChar)).Value = Left(vStavPreuct, 1)
          cmd.Parameters.Add(New OleDb.OleDbParameter("id_doklad_ris", OleDb.OleDbType.Integer)).Value = Me.Id

          cmd.ExecuteNonQuery()
        End Using
        dbConn.Close()
      End Using
    Catch ex As Exception
      result = False
      ' The failure is rethrown with the original exception as InnerException, so the method only
      ' ever returns True and callers must handle the exception.
      Throw New Exception("Nastala chyba při aktualizaci dokladu RIS: " & ex.Message, ex)
    End Try

    Return result
  End Function

#End Region


End Class
