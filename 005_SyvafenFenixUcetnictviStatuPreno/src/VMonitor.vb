' Wraps the vMon SOAP service: each public Dej method fills one typed request object, and
' OdeslatPozadavekVMonitor wraps it in an envelope, sends it and hands back the VMonitorTyp found
' in the envelope body. The envelope header is built from PrihlasenaOsobaUSP.ZodpovednaOsoba and
' the first entry of that person's DejSeznamPrirazenychUJ list. Which constructor was used decides
' the login: with a certificate it goes into ClientCertificates, otherwise WsUid and WsPwd become
' NetworkCredential. The List and Val methods call the matching Dej method and wrap each returned
' row in a values object, and the _TestMode functions build fixed responses without calling the
' service.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Public Class VMonitor

    ''' <summary>
    ''' Zero-padded eight-digit mask used when the sender ICO is formatted, e.g. an ICO of 4711
    ''' becomes "00004711"; longer numbers keep all their digits because a custom numeric format
    ''' does not cut them.
    ''' </summary>
    Private Const ICO_FORMAT As String = "00000000"

    ''' <summary>
    ''' Set only by the name/password constructor and read only when _cert is Nothing.
    ''' </summary>
    Private WsUid As String
    Private WsPwd As String
    ''' <summary>
    ''' Set only by the certificate constructor; when it is not Nothing it takes precedence over
    ''' WsUid and WsPwd in OdeslatPozadavekVMonitor.
    ''' </summary>
    Private _cert As Security.Cryptography.X509Certificates.X509Certificate2

    Private Const TEST_MODE As Boolean = False


    ''' <summary>
    ''' The values 1 to 7 select which request type dejPozadavekVMonitor expects; the alias names
    ''' share these values, so Select Case matches a caller that uses either spelling.
    ''' </summary>
    Enum ESluzbaVMonitor
        Přehled_zpracování_vykazů = 1
        Seznam_doručených_výkazů = 2
        Aktuální_stav_vybraného_výkazu = 3
        Seznam_registrovaných_ZO = 4
        Seznam_přiřazených_ÚJ = 5
        Přehled_křížových_kontrol_PAP = 6
        Detail_křížové_kontroly_PAP = 7
        ' The same values under the names the main program (058) uses.
        StavZpracovaniVykazu = Přehled_zpracování_vykazů
        SeznamVykazu = Seznam_doručených_výkazů
        DetailStavuZpracZpravy = Aktuální_stav_vybraného_výkazu
        SeznamZO = Seznam_registrovaných_ZO
        SeznamPrirazenychUJ = Seznam_přiřazených_ÚJ
        PrehledKontroly = Přehled_křížových_kontrol_PAP
        DetailKontroly = Detail_křížové_kontroly_PAP
    End Enum


    ''' <summary>
    ''' Leaves _cert as Nothing, so every request from this instance sends a NetworkCredential built
    ''' from these two strings.
    ''' </summary>
    Public Sub New(ByVal Uid As String, ByVal Pwd As String)
        WsUid = Uid
        WsPwd = Pwd
    End Sub

    ''' <summary>
    ''' Leaves WsUid and WsPwd unset; the client certificate alone identifies the caller.
    ''' </summary>
    Public Sub New(ByVal Cert As System.Security.Cryptography.X509Certificates.X509Certificate2)
        _cert = Cert
    End Sub

    Public Sub OdeslatDotaz()

    End Sub

    ''' <summary>
    ''' Shared path for every service call: it picks the sender unit, prepares a fresh client,
    ''' builds the envelope, sends it and casts the body item back. It returns Nothing only when the
    ''' reply body item is Nothing, which is why every caller checks the result before reading Item.
    ''' </summary>
    Friend Function OdeslatPozadavekVMonitor(ByVal pozadavek As Object, ByVal typSluzby As ESluzbaVMonitor) As VMonitorTyp
        Dim odpoved As VMonitorTyp = Nothing
        Dim UJ As UcetniJednotka = Nothing

        ' Only the first entry becomes the sender in the header, so the order of this list decides
        ' which unit the request appears to come from.
        Dim seznamUJ As List(Of UcetniJednotka) = PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ()
        If seznamUJ.Count > 0 Then
            UJ = seznamUJ(0)
        End If

        ' A new client object is made on each call, so cookies and settings are never carried over
        ' from an earlier request.
        Dim ws As New vMon.VMONITOR_ENVELOPEService
        If (_cert IsNot Nothing) Then
            ' The returned client is typed as SoapHttpClientProtocol and is assigned back to the
            ' VMONITOR_ENVELOPEService variable by an implicit narrowing conversion.
            ws = PripravitSluzbu(ws, "https://portal3.statnipokladna.gov.cz/csuis/ws/vmonitor", _cert)
        Else
            ws = PripravitSluzbu(ws, "https://portal3.statnipokladna.gov.cz/csuis/ws/vmonitor", WsUid, WsPwd)
        End If


        ' Built before the Try, so an InvalidCastException from a mismatched request type in
        ' dejPozadavekVMonitor reaches the caller without the VMonitor error prefix.
        Dim obalka As vMon.EnvelopeType = SestavitObalkuVMonitor(PrihlasenaOsobaUSP.ZodpovednaOsoba, UJ, pozadavek, typSluzby)

        Try
            With ws
                ' Runs inside the Try, so a failure here is wrapped in the same way as a failure
                ' of the call itself.
                TvurceXML.SerializujObjekt(obalka, TvurceXML.ETypKSerializaci.Jiny, "")
                .VMonitor(obalka)
                ' The reply is read from the body item of obalka after the call, not from the
                ' call's return value. A body item that is not a VMonitorTyp throws
                ' InvalidCastException, and the generic Catch below wraps it.
                odpoved = CType(obalka.EnvelopeBody.Item, VMonitorTyp)
            End With

        Catch eSoap As Web.Services.Protocols.SoapException
            ' The server's fault text from Detail, or the fault message when Detail is missing, is
            ' added to the message. The SoapException is kept as the inner exception.
            Throw New Exception("Při odesílání požadavku na VMonitor nastala chyba:" & vbCrLf & If(eSoap.Detail IsNot Nothing, eSoap.Detail.InnerText, eSoap.Message), eSoap)
        Catch ex As Exception
            ' Any other failure, including a timeout or a cast error, gets the same Czech prefix
            ' with the original exception kept as the inner exception and no added detail text.
            Throw New Exception("Při odesílání požadavku na VMonitor nastala chyba:", ex)
        End Try

        Return odpoved
    End Function

    ''' <summary>
    ''' Header and body are the only parts filled in; the body ID and the footer stay Nothing and
    ''' are therefore absent from the request.
    ''' </summary>
    Private Function SestavitObalkuVMonitor(ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka, ByVal pozadavek As Object, ByVal typSluzby As ESluzbaVMonitor) As EnvelopeType
        Dim obalka As New EnvelopeType
        obalka.EnvelopeHeader = dejEnvelopeHeader(ZO, UJ)
        obalka.EnvelopeBody = New EnvelopeBodyType
        obalka.EnvelopeBody.ID = Nothing
        obalka.EnvelopeBody.Item = dejPozadavekVMonitor(pozadavek, typSluzby)
        obalka.EnvelopeFooter = Nothing
        Return obalka
    End Function

    ''' <summary>
    ''' Each CType checks that the caller passed the request class that matches the chosen service,
    ''' and a mismatch throws InvalidCastException. A value outside the seven cases leaves Item
    ''' unset and sends an empty VMonitorTyp.
    ''' </summary>
    Private Function dejPozadavekVMonitor(ByVal pozadavek As Object, ByVal typSluzby As ESluzbaVMonitor) As Object
        Dim vmonitor As New VMonitorTyp

        Select Case typSluzby
            Case ESluzbaVMonitor.Aktuální_stav_vybraného_výkazu
                vmonitor.Item = CType(pozadavek, StavZpracovaniPozadavekType)

            Case ESluzbaVMonitor.Detail_křížové_kontroly_PAP
                vmonitor.Item = CType(pozadavek, StavKRKPozadavekType)

            Case ESluzbaVMonitor.Přehled_křížových_kontrol_PAP
                vmonitor.Item = CType(pozadavek, StavKRKPrehledPozadavekType)

            Case ESluzbaVMonitor.Přehled_zpracování_vykazů
                vmonitor.Item = CType(pozadavek, PrehledZpracovaniPozadavekType)

            Case ESluzbaVMonitor.Seznam_doručených_výkazů
                vmonitor.Item = CType(pozadavek, SeznamVykazuPozadavekType)

            Case ESluzbaVMonitor.Seznam_přiřazených_ÚJ
                vmonitor.Item = CType(pozadavek, SeznamPrirazenychUJPozadavekType)

            Case ESluzbaVMonitor.Seznam_registrovaných_ZO
                vmonitor.Item = CType(pozadavek, SeznamZOPozadavekType)
        End Select

        Return vmonitor
    End Function


    ''' <summary>
    ''' Configures the client for name and password login. TimeoutCSUIS is multiplied by 1000
    ''' because Timeout takes milliseconds, e.g. a setting of 60 gives 60000. The proxy is replaced
    ''' only when UseProxy is on, otherwise the client's default proxy stays. The same instance that
    ''' came in is returned.
    ''' </summary>
    Private Function PripravitSluzbu(ByVal ws As Web.Services.Protocols.SoapHttpClientProtocol, ByVal url As String, ByVal Uid As String, ByVal Pwd As String) As Web.Services.Protocols.SoapHttpClientProtocol
        With ws
            .CookieContainer = New Net.CookieContainer
            .Url = url
            .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
            If (Nastaveni.Globalni.Proxy.UseProxy) Then .Proxy = WsConnector.DejNastavenouProxy()
            .Credentials = New System.Net.NetworkCredential(Uid, Pwd)
        End With
        Return ws
    End Function
    ''' <summary>
    ''' Same setup as the name/password overload, but Credentials is left untouched. A certificate
    ''' that is Nothing adds nothing, so the request then goes out without a client certificate.
    ''' </summary>
    Private Function PripravitSluzbu(ws As Web.Services.Protocols.SoapHttpClientProtocol, url As String, Cer As System.Security.Cryptography.X509Certificates.X509Certificate2) As Web.Services.Protocols.SoapHttpClientProtocol
        With ws
            .CookieContainer = New Net.CookieContainer
            .Url = url
            .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
            If (Nastaveni.Globalni.Proxy.UseProxy) Then .Proxy = WsConnector.DejNastavenouProxy()
            If Cer Is Nothing Then
            Else
                .ClientCertificates.Add(Cer)
            End If
        End With
        Return ws
    End Function

    ''' <summary>
    ''' The message is always sent as part 1 of 1 with sequence id "1". The recipient fields come
    ''' from SubjektCSUIS.VratSubjektCSUIS, and the sender fields come from UJ and ZO.
    ''' Authentication and ReferenceTransactionId stay Nothing. DateTimeCreated is the local time at
    ''' the moment the header is built.
    ''' </summary>
    Private Function dejEnvelopeHeader(ByVal ZO As ZodpovednaOsoba, ByVal UJ As UcetniJednotka) As EnvelopeHeaderType
        Dim hlavicka As New EnvelopeHeaderType
        With hlavicka
            .Sequence = New SequenceType
            .Sequence.SequenceId = New MessageIdType1
            .Sequence.SequenceId.Value = "1"
            .Sequence.PartCount = "1"
            .Sequence.PartNumber = "1"
            .Authentication = Nothing
            .DateTimeCreated = New DatumCasType
            .DateTimeCreated.Value = Now
            .ReferenceTransactionId = Nothing
            .Recipient = New RecipientSubjectType
            With .Recipient
                .Module = New ModuleType
                .Module.Value = SubjektCSUIS.VratSubjektCSUIS.Module
                .SubjectName = New TextType
                .SubjectName.Value = SubjektCSUIS.VratSubjektCSUIS.SubjectName
                .SubjectUnitId = Nothing
                .ResponsiblePerson = Nothing
                Dim o As New SubjektICOType
                o.Value = SubjektCSUIS.VratSubjektCSUIS.IC
                .Item = o
            End With
            .Sender = New SenderSubjectType
            With .Sender
                .Module = Nothing
                .SubjectName = New TextType
                .SubjectName.Value = UJ.Nazev
                .SubjectUnitId = Nothing
                Dim o As New SubjektICOType
                ' The ICO is converted to Decimal before formatting, so it must hold digits only;
                ' text that cannot be converted throws InvalidCastException.
                o.Value = Format(CType(UJ.ICO, Decimal), ICO_FORMAT)
                .Item = o
                .ResponsiblePerson = New PersonType
                With .ResponsiblePerson
                    Dim tels As New List(Of FaxTelefonCisloType)
                    ' An email that is Nothing or made only of spaces leaves out the Email
                    ' element. Any other email is sent trimmed.
                    If ZO.Email Is Nothing OrElse Trim(ZO.Email) = "" Then
                        .Email = Nothing
                    Else
                        .Email = New EmailType
                        .Email.Value = Trim(ZO.Email)
                    End If
                    .PersonId = New PersonIdType
                    .PersonId.Value = Syvafen.Fenix.SpolecneKlient.DbFunkce.NaString(ZO.IdKod)
                    .PersonName = New TextType
                    ' Trimming the joined name removes the separating space when the first or last
                    ' name is empty, e.g. an empty first name with surname "Novak" gives "Novak".
                    .PersonName.Value = Trim(ZO.Jmeno & " " & ZO.Prijmeni)
                    Dim pTels As New FaxTelefonCisloType
                    ' VB Trim returns "" for Nothing, so a missing or blank number is skipped.
                    ' Only spaces are stripped from the number, e.g. "602 123 456" becomes
                    ' "602123456".
                    If Trim(ZO.Telefon) <> "" Then
                        pTels.Value = Replace(ZO.Telefon, " ", "")
                        tels.Add(pTels)
                    End If

                    If Trim(ZO.Mobil) <> "" Then
                        ' A fresh object is needed because the list holds a reference to the first
                        ' one, and changing its Value would overwrite the landline entry.
                        pTels = New FaxTelefonCisloType
                        pTels.Value = Replace(ZO.Mobil, " ", "")
                        tels.Add(pTels)
                    End If

                    ' Copies the list into an array of exactly the right size, landline first and
                    ' mobile second. With no numbers, PhoneNumber stays Nothing so the element is
                    ' left out instead of being sent empty.
                    If tels.Count > 0 Then
                        Dim pole(tels.Count - 1) As FaxTelefonCisloType
                        For i As Integer = 0 To tels.Count - 1
                            pole(i) = tels(i)
                        Next
                        .PhoneNumber = pole
                    Else
                        .PhoneNumber = Nothing
                    End If


                    .UserName = New UserNameType
                    ' At most 12 characters of the login are sent, e.g. "abcdefghijklmnop" becomes
                    ' "abcdefghijkl". Left returns "" for a Nothing login.
                    .UserName.Value = Left(ZO.UzivatelFx.Login, 12)
                End With
            End With
            .TransactionId = New MessageIdType1
            ' A new GUID with its hyphens removed gives 32 hex characters, so each call gets its
            ' own transaction id.
            .TransactionId.Value = Replace(System.Guid.NewGuid.ToString, "-", "")
        End With
        Return hlavicka
    End Function

    ''' <summary>
    ''' Keeps the order of the list and copies each string as given, with no zero-padding, unlike
    ''' the sender ICO. An empty list gives a zero-length array because the upper bound is -1.
    ''' </summary>
    Private Function dejIca(ByVal seznamIc As List(Of String)) As SubjektICOType()
        Dim pole(seznamIc.Count - 1) As vMon.SubjektICOType
        For i As Integer = 0 To seznamIc.Count - 1
            pole(i) = New vMon.SubjektICOType
            pole(i).Value = seznamIc(i)
        Next
        Return pole
    End Function

    ''' <summary>
    ''' When the service returns no VMonitorTyp, the method returns Radek of a freshly created empty
    ''' response. Assigning the Object item to the typed variable is a late-bound conversion, so a
    ''' reply of another type throws InvalidCastException here, outside the wrapper's Try.
    ''' </summary>
    Public Function DejPrehledZpracovani(ByVal vDatumVykazu As Date, ByVal seznamIc As List(Of String)) As PrehledZpracovaniOdpovedTypeRadek()
        Dim odpoved As New vMon.PrehledZpracovaniOdpovedType
        Dim pozadavek As New vMon.PrehledZpracovaniPozadavekType
        pozadavek.DatumVykaz = New DatumVykazType
        With pozadavek
            .DatumVykaz.Value = vDatumVykazu
            .IC = Me.dejIca(seznamIc)
            Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Přehled_zpracování_vykazů)
            If tmp IsNot Nothing Then
                odpoved = tmp.Item
            End If
            Return odpoved.Radek
        End With
    End Function


    ''' <summary>
    ''' Same pattern as DejPrehledZpracovani: a report date plus an ICO array built by dejIca, and
    ''' the returned Radek array is the delivered-reports listing.
    ''' </summary>
    Public Function DejSeznamDorucenychVykazu(ByVal vDatumVykazu As Date, ByVal seznamIc As List(Of String)) As SeznamVykazuOdpovedTypeRadek()
        Dim odpoved As New vMon.SeznamVykazuOdpovedType
        Dim pozadavek As New vMon.SeznamVykazuPozadavekType
        pozadavek.DatumVykaz = New DatumVykazType
        With pozadavek
            .DatumVykaz.Value = vDatumVykazu
            .IC = Me.dejIca(seznamIc)
            Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Seznam_doručených_výkazů)
            If tmp IsNot Nothing Then
                odpoved = tmp.Item
            End If
            Return odpoved.Radek
        End With
    End Function


    ''' <summary>
    ''' Asks for the current state of one message by its id and returns the whole StavZpracovaniType
    ''' instead of a row array.
    ''' </summary>
    Public Function DejStavovouZpravu(ZpravaId As String) As StavZpracovaniType
        Dim odpoved As New vMon.StavZpracovaniType
        Dim pozadavek As New vMon.StavZpracovaniPozadavekType
        pozadavek.ZpravaId = New MessageIdType1
        With pozadavek
            .ZpravaId.Value = ZpravaId
            Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Aktuální_stav_vybraného_výkazu)
            If tmp IsNot Nothing Then
                odpoved = tmp.Item
            End If
            Return odpoved
        End With
    End Function

    ''' <summary>
    ''' Sends a single ICO exactly as passed in, so callers that need the eight-digit form must pad
    ''' it themselves.
    ''' </summary>
    Public Function DejSeznamZO(IcoUcetniJednotky As String) As SeznamZOOdpovedTypeRadek()
        Dim odpoved As New vMon.SeznamZOOdpovedType
        Dim pozadavek As New vMon.SeznamZOPozadavekType
        pozadavek.IC = New SubjektICOType

        With pozadavek
            .IC.Value = IcoUcetniJednotky
            Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Seznam_registrovaných_ZO)
            If tmp IsNot Nothing Then
                odpoved = tmp.Item
            End If
            Return odpoved.Radek
        End With
    End Function

    ''' <summary>
    ''' The request object carries no fields of its own, so the envelope header is the only
    ''' information sent with it.
    ''' </summary>
    Public Function DejSeznamPrirazenychUJ() As SeznamPrirazenychUJOdpovedTypeUcetniJednotka()
        Dim odpoved As New vMon.SeznamPrirazenychUJOdpovedType
        Dim pozadavek As New vMon.SeznamPrirazenychUJPozadavekType
        Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Seznam_přiřazených_ÚJ)
        If tmp IsNot Nothing Then
            odpoved = tmp.Item
        End If
        Return odpoved.UcetniJednotka
    End Function

    ''' <summary>
    ''' Only the report date is sent; no ICO list is attached to this request.
    ''' </summary>
    Public Function DejPrehledKrizovychKontrol(ByVal datumVykazu As Date) As KRKPrehledType()
        Dim odpoved As New vMon.StavKRKPrehledOdpovedType
        Dim pozadavek As New vMon.StavKRKPrehledPozadavekType
        pozadavek.DatumVykaz = New DatumVykazType
        pozadavek.DatumVykaz.Value = datumVykazu

        Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Přehled_křížových_kontrol_PAP)
        If tmp IsNot Nothing Then
            odpoved = tmp.Item
        End If
        Return odpoved.KRKPrehled
    End Function


    ''' <summary>
    ''' Combines a report date with one ICO and returns the full response object, including its
    ''' VazbaKontrolni array, to the caller.
    ''' </summary>
    Public Function DejDetailKrizoveKontrolyStav(ByVal datumVykazu As Date, ByVal IC As String) As StavKRKOdpovedType
        Dim odpoved As New vMon.StavKRKOdpovedType
        Dim pozadavek As New vMon.StavKRKPozadavekType
        pozadavek.DatumVykaz = New DatumVykazType

        With pozadavek
            .DatumVykaz.Value = datumVykazu
            .IC = New SubjektICOType
            .IC.Value = IC
            Dim tmp As VMonitorTyp = Me.OdeslatPozadavekVMonitor(pozadavek, VMonitor.ESluzbaVMonitor.Detail_křížové_kontroly_PAP)
            If tmp IsNot Nothing Then
                odpoved = tmp.Item
            End If
            Return odpoved
        End With
    End Function

#Region "TestMode"
    ''' <summary>
    ''' Builds a one-row response with fixed text values and Now as the deadline, without any
    ''' network call.
    ''' </summary>
    Private Function DejPrehledZpracovani_TestMode() As PrehledZpracovaniOdpovedTypeRadek()
        Dim odpoved As New vMon.PrehledZpracovaniOdpovedType
        odpoved.Radek = New vMon.PrehledZpracovaniOdpovedTypeRadek(0) {}

        With odpoved
            odpoved.Radek(0) = New vMon.PrehledZpracovaniOdpovedTypeRadek()
            Dim radek As vMon.PrehledZpracovaniOdpovedTypeRadek = odpoved.Radek(0)
            radek.IC = New SubjektICOType
            radek.IC.Value = "111112"
            radek.TypDatoveZpravy = New TypDatoveZpravyType
            radek.TypDatoveZpravy.Value = "Typ_TEST"
            radek.VykazStav = New StavJednoduchyType
            radek.VykazStav.Value = "Stav_TEST"
            radek.VykazTermin = New DatumXMLOmezenyRozsahType
            radek.VykazTermin.Value = Now
        End With

        Return odpoved.Radek
    End Function
#End Region
    ''' <summary>
    ''' Fills every field of a single delivered-report row with marker text and the current time as
    ''' the receipt date.
    ''' </summary>
    Private Function DejSeznamDorucenychVykazu_TestMode() As SeznamVykazuOdpovedTypeRadek()
        Dim odpoved As New vMon.SeznamVykazuOdpovedType
        odpoved.Radek = New vMon.SeznamVykazuOdpovedTypeRadek(0) {}
        With odpoved
            odpoved.Radek(0) = New vMon.SeznamVykazuOdpovedTypeRadek()
            Dim radek As vMon.SeznamVykazuOdpovedTypeRadek = odpoved.Radek(0)
            radek.IC = New SubjektICOType
            radek.IC.Value = "111112"
            radek.StavId = New StavIdType
            radek.StavId.Value = "StavId_TEST"
            radek.TransactionId = New MessageIdType1
            radek.TransactionId.Value = "TransactionId_TEST"
            radek.TypDatoveZpravy = New TypDatoveZpravyType
            radek.TypDatoveZpravy.Value = "TypDatoveZpravy_TEST"
            radek.UcetniJednotkaNazev = New TextType
            radek.UcetniJednotkaNazev.Value = "UcetniJednotkaNazev_TEST"
            radek.VykazDatumPrijeti = New DatumCasType
            radek.VykazDatumPrijeti.Value = Now
            radek.VykazStav = New StavJednoduchyType
            radek.VykazStav.Value = "VykazStav_TEST"
            radek.ZodpovednaOsoba = New PersonIdType
            radek.ZodpovednaOsoba.Value = "ZodpovednaOsoba_TEST"
            radek.ZpravaId = New MessageIdType1
            radek.ZpravaId.Value = "ZpravaId_TEST"
        End With

        Return odpoved.Radek

    End Function
#Region "TestMode"
    ''' <summary>
    ''' Returns one processing-state message holding a single detail record, with every text field
    ''' set to a marker value.
    ''' </summary>
    Private Function DejStavovouZpravu_TestMode() As StavZpracovaniType
        Dim odpoved = New vMon.StavZpracovaniType
        Dim DetailZpracovani As vMon.DetailZpracovaniType() = New vMon.DetailZpracovaniType(0) {}
        DetailZpracovani(0) = New vMon.DetailZpracovaniType()

        With odpoved
            With DetailZpracovani(0)
                .Komponenta = New IdentifikatorType
                .Komponenta.Value = "Komponenta_TEST"
                .Timestamp = New DatumCasType
                .Timestamp.Value = Now
                .ZaznamText = New TextType
                .ZaznamText.Value = "ZaznamText_TEST"
                .ZaznamTyp = New vMon.ZaznamTypType
                .ZaznamTyp.Value = "ZaznamTyp_TEST"
            End With
            .DetailyZpracovani = DetailZpracovani
            .RefIdPrenosu = New TransactionIdType
            .RefIdPrenosu.Value = "RefIdPrenosu_TEST"
            .StavId = New StavIdType
            .StavId.Value = "StavId_TEST"
            .StavNazev = New StavNazevType
            .StavNazev.Value = "StavNazev_TEST"
            .StavPopis = New TextType
            .StavPopis.Value = "StavPopis_TEST"
            .StavTyp = New vMon.ZaznamTypType
            .StavTyp.Value = "StavTyp_TEST"
        End With

        Return odpoved
    End Function
#End Region
    ''' <summary>
    ''' Produces one row with a fixed validity range and ZodpovednaOsobaTyp set to Uzivatel.
    ''' </summary>
    Private Function DejSeznamZO_TestMode() As SeznamZOOdpovedTypeRadek()

        Dim odpoved As New vMon.SeznamZOOdpovedType
        odpoved.Radek = New vMon.SeznamZOOdpovedTypeRadek(0) {}
        With odpoved
            odpoved.Radek(0) = New vMon.SeznamZOOdpovedTypeRadek()

            Dim radek As vMon.SeznamZOOdpovedTypeRadek = odpoved.Radek(0)

            radek.PlatnostDo = New DatumType
            radek.PlatnostDo.Value = DateSerial(2016, 12, 31)
            radek.PlatnostOd = New DatumType
            radek.PlatnostOd.Value = DateSerial(2016, 1, 1)
            radek.Poznamka = New TextType
            radek.Poznamka.Value = "Poznamka_TEST"
            radek.ZodpovednaOsoba = New PersonIdType
            radek.ZodpovednaOsoba.Value = "ZodpovednaOsoba_TEST"
            radek.ZodpovednaOsobaJmeno = New TextType
            radek.ZodpovednaOsobaJmeno.Value = "Pokusovič Testoslav"
            radek.ZodpovednaOsobaTyp = ZodpovednaOsobaTypType.Uzivatel

        End With

        Return odpoved.Radek
    End Function
