Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.SauUzivNastaveni
Imports Syvafen.Fenix.Croseus.svcCroseus
Imports Syvafen.Fenix.File2Db
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Net

<ComClass(Connector.ClassId, Connector.InterfaceId, Connector.EventsId)> _
Public Class Connector
    Inherits ComConnectorPredek

#Region "konstanty pro COM"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "ae5b5d10-6697-46fb-bc10-b3ed263d2e61"
    Public Const InterfaceId As String = "cd294f94-eacc-4058-8b5c-b3e692f6abcc"
    Public Const EventsId As String = "7df8916e-a49c-4e29-b13f-fee13fe1e9a4"
#End Region

    Private Const WAKE_UP_TIME_MINUTES As Integer = 15
    Private ws As svcCroseus.FinancniKontrolaService_1_4Client
    Dim _urlCroseus As String
    Private dataSource As String
    Friend Shared orgJednotka As String
    Private PRKstav As PruvodniDokladStav
    Public Shared UserName As String

    ' cas kdy se inicializuje jak ws - pridat pripadne subscribe a reinit
    Dim _lastInitTime As DateTime = Now()
    Dim _userName As String
    Dim _OteviratZaviratWs As Boolean = True
    Dim _typCredential As ServiceModel.MessageCredentialType = ServiceModel.MessageCredentialType.None

    Dim _PouzitVazbuOdData As DateTime = Nothing
    Dim _frmPrubeh As New frmPrubeh

    'pro novy parametr CROS_Id pro nastaveni IČO majitele
    Dim _IcoMajitele As Double
    Dim _hlaseniProbehloDne As DateTime = Nothing
    Dim _indexBezpProtokol As Integer
    Dim _PouzivatCroseusObj As Boolean
    Dim _PouzivatCroseusKdf As Boolean
    Dim _PouzivatCroseusKdd As Boolean

    Public Sub New()
        MyBase.New()
        UserName = MyBase.UserName
    End Sub

    ''' <summary>
    ''' Metoda, ktera nastavi IČO majitele pro další pracování v systému
    ''' </summary>
    ''' <param name="IcoMajitele"></param>
    Public Sub SetParams(ByVal IcoMajitele As Double)
        _IcoMajitele = IcoMajitele
    End Sub

    Private Function neniInicializovano(ByRef result As Result) As Boolean
        If Not Initialized Then
            MsgBox("Knihovna <" + My.Application.Info.AssemblyName + "> nebyla správně inicializována -> požadovanou funkci nelze použít", (MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly), "Pozor")
            result = New Result(1, "Knihovna <" + My.Application.Info.AssemblyName + "> nebyla správně inicializována")
        End If

        Return Not Initialized
    End Function


    Friend Shared Function dejWsHttpBinding(ByVal msgCredentialType As ServiceModel.MessageCredentialType, ByVal indexSecurProtocolType As Integer) As WSHttpBinding

        Select Case indexSecurProtocolType
            Case 1
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Ssl3) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Ssl3
                End If
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls
                End If
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls11) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls11
                End If
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls12) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
                End If
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls13) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls13
                End If

            Case 2  '"SSL 3.0"
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Ssl3) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Ssl3
                End If

            Case 3  ' "TLS"
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls
                End If
            Case 4  '"TLS 1.1"
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls11) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls11
                End If
            Case 5 '"TLS 1.2"
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls12) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
                End If

            Case 6  ' "TLS 1.3"
                If Not ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls13) Then
                    ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls13
                End If

            Case Else   ' hodnota 0 = system default
                'Do Nothing - pouziva se system default

        End Select


        Dim binding As New WSHttpBinding()
        Dim timeout As Short = 2 '-minutes,
        Dim maxReceivedMessageSize As Integer = 512 '-kB,

        If timeout = 0 Then timeout = 1
        If timeout > 30 Then timeout = 30
        binding.SendTimeout = New TimeSpan(0, timeout, 0)
        binding.MaxReceivedMessageSize = maxReceivedMessageSize * 1024
        binding.Security.Mode = ServiceModel.SecurityMode.TransportWithMessageCredential
        binding.Security.Message.ClientCredentialType = msgCredentialType
        binding.Security.Message.EstablishSecurityContext = False

        Return binding
    End Function

    Private Function dejBasicHttpBinding() As BasicHttpBinding
        Dim binding As New BasicHttpBinding()
        Dim timeout As Short = 2 '-minutes, 
        Dim maxReceivedMessageSize As Integer = 512 '-kB, 

        If timeout = 0 Then timeout = 1
        If timeout > 30 Then timeout = 30
        binding.SendTimeout = New TimeSpan(0, timeout, 0)
        binding.MaxReceivedMessageSize = maxReceivedMessageSize * 1024

        Return binding
    End Function

    Private Sub ZobrazitResult(res As Result)
        Dim frmres As New frmResult(res)
        frmres.ShowDialog()
    End Sub

    Friend Function InitCroseus(vUserName As String, IcoMajitele As Double) As Boolean
        'kontroluju, jestli je zadano IČO majitele
        _IcoMajitele = IcoMajitele
        If _IcoMajitele = 0 Then
            Return False
        End If

        Dim pouzitCertifikat As Boolean = IIf(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_AuthCert"), "0") = "1", True, False)

        _urlCroseus = GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Url"), "")
        _indexBezpProtokol = GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_BezpProtokol"), "0")

        If pouzitCertifikat Then
            _urlCroseus += "/certificate"
            _typCredential = MessageCredentialType.Certificate
            ws = New svcCroseus.FinancniKontrolaService_1_4Client(dejWsHttpBinding(MessageCredentialType.Certificate, _indexBezpProtokol), New EndpointAddress(_urlCroseus))
            Dim cert = Certifikat.GetCertFromDb("Croseus", 0)
            If cert Is Nothing Then
                MsgBox("Je nastaveno přihlašování certifikátem a certifikát není zadán - nelze se připojit", MsgBoxStyle.Critical, "Pozor")
                Return False
            End If
            If cert.NotAfter < Now() Then
                MsgBox("Platnost certifikátu " & cert.Subject & " pro připojení do systému Croseus skončila - nelze se připojit" & cert.NotAfter.ToShortDateString(), MsgBoxStyle.Critical, "Pozor")
                Return False
            End If
            If DateDiff(DateInterval.Day, Now(), cert.NotAfter) < CLng(Val(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_ExpireWarning"), "14"))) Then
                If _hlaseniProbehloDne < DateTime.Today Then
                    MsgBox("Platnost certifikátu " & cert.Subject & " pro připojení do systému Croseus skončí " & cert.NotAfter.ToShortDateString() & " (tj. za " & DateDiff(DateInterval.Day, Now(), cert.NotAfter).ToString() & " dní)" & vbCrLf & "Nezapomeňte si včas obstarat nový certifikát" & vbCrLf & vbCrLf & "Pokračujte klepnutím na <OK>", MsgBoxStyle.Exclamation, "Upozornění")
                End If
                _hlaseniProbehloDne = DateTime.Today
            End If

            ws.ClientCredentials.ClientCertificate.Certificate = cert
            ws.ClientCredentials.UserName.UserName = vUserName
            ws.ClientCredentials.ServiceCertificate.Authentication.CertificateValidationMode = ServiceModel.Security.X509CertificateValidationMode.PeerOrChainTrust

        Else
            _typCredential = MessageCredentialType.UserName
            ws = New svcCroseus.FinancniKontrolaService_1_4Client(dejWsHttpBinding(MessageCredentialType.UserName, _indexBezpProtokol), New EndpointAddress(_urlCroseus))

            ws.ClientCredentials.UserName.UserName = GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Login"), "").Trim
            ws.ClientCredentials.UserName.Password = Sifrator.DecryptData(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Pwd"), ""))

            ws.ClientCredentials.ServiceCertificate.Authentication.CertificateValidationMode = ServiceModel.Security.X509CertificateValidationMode.PeerOrChainTrust

        End If
        _lastInitTime = Now()

        Return True
    End Function

    Private Sub WakeUpCroseus()
    End Sub

    Private Function PripojInner(ByVal ex As Exception) As String
        If Not ex.InnerException Is Nothing Then
            Return vbCrLf & "Vnitřní výjimka: " & ex.InnerException.Message
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Closes the client after a call: a faulted channel is aborted, since Close would throw on it; otherwise
    ''' it is closed only when each call opens and closes the client (_OteviratZaviratWs).
    ''' </summary>
    Private Sub ZavritWs(ws As FinancniKontrolaService_1_4Client)
        If ws.State = CommunicationState.Faulted Then
            ws.Abort()
        ElseIf _OteviratZaviratWs Then
            ws.Close()
        End If
    End Sub

    Private Function ParametrPlusIco(parametrNazev As String) As String
        If _IcoMajitele > 0 Then
            Return parametrNazev & _IcoMajitele.ToString
        Else
            Return parametrNazev
        End If
    End Function

    Private Function TestParams(ByVal nazevAkce As String) As Boolean
        Dim OK As Boolean
        OK = True
        If _IcoMajitele = 0 Then
            MessageBox.Show("Pro provedení akce " & nazevAkce & " je zapotřebí nastavit parametr IČO majitele. Nelze pokračovat v dokončení akce.", "Konfigurace schvalování Croseus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OK = False
        End If

        Return OK

    End Function

    ''' <summary>
    ''' chráněná metoda pro připojení do systému s použitím Dll pro práci s 
    ''' Feniční databázi
    ''' </summary>
    ''' <param name="gConnect"></param>
    ''' <param name="vAppName"></param>
    ''' <param name="vUserName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PripojitFenix(gConnect As String, ByVal vAppName As String, ByVal vUserName As String) As Boolean
        Return MyBase.Initialize(gConnect, vAppName, vUserName)
    End Function

    ''' <summary>
    ''' Metoda pro připojení do systému s použitím Dll pro práci s jiným systémem než Fenixem
    ''' </summary>
    ''' <param name="connection"></param>
    ''' <param name="vAppName"></param>
    ''' <param name="vUserName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PripojitOledb(connection As OleDb.OleDbConnection, vAppName As String, vUserName As String) As Boolean
        Dim bOK As Boolean = True
        ConnectionKeeper.Reset()
        ConnectionKeeper.SetConnStringIfEmpty(connection.ConnectionString, IIf(connection.Provider.IndexOf("oracle", StringComparison.OrdinalIgnoreCase) >= 0, SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, SpojeniDb.ESupportedProviders.MSSQL_OLEDB))
        Try
            Dim bylOtevreno As Boolean = (connection.State = ConnectionState.Open)
            If connection.State <> ConnectionState.Open Then
                connection.Open()
            End If
            Threading.Thread.Sleep(100)
            If Not bylOtevreno Then connection.Close()

        Catch ex As Exception
            bOK = False
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Pro zakladní komunikaci se systémem Croseus
    ''' je tady vstupní metoda, která inicializuje spojení do systému;
    ''' Je to metoda SOAP služby, kterou využíváme pro předání dokladu, vratku ...
    ''' </summary>
    ''' <param name="vUserName">Přihlašovací jméno, pod kterým bude spojení navázáno
    ''' zadávané právě do send-user-header informace. V diskusích jsem slyšel slova, že 
    ''' tato menda zcela jistě nebude nejlepší, spíš se doporučuje nejprve navázat spojení
    ''' (např. typu user/üassword (přes SSL samozřejmě)) a pak teprve předávat dokumenty.
    ''' Aktuálně se doporučovaný postup jeví, že tato hláška Initialize bude vynechána nebo bude 
    ''' jen po přihlášení. Ověřuje se, co je potřeba od Croseusu.
    ''' </param>
    ''' <returns>True pokud se podařilo navázat spojení
    ''' </returns>
    ''' <remarks>Počítá se s tím, že se zde nastaví jednotlivé certifikáty atp</remarks>
    Public Overrides Function Initialize(gConnect As String, vAppName As String, vUserName As String) As Boolean
        Dim bOK As Boolean = MyBase.Initialize(gConnect, vAppName, vUserName)
        Dim pouzitVazbuOdDataText As String = String.Empty
        _userName = vUserName

        bOK = InitCroseus(vUserName, _IcoMajitele) AndAlso bOK

        Dim pouzivatCroseus As Boolean = IIf(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseCros"), "0") = "1", True, False)
        _PouzivatCroseusObj = IIf(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_ObjUseCros"), "1") = "1", True, False)
        _PouzivatCroseusKdf = IIf(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_KdfUseCros"), "1") = "1", True, False)
        _PouzivatCroseusKdd = IIf(GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_KddUseCros"), "1") = "1", True, False)

        dataSource = GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_DataSource"), "")
        orgJednotka = GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_OrgJedn"), "")

        pouzitVazbuOdDataText = GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseDateFrom"), "")
        If pouzitVazbuOdDataText <> String.Empty Then
            If pouzitVazbuOdDataText.Length = 8 Then
                Dim rok As Integer = 0
                Dim mesic As Integer = 0
                Dim den As Integer = 0
                Try
                    If Integer.TryParse(Left(pouzitVazbuOdDataText, 4), rok) AndAlso Integer.TryParse(Mid(pouzitVazbuOdDataText, 5, 2), mesic) AndAlso Integer.TryParse(Mid(pouzitVazbuOdDataText, 7, 2), den) Then
                        _PouzitVazbuOdData = New DateTime(rok, mesic, den)
                    End If
                Catch ex As Exception

                End Try
            End If
        Else
            If pouzivatCroseus Then
                ' pokud je zapnute, tak se bude predávat jedině od dat které jsou od aktuálního roku
                _PouzitVazbuOdData = New DateTime(DateTime.Today.Year, 1, 1)
            End If
        End If
        UserName = vUserName

        Return bOK


    End Function

    ''' <summary>
    ''' Config screen, where user set ETS URL, certificate name, user-name and password (password / certificate 
    ''' depends on the CROS_AuthCert parameter value (0 - pass, 1 - certificate)
    ''' </summary>
    ''' <param name="userCancel"></param>
    Public Sub ZobrazNastaveni(ByRef userCancel As Boolean)
        If Not TestParams("ZobrazNastaveni") Then
            Exit Sub
        End If
        Dim frm As New frmNastaveni(_IcoMajitele)
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog()
        If frm.DialogResult <> DialogResult.OK Then
            userCancel = True
        Else
            userCancel = False
        End If
    End Sub

    ''' <summary>
    ''' Metoda, která zobrazí stav dokladu (procházní okno)
    ''' </summary>
    ''' <param name="ExterniId">EID dokladu</param>
    Public Sub ZobrazStavDokladu(ByVal ExterniId As String)
        If Not TestParams("ZobrazStavDokladu") Then
            Exit Sub
        End If
        Dim frmres As New frmResult(DejStavDokladu(ExterniId, False))
        frmres.ShowDialog()
    End Sub

    ''' <summary>
    ''' Metoda se vola pouze z Pilota
    ''' </summary>
    ''' <param name="zprava"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Echo(ByVal zprava As String) As String
        If Not TestParams("DejStavDokladu") Then
            Return "Echo - nedostatečná konfigurace, není zadáno IČO majitele"
        End If
        If Not ws Is Nothing Then
            Echo = ws.Echo(zprava)
        Else
            Echo = "Webová služba není připravena/inicializována!"
        End If

    End Function

    ''' <summary>
    ''' Metoda, která zakládá nové nebo aktualizuje dosavadní (pokud ji navazuje na existující pro stejný) doklad 
    ''' na základě vazeb na předchozí nebo navazující v kontextu majetky
    ''' </summary>
    ''' <param name="IdDokladu">Id dokladu</param>
    ''' <param name="ZobrazitVysledek">Zobrazit na druhou výsledek akce na obrazovce</param>    
    ''' <param name="RadkyKontace">Nastavení obecného čiselníku, konkrétně když tam není pole Název, tak tam dám hlášku operace z Croseusu. Pokud pole Název tam je, pak to tam jenom připlácnu
    ''' za daný text hláška operace. Fakt to funguje a je to super.
    ''' </param>
    ''' <param name="ObecnyCiselnikNadpis"></param>
    ''' <param name="ObecnyCiselnikObsah"></param>
    ''' <param name="UcetniDokladNadpis"></param>
    ''' <param name="UcetniDokladObsah">I tady se pracuje s čísly, hodnota (od, do, částka), musí být typu Double, pokud nevyjde obsah racionálně s oběma čísly (od, do), pak je 
    ''' hodnota (částka) prázdná.
    ''' </param>
    ''' <returns></returns>
    ''' <remarks>Třeba bude mít smysl zvážit nějakou dávkovou akci (např při navazování a uchazování)
    ''' </remarks>
    Public Function ZalozitAktualizovatDoklad_PRK_PO_VN(ByVal IdDokladu As Integer, ByVal ZobrazitVysledek As Boolean,
                                           ByVal RadkyKontace As Object, ByVal ObecnyCiselnikNadpis As String,
                                           ByVal ObecnyCiselnikObsah As Object,
                                           ByVal UcetniDokladNadpis As String, ByVal UcetniDokladObsah As Object, Optional ByVal ZobrazPrubeh As Boolean = False) As Result


        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("ZalozitAktualizovatDoklad_PRK_PO_VN") Then
            Return result
        End If

        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                Dim radkyKontaceArray As String() = Nothing
                If TypeOf (RadkyKontace) Is String() Then
                    radkyKontaceArray = DirectCast(RadkyKontace, String())
                End If
                Dim ucetniDokladObsahArray As String() = Nothing
                If TypeOf (UcetniDokladObsah) Is String() Then
                    ucetniDokladObsahArray = DirectCast(UcetniDokladObsah, String())
                End If
                Dim vstup = Factory.GetPrkPoVN(IdDokladu, radkyKontaceArray, ObecnyCiselnikNadpis, ObecnyCiselnikObsah, UcetniDokladNadpis, ucetniDokladObsahArray)
                vstup.DATA_SOURCE = dataSource
                If ZobrazPrubeh Then _frmPrubeh.Initialize("", "ZalozitAktualizovatDoklad_PRK_PO_VN")
                result.SetPruvodniDokladStav(ws.ZalozitAktualizovatDoklad_PRK_PO_VN(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
                If ZobrazPrubeh Then _frmPrubeh.StopPrubeh()
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    ''' <summary>
    ''' Metoda, která zakládá nové nebo aktualizuje dosavadní (pokud ji navazuje na existující pro stejný) doklad 
    ''' na základě vazeb na předchozí nebo navazující v kontextu majetky
    ''' </summary>
    ''' <param name="IdDoklad">Id dokladu</param>
    ''' <param name="ZobrazitVysledek">Zobrazit na druhou výsledek akce na obrazovce</param>    
    ''' <param name="RadkyKontace">Nastavení obecného čiselníku, konkrétně když tam není pole Název, tak tam dám hlášku operace z Croseusu. Pokud pole Název tam je, pak to tam jenom připlácnu
    ''' za daný text hláška operace. Fakt to funguje a je to super.
    ''' </param>
    ''' <param name="ObecnyCiselnikNadpis"></param>
    ''' <param name="ObecnyCiselnikObsah"></param>
    ''' <param name="UcetniDokladNadpis"></param>
    ''' <param name="UcetniDokladObsah">I tady se pracuje s čísly, hodnota (od, do, částka), musí být typu Double, pokud nevyjde obsah racionálně s oběma čísly (od, do), pak je 
    ''' hodnota (částka) prázdná.
    ''' </param>
    ''' <returns></returns>
    ''' <remarks>Třeba bude mít smysl zvážit nějakou dávkovou akci (např při navazování a uchazování)
    ''' </remarks>
    Public Function ZalozitAktualizovatDoklad_PRK_PO_VZ(ByVal IdDoklad As Integer, ByVal ZobrazitVysledek As Boolean,
                                           ByVal RadkyKontace As Object, ByVal ObecnyCiselnikNadpis As String,
                                           ByVal ObecnyCiselnikObsah As Object,
                                           ByVal UcetniDokladNadpis As String, ByVal UcetniDokladObsah As Object, Optional ByVal ZobrazPrubeh As Boolean = False) As Result

        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("ZalozitAktualizovatDoklad_PRK_PO_VZ") Then
            Return result
        End If

        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                Dim radkyKontaceArray As String() = Nothing
                If TypeOf (RadkyKontace) Is String() Then
                    radkyKontaceArray = DirectCast(RadkyKontace, String())
                End If
                Dim ucetniDokladObsahArray As String() = Nothing
                If TypeOf (UcetniDokladObsah) Is String() Then
                    ucetniDokladObsahArray = DirectCast(UcetniDokladObsah, String())
                End If
                Dim vstup = Factory.GetPrkPoVZ(IdDoklad, radkyKontaceArray, ObecnyCiselnikNadpis, ObecnyCiselnikObsah, UcetniDokladNadpis, ucetniDokladObsahArray)
                vstup.DATA_SOURCE = dataSource
                If ZobrazPrubeh Then _frmPrubeh.Initialize("", "ZalozitAktualizovatDoklad_PRK_PO_VZ")
                result.SetPruvodniDokladStav(ws.ZalozitAktualizovatDoklad_PRK_PO_VZ(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
                If ZobrazPrubeh Then _frmPrubeh.StopPrubeh()
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    ''' <summary>
    ''' Metoda, která zakládá nové nebo aktualizuje dosavadní (pokud ji navazuje na existující pro stejný) doklad 
    ''' na základě vazeb na předchozí nebo navazující v kontextu majetky
    ''' </summary>
    ''' <param name="IdDoklad">Id dokladu (návrhu)</param>
    ''' <param name="ZobrazitVysledek">Zobrazit na obrazovce výsledek akce</param>    
    ''' <param name="RadkyKontace"></param>
    ''' <param name="ObecnyCiselnikNadpis"></param>
    ''' <param name="ObecnyCiselnikObsah"></param>
    ''' <param name="TypPrislibu">Zda je to individuální návrh nebo limitovaný závazek (protože intensita vazeb a
    ''' způsob založení je odlišná</param>
    ''' <returns></returns>
    ''' <remarks>Třeba bude mít smysl zvážit nějakou dávkovou akci (např při navazování a uchazování)
    ''' </remarks>
    Public Function ZalozitAktualizovatDoklad_PRK_PRED_VZ(ByVal IdDoklad As Integer, ByVal ZobrazitVysledek As Boolean, _
                                           ByVal RadkyKontace As Object, ByVal ObecnyCiselnikNadpis As String, _
                                           ByVal ObecnyCiselnikObsah As Object, TypPrislibu As ETypPrislibu, Optional ByVal ZobrazPrubeh As Boolean = False) As Result

        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("ZalozitAktualizovatDoklad_PRK_PRED_VZ") Then
            Return result
        End If

        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                Dim radkyKontaceArray As String() = Nothing
                If TypeOf (RadkyKontace) Is String() Then
                    radkyKontaceArray = DirectCast(RadkyKontace, String())
                End If
                Dim vstup = Factory.GetPrkPredVZ(IdDoklad, radkyKontaceArray, ObecnyCiselnikNadpis, ObecnyCiselnikObsah, TypPrislibu)
                vstup.DATA_SOURCE = dataSource
                If ZobrazPrubeh Then _frmPrubeh.Initialize("", "ZalozitAktualizovatDoklad_PRK_PRED_VZ")
                result.SetPruvodniDokladStav(ws.ZalozitAktualizovatDoklad_PRK_PRED_VZ(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
                If ZobrazPrubeh Then _frmPrubeh.StopPrubeh()
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    ''' <summary>
    ''' Metoda, která odesílá dokument podle jeho EID do schvalování
    ''' </summary>
    ''' <param name="ExterniId">EID dokladu</param>
    ''' <param name="ZobrazitVysledek">Zobrazit na obrazovce výsledek akce</param>
    Public Function OdeslatDokladDoSchvalovani(ByVal ExterniId As String, ByVal ZobrazitVysledek As Boolean, Optional ByVal ZobrazPrubeh As Boolean = False) As Result

        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("OdeslatDokladDoSchvalovani") Then
            Return result
        End If

        Dim vstup = Factory.getDokladContent(ExterniId, dataSource)
        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                If ZobrazPrubeh Then _frmPrubeh.Initialize("", "OdeslatDokladDoSchvalovani")
                result.SetPruvodniDokladStav(ws.OdeslatDoklad(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
                If ZobrazPrubeh Then _frmPrubeh.StopPrubeh()
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    ''' <summary>
    ''' Metoda, která zjišťuje aktuální stav dokladu
    ''' </summary>
    ''' <param name="ExterniId"></param>
    ''' <param name="ZobrazitVysledek">Zobrazit na obrazovce výsledek akce</param>
    ''' <returns></returns>
    ''' <remarks>bude funkce (přímo vracet stav). Jemně spíš ukáže tedy ten stav, přes ty
    ''' kódy a popisy... tak vráti stav. Ukáže to připojení k dělání. (toto najít v metodách služby</remarks>
    Public Function DejStavDokladu(ByVal ExterniId As String, ByVal ZobrazitVysledek As Boolean, Optional ZobrazPrubeh As Boolean = False) As Result

        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("DejStavDokladu") Then
            Return result
        End If

        Dim vstup = Factory.getDokladContent(ExterniId, dataSource)
        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                If ZobrazPrubeh Then _frmPrubeh.Initialize("", "DejStavDokladu")
                result.SetPruvodniDokladStav(ws.DejStavDokladu(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As ServiceModel.CommunicationObjectFaultedException
                result.SetMessage(2, "Jiná chyba webové služby: " & ex.Message)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
                If ZobrazPrubeh Then _frmPrubeh.StopPrubeh()
            End Try
        End Using
        If ZobrazitVysledek Then ZobrazitResult(result)
        Return result

    End Function

    ''' <summary>
    ''' Metoda, která slouží k evidenci dokumentů vložených do Etsi ve vazbě (většinou na doklady pro kontrolor OGŘ).
    ''' Do Etsi se vkládají dokumenty:
    ''' - třeba úplně bez toho, že by existoval doklad na nějaký agendový objekt
    ''' - na doklady z agendových objektů
    ''' Tady se dá s dokumentem trochu pohybovat, nebo je to jenom o tom, že vložený dokument
    ''' má také obdobu v Croseusu. Vháním ho tam, protože kontroloři OGŘ s ním potřebují pracovat
    ''' (být si jisti tím, že už ho recipient načetl) nebo musí mít přístup k ukazateli dokumentu
    ''' v Croseusu (klient je totiž windows), ale my nemáme browser manager... Možná by se do 
    ''' kontextové nabídky mohlo přidat něco jako <Poslat rozhodnutí před vrácením do ECM > 
    ''' Prostě se přes (tuhle) služby bude vkládat název, popis a název files... No je to jasné.
    ''' Tady daný dokument vkládám do detailu dokumentu potažmo k nějakému dokumentu.
    ''' </summary>
    ''' <param name="ExterniId">EID dokladu, kam se přidá příloha</param>
    ''' <param name="IdPriloha">ID přílohy v databázi FENIX</param>
    ''' <param name="ZobrazitVysledek">zobrazit na druhou výsledek akce na obrazovce</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PridatAktualizovatPrilohu(ByVal ExterniId As String, IdPriloha As Integer, _
                                ByVal ZobrazitVysledek As Boolean) As Result


        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("PridatAktualizovatPrilohu") Then
            Return result
        End If

        Dim vstup As New PrilohaContent
        Dim prilohaDokladu As New Priloha
        Dim FileStore As New FileStore

        If Not FileStore.Initialize(MyBase.GConnect, MyBase.AppName, MyBase.UserName) Then
            result.SetMessage(1, "Nepodařilo se inicializovat knihovnu pro přístup k souborům příloh")
            Return result
        End If
        Dim FEnixDocument As New Document(IdPriloha, FileStore)

        prilohaDokladu.DATA = FEnixDocument.Obsah
        prilohaDokladu.DOKLAD_EID = ExterniId
        prilohaDokladu.NAZEV = FEnixDocument.Jmeno
        prilohaDokladu.POPIS = FEnixDocument.Popis
        prilohaDokladu.TYP_EID = "EIDP1"
        vstup.CONTENT = prilohaDokladu
        vstup.DATA_SOURCE = dataSource
        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                ws.PridatAktualizovatPrilohu(vstup)
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    ''' <summary>
    ''' Metoda, která nastaví datum úhrady dokladu (při převodu finančních prostředků na účet)
    ''' ručně z FEniX
    ''' </summary>
    ''' <param name="ExterniId">Externí ID dokladu</param>    
    ''' <param name="datumUhrady">Datum úhrady dokladu</param>
    ''' <param name="ZobrazitVysledek"></param>
    ''' <returns></returns>
    ''' <remarks>Tato metoda by se neměla volat z jiného systému než FEniX
    ''' </remarks>
    Public Function NastavDatumUhradyDokladu(ByVal ExterniId As String,
                                             ByVal datumUhrady As Date,
                                             ByVal ZobrazitVysledek As Boolean) As Result

        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("NastavDatumUhradyDokladu") Then
            Return result
        End If

        Dim vstup = Factory.getUhradDokladContent(ExterniId, dataSource, datumUhrady)
        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                result.SetPruvodniDokladStav(ws.NastavDatumUhrady(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    ''' <summary>
    ''' Metoda, která smaže datum úhrady dokladu v Croseusu
    ''' ručně z FEniX
    ''' </summary>
    ''' <param name="ExterniId">Externí ID dokladu</param>    
    ''' <param name="ZobrazitVysledek"></param>
    ''' <returns></returns>
    ''' <remarks>Tato metoda by se neměla volat z jiného systému než FEniX
    ''' </remarks>
    Public Function SmazDatumUhradyDokladu(ByVal ExterniId As String,
                                             ByVal ZobrazitVysledek As Boolean) As Result

        Dim result As New Result
        If Me.neniInicializovano(result) Then Return result
        If Not TestParams("SmazDatumUhradyDokladu") Then
            Return result
        End If

        Dim vstup = Factory.getUhradDokladContent(ExterniId, dataSource, Nothing)
        Using ws As New FinancniKontrolaService_1_4Client(_userName, _urlCroseus, _typCredential, _IcoMajitele, _hlaseniProbehloDne, _indexBezpProtokol)

            Try
                If _OteviratZaviratWs Then ws.Open()
                WakeUpCroseus()
                result.SetPruvodniDokladStav(ws.NastavDatumUhrady(vstup))
            Catch ex As System.ServiceModel.FaultException(Of InternalServiceException)
                result.SetMessage(2, "Interní chyba služby: " & ex.Detail.Error)
            Catch ex As System.ServiceModel.FaultException(Of NotAuthorizedException)
                result.SetMessage(2, "Chyba autorizace: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of NotFoundException)
                result.SetMessage(1, "Chyba - nenalezeno: " & ex.Reason.ToString)
            Catch ex As System.ServiceModel.FaultException(Of ValidationException)
                result.SetMessage(2, "Chyba validace: " & ex.Reason.ToString)
            Catch ex As Exception
                Dim msg As String = "Jiná chyba: " & ex.Message & PripojInner(ex)
                msg = msg & Environment.NewLine & "Zdroj chyby: " & ex.StackTrace
                result.SetMessage(2, msg)
            Finally
                ZavritWs(ws)
            End Try
        End Using

        If ZobrazitVysledek Then ZobrazitResult(result)

        Return result

    End Function

    Public ReadOnly Property PouzitVazbuOdData As DateTime
        Get
            Return _PouzitVazbuOdData
        End Get
    End Property

    Public Enum ETypPrislibu
        Individualni = 1
        Limitovany = 2
    End Enum

    Public ReadOnly Property PouzivatCroseusObj As Boolean
        Get
            Return _PouzivatCroseusObj
        End Get
    End Property

    Public ReadOnly Property PouzivatCroseusKdf() As Boolean
        Get
            Return _PouzivatCroseusKdf
        End Get
    End Property

    Public ReadOnly Property PouzivatCroseusKdd() As Boolean
        Get
            Return _PouzivatCroseusKdd
        End Get
    End Property
End Class
