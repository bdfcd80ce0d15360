''' <summary>Session pro přístup na WebService EZOP</summary>
<ComClass(Session.ClassId, Session.InterfaceId, Session.EventsId)> _
Public Class Session

#Region "COM"

    ''' <summary>GUID COM třídy j.s.p.</summary>
    Public Const ClassId As String = "c9b12032-b905-4b5b-a4a8-e045348befe7"
    ''' <summary>GUID interface COM třídy j.s.p.</summary>
    Public Const InterfaceId As String = "0237f5e6-d456-400e-a374-462cba1e0398"
    ''' <summary>GUID interface událostí COM třídy j.s.p.</summary>
    Public Const EventsId As String = "ca5e1408-e05d-4b81-951a-5b3a3fe68628"

#End Region

#Region "Konstruktory"

    ''' <summary>Konstruktor bez parametru (pro COM)</summary>
    Public Sub New()

    End Sub

    ''' <summary>Konstruktor z nativní třídy EzopSession (z ws)</summary>
    ''' <param name="EzopSession"></param>
    Public Sub New(ByVal EzopSession As wsEzop.CEzopSession)
        ' COM can only use the parameterless constructor, which leaves Uid as Guid.Empty and the
        ' strings as Nothing. A Nothing argument here gives the same empty session. This overload
        ' takes a service type, so only .NET code can call it.
        If EzopSession Is Nothing Then Exit Sub

        With EzopSession
            fAgenda = .agenda
            fHeslo = .fHeslo
            fUzivatel = .fUzivatel
            fUid = .uid
            fUtvar = .utvar
        End With

    End Sub

#End Region

#Region "Promenne"

    ''' <summary>Agenda, pro níž byl application_id vydán. </summary>
    Private fAgenda As String

    ''' <summary>Heslo.</summary>
    Private fHeslo As String

    ''' <summary>Uzivatel.</summary>
    Private fUzivatel As String

    ''' <summary>Identifikátor aplikace, jejíž prostřednictvím proběhlo přihlášení.</summary>
    Private fUid As Guid

    ''' <summary>Útvar pro nějž byl application_id vydán.</summary>
    Private fUtvar As String

#End Region

#Region "Property"

    ''' <summary>Vrací Agenda, pro níž byl application_id vydán. </summary>
    Public ReadOnly Property Agenda() As String
        Get
            Return fAgenda
        End Get
    End Property

    ''' <summary>Heslo.</summary>
    Friend ReadOnly Property Heslo() As String
        Get
            ' Friend keeps the password out of the COM interface. Only code in this assembly can
            ' read it, while the other values are public.
            Return fHeslo
        End Get
    End Property

    ''' <summary>Vrací identifikátor aplikace, jejíž prostřednictvím proběhlo přihlášení.</summary>
    Public ReadOnly Property Uid() As Guid
        Get
            Return fUid
        End Get
    End Property

    ''' <summary>Vrací Útvar pro nějž byl application_id vydán</summary>
    Public ReadOnly Property Utvar() As String
        Get
            Return fUtvar
        End Get
    End Property


    ''' <summary>Vrací Uzivatele</summary>
    Public ReadOnly Property Uzivatel() As String
        Get
            Return fUzivatel
        End Get
    End Property


#End Region

End Class
