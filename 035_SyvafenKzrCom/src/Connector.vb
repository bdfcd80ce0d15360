' Wraps two WCF clients behind a COM-visible class: an AuthServiceClient reached at the IDM URL
' and a FactoryClient reached at the KZR URL. Initialize stores both URLs and probes them through
' ZjistitStavSluzby, which checks IDM first and tries KZR only after IDM answers. Every later call
' builds a fresh client from dejBasicHttpBinding and the stored URL, then disposes it at the end
' of its Using block. Replies are converted into this library's own types. Authentication yields a
' PrihlasovaciToken, and each later call passes on its IDM or KZR token part. Most calls turn
' exceptions into an error Status instead of throwing.
Imports Syvafen.KzrCom.srKzr
Imports Syvafen.KzrCom.srIdm
Imports System.ServiceModel

''' <summary>
''' The three GUID constants give the COM class, its interface and its event interface fixed
''' identities. COM clients bind to these values, so changing any of them breaks existing
''' registrations.
''' </summary>
<ComClass(Connector.ClassId, Connector.InterfaceId, Connector.EventsId)>
Public Class Connector

    Public Const ClassId As String = "9f65b427-98d3-4d3d-ad8e-ab67334baeed"
    Public Const InterfaceId As String = "3058dd51-c412-4e1c-bb92-af485e6cf391"
    Public Const EventsId As String = "b9b4bacb-a369-440b-bd0f-5851006ca5b4"

    ''' <summary>
    ''' Endpoint URLs set by Initialize and read by every service call. Until Initialize runs they
    ''' are Nothing, which the `= ""` tests in ZjistitStavSluzby treat like an empty string.
    ''' </summary>
    Private _urlKzr As String
    Private _urlIdm As String
    ''' <summary>
    ''' Connection states returned by Initialize and ZjistitStavSluzby. PripojenoPouzeIDM also gates
    ''' the KZR probe: KZR is tried only when the IDM probe reaches this state, and a successful KZR
    ''' probe then moves it on to PripojenoIDMaKZR.
    ''' </summary>
    Public Enum EStavSluzby

        Neinicializovano = 0
        ChybaPripojeniIDM = 1
        ChybaPripojeniKZR = 2
        PripojenoPouzeIDM = 3
        PripojenoIDMaKZR = 4
    End Enum
    ''' <summary>
    ''' Starts unconnected; the URLs stay unset until Initialize is called.
    ''' </summary>
    Public Sub New()
        _Initialized = False
    End Sub

    ''' <summary>
    ''' True only after a KZR probe in ZjistitStavSluzby has returned service info. Nothing in this
    ''' class sets it back to False afterwards, not even a later failed probe.
    ''' </summary>
    Public ReadOnly Property Initialized As Boolean
        Get
            Return _Initialized
        End Get
    End Property

    Private _Initialized As Boolean

    ''' <summary>
    ''' Only stores the two URLs and returns True. No service is contacted here, so the result of
    ''' Initialize comes from ZjistitStavSluzby.
    ''' </summary>
    Private Function InitializeAndVerifyWs(urlKzr As String, urlIdm As String) As Boolean
        _urlIdm = urlIdm
        _urlKzr = urlKzr
        Return True
    End Function


    ''' <summary>
    ''' Builds the binding used by every client in this class from two settings read through
    ''' Funkce.CtiSpolReg, with "5" and "64" passed alongside the keys. It is called once per
    ''' client, so each service call reads the settings again.
    ''' </summary>
    Private Function dejBasicHttpBinding() As BasicHttpBinding
        Dim output As BasicHttpBinding = New BasicHttpBinding
        Dim IntTimeOut As Int16
        Dim intMaxReceivedMessageSize As Integer
        Dim textCteni As String

        textCteni = Funkce.CtiSpolReg("SendTimeout", "5", "KzrCom")
        ' Val parses the leading number of the text and yields 0 for text that starts with no
        ' digits. The Double result is narrowed to Int16, so a value above 32767 throws an
        ' overflow here, before the clamp below is reached.
        IntTimeOut = Val(textCteni)

        textCteni = Funkce.CtiSpolReg("MaxMessageSizeKB", "64", "KzrCom")
        intMaxReceivedMessageSize = Val(textCteni)

        ' Keeps the timeout within 1 to 30 minutes: "0" or unparsable text becomes 1, "45" becomes
        ' 30, and "5" stays 5.
        If IntTimeOut = 0 Then IntTimeOut = 1
        If IntTimeOut > 30 Then IntTimeOut = 30

        ' The constructor takes hours, minutes and seconds, so the setting is read as minutes; a
        ' value of 5 gives a five-minute send timeout.
        output.SendTimeout = New TimeSpan(0, IntTimeOut, 0)
        ' The setting is in kilobytes. For example, "64" becomes 64 * 1024 = 65536 bytes, the
        ' largest reply the client will accept.
        output.MaxReceivedMessageSize = intMaxReceivedMessageSize * 1024

        Return output
    End Function
    ''' <summary>
    ''' Funkce nastaví IP adresu na webové služby IDM a KZR
    ''' </summary>
    ''' <param name="UrlKzr">Internetová adresa webové služby KZR</param>
    ''' <param name="UrlIdm">Internetová adresa webové služby IDM</param>
    ''' <returns>Funkce vrací stav připojení k webovým službám</returns>
    Public Function Initialize(UrlKzr As String, UrlIdm As String) As EStavSluzby

        ' Returns the state ZjistitStavSluzby reports for the URLs just stored. Calling Initialize
        ' again with other URLs replaces both, but does not clear the Initialized flag.
        Dim status As EStavSluzby

        If InitializeAndVerifyWs(UrlKzr, UrlIdm) Then
            status = ZjistitStavSluzby()
        Else
            status = EStavSluzby.Neinicializovano
        End If

        Return status
    End Function

    ''' <summary>
    ''' Probes IDM, then KZR, each by asking the service for its ServiceInfo and treating a
    ''' non-Nothing reply as connected. The first failure returns at once: an IDM exception gives
    ''' ChybaPripojeniIDM without touching KZR, and a KZR exception gives ChybaPripojeniKZR. Can be
    ''' called again later to recheck the stored URLs.
    ''' </summary>
    Public Function ZjistitStavSluzby() As EStavSluzby

        Dim status As EStavSluzby = EStavSluzby.Neinicializovano

        ' An empty or unset IDM URL skips both probes, because the KZR probe below requires the
        ' IDM state. The result is then Neinicializovano.
        If Not _urlIdm = "" Then
            Try
                ' Each probe builds its own client and binding and disposes the client when the
                ' Using block ends.
                Using ws As New AuthServiceClient(dejBasicHttpBinding, New EndpointAddress(_urlIdm))
                    Dim ServiceInfo As srIdm.ServiceInfoStatus
                    ServiceInfo = ws.ServiceInfo
                    ' A reply of Nothing without an exception leaves the state at
                    ' Neinicializovano, which also blocks the KZR probe.
                    If Not ServiceInfo Is Nothing Then
                        status = EStavSluzby.PripojenoPouzeIDM
                    End If
                End Using
            Catch ex As Exception
                ' Returning here keeps the KZR probe from running, so an IDM failure is reported
                ' whether or not KZR is reachable.
                status = EStavSluzby.ChybaPripojeniIDM
                Return status
            End Try
        End If

        ' VB's `And` evaluates both operands. The KZR probe still runs only when the URL is set
        ' and IDM has already answered; with an empty KZR URL the result stays PripojenoPouzeIDM.
        If Not _urlKzr = "" And status = EStavSluzby.PripojenoPouzeIDM Then
            Try
                Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                    Dim ServiceInfo As srKzr.ServiceInfoStatus
                    ServiceInfo = ws.ServiceInfo
                    If Not ServiceInfo Is Nothing Then
                        status = EStavSluzby.PripojenoIDMaKZR
                        ' The only place in the class where the Initialized flag is set.
                        _Initialized = True
                    End If
                End Using
            Catch ex As Exception
                ' An exception here replaces the IDM success state, so the caller sees only the
                ' KZR failure.
                status = EStavSluzby.ChybaPripojeniKZR
                Return status
            End Try
        End If

        ' Possible results at this point: PripojenoIDMaKZR on full success; PripojenoPouzeIDM when
        ' KZR has no URL or returned Nothing; or Neinicializovano when IDM had no URL or returned
        ' Nothing.
        Return status
    End Function
    ''' <summary>
    ''' Funkce vrací verze komponent ve kterých je klient připojen k webovým službám IDM a KZR.
    ''' </summary>
    Public Function ServiceInfo() As String
        ' Builds a text of "Připojeno k: " followed by one line with the IDM component's name and
        ' version and one line with the KZR component's. There is no Try, so a failure of either
        ' service reaches the caller as an exception, and the KZR call runs only after the IDM
        ' call succeeded.
        Dim text As String = ""

        Using ws As New AuthServiceClient(dejBasicHttpBinding, New EndpointAddress(_urlIdm))
            Dim info As srIdm.ServiceInfoStatus
            info = ws.ServiceInfo
            text = "Připojeno k: " & vbCrLf &
                info.NazevKomponenty & " " & info.VerzeKomponenty
        End Using

        Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
            Dim info As srKzr.ServiceInfoStatus
            info = ws.ServiceInfo
            text = text &
                vbCrLf &
                info.NazevKomponenty & " " & info.VerzeKomponenty
        End Using

        Return text
    End Function

    ''' <summary>
    ''' Sends the credentials to the IDM service and wraps its reply in a PrihlasovaciToken. Later
    ''' calls pass that token back through DejTokenIdm or DejTokenKzr. Exceptions from the service
    ''' are not caught here.
    ''' </summary>
    Public Function AutentizacePodleJmenaHesla(jmeno As String, heslo As String, kodAis As Integer) As PrihlasovaciToken
        Using ws As New AuthServiceClient(dejBasicHttpBinding, New EndpointAddress(_urlIdm))
            Return New PrihlasovaciToken(ws.AutentizacePodleJmenaHesla(jmeno, heslo, kodAis))
        End Using
    End Function

    ''' <summary>
    ''' Same as AutentizacePodleJmenaHesla, but authenticates by domain and domain login through the
    ''' service's AutentizacePodleActiveDir operation.
    ''' </summary>
    Public Function AutentizacePodleDomenovehoJmena(domena As String, domenovyLogin As String, kodAis As Integer) As PrihlasovaciToken
        Using ws As New AuthServiceClient(dejBasicHttpBinding, New EndpointAddress(_urlIdm))
            Return New PrihlasovaciToken(ws.AutentizacePodleActiveDir(domena, domenovyLogin, kodAis))
        End Using
    End Function

    ''' <summary>
    ''' Asks IDM to authorise one access using the token from an earlier authentication, and wraps
    ''' the answer in an AutorizacniToken. The two enums are cast by their underlying numbers to the
    ''' service's enRegistr and enTypPristupu, so their member values must stay aligned with those
    ''' service types.
    ''' </summary>
    Public Function AutentizaceOpravneni(pt As PrihlasovaciToken, registr As Enums.ERegistr, typPristupu As Enums.ETypPristupu, kodAplikace As String, kodAgendy As String, kodCinnosti As String, duvodPristupu As String) As AutorizacniToken
        Using ws As New AuthServiceClient(dejBasicHttpBinding, New EndpointAddress(_urlIdm))
            Return New AutorizacniToken(ws.AutorizaceOpravneni(pt.DejTokenIdm, CType(registr, srIdm.enRegistr), CType(typPristupu, srIdm.enTypPristupu), kodAplikace, kodAgendy, kodCinnosti, duvodPristupu))
        End Using
    End Function

    ''' <summary>
    ''' Unlike most calls in this class, returns its outcome inside the IszrStatus itself rather
    ''' than through a ByRef Status.
    ''' </summary>
    Public Function DejStavSluzebISZR(pt As PrihlasovaciToken, kodAgendy As String, kodCinnosti As String) As IszrStatus
        Dim output As IszrStatus = Nothing
        Dim odpoved As srIdm.ISZRStatus = Nothing
        Try
            Using ws As New AuthServiceClient(dejBasicHttpBinding, New EndpointAddress(_urlIdm))
                odpoved = ws.DejStavSluzebISZR(pt.DejTokenIdm, kodAgendy, kodCinnosti)
            End Using
        Catch ex As Exception
            ' The exception text becomes the message and False the second argument, so the caller
            ' gets a status object rather than an exception.
            output = New IszrStatus("Chyba při čtení webové služby: " & ex.ToString, False)
        End Try
        ' Checked after the Try, so any reply replaces the output. If the call succeeded but
        ' returned Nothing, the method returns Nothing.
        If Not odpoved Is Nothing Then output = New IszrStatus(odpoved)

        Return output
    End Function

    ''' <summary>
    ''' Reads one ROB person by AIFO from KZR, always flagging the read with
    ''' enPriznakVyuziti.Vyuziti. Errors are reported in the returned RobOsoba's Status, not by
    ''' exception or ByRef argument.
    ''' </summary>
    Public Function RobCtiAIFO(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, aifo As String) As RobOsoba
        Dim odpoved As srKzr.RobNetOsoba = Nothing
        ' Created up front so the Catch block has an object to put the error status on.
        Dim output As New RobOsoba
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                ' New Guid(aifo) runs inside the Try, so an AIFO string that is not a valid Guid
                ' ends up as a ChybaWeboveSluzby status, like any service failure.
                odpoved = ws.RobCtiAIFO(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, New Guid(aifo), enPriznakVyuziti.Vyuziti)
                output = New RobOsoba(odpoved)
            End Using
        Catch ex As Exception
            ' If the RobOsoba conversion itself threw, output is still the empty object created
            ' above, so only the error status is set on it.
            output.Status.Nastavit("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby, 0)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Searches ROB persons by address and person filters, returning an array and passing the
    ''' status back through the ByRef argument. The address filter may be Nothing and is then sent
    ''' as Nothing. The person filter is used without a check, so Nothing there ends as an error
    ''' status.
    ''' </summary>
    Public Function RobCtiPodleUdaju(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, adresaFiltr As RuianAdresaFiltr, osobaFiltr As RobOsobaFiltr, ByRef status As Status) As RobOsoba()
        ' Starts as an empty array so the caller never gets Nothing; on failure or an empty reply
        ' the result has length 0.
        Dim output As RobOsoba() = {}
        Dim odpoved As RobNETOsobaSeznam = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                Dim adresaFiltrSluzby As RuianNetAdresaFiltr = Nothing

                If Not adresaFiltr Is Nothing Then
                    adresaFiltrSluzby = adresaFiltr.DejAdresaFiltr
                End If
                odpoved = ws.RobCtiPodleUdaju(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresaFiltrSluzby, osobaFiltr.DejOsobaFiltr)
            End Using
        Catch ex As Exception
            ' After an exception odpoved stays Nothing, so the block below is skipped and this
            ' error status is what the caller sees.
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        ' A reply replaces status with the service's own status, even when that status reports an
        ' error. Persons are copied only when the list exists; for example, a list of three
        ' RobNetOsoba gives ReDim output(2), filled at indexes 0 to 2.
        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RobNetOsoba In .SeznamOsob
                        output(i) = New RobOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Same flow as RobCtiPodleUdaju, but the address is given by its address-point code instead of
    ''' an address filter.
    ''' </summary>
    Public Function RobCtiPodleUdajuFOsAdresou(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, adresniMistoKod As Integer, osobaFiltr As RobOsobaFiltr, ByRef status As Status) As RobOsoba()
        Dim output As RobOsoba() = {}
        Dim odpoved As RobNETOsobaSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RobCtiPodleUdajuFOsAdresou(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, osobaFiltr.DejOsobaFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RobNetOsoba In .SeznamOsob
                        output(i) = New RobOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Same as RobCtiAIFO, but calls the service's RobCtiAIFO2 operation.
    ''' </summary>
    Public Function RobCtiAIFO2(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, aifo As String) As RobOsoba
        Dim odpoved As srKzr.RobNetOsoba = Nothing
        Dim output As New RobOsoba
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RobCtiAIFO2(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, New Guid(aifo), enPriznakVyuziti.Vyuziti)
                output = New RobOsoba(odpoved)
            End Using
        Catch ex As Exception
            output.Status.Nastavit("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby, 0)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Same as RobCtiPodleUdaju, but calls the service's RobCtiPodleUdaju2 operation.
    ''' </summary>
    Public Function RobCtiPodleUdaju2(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, adresaFiltr As RuianAdresaFiltr, osobaFiltr As RobOsobaFiltr, ByRef status As Status) As RobOsoba()
        Dim output As RobOsoba() = {}
        Dim odpoved As RobNETOsobaSeznam = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                Dim adresaFiltrSluzby As RuianNetAdresaFiltr = Nothing

                If Not adresaFiltr Is Nothing Then
                    adresaFiltrSluzby = adresaFiltr.DejAdresaFiltr
                End If
                odpoved = ws.RobCtiPodleUdaju2(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresaFiltrSluzby, osobaFiltr.DejOsobaFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RobNetOsoba In .SeznamOsob
                        output(i) = New RobOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Same as RobCtiPodleUdajuFOsAdresou, but calls RobCtiPodleUdajuFOsAdresou2.
    ''' </summary>
    Public Function RobCtiPodleUdajuFOsAdresou2(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, adresniMistoKod As Integer, osobaFiltr As RobOsobaFiltr, ByRef status As Status) As RobOsoba()
        Dim output As RobOsoba() = {}
        Dim odpoved As RobNETOsobaSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RobCtiPodleUdajuFOsAdresou2(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, osobaFiltr.DejOsobaFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RobNetOsoba In .SeznamOsob
                        output(i) = New RobOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Služba vrací osoby, které byly v období od – do converzi do registru ROB změněny.
    ''' </summary>
    Public Function RobCtiSeznamZmen(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, datumNotifikaceOd As Date, datumNotifikaceDo As Date, ByRef status As Status) As RobOsoba()
        ' Returns the persons changed between the two notification dates. Status handling and the
        ' empty-array result follow RobCtiPodleUdaju.
        Dim output As RobOsoba() = {}
        Dim odpoved As RobNETOsobaSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RobCtiSeznamZmen(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RobNetOsoba In .SeznamOsob
                        output(i) = New RobOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    'Služba vrací datum a čas své aktualizace dat ROB z LU
    Public Function RobDejDatumAktualizaceLU(pt As PrihlasovaciToken, ByRef status As Status) As Date
        ' Nothing for a Date is the language default, midnight on 1 January 0001, and that is what
        ' the caller gets when no reply arrives. Status then holds the error text from the Catch,
        ' or keeps the caller's value if the service returned Nothing without an error.
        Dim output As Date = Nothing
        Dim odpoved As RuianDatum = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RobDejDatumAktualizaceLU(pt.DejTokenKzr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                output = .Datum
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Služba vrací historické osoby, jejichž AIFO je v registru ROB neplatné
    ''' </summary>
    Public Function RobCtiSeznamNeplatneAifo(pt As PrihlasovaciToken, ais As Integer, agenda As String, datumOd As Date, datumDo As Date, ByRef status As Status) As RobHistorickeAifo()
        ' Lists historic AIFO records for AIS number ais and the agenda within the given date
        ' range, each wrapped in a RobHistorickeAifo. Errors and empty results follow the same
        ' pattern as the person searches.
        Dim output As RobHistorickeAifo() = {}
        Dim odpoved As RobHistorickeAifoSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RobCtiSeznamNeplatneAifo(pt.DejTokenKzr, ais, agenda, datumOd, datumDo)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .Seznam Is Nothing Then
                    ReDim output(.Seznam.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RobNetHistorickeAifo In .Seznam
                        output(i) = New RobHistorickeAifo(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Searches address points with an address filter. Unlike RobCtiPodleUdaju, the filter is not
    ''' checked for Nothing. Its conversion runs inside the Try, so a missing filter ends as a
    ''' ChybaWeboveSluzby status and an empty array.
    ''' </summary>
    Public Function RuianVyhledejAdresniMisto(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, kodAplikace As String, adresaFiltr As RuianAdresaFiltr, ByRef status As Status) As RuianAdresa()
        Dim output As RuianAdresa() = {}
        Dim odpoved As RuianNETAdresaSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianVyhledejPrvekAdresniMisto(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresaFiltr.DejAdresaFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.SeznamAdres Is Nothing Then
                    ReDim output(.SeznamAdres.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetAdresa In .SeznamAdres
                        output(i) = New RuianAdresa(adresa)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Reads one address point by its id in the requested format. The format enum is cast by number
    ''' to the service's enFormatAdresy, so the two enums must keep matching values. Errors are
    ''' placed in the returned object's Status.
    ''' </summary>
    Public Function RuianCtiAdresniMisto(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, kodAplikace As String,
                                         idAdresnihoMista As Integer, formatAdresy As RuianAdresa.EFormatAdresy) As RuianAdresa
        Dim output As RuianAdresa = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New RuianAdresa(ws.RuianCtiPrvekAdresniMisto(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, idAdresnihoMista, CType(formatAdresy, enFormatAdresy), kodAplikace, jePozadovanOnlinePristup))
            End Using
        Catch ex As Exception
            ' The object is created only here, because output is Nothing until a successful
            ' conversion.
            output = New RuianAdresa()
            output.Status.Nastavit("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby, 0)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Searches RuianObec records with the filter's converted form; unlike the address searches, no
    ''' application code is sent. A reply's status always replaces the caller's status, and a
    ''' missing list yields an empty array.
    ''' </summary>
    Public Function RuianVyhledejObec(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, obecFiltr As RuianObecFiltr, ByRef status As Status) As RuianObec()
        Dim output As RuianObec() = {}
        Dim odpoved As RuianNetObecSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianVyhledejPrvekObec(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, jePozadovanOnlinePristup, obecFiltr.DejObecFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.Seznam Is Nothing Then
                    ReDim output(.Seznam.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetObec In .Seznam
                        output(i) = New RuianObec(adresa)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Same pattern as RuianVyhledejObec, for RuianCastObce records.
    ''' </summary>
    Public Function RuianVyhledejCastObce(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, castObceFiltr As RuianCastObceFiltr, ByRef status As Status) As RuianCastObce()
        Dim output As RuianCastObce() = {}
        Dim odpoved As RuianNetCastObceSeznam = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianVyhledejPrvekCastObce(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, jePozadovanOnlinePristup, castObceFiltr.DejCastObceFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.Seznam Is Nothing Then
                    ReDim output(.Seznam.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetCastObce In .Seznam
                        output(i) = New RuianCastObce(adresa)
                        i += 1
                    Next
                End If
            End With
        End If

        Return output
    End Function

    ''' <summary>
    ''' Same pattern as RuianVyhledejObec, for RuianMOMC records.
    ''' </summary>
    Public Function RuianVyhledejMOMC(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, momcFiltr As RuianMOMCfiltr, ByRef status As Status) As RuianMOMC()
        Dim output As RuianMOMC() = {}
        Dim odpoved As RuianNetMOMCSeznam = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianVyhledejPrvekMOMC(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, jePozadovanOnlinePristup, momcFiltr.DejMomcFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.Seznam Is Nothing Then
                    ReDim output(.Seznam.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetMOMC In .Seznam
                        output(i) = New RuianMOMC(adresa)
                        i += 1
                    Next
                End If
            End With
        End If

        Return output
    End Function

    ''' <summary>
    ''' Same pattern as RuianVyhledejObec, for RuianOkres records.
    ''' </summary>
    Public Function RuianVyhledejOkres(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, okresFiltr As RuianOkresFiltr, ByRef status As Status) As RuianOkres()
        Dim output As RuianOkres() = {}
        Dim odpoved As RuianNetOkresSeznam = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianVyhledejPrvekOkres(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, jePozadovanOnlinePristup, okresFiltr.DejOkresFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.Seznam Is Nothing Then
                    ReDim output(.Seznam.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetOkres In .Seznam
                        output(i) = New RuianOkres(adresa)
                        i += 1
                    Next
                End If
            End With
        End If

        Return output
    End Function

    ''' <summary>
    ''' Same pattern as RuianVyhledejObec, for RuianUlice records.
    ''' </summary>
    Public Function RuianVyhledejUlice(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, uliceFiltr As RuianUliceFiltr, ByRef status As Status) As RuianUlice()
        Dim output As RuianUlice() = {}
        Dim odpoved As RuianNetUliceSeznam = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianVyhledejPrvekUlice(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, jePozadovanOnlinePristup, uliceFiltr.DejUliceFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.Seznam Is Nothing Then
                    ReDim output(.Seznam.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetUlice In .Seznam
                        output(i) = New RuianUlice(adresa)
                        i += 1
                    Next
                End If
            End With
        End If

        Return output
    End Function

    ''' <summary>
    ''' Mirrors RobDejDatumAktualizaceLU for the RUIAN update date, and likewise returns 1 January
    ''' 0001 when no reply arrives.
    ''' </summary>
    Public Function RuianDejDatumAktualLU(pt As PrihlasovaciToken, ByRef status As Status) As Date
        Dim output As Date = Nothing
        Dim odpoved As RuianDatum = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RuianDejDatumAktualLU(pt.DejTokenKzr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                output = .Datum
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Tato služba vrací seznam adresních míst, která byla na LU aktualizována (od zadaného data).
    ''' </summary>
    ''' <param name="pt">Přihlašovací token</param>
    ''' <param name="datumAktualizaceOd">Vstupní parameter pro výběr - datum od kterého požadujeme adresní místa</param>
    ''' <param name="DatumAktualLU">Atribut v metodě RuianDejDatumAktualLU</param>
    ''' <param name="status">Status</param>
    Public Function RuianDejSeznamAdresnichMistAktualOdData(pt As PrihlasovaciToken, datumAktualizaceOd As Date, okresNazev As String, okresKod As Integer, obecNazev As String, obecKod As Integer, ByRef DatumAktualLU As Date, ByRef status As Status) As RuianAdresa()
        ' Returns the address points updated since datumAktualizaceOd, optionally narrowed by
        ' district and municipality codes and names. The service's own update date is written into
        ' the ByRef DatumAktualLU.
        Dim output As RuianAdresa() = {}
        Dim odpoved As RuianNetAdresaSeznamAktual = Nothing

        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                Dim okres As Integer?
                Dim obec As Integer?
                If okresKod = 0 Then okresKod = 0
                If obecKod = 0 Then obecKod = 0

                ' A code of 0 means no filter: IIf turns it into an empty Integer?, so the service
                ' receives no code. Any other value, say 12, is sent as 12. The names are passed
                ' through unchanged.
                okres = IIf(okresKod = 0, Nothing, okresKod)
                obec = IIf(obecKod = 0, Nothing, obecKod)

                odpoved = ws.RuianDejSeznamAdresnichMistAktualOdData(datumAktualizaceOd, okresNazev, okres, obecNazev, obec, pt.DejTokenKzr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                ' When the reply carries no date, DatumAktualLU is set to MIN_DATE, so any reply
                ' gives the caller a concrete date. Without a reply, DatumAktualLU keeps whatever
                ' the caller passed.
                If .DatumAktual IsNot Nothing Then
                    DatumAktualLU = .DatumAktual
                Else
                    DatumAktualLU = MIN_DATE
                End If
                ' Checks for an empty list as well as a missing one; in both cases output stays
                ' the empty array.
                If Not odpoved.SeznamAdres Is Nothing AndAlso .SeznamAdres.Length > 0 Then
                    ReDim output(.SeznamAdres.Length - 1)
                    Dim i As Integer = 0
                    For Each adresa As RuianNetAdresa In .SeznamAdres
                        output(i) = New RuianAdresa(adresa)
                        i += 1
                    Next
                End If
            End With
        End If

        Return output
    End Function

    ''' <summary>
    ''' Reads one ROS subject by ICO. The usage-flag enum is cast by number to enPriznakVyuziti, so
    ''' both enums must keep matching values. Errors go into the returned object's Status.
    ''' </summary>
    Public Function RosCtiICO(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, kodAplikace As String, ico As Integer, priznakVyuzití As Enums.EPriznakVyuziti) As RosOsoba
        Dim output As RosOsoba = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New RosOsoba(ws.RosCtiICO(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ico, CType(priznakVyuzití, enPriznakVyuziti)))
            End Using
        Catch ex As Exception
            output = New RosOsoba()
            output.Status.Nastavit("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby, 0)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Searches ROS subjects by address and subject filters. There is no Try here: service failures
    ''' and a Nothing filter reach the caller as exceptions, and status changes only when a reply
    ''' arrives.
    ''' </summary>
    Public Function RosCtiPodleUdaju(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, kodAplikace As String, adresaFiltr As RuianAdresaFiltr, osobaFiltr As RosOsobaFiltr, ByRef status As Status) As RosOsoba()
        Dim output As RosOsoba() = {}
        Dim odpoved As RosNetOsobaSeznam
        Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
            odpoved = ws.RosCtiPodleUdaju(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresaFiltr.DejAdresaFiltr, osobaFiltr.DejOsobaFiltr)
        End Using
        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RosNetOsoba In .SeznamOsob
                        output(i) = New RosOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Same as RosCtiPodleUdaju, but the address is given by its address-point code; it likewise
    ''' lets exceptions through.
    ''' </summary>
    Public Function RosCtiPodleUdajuPOsAdresou(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, jePozadovanOnlinePristup As Boolean, kodAplikace As String, adresniMistoKod As Integer, osobaFiltr As RosOsobaFiltr, ByRef status As Status) As RosOsoba()
        Dim output As RosOsoba() = {}
        Dim odpoved As RosNetOsobaSeznam
        Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
            odpoved = ws.RosCtiPodleUdajuPOsAdresou(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, osobaFiltr.DejOsobaFiltr)
        End Using
        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not odpoved.SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RosNetOsoba In .SeznamOsob
                        output(i) = New RosOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Returns ROS subjects changed between the notification dates. Unlike the two searches above,
    ''' failures become an error status and an empty array.
    ''' </summary>
    Public Function RosCtiSeznamZmen(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, jePozadovanOnlinePristup As Boolean, datumNotifikaceOd As Date, datumNotifikaceDo As Date, ByRef status As Status) As RosOsoba()
        Dim output As RosOsoba() = {}
        Dim odpoved As RosNetOsobaSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.RosCtiSeznamZmen(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As RosNetOsoba In .SeznamOsob
                        output(i) = New RosOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If

        Return output
    End Function


    ''' <summary>
    ''' Registers one AIFO through OrgPrihlasAIFO and copies the reply's jeAISV flag into the ByRef
    ''' jeAisv. On any failure jeAisv keeps the caller's value, and the returned Status carries the
    ''' error.
    ''' </summary>
    Public Function OrgPrihlasAIFO(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, aifo As String, ByRef jeAisv As Boolean) As Status
        Dim output As Status
        Try
            Dim odpoved As srKzr.OrgPrihlasAifoResult
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                ' A reply of Nothing makes the next line throw, which also ends in the error
                ' status.
                odpoved = ws.OrgPrihlasAIFO(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, New Guid(aifo))
                output = New Status(odpoved.Status)
                jeAisv = odpoved.jeAISV
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Unregisters one AIFO. An invalid Guid string or a service failure becomes an error Status.
    ''' </summary>
    Public Function OrgOdhlasAIFO(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, aifo As String) As Status
        Dim output As Status
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.OrgOdhlasAIFO(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, New Guid(aifo)))
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Sends a single AIFO, wrapped in a one-element Guid array, to the same AisvPrihlasIdAifo
    ''' operation that AisvPrihlasAIFA uses for many.
    ''' </summary>
    Public Function AisvPrihlasAIFO(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, aifo As String) As Status
        Dim output As Status
        Try
            ' Built inside the Try, so a malformed AIFO becomes an error Status.
            Dim aifa As Guid() = {New Guid(aifo)}
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.AisvPrihlasIdAifo(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifa))
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Single-AIFO counterpart of AisvOdhlasAIFA.
    ''' </summary>
    Public Function AisvOdhlasAIFO(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, aifo As String) As Status
        Dim output As Status
        ' Unlike in AisvPrihlasAIFO, the Guid is parsed before the Try. A malformed AIFO therefore
        ' throws a FormatException to the caller instead of becoming an error Status.
        Dim aifa As Guid() = {New Guid(aifo)}
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.AisvOdhlasIdAifo(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifa))
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Converts every AIFO string to a Guid before opening the client, so one malformed entry stops
    ''' the whole batch with an error Status and nothing is sent. poleAifo is ByRef but only read.
    ''' </summary>
    Public Function AisvPrihlasAIFA(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, ByRef poleAifo As String()) As Status
        Dim output As Status
        Try
            Dim aifa As Guid()
            ' For an empty input, the ReDim to -1 yields an empty Guid array, and an empty batch
            ' is sent.
            ReDim aifa(poleAifo.Length - 1)
            Dim i As Integer = 0
            For Each item As String In poleAifo
                aifa(i) = New Guid(item)
                i += 1
            Next

            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.AisvPrihlasIdAifo(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifa))
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Like AisvPrihlasAIFA, but also returns the excluded AIFOs as strings through the ByRef
    ''' vyrazeneAifo.
    ''' </summary>
    Public Function AisvPrihlasAIFAWithExcluded(ByRef vyrazeneAifo As String(), pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, ByRef poleAifo As String()) As Status

        Dim output As Status
        Try
            ' A one-element array passed to the service call; whatever it holds afterwards is
            ' copied out below.
            Dim vyrazeneAifa(0) As Guid
            Dim aifa As Guid()

            ReDim aifa(poleAifo.Length - 1)
            Dim i As Integer = 0
            For Each item As String In poleAifo
                aifa(i) = New Guid(item)
                i += 1
            Next

            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.AisvPrihlasIdAifoWithExcluded(vyrazeneAifa, pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifa))

                'Vracíme vyřazená AIFA
                If Not vyrazeneAifa Is Nothing AndAlso vyrazeneAifa.Length > 0 Then
                    ' Each Guid is written with Guid.ToString in the hyphenated 36-character form.
                    ' If the array is empty or Nothing, vyrazeneAifo is left as the caller passed
                    ' it.
                    ReDim vyrazeneAifo(vyrazeneAifa.Length - 1)
                    Dim y As Integer = 0
                    For Each item As Guid In vyrazeneAifa
                        vyrazeneAifo(y) = item.ToString
                        y += 1
                    Next
                End If
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output

    End Function


    ''' <summary>
    ''' Batch counterpart of AisvOdhlasAIFO, with the same all-or-nothing parsing as
    ''' AisvPrihlasAIFA.
    ''' </summary>
    Public Function AisvOdhlasAIFA(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, ByRef poleAifo As String()) As Status
        Dim output As Status
        Try
            Dim aifa As Guid()
            ReDim aifa(poleAifo.Length - 1)
            Dim i As Integer = 0
            For Each item As String In poleAifo
                aifa(i) = New Guid(item)
                i += 1
            Next

            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.AisvOdhlasIdAifo(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifa))
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function


    ''' <summary>
    ''' Sends the nastavAisv flag and maxPocet to the service's configuration operation and returns
    ''' its Status. Failures become an error Status.
    ''' </summary>
    Public Function AisvNastavitKonfiguraci(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, nastavAisv As Boolean, maxPocet As Integer) As Status
        Dim output As Status
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                output = New Status(ws.AisvNastavitKonfiguraci(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, nastavAisv, maxPocet))
            End Using
        Catch ex As Exception
            output = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Reads one AISEO person by AIFO. Error handling matches RobCtiAIFO: the pre-created object
    ''' carries the error status.
    ''' </summary>
    Public Function AiseoCtiAifo(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, aifo As String) As AiseoOsoba
        Dim odpoved As AiseoNetOsoba = Nothing
        Dim output As New AiseoOsoba
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.AiseoCtiAifo(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, New Guid(aifo))
                output = New AiseoOsoba(odpoved)
            End Using
        Catch ex As Exception
            output.Status.Nastavit("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby, 0)
        End Try
        Return output
    End Function

    ''' <summary>
    ''' Searches AISEO persons by filter; results and status follow the same pattern as
    ''' RobCtiPodleUdaju.
    ''' </summary>
    Public Function AiseoCtiPodleUdaju(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, osobaFiltr As AiseoOsobaFiltr, ByRef status As Status) As AiseoOsoba()
        Dim output As AiseoOsoba() = {}
        Dim odpoved As AiseoNetOsobaSeznam = Nothing
        Try
            Using ws As New FactoryClient(dejBasicHttpBinding, New EndpointAddress(_urlKzr))
                odpoved = ws.AiseoCtiPodleUdaju(pt.DejTokenKzr, agenda, agendovaCinnost, duvodUcel, kodAplikace, osobaFiltr.DejOsobaFiltr)
            End Using
        Catch ex As Exception
            status = New Status("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby)
        End Try

        If Not odpoved Is Nothing Then
            With odpoved
                status = New Status(.Status)
                If Not .SeznamOsob Is Nothing Then
                    ReDim output(.SeznamOsob.Length - 1)
                    Dim i As Integer = 0
                    For Each osoba As AiseoNetOsoba In .SeznamOsob
                        output(i) = New AiseoOsoba(osoba)
                        i += 1
                    Next
                End If
            End With
        End If
        Return output
    End Function

    ''' <summary>
    ''' Resolves a person filter to one full AISEO record in two steps: a search with
    ''' AiseoCtiPodleUdaju, then, for a single usable hit, a read by its AIFO with AiseoCtiAifo.
    ''' Every outcome comes back as one AiseoOsoba whose Status explains any failure.
    ''' </summary>
    Public Function AiseoCtiPodleUdajuCtiAifo(pt As PrihlasovaciToken, agenda As String, agendovaCinnost As String, duvodUcel As String, kodAplikace As String, osobaFiltr As AiseoOsobaFiltr, ByRef status As Status) As AiseoOsoba
        Dim output As AiseoOsoba
        Dim osoby As AiseoOsoba() = {}
        Dim osoba As New AiseoOsoba

        ' When first name, surname and birth-date string match the fixed values listed, no service
        ' is called. The object is built from the surname alone, and status is left untouched. The
        ' ToLower calls run outside the Try, so Nothing in those filter fields throws to the
        ' caller.
        If osobaFiltr.Jmeno.ToLower = "test" AndAlso (osobaFiltr.Prijmeni.ToLower = "test" _
            Or osobaFiltr.Prijmeni.ToLower = "testz" Or osobaFiltr.Prijmeni.ToLower = "testa") _
            AndAlso osobaFiltr.DatumNarozeni = "01.01.1970" Then
            osoba = New AiseoOsoba(osobaFiltr.Prijmeni)
            output = osoba
        Else

            Try

                ' Fills status through the ByRef argument. If no reply arrives and no exception
                ' occurs, status keeps the caller's value; a Nothing there makes the next test
                ' throw into the Catch.
                osoby = AiseoCtiPodleUdaju(pt, agenda, agendovaCinnost, duvodUcel, kodAplikace, osobaFiltr, status)


                If status.Stav = Enums.EStav.Ok Then
                    ' Zero hits also take the Else branch. The message then reads "(0)"; three
                    ' hits give "(3)". Both cases set ChybaData.
                    If osoby.Count = 1 Then
                        For Each item As AiseoOsoba In osoby
                            ' A single hit is read again by AIFO only when its AifoStav is "OK"
                            ' and it has an AIFO. The result of that read, including its own
                            ' status, becomes the answer.
                            If item.AifoStav = "OK" AndAlso Not item.Aifo Is Nothing Then
                                osoba = AiseoCtiAifo(pt, agenda, agendovaCinnost, duvodUcel, kodAplikace, item.Aifo)

                            Else
                                ' The search status is OK in this branch, so the person gets an OK
                                ' status with the search's description but no data.
                                osoba.Status.Nastavit(status.PopisStavu, status.Stav, 0)
                            End If
                        Next
                    Else
                        ' The count is placed in parentheses inside the message so the caller can
                        ' see how far to narrow the filter.
                        osoba.Status.Nastavit("Dle zadaných podmínek se našlo více osob (" & osoby.Count.ToString & "). Zpřesněte podmínky pro výhledání osoby !", Enums.EStav.ChybaData, 0)
                    End If

                Else
                    osoba.Status.Nastavit(status.PopisStavu, status.Stav, 0)
                End If

            Catch ex As Exception
                ' Catches failures outside the two service calls, such as a Nothing status, since
                ' both called methods already turn service errors into statuses.
                osoba.Status.Nastavit("Chyba při čtení webové služby: " & ex.ToString, Enums.EStav.ChybaWeboveSluzby, 0)
            End Try
            output = osoba
        End If

        Return output
    End Function

    ''' <summary>
    ''' Value written into DatumAktualLU by RuianDejSeznamAdresnichMistAktualOdData when a reply
    ''' carries no update date.
    ''' </summary>
    Public Const MIN_DATE As Date = #1/1/1753#


End Class