#Region "TestMode"
    ''' <summary>
    ''' Returns two entries. The second sets ZodpovednaOsobaTypSpecified to False, so XML
    ''' serialization treats its ZodpovednaOsobaTyp as absent while the first entry keeps Uzivatel.
    ''' </summary>
    Private Function DejSeznamPrirazenychUJ_TestMode() As SeznamPrirazenychUJOdpovedTypeUcetniJednotka()
        Dim odpoved As New vMon.SeznamPrirazenychUJOdpovedType
        odpoved.UcetniJednotka = New vMon.SeznamPrirazenychUJOdpovedTypeUcetniJednotka(1) {}
        With odpoved
            odpoved.UcetniJednotka(0) = New vMon.SeznamPrirazenychUJOdpovedTypeUcetniJednotka()

            Dim ucetniJednotka As vMon.SeznamPrirazenychUJOdpovedTypeUcetniJednotka = odpoved.UcetniJednotka(0)
            ucetniJednotka.IC = New SubjektICOType
            ucetniJednotka.IC.Value = "111112"
            ucetniJednotka.UcetniJednotkaNazev = New TextType
            ucetniJednotka.UcetniJednotkaNazev.Value = "UcetniJednotkaNazev_TEST"
            ucetniJednotka.ZodpovednaOsobaTyp = ZodpovednaOsobaTypType.Uzivatel
            ucetniJednotka.ZodpovednaOsobaTypSpecified = True

            odpoved.UcetniJednotka(1) = New vMon.SeznamPrirazenychUJOdpovedTypeUcetniJednotka()

            Dim ucetniJednotka1 As vMon.SeznamPrirazenychUJOdpovedTypeUcetniJednotka = odpoved.UcetniJednotka(1)
            ucetniJednotka1.IC = New SubjektICOType
            ucetniJednotka1.IC.Value = "111112"
            ucetniJednotka1.UcetniJednotkaNazev = New TextType
            ucetniJednotka1.UcetniJednotkaNazev.Value = "UcetniJednotkaNazev_TEST"
            ucetniJednotka1.ZodpovednaOsobaTypSpecified = False

        End With

        Return odpoved.UcetniJednotka
    End Function
