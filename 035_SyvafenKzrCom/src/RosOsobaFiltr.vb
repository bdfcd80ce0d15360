' Carries two search criteria for a company lookup, the trade name and Ico, as writable COM
' properties. DejOsobaFiltr packs them into an srKzr.RosNETOsobaFiltr request.
Imports Syvafen.KzrCom.Enums
Imports Syvafen.KzrCom.srKzr

<ComClass(RosOsobaFiltr.ClassId, RosOsobaFiltr.InterfaceId, RosOsobaFiltr.EventsId)> _
Public Class RosOsobaFiltr

    ' Identifikační GUID pro třídu
    Public Const ClassId As String = "30a98e8e-44e4-4781-97c8-a6c2653576c3"
    'Identifikační GUID pro interface 
    Public Const InterfaceId As String = "7eef048e-753f-4323-95ce-094808df8b78"
    'Identifikační GUID pro intefacu události
    Public Const EventsId As String = "b2868da2-7583-4d87-bd22-433bdfd384dd"

    Private _ObchodniNazev As String = ""
    Property ObchodniNazev As String
        Get
            Return _ObchodniNazev
        End Get
        Set(value As String)
            _ObchodniNazev = value
        End Set
    End Property

    Private _Ico As Integer = 0
    Property Ico As Integer
        Get
            Return _Ico
        End Get
        Set(value As Integer)
            _Ico = value
        End Set
    End Property

    ''' <summary>
    ''' Unset values reach the helpers as an empty string and zero. Each call returns a fresh
    ''' request object built from the current values.
    ''' </summary>
    Friend Function DejOsobaFiltr() As srKzr.RosNETOsobaFiltr
        Return New RosNETOsobaFiltr With {.ObchodniNazev = NaNullableString(ObchodniNazev), .Ico = NaNullableInt(Ico)}
    End Function

End Class
