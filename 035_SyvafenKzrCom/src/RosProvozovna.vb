' Holds one record from the service type RosNetProvozovna as a read-only COM object. The Friend
' constructor copies and converts each field once, so COM clients only read values. The public
' parameterless constructor, which COM creation needs, gives an object that keeps only default
' values.
Imports Syvafen.KzrCom.srKzr

<ComClass(RosProvozovna.ClassId, RosProvozovna.InterfaceId, RosProvozovna.EventsId)> _
Public Class RosProvozovna

    ''' <summary>
    ''' ComClass binds the class, interface and events to these three GUIDs, so changing any of them
    ''' breaks COM clients registered against the old ones.
    ''' </summary>
    Public Const ClassId As String = "7daab93c-1fa1-44df-ae83-ef9d34bcfad5"
    Public Const InterfaceId As String = "f3a01c60-f235-4915-bd3b-5a060bda04f7"
    Public Const EventsId As String = "b53d49cb-ea68-43e6-9dbb-4e5558f7a0bd"

    Private _Icp As Decimal
    Private _AdresaText As String
    Private _DatumZahajeniCinnosti As Date
    Private _DatumUkonceniCinnosti As Date
    Private _AdresaObj As RuianAdresa

    Public Sub New()
        ' Prázdný konstruktor
    End Sub

    Friend Sub New(ByVal provozovna As RosNetProvozovna)
        ' With Nothing input every field keeps its default: Icp 0, both dates at the Date default,
        ' AdresaText and AdresaObj Nothing.
        If provozovna Is Nothing Then Exit Sub
        With provozovna
            _AdresaObj = New RuianAdresa(.AdresaObj)
            _AdresaText = NaString(.AdresaText)
            _DatumUkonceniCinnosti = NaDatum(.DatumUkonceniCinnosti)
            _DatumZahajeniCinnosti = NaDatum(.DatumZahajeniCinnosti)
            _Icp = NaDecimal(.Icp)
        End With
    End Sub

    Public ReadOnly Property Icp() As Decimal
        Get
            Return _Icp
        End Get
    End Property

    Public ReadOnly Property AdresaText() As String
        Get
            Return _AdresaText
        End Get
    End Property

    Public ReadOnly Property DatumZahajeniCinnosti() As Date
        Get
            Return _DatumZahajeniCinnosti
        End Get
    End Property

    Public ReadOnly Property DatumUkonceniCinnosti() As Date
        Get
            Return _DatumUkonceniCinnosti
        End Get
    End Property

    Public ReadOnly Property AdresaObj() As RuianAdresa
        Get
            Return _AdresaObj
        End Get
    End Property

End Class
