' Looks up one VAT number in the VAT-payer register web service and copies the answer into
' COM-visible objects. CRPDPHConnector.OverPlatceDph switches the process to TLS 1.2 and calls the
' service proxy. It returns a StavOvereni holding the response time, status code and text, and
' fills the caller's PlatceDphInfo from the first returned record.
' PlatceDphInfo.NaplnZverejneneUctyPlatce then turns that record's published bank accounts into
' ZverejnenyUcetPlatce entries, keeping only accounts whose publication has not ended. A
' StavOvereniKod of -1 marks a check that failed before or during the request.
Option Explicit On

Imports Syvafen.Fenix.CrpDph.wsCrpDph
Imports System.Net

'Spolehlivost platcu DPH pro pouziti v jinych komponentach
''' <exclude/>
<ComClass(PlatceDphInfo.ClassId, PlatceDphInfo.InterfaceId, PlatceDphInfo.EventsId)>
Public Class PlatceDphInfo
    ''' <summary>
    ''' These three GUIDs fix the COM class, interface and event identities that ComClass registers,
    ''' so COM clients built against them stop finding the class if they change.
    ''' </summary>
    Public Const ClassId As String = "fd598430-4956-4bbb-8d1b-147e98b37f3c"
    Public Const InterfaceId As String = "f55fd121-e9fb-46b2-be94-69e33b0857e5"
    Public Const EventsId As String = "abe052fe-d0dd-41b1-a1fd-1801d4169723"

    ''' <summary>
    ''' ComClass needs a public parameterless constructor so COM can create the object.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' OverPlatceDph assigns the service's enum to this one by underlying number, so NE=0 through
    ''' NEOVĚŘENO=3 must keep the same numbers as the service values.
    ''' </summary>
    Public Enum ENespolehlivyPlatce
        NE = 0
        ANO = 1
        NENALEZEN = 2
        NEOVĚŘENO = 3
    End Enum
    Private _Dic As String
    Private _DatumZverejneniNespolehlivosti As Date
    ''' <summary>
    ''' True only when the service sent a publication date. When it is False,
    ''' DatumZverejneniNespolehlivosti keeps its earlier value, which is Date.MinValue on a new
    ''' object.
    ''' </summary>
    Private _DatumZverejneniNespolehlivostiSpecifikovano As Boolean
    Private _NespolehlivyPlatceText As String
    Private _CisloFinanacnihoUradu As String
    ''' <summary>
    ''' Counts the filled slots at the front of _ZverejneneUcty. The array is sized to every account
    ''' the service returned, so slots past this count stay Nothing.
    ''' </summary>
    Private _PocetZverejnenychUctu As Integer
    Private _ZverejneneUcty() As ZverejnenyUcetPlatce
    Private _NespolehlivyPlatceStav As ENespolehlivyPlatce

    Public Property Dic As String
        Get
            Return _Dic
        End Get
        Set(value As String)
            _Dic = value
        End Set
    End Property
    Public Property DatumZverejneniNespolehlivosti As Date
        Get
            Return _DatumZverejneniNespolehlivosti
        End Get
        Set(value As Date)
            _DatumZverejneniNespolehlivosti = value
        End Set
    End Property
    Public Property DatumZverejneniNespolehlivostiSpecifikovano As Boolean
        Get
            Return _DatumZverejneniNespolehlivostiSpecifikovano
        End Get
        Set(value As Boolean)
            _DatumZverejneniNespolehlivostiSpecifikovano = value
        End Set
    End Property
    Public Property CisloFinanacnihoUradu As String
        Get
            Return _CisloFinanacnihoUradu
        End Get
        Set(value As String)
            _CisloFinanacnihoUradu = value
        End Set
    End Property
    Public Property NespolehlivyPlatceText As String
        Get
            Return _NespolehlivyPlatceText
        End Get
        Set(value As String)
            _NespolehlivyPlatceText = value
        End Set
    End Property
    Public Property NespolehlivyPlatceStav As ENespolehlivyPlatce
        Get
            Return _NespolehlivyPlatceStav
        End Get
        Set(value As ENespolehlivyPlatce)
            _NespolehlivyPlatceStav = value
        End Set
    End Property
    Public Property ZverejneneUcty As ZverejnenyUcetPlatce()
        Get
            Return _ZverejneneUcty
        End Get
        Set(value As ZverejnenyUcetPlatce())
            _ZverejneneUcty = value
        End Set
    End Property
    Public Property PocetZverejnenychUctu As Integer
        Get
            Return _PocetZverejnenychUctu
        End Get
        Set(value As Integer)
            _PocetZverejnenychUctu = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the currently published accounts of one service record into _ZverejneneUcty and
    ''' updates _PocetZverejnenychUctu. When the record has no account list, both keep their
    ''' previous values.
    ''' </summary>
    Public Function NaplnZverejneneUctyPlatce(ByVal InformaceOPlatci As InformaceOPlatciType) As Boolean

        Dim iZverejneneUcty As Integer = 0
        Dim cisloUctu As String
        Dim oStandardniUcet As StandardniUcetType

        If InformaceOPlatci.zverejneneUcty IsNot Nothing Then
            ' The array is sized to all returned accounts, ended ones included, because filtering
            ' happens inside the loop. For example, 3 accounts with 1 ended give a 3-slot array
            ' with 2 filled and the last slot Nothing.
            ReDim _ZverejneneUcty(InformaceOPlatci.zverejneneUcty.Count - 1)
            _PocetZverejnenychUctu = 0
            'Veskere zverejnene ucty
            For Each oZverejnenyUcet As ZverejnenyUcetType In InformaceOPlatci.zverejneneUcty
                ' An account stays when it has no end-of-publication date or that date is after
                ' today, so an account whose publication ends today is already dropped.
                If Not oZverejnenyUcet.datumZverejneniUkonceniSpecified Or
                    (oZverejnenyUcet.datumZverejneniUkonceniSpecified And oZverejnenyUcet.datumZverejneniUkonceni > Today) Then
                    'Ucet je aktualne zverejnen
                    _ZverejneneUcty(iZverejneneUcty) = New ZverejnenyUcetPlatce
                    ' A standard account has a prefix, number and bank code. Every other item is
                    ' cast to NestandardniUcetType, and that cast throws for any other type.
                    If TypeOf (oZverejnenyUcet.Item) Is StandardniUcetType Then
                        oStandardniUcet = oZverejnenyUcet.Item
                        ' A prefix of 19 and number 123456789 give "19-123456789", while an empty
                        ' prefix gives the bare number.
                        If oStandardniUcet.predcisli = "" Then
                            cisloUctu = oStandardniUcet.cislo
                        Else
                            cisloUctu = oStandardniUcet.predcisli & "-" & oStandardniUcet.cislo
                        End If
                        _ZverejneneUcty(iZverejneneUcty).CisloUctu = cisloUctu
                        _ZverejneneUcty(iZverejneneUcty).KodBanky = oStandardniUcet.kodBanky
                        _ZverejneneUcty(iZverejneneUcty).TypUctu = ZverejnenyUcetPlatce.ETypUctu.Standardni
                    Else
                        cisloUctu = CType(oZverejnenyUcet.Item, NestandardniUcetType).cislo
                        _ZverejneneUcty(iZverejneneUcty).CisloUctu = cisloUctu
                        _ZverejneneUcty(iZverejneneUcty).KodBanky = ""
                        _ZverejneneUcty(iZverejneneUcty).TypUctu = ZverejnenyUcetPlatce.ETypUctu.Nestandardni
                    End If
                    _ZverejneneUcty(iZverejneneUcty).DatumZverejneni = oZverejnenyUcet.datumZverejneni
                    iZverejneneUcty += 1
                    ' Set after each kept account, so the count always equals the number of filled
                    ' slots.
                    _PocetZverejnenychUctu = iZverejneneUcty
                End If
            Next
        End If

    End Function
End Class
''' <exclude/>
<ComClass(StavOvereni.ClassId, StavOvereni.InterfaceId, StavOvereni.EventsId)>
Public Class StavOvereni
    Public Const ClassId As String = "b11e2425-acfe-4c86-9793-263613b80924"
    Public Const InterfaceId As String = "a2ab439e-787d-4141-babf-b59da9704e2b"
    Public Const EventsId As String = "86a9cac2-32ee-4379-9886-53b9cd215b18"

    Public Sub New()
        MyBase.New()
    End Sub

    Private _DatumOdpovedi As Date
    Private _StavOvereniKod As Integer
    Private _StavOvereniText As String

    Public Property DatumOdpovedi As Date
        Get
            Return _DatumOdpovedi
        End Get
        Set(value As Date)
            _DatumOdpovedi = value
        End Set
    End Property
    Public Property StavOvereniKod As Integer
        Get
            Return _StavOvereniKod
        End Get
        Set(value As Integer)
            _StavOvereniKod = value
        End Set
    End Property

    Public Property StavOvereniText As String
        Get
            Return _StavOvereniText
        End Get
        Set(value As String)
            _StavOvereniText = value
        End Set
    End Property

