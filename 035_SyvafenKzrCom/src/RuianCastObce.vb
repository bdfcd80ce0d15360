' Holds one record from the service type RuianNetCastObce for COM clients: its own code and name,
' the ObecKod/NazevObce and OkresKod/NazevOkresu pairs, and a Status. Unlike the address classes,
' the six data properties are writable, so a client may change values after the Friend constructor
' has filled them. Status stays read-only.
Option Explicit On

Imports Syvafen.KzrCom.srKzr

<ComClass(RuianCastObce.ClassId, RuianCastObce.InterfaceId, RuianCastObce.EventsId)> _
Public Class RuianCastObce

    ''' <summary>
    ''' ComClass GUIDs; keep them unchanged so that registered COM clients still bind.
    ''' </summary>
    Public Const ClassId As String = "4f377501-38de-49c7-bd43-caaacc145099"
    Public Const InterfaceId As String = "369c7952-2b88-492d-9b86-b476f650b42f"
    Public Const EventsId As String = "b379c849-dd3c-4093-9d56-989c8d4c07a9"

    Private _Kod As Integer
    Private _Nazev As String
    Private _ObecKod As Integer
    Private _NazevObce As String
    Private _OkresKod As Integer
    Private _NazevOkresu As String
    ''' <summary>
    ''' Has no initialiser, so an object made by the public constructor returns Nothing from Status.
    ''' </summary>
    Private _Status As Status

    Public Sub New()
        ' Prázdný konstruktor
    End Sub

    ''' <summary>
    ''' Expects a castObce that is not Nothing, because there is no Nothing check and the With block
    ''' reads its members directly. Each value is converted once through the Na* helpers.
    ''' </summary>
    Friend Sub New(ByVal castObce As RuianNetCastObce)
        With castObce
            _Kod = NaInt(.Kod)
            _Nazev = NaString(.Nazev)
            _NazevObce = NaString(.NazevObce)
            _NazevOkresu = NaString(.NazevOkresu)
            _ObecKod = NaInt(.ObecKod)
            _OkresKod = NaInt(.OkresKod)
            _Status = New Status(.Status)
        End With
    End Sub
    Public Property Kod() As Integer
        Set(ByVal Value As Integer)
            _Kod = Value
        End Set
        Get
            Return _Kod
        End Get
    End Property
    Public Property Nazev() As String
        Set(ByVal Value As String)
            _Nazev = Value
        End Set
        Get
            Return _Nazev
        End Get
    End Property
    Public Property ObecKod() As Integer
        Set(ByVal Value As Integer)
            _ObecKod = Value
        End Set
        Get
            Return _ObecKod
        End Get
    End Property
    Public Property NazevObce() As String
        Set(ByVal Value As String)
            _NazevObce = Value
        End Set
        Get
            Return _NazevObce
        End Get
    End Property
    Public Property OkresKod() As Integer
        Set(ByVal Value As Integer)
            _OkresKod = Value
        End Set
        Get
            Return _OkresKod
        End Get
    End Property
    Public Property NazevOkresu() As String
        Set(ByVal Value As String)
            _NazevOkresu = Value
        End Set
        Get
            Return _NazevOkresu
        End Get
    End Property
    Public ReadOnly Property Status() As Status
        Get
            Return _Status
        End Get
    End Property

End Class
