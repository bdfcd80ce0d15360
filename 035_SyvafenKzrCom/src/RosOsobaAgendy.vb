''' <summary>
''' Read-only COM-visible wrapper for one srKzr.RosNetOsobaAgendy entry, filled only by the Friend
''' constructor from a service object. Text values pass through NaString and dates through NaDatum.
''' The registered-office address is wrapped in a RuianAdresa. The trade name, the office address
''' and the two authorization dates each come with a ...Stav text, also copied through NaString.
''' </summary>
<ComClass(RosOsobaAgendy.ClassId, RosOsobaAgendy.InterfaceId, RosOsobaAgendy.EventsId)> _
Public Class RosOsobaAgendy

    ' Identifikační GUID pro třídu
    Public Const ClassId As String = "aec816ac-4cf4-45d5-8130-5042b7dd71d9"
    'Identifikační GUID pro interface 
    Public Const InterfaceId As String = "a275f0fc-7901-4645-b5da-f4f65a930579"
    'Identifikační GUID pro intefacu události
    Public Const EventsId As String = "d720d21e-2835-47e3-9f75-aa6ce85d4340"

    ''' <summary>
    ''' Leaves every field at its default: the strings and AdresaSidlaObj are Nothing, and both
    ''' dates hold Date's default.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Given Nothing, this behaves like the parameterless constructor. Otherwise AdresaSidlaObj is
    ''' always constructed, even when the source address is missing.
    ''' </summary>
    Friend Sub New(osobaAgendy As srKzr.RosNetOsobaAgendy)
        If osobaAgendy IsNot Nothing Then
            With osobaAgendy
                _AdresaSidlaObj = New RuianAdresa(.AdresaSidlaObj)
                _AdresaSidlaStav = NaString(.AdresaSidlaStav)
                _AdresaSidlaText = NaString(.AdresaSidlaText)
                _DatumVznikuOpravneni = NaDatum(.DatumVznikuOpravneni)
                _DatumZanikuOpravneni = NaDatum(.DatumZanikuOpravneni)
                _DatumVznikuOpravneniStav = NaString(.DatumVznikuOpravneniStav)
                _DatumZanikuOpravneniStav = NaString(.DatumZanikuOpravneniStav)
                _ObchodniNazev = NaString(.ObchodniNazev)
                _ObchodniNazevStav = NaString(.ObchodniNazevStav)
            End With
        End If
    End Sub

    Private _ObchodniNazev As String
    ReadOnly Property ObchodniNazev As String
        Get
            Return _ObchodniNazev
        End Get
    End Property

    Private _AdresaSidlaText As String
    ReadOnly Property AdresaSidlaText As String
        Get
            Return _AdresaSidlaText
        End Get
    End Property

    ''' <summary>
    ''' Date is a value type, so clients cannot test these dates for Nothing. An absent date shows
    ''' up as whatever NaDatum gives, or as Date's default when no record was passed.
    ''' </summary>
    Private _DatumVznikuOpravneni As Date
    ReadOnly Property DatumVznikuOpravneni As Date
        Get
            Return _DatumVznikuOpravneni
        End Get
    End Property

    Private _DatumZanikuOpravneni As Date
    ReadOnly Property DatumZanikuOpravneni As Date
        Get
            Return _DatumZanikuOpravneni
        End Get
    End Property

    Private _AdresaSidlaObj As RuianAdresa
    ReadOnly Property AdresaSidlaObj As RuianAdresa
        Get
            Return _AdresaSidlaObj
        End Get
    End Property

    Private _ObchodniNazevStav As String
    ReadOnly Property ObchodniNazevStav As String
        Get
            Return _ObchodniNazevStav
        End Get
    End Property

    Private _AdresaSidlaStav As String
    ReadOnly Property AdresaSidlaStav As String
        Get
            Return _AdresaSidlaStav
        End Get
    End Property

    Private _DatumVznikuOpravneniStav As String
    ReadOnly Property DatumVznikuOpravneniStav As String
        Get
            Return _DatumVznikuOpravneniStav
        End Get
    End Property

    Private _DatumZanikuOpravneniStav As String
    ReadOnly Property DatumZanikuOpravneniStav As String
        Get
            Return _DatumZanikuOpravneniStav
        End Get
    End Property

End Class
