' Collects search criteria for the service filter RuianNetCastObceFiltr. COM clients set the code
' and name pairs KodCastObce/CastObce, KodObce/Obec and KodOkresu/Okres. DejCastObceFiltr then
' copies all six through NaNullable* helpers into a new service filter.
Imports Syvafen.KzrCom.srKzr

<ComClass(RuianCastObceFiltr.ClassId, RuianCastObceFiltr.InterfaceId, RuianCastObceFiltr.EventsId)> _
Public Class RuianCastObceFiltr

    ''' <summary>
    ''' ComClass GUIDs; changing them breaks COM clients bound to this class.
    ''' </summary>
    Public Const ClassId As String = "9f32ef9a-e8c5-414f-8d9d-d4458680565c"
    Public Const InterfaceId As String = "95b53288-d515-44f5-afb4-bd7e671c8f39"
    Public Const EventsId As String = "3ca26dc0-da9e-4d76-b72c-11bb629bb828"

    ''' <summary>
    ''' No initialisers, unlike RuianAdresaFiltr: unset strings are Nothing rather than empty, and
    ''' unset codes are 0, before they reach the NaNullable* helpers.
    ''' </summary>
    Private _KodCastObce As Integer
    Private _CastObce As String
    Private _KodOkresu As Integer
    Private _Okres As String
    Private _KodObce As Integer
    Private _Obec As String

    Public Sub New()
        ' Prázdný konstruktor
    End Sub

    Public Property KodCastObce() As Integer
        Set(ByVal Value As Integer)
            _KodCastObce = Value
        End Set
        Get
            Return _KodCastObce
        End Get
    End Property
    Public Property CastObce() As String
        Get
            Return _CastObce
        End Get
        Set(ByVal Value As String)
            _CastObce = Value
        End Set
    End Property
    Public Property KodOkresu() As Integer
        Set(ByVal Value As Integer)
            _KodOkresu = Value
        End Set
        Get
            Return _KodOkresu
        End Get
    End Property
    Public Property Okres() As String
        Get
            Return _Okres
        End Get
        Set(ByVal Value As String)
            _Okres = Value
        End Set
    End Property
    Public Property KodObce() As Integer
        Set(ByVal Value As Integer)
            _KodObce = Value
        End Set
        Get
            Return _KodObce
        End Get
    End Property
    Public Property Obec() As String
        Get
            Return _Obec
        End Get
        Set(ByVal Value As String)
            _Obec = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates a fresh service filter on each call, so later property changes need another call. It
    ''' is Friend, so only code in this assembly can produce the service type.
    ''' </summary>
    Friend Function DejCastObceFiltr() As RuianNetCastObceFiltr
        Return New RuianNetCastObceFiltr With {.KodCastObce = NaNullableInt(KodCastObce), _
                                           .CastObce = NaNullableString(CastObce), _
                                           .KodObce = NaNullableInt(KodObce), _
                                           .KodOkresu = NaNullableInt(KodOkresu), _
                                           .Obec = NaNullableString(Obec), _
                                           .Okres = NaNullableString(Okres)}
    End Function

End Class
