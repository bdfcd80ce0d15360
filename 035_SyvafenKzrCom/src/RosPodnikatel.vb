''' <summary>
''' Read-only COM-visible wrapper for one srKzr.RosNetPodnikatel, exposing the name as text and the
''' address both as text and as a RuianAdresa object. The Friend constructor is the only place that
''' fills the fields. JmenoAifo goes through GuidNaString, so COM clients receive a String.
''' </summary>
<ComClass(RosPodnikatel.ClassId, RosPodnikatel.InterfaceId, RosPodnikatel.EventsId)> _
Public Class RosPodnikatel

    ' Identifikační GUID pro třídu
    Public Const ClassId As String = "47a06a49-d329-4fd8-8ab4-918668f1346c"
    'Identifikační GUID pro interface 
    Public Const InterfaceId As String = "2eb45258-4729-4305-a57f-8338248228fe"
    'Identifikační GUID pro intefacu události
    Public Const EventsId As String = "fe6217da-355e-4886-8a76-d8c3cce9e94f"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Given Nothing, every property stays Nothing. Otherwise AdresaObj is always constructed, even
    ''' when the source address is missing.
    ''' </summary>
    Friend Sub New(podnikatel As srKzr.RosNetPodnikatel)
        If podnikatel IsNot Nothing Then
            With podnikatel
                _AdresaText = NaString(.AdresaText)
                _JmenoText = NaString(.JmenoText)
                _AdresaObj = New RuianAdresa(.AdresaObj)
                _JmenoAifo = GuidNaString(.JmenoAifo)
            End With
        End If
    End Sub

    Private _JmenoText As String
    ReadOnly Property JmenoText As String
        Get
            Return _JmenoText
        End Get
    End Property

    Private _AdresaText As String
    ReadOnly Property AdresaText As String
        Get
            Return _AdresaText
        End Get
    End Property

    Private _AdresaObj As RuianAdresa
    ReadOnly Property AdresaObj As RuianAdresa
        Get
            Return _AdresaObj
        End Get
    End Property

    Private _JmenoAifo As String
    ReadOnly Property JmenoAifo As String
        Get
            Return _JmenoAifo
        End Get
    End Property

End Class
