' Carries the header of a cash document for COM clients: register number, dates, variable symbol,
' texts, the debtor organisation and the cash desk type, plus its items. Items enter only through
' AddPolozka, which keeps a growable list. It also rebuilds the array that the read-only Polozky
' property exposes, because an array can be read by COM clients, unlike a generic List.
Imports System.Collections.Generic

<ComClass(PokladniDokladFx.ClassId, PokladniDokladFx.InterfaceId, PokladniDokladFx.EventsId)> _
Public Class PokladniDokladFx

#Region "COM GUIDs"
    ''' <summary>
    ''' ComClass uses these three GUIDs as the COM class, interface and events identifiers; changing
    ''' them breaks clients registered against the old values.
    ''' </summary>
    Public Const ClassId As String = "F1E76BE5-B672-4C5E-B027-D5DDD1118E63"
    Public Const InterfaceId As String = "3AAAE1D6-2803-4FBB-A468-C86EC3663FCF"
    Public Const EventsId As String = "C734E91B-7E7C-49D6-938F-E8CB32782636"
#End Region

    ''' <summary>
    ''' ComClass requires a public parameterless constructor so that COM can create the object.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#Region "Autogenerovane Funkce a Udalosti modelu"

    ''' <summary>
    ''' Stays Nothing until the first AddPolozka, so Polozky returns Nothing for a document without
    ''' items.
    ''' </summary>
    Private _Polozky As PokladniDokladPolFx()
    Private _PolozkyList As List(Of PokladniDokladPolFx)

    ''' <summary>
    ''' Each call reallocates the array with ReDim and copies the whole list into it; after the
    ''' third item the array has upper bound 2. An array read from Polozky earlier is a separate
    ''' object and does not see later additions.
    ''' </summary>
    Public Sub AddPolozka(polozka As PokladniDokladPolFx)

        If _PolozkyList Is Nothing Then
            _PolozkyList = New List(Of PokladniDokladPolFx)
        End If

        _PolozkyList.Add(polozka)

        ReDim _Polozky(_PolozkyList.Count - 1)
        For i As Integer = 0 To _PolozkyList.Count - 1
            _Polozky(i) = _PolozkyList(i)
        Next

    End Sub

#End Region

    Private _CisloPoradace As Integer
    Private _GenReference As Boolean
    Private _DatumUZP As Date
    Private _DatumPorizeni As Date
    ''' <summary>
    ''' String fields start as empty text rather than Nothing, so callers can read them without a
    ''' null check unless they assign Nothing themselves.
    ''' </summary>
    Private _VariabilniSymbol As String = ""

    Private _Poznamka As String = ""
    Private _UcelPlatby As String = ""
    Private _ZpusobUhrady As String = ""
    Private _CisloPD As String = ""
    Private _CisloPDEx As String = ""

    ''' <summary>
    ''' Created eagerly so Organizace is not Nothing unless a caller assigns Nothing.
    ''' </summary>
    Private _Organizace As New DluznikFx
    Private _TypPokladna As String = ""


    Public Property CisloPoradace() As Integer
        Get
            Return _CisloPoradace
        End Get
        Set(ByVal Value As Integer)
            _CisloPoradace = Value
        End Set
    End Property

    Public Property GenReference() As Boolean
        Get
            Return _GenReference
        End Get
        Set(ByVal Value As Boolean)
            _GenReference = Value
        End Set
    End Property

    Public Property DatumUZP() As Date
        Get
            Return _DatumUZP
        End Get
        Set(ByVal Value As Date)
            _DatumUZP = Value
        End Set
    End Property

    Public Property DatumPorizeni() As Date
        Get
            Return _DatumPorizeni
        End Get
        Set(ByVal Value As Date)
            _DatumPorizeni = Value
        End Set
    End Property

    Public Property VariabilniSymbol() As String
        Get
            Return _VariabilniSymbol
        End Get
        Set(ByVal Value As String)
            _VariabilniSymbol = Value
        End Set
    End Property

    Public Property Poznamka() As String
        Get
            Return _Poznamka
        End Get
        Set(ByVal Value As String)
            _Poznamka = Value
        End Set
    End Property

    Public Property UcelPlatby() As String
        Get
            Return _UcelPlatby
        End Get
        Set(ByVal Value As String)
            _UcelPlatby = Value
        End Set
    End Property

    Public Property ZpusobUhrady() As String
        Get
            Return _ZpusobUhrady
        End Get
        Set(ByVal Value As String)
            _ZpusobUhrady = Value
        End Set
    End Property

    Public Property CisloPD() As String
        Get
            Return _CisloPD
        End Get
        Set(ByVal Value As String)
            _CisloPD = Value
        End Set
    End Property

    Public Property CisloPDEx() As String
        Get
            Return _CisloPDEx
        End Get
        Set(ByVal Value As String)
            _CisloPDEx = Value
        End Set
    End Property

    Public Property Organizace() As DluznikFx
        Get
            Return _Organizace
        End Get
        Set(ByVal Value As DluznikFx)
            _Organizace = Value
        End Set
    End Property

    Public Property TypPokladna() As String
        Get
            Return _TypPokladna
        End Get
        Set(ByVal Value As String)
            _TypPokladna = Value
        End Set
    End Property

    Public ReadOnly Property Polozky() As PokladniDokladPolFx()
        Get
            Return _Polozky
        End Get
    End Property

End Class
