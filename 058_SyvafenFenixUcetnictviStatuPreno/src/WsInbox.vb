' Queries a remote message inbox over SOAP, turns the returned message list into InboxZprava
' objects, stores new messages locally and updates the state of the matching local envelopes. Each
' inbox read has two entry forms: one takes a day count and turns it into a date window, the other
' takes explicit dates. Each also has two transports: Inbox52 types with name and password access,
' and Inbox54 types with client-certificate access. For single messages the list readers call the
' single-message readers, which build their own envelope, call the same service and wrap the
' reply. In PKZ test mode a synthetic request message is appended to the fetched list before
' processing, and the PKZ reader then makes no service call.
Imports System.Web.Services.Protocols
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

''' <summary>
''' Holds the two service addresses used by the calls below: UrlInbox for name/password access and
''' UrlInboxCert for certificate access.
''' </summary>
Public Class WsInbox
    Private UrlInbox As String
    Private UrlInboxCert As String

    ''' <summary>
    ''' Reads both addresses from global settings once, so an instance keeps the values it was
    ''' created with and a later settings change is seen only by new instances.
    ''' </summary>
    Public Sub New()
        UrlInbox = Bussines.Nastaveni.Globalni.UrlInbox
        UrlInboxCert = Bussines.Nastaveni.Globalni.UrlInboxCert
    End Sub

    ''' <summary>
    ''' Name/password read of the last PocetDni days: the window runs from now minus PocetDni days
    ''' up to now, e.g. PocetDni = 7 covers the past seven days up to this moment, and the work goes
    ''' to the date-range overload.
    ''' </summary>
    Public Function NacistInboxWS(ByVal ObalkaZpravy As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.EnvelopeType, ByVal Uid As String, ByVal Pwd As String, ByVal PocetDni As Short, ByVal JenNeprectene As Boolean, Optional ByVal Ico As Decimal = 0, Optional ByRef ErrorMessage As String = "", Optional ByVal pgbPrubeh As ProgressBar = Nothing) As InboxZpravaList
        Return NacistInboxWS(ObalkaZpravy, Uid, Pwd, DateAdd(DateInterval.Day, -PocetDni, Now), Now, JenNeprectene, Ico, ErrorMessage, pgbPrubeh)
    End Function

    ''' <summary>
    ''' Certificate variant of the day-count read; it builds the same window and hands it to the
    ''' Inbox54 date-range overload.
    ''' </summary>
    Public Function NacistInboxWS(ByVal ObalkaZpravy As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.EnvelopeType, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2, ByVal PocetDni As Short, ByVal JenNeprectene As Boolean, Optional ByVal Ico As Decimal = 0, Optional ByRef ErrorMessage As String = "", Optional ByVal pgbPrubeh As ProgressBar = Nothing) As InboxZpravaList
        Return NacistInboxWS(ObalkaZpravy, cert, DateAdd(DateInterval.Day, -PocetDni, Now), Now, JenNeprectene, Ico, ErrorMessage, pgbPrubeh)
    End Function

    ''' <summary>
    ''' Sends a list request to the Inbox52 service, then walks the returned messages. ADIS_002
    ''' messages for registered IC values are stored if new and drive the state of the local
    ''' envelope named by RefIdPrenosu. Zadanka_PKZ_Tvur_004 messages are fetched and stored unless
    ''' PKZ is skipped, and all other types are dropped. ObalkaZpravy must already carry an
    ''' EnvelopeBody, because its Item is overwritten with the request and then read back as the
    ''' reply.
    ''' </summary>
    Public Function NacistInboxWS(ByVal ObalkaZpravy As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.EnvelopeType, ByVal Uid As String, ByVal Pwd As String, ByVal OdData As Date, ByVal DoData As Date, ByVal JenNeprectene As Boolean, Optional ByVal Ico As Decimal = 0, Optional ByRef ErrorMessage As String = "", Optional ByVal pgbPrubeh As ProgressBar = Nothing) As InboxZpravaList
        Dim Result As New InboxZpravaList

        Dim objWS As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.INBOX_ENVELOPEService
        Dim IB As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.InboxType
        Dim Pozadavek As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.SeznamZpravPozadavekType
        With Pozadavek
            ' Bulk messages are excluded from every listing request built here.
            .ZobrazitHromadneZpravy = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.ZobrazitHromadneZpravyType
            .ZobrazitHromadneZpravy.Value = False
            .ZpravaDatumVytvoreniOd = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.DatumXMLOmezenyRozsahType
            .ZpravaDatumVytvoreniOd.Value = OdData
            .ZpravaDatumVytvoreniDo = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.DatumXMLOmezenyRozsahType
            .ZpravaDatumVytvoreniDo.Value = DoData
            ' With JenNeprectene the request asks only for messages with status "N"; leaving
            ' ZpravaStatus empty puts no status filter on the listing.
            If JenNeprectene Then
                .ZpravaStatus = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.ZpravaStatusType
                .ZpravaStatus.Value = "N"
            Else
                .ZpravaStatus = Nothing
            End If
            ' A positive Ico is sent as an eight-digit zero-padded string, e.g. 1234 becomes
            ' "00001234"; zero or a negative value sends no IC filter.
            If Ico > 0 Then
                .IC = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.SubjektICOType
                .IC.Value = Format(Ico, "00000000")
            Else
                .IC = Nothing
            End If
        End With
        ' The request is nested as EnvelopeBody.Item, then InboxType.Item, and the reply is read
        ' back through the same two levels.
        IB.Item = Pozadavek
        ObalkaZpravy.EnvelopeBody.Item = IB

        ' debug
        TvurceXML.SerializujObjekt(ObalkaZpravy, TvurceXML.ETypKSerializaci.Plugin, "")

        With objWS
            ' TimeoutCSUIS is in seconds and the proxy timeout in milliseconds, e.g. 30 becomes
            ' 30000.
            .Timeout = Bussines.Nastaveni.Globalni.TimeoutCSUIS * 1000 'TimeOut v ms
            ' B2B
            .Url = Me.UrlInbox
            ' Name/password access uses the UrlInbox address with a NetworkCredential built from
            ' Uid and Pwd.
            .Credentials = New System.Net.NetworkCredential(Uid, Pwd)
            ' A proxy is assigned only when the global settings enable one; otherwise the service
            ' object keeps its default.
            If Bussines.Nastaveni.Globalni.Proxy.UseProxy Then
                .Proxy = WsConnector.DejNastavenouProxy()
            End If
            .RequestEncoding = System.Text.Encoding.UTF8
            ' The list is taken from ObalkaZpravy after this call, so the code relies on the call
            ' filling the envelope that was passed in.
            .Inbox(ObalkaZpravy)
        End With

        ' If the reply body is not an InboxType, this cast throws and no message is processed.
        IB = CType(ObalkaZpravy.EnvelopeBody.Item, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.InboxType)
        Dim SeznamZprav As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.SeznamZpravType
        SeznamZprav = IB.Item

        ' The injection runs before PocetZprav is read below, so the added message is counted and
        ' processed by the loop; with VynechatPKZ set, nothing is injected even in test mode.
        If Not Bussines.Nastaveni.Globalni.VynechatPKZ AndAlso Bussines.Nastaveni.Globalni.TestModePKZ Then
            'uprava SeznamZprav - Zpravy pouze pro pripad TestModePKZ
            TestModePKZ_Add_Zprava_Zadanka(SeznamZprav, Bussines.InboxZadankaPKZ.TestModePKZ_SubjectICO)
        End If

        ' Val reads the count text as a number, and text that does not start with digits gives 0,
        ' which skips the loop. The loop indexes Zprava up to this count, so the array must hold
        ' at least that many entries.
        Dim PocetZprav As Integer = Val(SeznamZprav.PocetZprav.Value)
        Dim UseProgressBar As Boolean = pgbPrubeh IsNot Nothing
        If UseProgressBar Then pgbPrubeh.Visible = True
        If PocetZprav > 0 Then
            Dim Obalka As Obalka = Nothing
            For I As Integer = 0 To PocetZprav - 1
                If UseProgressBar Then
                    ' Progress scales with the message index, e.g. Maximum 100 and 3 messages
                    ' gives 33, 67 and 100, so the last message always lands on Maximum.
                    pgbPrubeh.Value = (pgbPrubeh.Maximum * (I + 1)) / PocetZprav
                    pgbPrubeh.Refresh()
                End If

                ' Each raw list entry is wrapped so its type, IC, id and stored state can be read
                ' through InboxZprava.
                Dim Zprava As Bussines.InboxZprava = New Bussines.InboxZprava(SeznamZprav.Zprava(I))

                ' The type text is matched against enum member names; a type with no Case here is
                ' ignored and never reaches Result.
                Select Case Zprava.TypDatoveZpravy

                    Case InboxZprava.EOznaceniTypuDatoveZpravy.ADIS_002.ToString

                        With Zprava
                            ' Messages whose IC is not a registered unit are skipped entirely:
                            ' they are neither stored nor returned.
                            If Bussines.UcetniJednotkaList.JeEvidovaneIco(.IC) Then
                                ' A new message has its processing state fetched, saved with it
                                ' and its state id copied onto it. An already stored message
                                ' reloads its state id locally, so the service is asked only until
                                ' the message is saved.
                                If Not .JeUlozena Then '  nacist 
                                    Dim StavZpracovani As Bussines.InboxStavZpracovani = NacistVybranouZpravuWS(.IdZprava, Uid, Pwd, ErrorMessage)
                                    StavZpracovani.UlozZpravuIB(Zprava)
                                    .StavId = StavZpracovani.Id
                                Else
                                    .NactiStavId()
                                End If
                                ' The local envelope is looked up by the message's RefIdPrenosu.
                                Obalka = New Bussines.Obalka(.RefIdPrenosu)
                                If Obalka IsNot Nothing Then
                                    ' DELVD, VVKOK and MVKOK mark the envelope accepted, PROCOK
                                    ' marks it DataVygenerovana, and any other id marks it
                                    ' processed with errors. The other branches leave a
                                    ' DataVygenerovana envelope untouched, e.g. a later "VVKOK"
                                    ' does not move it back, so this loop never downgrades that
                                    ' state.
                                    Select Case .StavId
                                        Case "DELVD", "VVKOK", "MVKOK"
                                            If Obalka.Stav <> Obalka.EStavObalky.DataVygenerovana Then Obalka.SetStavObalky(Obalka.EStavObalky.DataAkceptovana)
                                        Case "PROCOK"
                                            Obalka.SetStavObalky(Obalka.EStavObalky.DataVygenerovana)
                                        Case Else
                                            If Obalka.Stav <> Obalka.EStavObalky.DataVygenerovana Then
                                                Obalka.SetStavObalky(Obalka.EStavObalky.ZpracovanoSUchybami)
                                            End If
                                    End Select
                                End If
                                ' Result is narrowed again locally by comparing IC values
                                ' numerically, so "00001234" from the service matches Ico 1234;
                                ' with Ico 0 every processed message is kept.
                                If Ico > 0 Then
                                    If CDbl(SeznamZprav.Zprava(I).IC.Value) = Ico Then Result.Add(Zprava)
                                Else
                                    Result.Add(Zprava)
                                End If
                            End If
                        End With
                    ' NV_003 messages are recognised but are neither stored nor added to Result.
                    Case InboxZprava.EOznaceniTypuDatoveZpravy.NV_003.ToString
                        'nedelat nic
                    Case InboxZprava.EOznaceniTypuDatoveZpravy.Zadanka_PKZ_Tvur_004.ToString
                        ' PKZ requests are ignored while VynechatPKZ is set; otherwise only those
                        ' for registered IC values are handled.
                        With Zprava
                            If Not Bussines.Nastaveni.Globalni.VynechatPKZ AndAlso _
                                Bussines.UcetniJednotkaList.JeEvidovaneIco(.IC) Then
                                ' nacist - pouze pokud neni ulozena
                                If Not Bussines.InboxZadankaPKZ.JeUlozenaZpravaInboxu(.IdZprava) Then
                                    ' Fetched and stored only when no stored copy exists for this
                                    ' IdZprava, so repeated reads do not fetch the same request
                                    ' again; the raw list entry is stored alongside it.
                                    NacistVybranouZpravuWS_PKZ(.IdZprava, Uid, Pwd, ErrorMessage).UlozitZpravuInboxu(SeznamZprav.Zprava(I), Nothing)
                                End If
                                ' Kept when no Ico was given or the message IC equals it
                                ' numerically, with both sides converted through CDbl.
                                If Ico = 0 Or CDbl(Ico) = CDbl(SeznamZprav.Zprava(I).IC.Value) Then Result.Add(Zprava)
                            End If
                        End With
                End Select

            Next I
        End If
        ' The bar is reset and hidden after the loop, including when the list was empty.
        If UseProgressBar Then
            pgbPrubeh.Value = 0
            pgbPrubeh.Visible = False
        End If
        ' Records the time of this read under the key "LastInbox" for the current application, as
        ' text in day.month.year hours:minutes form.
        SauUzivNastaveni.SetForApp(ConnectionKeeper.ConnString, "LastInbox", mdiMain.MojeAplikace.Id, String.Concat(Format(Now, "dd.MM.yyyy"), " ", Format(Now, "HH:mm")))
        ' Logs the number of messages returned, after Ico narrowing, together with the logged-in
        ' responsible person.
        UdalostList.ZapisUdalost(String.Concat("Načteno ", Result.Count, " záznamů z Inboxu pro ZO ", PrihlasenaOsobaUSP.ZodpovednaOsoba.ToString), Udalost.ETypUdalosti.Importovaná_obalka_Inbox, 0)
        Return Result
    End Function

    ''' <summary>
    ''' Inbox54 counterpart of the date-range read. The request building, state mapping and Ico
    ''' narrowing match the Inbox52 version, but access is by client certificate and single messages
    ''' are fetched through the certificate overloads.
    ''' </summary>
    Public Function NacistInboxWS(ByVal ObalkaZpravy As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.EnvelopeType, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2, ByVal OdData As Date, ByVal DoData As Date, ByVal JenNeprectene As Boolean, Optional ByVal Ico As Decimal = 0, Optional ByRef ErrorMessage As String = "", Optional ByVal pgbPrubeh As ProgressBar = Nothing) As InboxZpravaList
        Dim Result As New InboxZpravaList
        Dim objWS As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.INBOX_ENVELOPEService
        Dim IB As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.InboxType
        Dim Pozadavek As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SeznamZpravPozadavekType
        With Pozadavek
            .ZobrazitHromadneZpravy = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.ZobrazitHromadneZpravyType
            .ZobrazitHromadneZpravy.Value = False
            .ZpravaDatumVytvoreniOd = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.DatumXMLOmezenyRozsahType
            .ZpravaDatumVytvoreniOd.Value = OdData
            .ZpravaDatumVytvoreniDo = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.DatumXMLOmezenyRozsahType
            .ZpravaDatumVytvoreniDo.Value = DoData
            If JenNeprectene Then
                .ZpravaStatus = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.ZpravaStatusType
                .ZpravaStatus.Value = "N"
            Else
                .ZpravaStatus = Nothing
            End If
            If Ico > 0 Then
                .IC = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SubjektICOType
                .IC.Value = Format(Ico, "00000000")
            Else
                .IC = Nothing
            End If
        End With
        IB.Item = Pozadavek
        ObalkaZpravy.EnvelopeBody.Item = IB

        ' debug
        TvurceXML.SerializujObjekt(ObalkaZpravy, TvurceXML.ETypKSerializaci.Plugin, "")

        With objWS
            .Timeout = Bussines.Nastaveni.Globalni.TimeoutCSUIS * 1000 'TimeOut v ms
            ' With a certificate, the call goes to UrlInboxCert with the certificate attached for
            ' HTTPS client authentication.
            If cert IsNot Nothing Then
                ' N3
                .Url = Me.UrlInboxCert
                ' Webservice vyzaduje HTTPS s certifikatem
                .ClientCertificates.Add(cert)
            End If

            If Bussines.Nastaveni.Globalni.Proxy.UseProxy Then
                .Proxy = WsConnector.DejNastavenouProxy()
            End If
            .RequestEncoding = System.Text.Encoding.UTF8
            ' As in the Inbox52 read, the reply is read back from ObalkaZpravy after this call.
            .Inbox(ObalkaZpravy)
        End With

        IB = CType(ObalkaZpravy.EnvelopeBody.Item, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.InboxType)
        Dim SeznamZprav As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SeznamZpravType
        SeznamZprav = IB.Item

        ' Uses the Inbox54 overload of the injection helper, under the same VynechatPKZ and
        ' TestModePKZ conditions.
        If Not Bussines.Nastaveni.Globalni.VynechatPKZ AndAlso Bussines.Nastaveni.Globalni.TestModePKZ Then
            'uprava SeznamZprav - Zpravy pouze pro pripad TestModePKZ
            TestModePKZ_Add_Zprava_Zadanka(SeznamZprav, Bussines.InboxZadankaPKZ.TestModePKZ_SubjectICO)
        End If

        ' Same count rule as above: non-numeric text gives 0 and no message is processed.
        Dim PocetZprav As Integer = Val(SeznamZprav.PocetZprav.Value)
        Dim UseProgressBar As Boolean = pgbPrubeh IsNot Nothing
        If UseProgressBar Then pgbPrubeh.Visible = True
        If PocetZprav > 0 Then
            Dim Obalka As Obalka = Nothing
            For I As Integer = 0 To PocetZprav - 1
                If UseProgressBar Then
                    pgbPrubeh.Value = (pgbPrubeh.Maximum * (I + 1)) / PocetZprav
                    pgbPrubeh.Refresh()
                End If

                Dim Zprava As Bussines.InboxZprava = New Bussines.InboxZprava(SeznamZprav.Zprava(I))
                Select Case Zprava.TypDatoveZpravy
                    Case InboxZprava.EOznaceniTypuDatoveZpravy.ADIS_002.ToString
                        With Zprava
                            If Bussines.UcetniJednotkaList.JeEvidovaneIco(.IC) Then
                                ' New messages get their processing state through the certificate
                                ' overload of the single-message read.
                                If Not .JeUlozena Then
                                    Dim StavZpracovani As Bussines.InboxStavZpracovani
                                    If cert IsNot Nothing Then
                                        '  nacist 
                                        StavZpracovani = NacistVybranouZpravuWS(.IdZprava, cert, ErrorMessage)
                                    End If
                                    StavZpracovani.UlozZpravuIB(Zprava)
                                    .StavId = StavZpracovani.Id
                                Else
                                    .NactiStavId()
                                End If
                                Obalka = New Bussines.Obalka(.RefIdPrenosu)
                                If Obalka IsNot Nothing Then
                                    ' Same mapping as in the Inbox52 read; DataVygenerovana is set
                                    ' only by PROCOK and is never replaced here.
                                    Select Case .StavId
                                        Case "DELVD", "VVKOK", "MVKOK"
                                            If Obalka.Stav <> Obalka.EStavObalky.DataVygenerovana Then Obalka.SetStavObalky(Obalka.EStavObalky.DataAkceptovana)
                                        Case "PROCOK"
                                            Obalka.SetStavObalky(Obalka.EStavObalky.DataVygenerovana)
                                        Case Else
                                            If Obalka.Stav <> Obalka.EStavObalky.DataVygenerovana Then
                                                Obalka.SetStavObalky(Obalka.EStavObalky.ZpracovanoSUchybami)
                                            End If
                                    End Select
                                End If
                                ' Numeric IC comparison, so zero-padded service values still match
                                ' Ico.
                                If Ico > 0 Then
                                    If CDbl(SeznamZprav.Zprava(I).IC.Value) = Ico Then Result.Add(Zprava)
                                Else
                                    Result.Add(Zprava)
                                End If
                            End If
                        End With
                    Case InboxZprava.EOznaceniTypuDatoveZpravy.NV_003.ToString
                        'nedelat nic
                    Case InboxZprava.EOznaceniTypuDatoveZpravy.Zadanka_PKZ_Tvur_004.ToString
                        With Zprava
                            ' PKZ handling is skipped while VynechatPKZ is set, as in the Inbox52
                            ' read.
                            If Not Bussines.Nastaveni.Globalni.VynechatPKZ AndAlso _
                                Bussines.UcetniJednotkaList.JeEvidovaneIco(.IC) Then
                                ' nacist - pouze pokud neni ulozena
                                If Not Bussines.InboxZadankaPKZ.JeUlozenaZpravaInboxu(.IdZprava) Then
                                    Dim ZpravaPkz As Bussines.InboxZadankaPKZ
                                    If cert IsNot Nothing Then
                                        ' The certificate overload of the PKZ reader still talks
                                        ' to the Inbox52 service types.
                                        ZpravaPkz = NacistVybranouZpravuWS_PKZ(.IdZprava, cert, ErrorMessage)
                                    End If
                                    ZpravaPkz.UlozitZpravuInboxu(SeznamZprav.Zprava(I), Nothing)
                                End If
                                If Ico = 0 Or CDbl(Ico) = CDbl(SeznamZprav.Zprava(I).IC.Value) Then Result.Add(Zprava)
                            End If
                        End With
                End Select
            Next I
        End If
        If UseProgressBar Then
            pgbPrubeh.Value = 0
            pgbPrubeh.Visible = False
        End If

        ' Same "LastInbox" timestamp and event log as the Inbox52 read.
        SauUzivNastaveni.SetForApp(ConnectionKeeper.ConnString, "LastInbox", mdiMain.MojeAplikace.Id, String.Concat(Format(Now, "dd.MM.yyyy"), " ", Format(Now, "HH:mm")))
        UdalostList.ZapisUdalost(String.Concat("Načteno ", Result.Count, " záznamů z Inboxu pro ZO ", PrihlasenaOsobaUSP.ZodpovednaOsoba.ToString), Udalost.ETypUdalosti.Importovaná_obalka_Inbox, 0)
        Return Result
    End Function

    ''' <summary>
    ''' Name/password form of the single-message read. It passes no certificate, which makes the
    ''' shared implementation use UrlInbox with credentials; IbZpravaStav receives the raw state
    ''' object.
    ''' </summary>
    Public Function NacistVybranouZpravuWS(ByVal IdZpravy As String, ByVal Uid As String, ByVal Pwd As String, Optional ByRef ErrorMessage As String = "", Optional ByRef IbZpravaStav As Inbox54.StavZpracovaniType = Nothing) As Bussines.InboxStavZpracovani
        Return NacistVybranouZpravuWS(IdZpravy, Uid, Pwd, Nothing, ErrorMessage, IbZpravaStav)
    End Function
    ''' <summary>
    ''' Certificate form; the empty Uid and Pwd it passes are not used when a certificate is
    ''' present.
    ''' </summary>
    Public Function NacistVybranouZpravuWS(ByVal IdZpravy As String, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2, Optional ByRef ErrorMessage As String = "", Optional ByRef IbZpravaStav As Inbox54.StavZpracovaniType = Nothing) As Bussines.InboxStavZpracovani
        Return NacistVybranouZpravuWS(IdZpravy, String.Empty, String.Empty, cert, ErrorMessage, IbZpravaStav)
    End Function
    ''' <summary>
    ''' Fetches one message by id from the Inbox54 service and wraps the returned processing state.
    ''' It builds its own envelope instead of reusing the caller's list envelope.
    ''' </summary>
    Private Function NacistVybranouZpravuWS(ByVal IdZpravy As String, ByVal Uid As String, ByVal Pwd As String, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2, Optional ByRef ErrorMessage As String = "", Optional ByRef IbZpravaStav As Inbox54.StavZpracovaniType = Nothing) As Bussines.InboxStavZpracovani
        Dim objWS As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.INBOX_ENVELOPEService
        Dim Pozadavek As New Inbox54.ZpravaPozadavekType
        ' The request carries only the message id.
        Pozadavek.ZpravaId = New Inbox54.MessageIdType1
        Pozadavek.ZpravaId.Value = IdZpravy
        Dim idOrg As New Object
        Dim KO As Bussines.ZodpovednaOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
        ' A fresh envelope is built per call, with a new GUID stripped of hyphens (32 hex
        ' characters) and a unit made from the first unit assigned to the logged-in responsible
        ' person. That person must have at least one assigned unit for the index (0) to succeed.
        Dim Obalka = Bussines.TvurceXML.DejKomunikacniObalku_Inbox54(idOrg, KO, Replace(System.Guid.NewGuid.ToString, "-", ""), New UcetniJednotka(CDec(PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ()(0).ICO)))
        Dim IB As New Inbox54.InboxType
        IB.Item = Pozadavek
        Obalka.EnvelopeBody.Item = IB

        With objWS
            ' No certificate means UrlInbox with a NetworkCredential; a certificate means
            ' UrlInboxCert with the certificate attached.
            If cert Is Nothing Then
                .Url = Me.UrlInbox
                .Credentials = New System.Net.NetworkCredential(Uid, Pwd)
            Else
                .Url = Me.UrlInboxCert
                ' Webservice vyzaduje HTTPS s certifikatem
                .ClientCertificates.Add(cert)
            End If

            If Bussines.Nastaveni.Globalni.Proxy.UseProxy Then
                .Proxy = WsConnector.DejNastavenouProxy()
            End If
            .Inbox(Obalka)
        End With

        ' The reply body is read back from the same envelope as a StavZpracovaniType and handed to
        ' the caller through IbZpravaStav before being wrapped.
        Dim IbZprava As Inbox54.StavZpracovaniType = Obalka.EnvelopeBody.Item
        IbZpravaStav = IbZprava
        Dim Result As New Bussines.InboxStavZpracovani(IbZprava)
        Return Result

    End Function


    ''' <summary>
    ''' Name/password form of the PKZ request read; it passes no certificate to the shared
    ''' implementation.
    ''' </summary>
    Public Function NacistVybranouZpravuWS_PKZ(ByVal IdZpravy As String, ByVal Uid As String, ByVal Pwd As String, Optional ByRef ErrorMessage As String = "") As Bussines.InboxZadankaPKZ
        Return NacistVybranouZpravuWS_PKZ(IdZpravy, Uid, Pwd, Nothing, ErrorMessage)
    End Function

    ''' <summary>
    ''' Certificate form of the PKZ request read; the empty Uid and Pwd it passes are not used when
    ''' a certificate is present.
    ''' </summary>
    Public Function NacistVybranouZpravuWS_PKZ(ByVal IdZpravy As String, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2, Optional ByRef ErrorMessage As String = "") As Bussines.InboxZadankaPKZ
        Return NacistVybranouZpravuWS_PKZ(IdZpravy, String.Empty, String.Empty, cert, ErrorMessage)
    End Function

    ''' <summary>
    ''' Reads one PKZ request message from the Inbox52 service. In TestModePKZ no call is made and
    ''' the object is built from an empty envelope, which matches the synthetic requests added by
    ''' TestModePKZ_Add_Zprava_Zadanka.
    ''' </summary>
    Private Function NacistVybranouZpravuWS_PKZ(ByVal IdZpravy As String, ByVal Uid As String, ByVal Pwd As String, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2, Optional ByRef ErrorMessage As String = "") As Bussines.InboxZadankaPKZ
        ' Kontr records the last step reached and appears in the rethrown exception, e.g. a
        ' failure inside the service call reports checkpoint 16. Both access branches use 13 and
        ' 14, so those numbers do not show which branch failed.
        Dim Kontr As Integer = 0
        Try
            Dim ZpravaPkz As Bussines.InboxZadankaPKZ = Nothing
            Kontr = 1
            Dim PrazdnaObalka As Csuis.Inbox52.EnvelopeType = Nothing
            Kontr = 2
            If Bussines.Nastaveni.Globalni.TestModePKZ Then
                Kontr = 3
                ZpravaPkz = New Bussines.InboxZadankaPKZ(PrazdnaObalka) ' Misto tohohle prepsala obalky
            Else
                Kontr = 4
                Dim objWS As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.INBOX_ENVELOPEService
                Kontr = 5
                Dim Pozadavek As New Csuis.Inbox52.ZpravaPozadavekType
                Kontr = 6
                Pozadavek.ZpravaId = New Csuis.Inbox52.MessageIdType1
                Kontr = 7
                Pozadavek.ZpravaId.Value = IdZpravy
                Kontr = 8
                Dim idOrg As New Object
                Dim KO As Bussines.ZodpovednaOsoba = PrihlasenaOsobaUSP.ZodpovednaOsoba
                ' Same envelope construction as the Inbox54 reader, with the Inbox52 builder: a
                ' hyphen-free GUID and the first assigned unit of the responsible person.
                Dim Obalka = Bussines.TvurceXML.DejKomunikacniObalku_Inbox52(idOrg, KO, Replace(System.Guid.NewGuid.ToString, "-", ""), New UcetniJednotka(CDec(PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ()(0).ICO)))
                Kontr = 9
                Dim IB As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.InboxType
                Kontr = 10
                IB.Item = Pozadavek
                Kontr = 11
                Obalka.EnvelopeBody.Item = IB

                Kontr = 12
                With objWS
                    If cert Is Nothing Then
                        Kontr = 13
                        .Url = Me.UrlInbox
                        Kontr = 14
                        .Credentials = New System.Net.NetworkCredential(Uid, Pwd)
                    Else
                        Kontr = 13
                        .Url = Me.UrlInboxCert
                        Kontr = 14
                        ' Webservis vyzaduje HTTPS s certifikatem
                        .ClientCertificates.Add(cert)
                    End If
                    Kontr = 15
                    If Bussines.Nastaveni.Globalni.Proxy.UseProxy Then
                        .Proxy = WsConnector.DejNastavenouProxy()
                    End If
                    Kontr = 16
                    ' The reply is taken from Obalka after this call and passed whole to
                    ' InboxZadankaPKZ.
                    .Inbox(Obalka)
                End With
                Kontr = 17
                If Obalka Is Nothing Then
                    MsgBox("Obálka zprávy není naplněna")
                End If

                ZpravaPkz = New Bussines.InboxZadankaPKZ(Obalka)
            End If

            Return ZpravaPkz
        Catch ex As Exception
            ' The caught exception is kept as the inner exception, so the original cause stays
            ' available beside the checkpoint and message id.
            Throw New Exception("Chyba při čtení Zprávy PKZ - kontrolní bod: " & Kontr & vbCrLf & "Id zprávy: " & IdZpravy, ex)
        End Try
    End Function


    ''' <summary>
    ''' provede uprava seznamu zprav pro TestModePKZ (testovaci prostredi nema zpravu PKZ ve webservisu)
    ''' </summary>
    Private Sub TestModePKZ_Add_Zprava_Zadanka(ByRef SeznamZprav As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.SeznamZpravType,
                                               ByVal SubjektICO As String)
        ' Only the first ADIS_002 message whose IC is not registered triggers the addition. The
        ' synthetic message copies its RefIdPrenosu, both dates and ZpravaId, takes SubjektICO as
        ' IC and status "N", so both list entries share one message id.
        Dim PocetZprav As Integer = Val(SeznamZprav.PocetZprav.Value)
        If PocetZprav > 0 Then
            For I As Integer = 0 To PocetZprav - 1
                ' CDec converts the IC text before the lookup and throws on text that is not
                ' numeric.
                If SeznamZprav.Zprava(I).TypDatoveZpravy.Value = Bussines.InboxZprava.EOznaceniTypuDatoveZpravy.ADIS_002.ToString AndAlso
                    Not Bussines.UcetniJednotkaList.JeEvidovaneIco(CDec(SeznamZprav.Zprava(I).IC.Value)) Then
                    ' pridame zpravu Zadanka
                    Dim ZpravaZadanka As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.ZpravaType
                    ZpravaZadanka.IC = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.SubjektICOType
                    With ZpravaZadanka
                        .IC.Value = SubjektICO
                        .RefIdPrenosu = SeznamZprav.Zprava(I).RefIdPrenosu
                        .TypDatoveZpravy = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.TypDatoveZpravyType
                        .TypDatoveZpravy.Value = Bussines.InboxZprava.EOznaceniTypuDatoveZpravy.Zadanka_PKZ_Tvur_004.ToString
                        .ZpravaDatumPublikace = SeznamZprav.Zprava(I).ZpravaDatumPublikace
                        .ZpravaDatumVytvoreni = SeznamZprav.Zprava(I).ZpravaDatumVytvoreni
                        .ZpravaId = SeznamZprav.Zprava(I).ZpravaId
                        .ZpravaNazev = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.ZpravaNazevType
                        .ZpravaNazev.Value = "Testovací žádanka PKZ (16.05.2016 15:00)"
                        .ZpravaStatus = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.ZpravaStatusType
                        .ZpravaStatus.Value = "N"
                    End With

                    ' nastaveni do pole
                    Dim Zpravy As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.ZpravaType() = SeznamZprav.Zprava
                    ' Array.Resize allocates a longer array and copies the entries, e.g. 3
                    ' messages give an array of 4 with the new message at index 3 and PocetZprav
                    ' set to "4". Assigning the array back and updating the count keeps both
                    ' consistent for the caller's loop.
                    Array.Resize(Zpravy, PocetZprav + 1)
                    Zpravy(PocetZprav) = ZpravaZadanka
                    SeznamZprav.Zprava = Zpravy
                    SeznamZprav.PocetZprav.Value = CStr(PocetZprav + 1)
                    ' Returning here caps the addition at one synthetic message per list, however
                    ' many entries qualify.
                    Return  ' pro libovolny pocet zprav je pridana pouze jedna testovaci zadanka
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Inbox54 copy of the helper, with the same selection rule, copied fields and single-addition
    ''' limit.
    ''' </summary>
    Private Sub TestModePKZ_Add_Zprava_Zadanka(ByRef SeznamZprav As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SeznamZpravType,
                                               ByVal SubjektICO As String)
        Dim PocetZprav As Integer = Val(SeznamZprav.PocetZprav.Value)
        If PocetZprav > 0 Then
            For I As Integer = 0 To PocetZprav - 1
                ' Same condition as the Inbox52 helper: an ADIS_002 message whose numerically
                ' converted IC is not registered.
                If SeznamZprav.Zprava(I).TypDatoveZpravy.Value = Bussines.InboxZprava.EOznaceniTypuDatoveZpravy.ADIS_002.ToString AndAlso
                    Not Bussines.UcetniJednotkaList.JeEvidovaneIco(CDec(SeznamZprav.Zprava(I).IC.Value)) Then
                    ' pridame zpravu Zadanka
                    Dim ZpravaZadanka As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.ZpravaType
                    ZpravaZadanka.IC = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SubjektICOType
                    With ZpravaZadanka
                        .IC.Value = SubjektICO
                        .RefIdPrenosu = SeznamZprav.Zprava(I).RefIdPrenosu
                        .TypDatoveZpravy = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.TypDatoveZpravyType
                        .TypDatoveZpravy.Value = Bussines.InboxZprava.EOznaceniTypuDatoveZpravy.Zadanka_PKZ_Tvur_004.ToString
                        .ZpravaDatumPublikace = SeznamZprav.Zprava(I).ZpravaDatumPublikace
                        .ZpravaDatumVytvoreni = SeznamZprav.Zprava(I).ZpravaDatumVytvoreni
                        .ZpravaId = SeznamZprav.Zprava(I).ZpravaId
                        .ZpravaNazev = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.ZpravaNazevType
                        .ZpravaNazev.Value = "Testovací žádanka PKZ (16.05.2016 15:00)"
                        .ZpravaStatus = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.ZpravaStatusType
                        .ZpravaStatus.Value = "N"
                    End With

                    ' nastaveni do pole
                    Dim Zpravy As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.ZpravaType() = SeznamZprav.Zprava
                    ' Same resize and count update as the Inbox52 helper, so the caller's loop
                    ' sees the added entry.
                    Array.Resize(Zpravy, PocetZprav + 1)
                    Zpravy(PocetZprav) = ZpravaZadanka
                    SeznamZprav.Zprava = Zpravy
                    SeznamZprav.PocetZprav.Value = CStr(PocetZprav + 1)
                    Return  ' pro libovolny pocet zprav je pridana pouze jedna testovaci zadanka
                End If
            Next
        End If
    End Sub

End Class
