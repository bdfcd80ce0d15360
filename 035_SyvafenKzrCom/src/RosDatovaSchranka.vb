''' <summary>
''' Read-only COM-visible view of one srKzr.RosNetDatovaSchranka, copying its two text fields
''' through NaString. When built by the parameterless constructor or from Nothing, both properties
''' stay Nothing, because the backing fields have no initializer.
''' </summary>
<ComClass(RosDatovaSchranka.ClassId, RosDatovaSchranka.InterfaceId, RosDatovaSchranka.EventsId)> _
Public Class RosDatovaSchranka

    ' Identifikační GUID pro třídu
    Public Const ClassId As String = "795f1197-5b6e-40e4-a237-b9ac58bd2c07"
    'Identifikační GUID pro interface 
    Public Const InterfaceId As String = "c4986ca7-f74a-4bed-9e60-50495783cfea"
    'Identifikační GUID pro intefacu události
    Public Const EventsId As String = "d20bc7cb-da9b-41f9-9cf2-7c1cb8e0729c"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Friend, so only this library builds it from service data.
    ''' </summary>
    Friend Sub New(ds As srKzr.RosNetDatovaSchranka)
        If ds IsNot Nothing Then
            With ds
                _IdDS = NaString(.Idds)
                _TypNazevDs = NaString(.TypNazevDs)
            End With
        End If
    End Sub

    Private _IdDS As String
    ReadOnly Property IdDS As String
        Get
            Return _IdDS
        End Get
    End Property

    Private _TypNazevDs As String
    ReadOnly Property TypNazevDs As String
        Get
            Return _TypNazevDs
        End Get
    End Property

End Class
