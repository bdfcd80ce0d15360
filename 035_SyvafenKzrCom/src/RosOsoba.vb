' Wraps an srKzr.RosNetOsoba record in a read-only COM-visible object. The Friend constructor
' copies each scalar through NaString, NaInt or NaDatum. It hands each nested array to its list
' class (RosDatovaSchrankaList, RosOsobaAgendyList, RosProvozovnaList or RosStatutarniOrganList),
' which builds the matching wrapper array. The entrepreneur and the status get their own wrapper
' constructors. Several data properties have a matching ...Stav text property copied from the same
' record.
Imports Syvafen.KzrCom.srKzr
Imports System.ServiceModel

<ComClass(RosOsoba.ClassId, RosOsoba.InterfaceId, RosOsoba.EventsId)> _
Public Class RosOsoba

    ' Identifikační GUID pro třídu
    Public Const ClassId As String = "eb6d5a92-b1a9-481d-8aae-832f1d8d2266"
    'Identifikační GUID pro interface 
    Public Const InterfaceId As String = "87101ed2-1465-48e2-89d0-92f7671bf525"
    'Identifikační GUID pro intefacu události
    Public Const EventsId As String = "c4caf67c-f8c5-422e-9e07-ed175b72e353"

    ''' <summary>
    ''' Leaves every array and PodnikatelObj as Nothing; only Status has a value, which comes from
    ''' its field initializer.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A Nothing osoba gives the same state as the parameterless constructor.
    ''' </summary>
    Friend Sub New(osoba As RosNetOsoba)
        If osoba IsNot Nothing Then
            With osoba
                ' RosDatovaSchrankaList turns a Nothing source array into an empty array, so this
                ' property is never Nothing once a non-Nothing osoba has been copied.
                _DatovaSchrankaColObj = RosDatovaSchrankaList.DejPoleDS(.DatovaSchrankaColObj)
                _DatovaSchrankaStav = NaString(.DatovaSchrankaStav)
                _DatumAktualizace = NaDatum(.DatumAktualizace)
                _DatumOvereni = NaDatum(.DatumOvereni)
                _Ico = NaInt(.Ico)
                _IcoStav = NaString(.IcoStav)
                ' The same empty-array rule applies through RosOsobaAgendyList.
                _OsobaAgendyColObj = RosOsobaAgendyList.DejPoleOsobAgendy(.OsobaAgendyColObj)
                ' PodnikatelObj is always constructed, even when the source has no entrepreneur.
                ' Clients then get an object whose fields stay Nothing instead of a Nothing
                ' reference.
                _PodnikatelObj = New RosPodnikatel(.PodnikatelObj)
                _PodnikatelStav = NaString(.PodnikatelStav)
                _PravniFormaKod = NaInt(.PravniFormaKod)
                _PravniFormaStav = NaString(.PravniFormaStav)
                _PravniStavKod = NaInt(.PravniStavKod)
                _PravniStavStav = NaString(.PravniStavStav)
                _ProvozovnaColObj = RosProvozovnaList.DejPoleProvozoven(.ProvozovnaColObj)
                _ProvozovnyStav = NaString(.ProvozovnyStav)
                ' Replaces the default Status from the field initializer with one built from the
                ' service status.
                _Status = New Status(.Status)
                _StatutarniOrganColObj = RosStatutarniOrganList.DejPoleStatutarnichOrganu(.StatutarniOrganColObj)
                _StatutarniOrganyStav = NaString(.StatutarniOrganyStav)
                _TypOsoby = NaInt(.TypOsoby)
                _TypOsobyStav = NaString(.TypOsobyStav)
            End With
        End If
    End Sub

    Private _Ico As Integer
    ReadOnly Property Ico As Integer
        Get
            Return _Ico
        End Get
    End Property

    Private _TypOsoby As Integer
    ReadOnly Property TypOsoby As Integer
        Get
            Return _TypOsoby
        End Get
    End Property

    Private _PravniFormaKod As Integer
    ReadOnly Property PravniFormaKod As Integer
        Get
            Return _PravniFormaKod
        End Get
    End Property

    Private _PravniStavKod As Integer
    ReadOnly Property PravniStavKod As Integer
        Get
            Return _PravniStavKod
        End Get
    End Property

    ''' <summary>
    ''' Filled through RosStatutarniOrganList; without a source record it stays Nothing.
    ''' </summary>
    Private _StatutarniOrganColObj() As RosStatutarniOrgan
    ReadOnly Property StatutarniOrganColObj As RosStatutarniOrgan()
        Get
            Return _StatutarniOrganColObj
        End Get
    End Property

    Private _DatovaSchrankaColObj() As RosDatovaSchranka
    ReadOnly Property DatovaSchrankaColObj As RosDatovaSchranka()
        Get
            Return _DatovaSchrankaColObj
        End Get
    End Property

    Private _ProvozovnaColObj() As RosProvozovna
    ReadOnly Property ProvozovnaColObj As RosProvozovna()
        Get
            Return _ProvozovnaColObj
        End Get
    End Property

    Private _PodnikatelObj As RosPodnikatel
    ReadOnly Property PodnikatelObj As RosPodnikatel
        Get
            Return _PodnikatelObj
        End Get
    End Property

    Private _OsobaAgendyColObj() As RosOsobaAgendy
    ReadOnly Property OsobaAgendyColObj As RosOsobaAgendy()
        Get
            Return _OsobaAgendyColObj
        End Get
    End Property

    Private _DatovaSchrankaStav As String
    ReadOnly Property DatovaSchrankaStav As String
        Get
            Return _DatovaSchrankaStav
        End Get
    End Property

    Private _PravniFormaStav As String
    ReadOnly Property PravniFormaStav As String
        Get
            Return _PravniFormaStav
        End Get
    End Property

    Private _PravniStavStav As String
    ReadOnly Property PravniStavStav As String
        Get
            Return _PravniStavStav
        End Get
    End Property

    Private _TypOsobyStav As String
    ReadOnly Property TypOsobyStav As String
        Get
            Return _TypOsobyStav
        End Get
    End Property

    Private _StatutarniOrganyStav As String
    ReadOnly Property StatutarniOrganyStav As String
        Get
            Return _StatutarniOrganyStav
        End Get
    End Property

    Private _ProvozovnyStav As String
    ReadOnly Property ProvozovnyStav As String
        Get
            Return _ProvozovnyStav
        End Get
    End Property

    Private _PodnikatelStav As String
    ReadOnly Property PodnikatelStav As String
        Get
            Return _PodnikatelStav
        End Get
    End Property

    Private _IcoStav As String
    ReadOnly Property IcoStav As String
        Get
            Return _IcoStav
        End Get
    End Property

    ''' <summary>
    ''' Initialized here so Status is never Nothing, even for objects made by the parameterless
    ''' constructor or from a Nothing osoba.
    ''' </summary>
    Private _Status As New Status
    ReadOnly Property [Status] As Status
        Get
            Return _Status
        End Get
    End Property

    ''' <summary>
    ''' Date is a value type, so without a source record these dates keep Date's default value
    ''' rather than Nothing.
    ''' </summary>
    Private _DatumAktualizace As Date
    ReadOnly Property DatumAktualizace As Date
        Get
            Return _DatumAktualizace
        End Get
    End Property

    Private _DatumOvereni As Date
    ReadOnly Property DatumOvereni As Date
        Get
            Return _DatumOvereni
        End Get
    End Property

End Class
