' Holds one record from the service type RosNetStatutarniOrgan as a read-only COM object, filled
' once by the Friend constructor. COM clients can create only the empty version, through the
' parameterless constructor.
Imports Syvafen.KzrCom.srKzr

<ComClass(RosStatutarniOrgan.ClassId, RosStatutarniOrgan.InterfaceId, RosStatutarniOrgan.EventsId)> _
Public Class RosStatutarniOrgan
	
    ''' <summary>
    ''' GUIDs bound by ComClass for the class, interface and events, and existing COM clients depend
    ''' on them staying fixed.
    ''' </summary>
    Public Const ClassId As String = "a8a8de70-4c0c-4d4d-9acc-b236c15e9e6d"
    Public Const InterfaceId As String = "c6f56c78-b7b4-4932-a795-720923bbab41"
    Public Const EventsId As String = "708e50db-63c5-4363-b8ad-c449368916dd"

    Private _NazevText  As String 
    Private _AdresaText  As String 
    Private _StatutarniOrganAifo  As String 
    Private _StatutarniOrganIco  As Integer 
    Private _AdresaObj  As RuianAdresa 


    Public Sub New()
        ' Prázdný konstruktor
    End Sub

    Friend Sub New(ByVal statOrgan As RosNetStatutarniOrgan)
        ' With Nothing input all fields keep their defaults, including a Nothing AdresaObj.
        ' Otherwise AdresaObj is always a RuianAdresa object, even when the service address is
        ' missing, because that constructor accepts Nothing.
        If statOrgan IsNot Nothing Then
            With statOrgan
                _AdresaText = NaString(.AdresaText)
                _NazevText = NaString(.NazevText)
                _StatutarniOrganAifo = GuidNaString(.StatutarniOrganAifo)
                _StatutarniOrganIco = NaInt(.StatutarniOrganIco)
                _AdresaObj = New RuianAdresa(.AdresaObj)
            End With
        End If
    End Sub
	
    Public ReadOnly Property NazevText As String
        Get
            Return _NazevText
        End Get
    End Property
    Public ReadOnly Property AdresaText As String
        Get
            Return _AdresaText
        End Get
    End Property
    Public ReadOnly Property StatutarniOrganAifo As String
        Get
            Return _StatutarniOrganAifo
        End Get
    End Property
    Public ReadOnly Property StatutarniOrganIco As Integer
        Get
            Return _StatutarniOrganIco
        End Get
    End Property
    Public ReadOnly Property AdresaObj As RuianAdresa
        Get
            Return _AdresaObj
        End Get
    End Property

End Class
