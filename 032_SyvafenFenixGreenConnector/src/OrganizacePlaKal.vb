''' <summary>
''' Read-only record of an organisation holding a subject id, an ICO, a name and a further id,
''' exposed to COM under the three fixed GUIDs declared as constants. Only code in the same assembly
''' can create instances, through the Friend constructors. The parameterised constructor fills all
''' four fields, and nothing changes them afterwards.
''' </summary>
<ComClass(OrganizacePlaKal.ClassId, OrganizacePlaKal.InterfaceId, OrganizacePlaKal.EventsId)> _
Public Class OrganizacePlaKal

    Public Const ClassId As String = "dbb23a66-e0b2-4fa9-a03f-edeba0587e78"
    Public Const InterfaceId As String = "7420c68c-2246-4117-84be-be8322e8010c"
    Public Const EventsId As String = "04614be6-22a1-4e33-b0cd-f5992e1cf9c1"

    Friend Sub New()

    End Sub

    Friend Sub New(ByVal IdSubjektu As Integer, ByVal Ico As String, ByVal Nazev As String, ByVal IdEkosubFx As Integer)
        _IdSubjektu = IdSubjektu
        _Ico = Ico
        _Nazev = Nazev
        _IdEkosubFx = IdEkosubFx
    End Sub

    Private _IdSubjektu As Integer
    Public ReadOnly Property IdSubjektu() As Integer
        Get
            Return _IdSubjektu
        End Get
    End Property

    Private _Ico As String
    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property

    Private _Nazev As String
    Public ReadOnly Property Nazev() As String
        Get
            Return _Nazev
        End Get
    End Property

    Private _IdEkosubFx As Integer
    Public ReadOnly Property IdEkosubFx() As Integer
        Get
            Return _IdEkosubFx
        End Get
    End Property

End Class