#End Region
    ''' <summary>
    ''' Builds a single overview row with Now as the check date and a marker state.
    ''' </summary>
    Private Function DejPrehledKrizovychKontrol_TestMode() As KRKPrehledType()
        Dim odpoved As New vMon.StavKRKPrehledOdpovedType
        odpoved.KRKPrehled = New vMon.KRKPrehledType(0) {}
        With odpoved
            odpoved.KRKPrehled(0) = New vMon.KRKPrehledType

            Dim KRKPrehled As vMon.KRKPrehledType = odpoved.KRKPrehled(0)
            KRKPrehled.IC = New SubjektICOType
            KRKPrehled.IC.Value = "111112"
            KRKPrehled.KontrolaDatum = New DatumXMLOmezenyRozsahType
            KRKPrehled.KontrolaDatum.Value = Now
            KRKPrehled.KontrolaStav = New StavKRKType
            KRKPrehled.KontrolaStav.Value = "KontrolaStav_TEST"
            KRKPrehled.UcetniJednotkaNazev = New TextType
            KRKPrehled.UcetniJednotkaNazev.Value = "UcetniJednotkaNazev_TEST"

        End With

        Return odpoved.KRKPrehled
    End Function
#Region "TestMode"
    ''' <summary>
    ''' CastkaRozdil is assigned directly and is not computed from LevaStranaCastka and
    ''' PravaStranaCastka. The detail holds exactly one control link.
    ''' </summary>
    Private Function DejDetailKrizoveKontrolyStav_TestMode() As StavKRKOdpovedType
        Dim odpoved As New vMon.StavKRKOdpovedType
        odpoved.KontrolaDatum = New DatumXMLOmezenyRozsahType
        odpoved.KontrolaDatum.Value = Now
        odpoved.Popis = New TextType
        odpoved.Popis.Value = "Popis_TEST"
        odpoved.VazbaKontrolni = New vMon.VazbaKontrolniType(0) {}

        With odpoved
            odpoved.VazbaKontrolni(0) = New vMon.VazbaKontrolniType

            Dim vazbaKontrolni As vMon.VazbaKontrolniType = odpoved.VazbaKontrolni(0)
            vazbaKontrolni.CastkaRozdil = New FinancniCastkaType
            vazbaKontrolni.CastkaRozdil.Value = CDec(-1111)
            vazbaKontrolni.KontrolaPopis = New TextType
            vazbaKontrolni.KontrolaPopis.Value = "KontrolaPopis_TEST"
            vazbaKontrolni.KontrolaStav = New StavKRKType
            vazbaKontrolni.KontrolaStav.Value = "KontrolaStav_TEST"
            vazbaKontrolni.KRKId = New IdentifikatorType
            vazbaKontrolni.KRKId.Value = "KRKId_TEST"
            vazbaKontrolni.LevaStranaCastka = New FinancniCastkaType
            vazbaKontrolni.LevaStranaCastka.Value = CDec(8888)
            vazbaKontrolni.LevaStranaIC = New SubjektICOType
            vazbaKontrolni.LevaStranaIC.Value = "111112"
            vazbaKontrolni.LevaStranaNazev = New TextType
            vazbaKontrolni.LevaStranaNazev.Value = "Rozpočtová organizace"
            vazbaKontrolni.LevaStranaPopis = New TextType
            vazbaKontrolni.LevaStranaPopis.Value = "LevaStranaPopis_TEST"
            vazbaKontrolni.PravaStranaCastka = New FinancniCastkaType
            vazbaKontrolni.PravaStranaCastka.Value = CDec(9999)
            vazbaKontrolni.PravaStranaIC = New SubjektICOType
            vazbaKontrolni.PravaStranaIC.Value = "70155861"
            vazbaKontrolni.PravaStranaNazev = New TextType
            vazbaKontrolni.PravaStranaNazev.Value = "Příspěvková organizace ÚSC"
            vazbaKontrolni.PravaStranaPopis = New TextType
            vazbaKontrolni.PravaStranaPopis.Value = "PravaStranaPopis_TEST"

        End With

        Return odpoved
    End Function
#End Region

    ''' <summary>
    ''' Rows keep the order of the service array, and any exception from the request propagates
    ''' unchanged.
    ''' </summary>
    Public Function DejPrehledZpracovaniList(ByVal vDatumVykazu As Date, ByVal seznamIc As List(Of String)) As VMonPrehledZpracovaniOdpovedValuesList
        Dim seznam As New VMonPrehledZpracovaniOdpovedValuesList
        Dim pole = Me.DejPrehledZpracovani(vDatumVykazu, seznamIc)
        Dim radek As VMonPrehledZpracovaniOdpovedValues = Nothing
        ' An empty array or Nothing gives an empty list.
        For Each p In If(pole, New PrehledZpracovaniOdpovedTypeRadek() {})
            radek = New VMonPrehledZpracovaniOdpovedValues(p)
            seznam.Add(radek)
        Next
        Return seznam
    End Function

    ''' <summary>
    ''' Converts each delivered-report row into VMonSeznamVykazuOdpovedValues. A Nothing array is
    ''' handled the same way as in DejPrehledZpracovaniList.
    ''' </summary>
    Public Function DejSeznamDorucenychVykazuList(ByVal vDatumVykazu As Date, ByVal seznamIc As List(Of String)) As VMonSeznamVykazuOdpovedValuesList
        Dim seznam As New VMonSeznamVykazuOdpovedValuesList
        Dim pole = Me.DejSeznamDorucenychVykazu(vDatumVykazu, seznamIc)
        Dim radek As VMonSeznamVykazuOdpovedValues = Nothing
        For Each p In If(pole, New SeznamVykazuOdpovedTypeRadek() {})
            radek = New VMonSeznamVykazuOdpovedValues(p)
            seznam.Add(radek)
        Next
        Return seznam
    End Function

    ''' <summary>
    ''' Wraps the ZO rows for one ICO. A reply without rows yields an empty list rather than
    ''' Nothing.
    ''' </summary>
    Public Function DejSeznamZOList(IcoUcetniJednotky As String) As VMonSeznamZOOdpovedValuesList
        Dim seznam As New VMonSeznamZOOdpovedValuesList
        Dim pole = Me.DejSeznamZO(IcoUcetniJednotky)
        Dim radek As VMonSeznamZOOdpovedValues = Nothing
        For Each p In If(pole, New SeznamZOOdpovedTypeRadek() {})
            radek = New VMonSeznamZOOdpovedValues(p)
            seznam.Add(radek)
        Next
        Return seznam
    End Function

    ''' <summary>
    ''' Builds the values list from DejSeznamPrirazenychUJ. An array that is Nothing is replaced by
    ''' an empty array before the loop.
    ''' </summary>
    Public Function DejSeznamPrirazenychUJList() As VMonSeznamPrirazenychUJOdpovedValuesList
        Dim seznam As New VMonSeznamPrirazenychUJOdpovedValuesList
        Dim pole = Me.DejSeznamPrirazenychUJ()
        Dim radek As VMonSeznamPrirazenychUJOdpovedValues = Nothing
        For Each p In If(pole, New SeznamPrirazenychUJOdpovedTypeUcetniJednotka() {})
            radek = New VMonSeznamPrirazenychUJOdpovedValues(p)
            seznam.Add(radek)
        Next
        Return seznam
    End Function

    ''' <summary>
    ''' Collects the cross-check overview rows for the date into VMonKRKPrehledValuesList, one value
    ''' object per row.
    ''' </summary>
    Public Function DejPrehledKrizovychKontrolList(ByVal datumVykazu As Date) As VMonKRKPrehledValuesList
        Dim seznam As New VMonKRKPrehledValuesList
        Dim pole = Me.DejPrehledKrizovychKontrol(datumVykazu)
        Dim radek As VMonKRKPrehledValues = Nothing
        For Each p In If(pole, New KRKPrehledType() {})
            radek = New VMonKRKPrehledValues(p)
            seznam.Add(radek)
        Next
        Return seznam
    End Function

    ''' <summary>
    ''' Passes the response straight to the values constructor. When the service returns no
    ''' VMonitorTyp, that constructor receives the fresh empty object from
    ''' DejDetailKrizoveKontrolyStav.
    ''' </summary>
    Public Function DejDetailKrizoveKontrolyStavVal(ByVal datumVykazu As Date, ByVal IC As String) As VMonStavKRKOdpovedValues
        Dim radek As StavKRKOdpovedType = Me.DejDetailKrizoveKontrolyStav(datumVykazu, IC)
        Dim ret As New VMonStavKRKOdpovedValues(radek)
        Return ret
    End Function

    ''' <summary>
    ''' Wraps the state of one message. Exceptions from the service call reach the caller unchanged.
    ''' </summary>
    Public Function DejStavovouZpravuVal(ZpravaId As String) As VMonStavZpracovaniValues
        Dim radek As StavZpracovaniType = Me.DejStavovouZpravu(ZpravaId)
        Dim ret As New VMonStavZpracovaniValues(radek)
        Return ret
    End Function

End Class