End Class

''' <exclude/>
<ComClass(CRPDPHConnector.ClassId, CRPDPHConnector.InterfaceId, CRPDPHConnector.EventsId)>
Public Class CRPDPHConnector
    ''' <summary>
    ''' COM identities of the connector class, with the same role as those of PlatceDphInfo.
    ''' </summary>
    Public Const ClassId As String = "0b016640-566d-4182-930f-d3c2316fc754"
    Public Const InterfaceId As String = "1e34a88b-2d6c-433a-97ec-5e3e5f132195"
    Public Const EventsId As String = "2fe45f5c-646a-466a-a965-0ae97a0cdea7"

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Checks one DIC against the register and always returns a StavOvereni. InfoOPlatci is written
    ''' only when the service returns a record, so callers must pass an existing PlatceDphInfo and
    ''' check StavOvereniKod first. A TLS failure or a failed call also shows a message box.
    ''' </summary>
    Public Function OverPlatceDph(Dic As String, ByRef InfoOPlatci As PlatceDphInfo) As StavOvereni
        Dim oWsCrpDph As wsCrpDph.rozhraniCRPDPH = New rozhraniCRPDPH()
        ' The service accepts an array of numbers, but this method always sends exactly one.
        Dim arrDic(0) As String
        Dim sStavOvereni As wsCrpDph.StatusType
        ' The contents of this array are never read, because the ByRef argument of
        ' getStatusNespolehlivyPlatce replaces it with the array the service returns.
        Dim aPlatceDPH(0) As wsCrpDph.InformaceOPlatciType
        Dim sVysledekOvereni As Syvafen.Fenix.CrpDph.StavOvereni = New Syvafen.Fenix.CrpDph.StavOvereni
        arrDic(0) = Dic
        ' Preset to -1 so every early return reports failure. Only a completed call overwrites it
        ' with the service's statusCode.
        sVysledekOvereni.StavOvereniKod = -1 'Neuspesne overovani
        ' The protocol must be set before the request, because it applies to connections opened
        ' afterwards.
        If Not SetSecurityProtocolTypeTLS12() Then
            MsgBox("Pro komunikaci na internetu není k dispozici Security Protokol TLS 1.2, nelze proto navázat zabezpečené spojení a získat data z registru plátců DPH.", MsgBoxStyle.Critical, "POZOR")
            Return sVysledekOvereni
        End If

        Try
            ' The endpoint comes from the setting CRPDPH_wsCrpDph_rozhraniCRPDPH (the https service by default).
            oWsCrpDph.Url = My.MySettings.Default.CRPDPH_wsCrpDph_rozhraniCRPDPH
            ' The timeout is in milliseconds, so a request waits at most 60 seconds before its
            ' exception reaches the Catch below.
            oWsCrpDph.Timeout = 60000
            sStavOvereni = oWsCrpDph.getStatusNespolehlivyPlatce(arrDic, aPlatceDPH)
            sVysledekOvereni.DatumOdpovedi = sStavOvereni.odpovedGenerovana
            sVysledekOvereni.StavOvereniKod = sStavOvereni.statusCode
            sVysledekOvereni.StavOvereniText = sStavOvereni.statusText
        Catch ex As Exception
            MsgBox("Při volání webové služby pro ověření spolehlivosti plátce DPH nastala chyba: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "CHYBA")
            sVysledekOvereni.StavOvereniText = "Chyba při volání webové služby pro ověření spolehlivosti plátce DPH. Spolehlivost plátce DPH se nepodařilo ověřit."
            sVysledekOvereni.StavOvereniKod = -1
            Return sVysledekOvereni
        End Try
        ' Only the first record is used, which matches the single DIC sent.
        If aPlatceDPH.Length > 0 Then
            If aPlatceDPH(0) IsNot Nothing Then
                With InfoOPlatci
                    .Dic = aPlatceDPH(0).dic
                    ' Converted by underlying number into ENespolehlivyPlatce, while the text
                    ' below takes the member name of the service's enum.
                    .NespolehlivyPlatceStav = aPlatceDPH(0).nespolehlivyPlatce
                    .NespolehlivyPlatceText = aPlatceDPH(0).nespolehlivyPlatce.ToString
                    ' The service marks its optional date with a Specified flag. That flag is
                    ' carried over so callers can tell a missing date from the default Date.
                    If aPlatceDPH(0).datumZverejneniNespolehlivostiSpecified Then
                        .DatumZverejneniNespolehlivosti = aPlatceDPH(0).datumZverejneniNespolehlivosti
                        .DatumZverejneniNespolehlivostiSpecifikovano = True
                    Else
                        .DatumZverejneniNespolehlivostiSpecifikovano = False
                    End If
                    .CisloFinanacnihoUradu = aPlatceDPH(0).cisloFu
                    .NaplnZverejneneUctyPlatce(aPlatceDPH(0))
                End With
            End If
        End If
        Return sVysledekOvereni
    End Function
    ''' <summary>
    ''' Sets the process-wide ServicePointManager protocol to TLS 1.2 alone, which also applies to
    ''' every other connection the process opens later. Returns False when the runtime rejects the
    ''' value, and OverPlatceDph then stops before calling the service.
    ''' </summary>
    Private Shared Function SetSecurityProtocolTypeTLS12() As Boolean
        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            SetSecurityProtocolTypeTLS12 = True
        Catch ex As Exception
            SetSecurityProtocolTypeTLS12 = False
        End Try

    End Function
End Class
