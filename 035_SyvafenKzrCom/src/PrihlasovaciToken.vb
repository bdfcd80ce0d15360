''' <summary>
''' Holds a login token for COM clients and converts it between the IDM and KZR service proxy forms.
''' A token is read from the IDM proxy by the Friend constructor and kept in read-only properties.
''' It is rebuilt on demand as a new IDM or KZR proxy object carrying the same fields, so a token
''' obtained from IDM can be passed to KZR calls. The public constructor gives an empty token whose
''' status is a failed login.
''' </summary>
<ComClass(PrihlasovaciToken.ClassId, PrihlasovaciToken.InterfaceId, PrihlasovaciToken.EventsId)> _
Public Class PrihlasovaciToken

#Region "COM GUIDs"
    Public Const ClassId As String = "431a8773-b197-4bca-ae5c-4edab54f7e33"
    Public Const InterfaceId As String = "165a6e58-dc3d-4003-8c72-74fbf08cc79a"
    Public Const EventsId As String = "1937c4af-e346-4f92-bbca-5000c8e8ab5c"
#End Region

    Private _KodAis As Int32
    Private _IdZamestnanec As Int32 = 0
    Private _JmenoZamestnance As String = ""
    Private _PrijmeniZamestnance As String = ""
    Private _DatumNarozeniZamestnance As Date
    Private _JeAdmin As Boolean = False
    Private _Certifikat As Byte() = {}
    Private _CertifikatHesloCrypted As String = ""
    Private _StavAutentizace As EStavAutentizace = EStavAutentizace.NeuspesnePrihlaseni

    ''' <summary>
    ''' The values are fixed because conversions cast by number to and from the proxies'
    ''' enStavAutentizace; for example, a proxy value of 2 becomes NeniOpravneniAis, so both enums
    ''' must keep the same numbers.
    ''' </summary>
    Public Enum EStavAutentizace As Short
        NeuspesnePrihlaseni = 3
        NeniOpravneniAis = 2
        UspesnePrihlaseni = 1
    End Enum
#Region "Vlastnosti"
    Public ReadOnly Property KodAis() As Int32
        Get
            Return _KodAis
        End Get
    End Property
    Public ReadOnly Property IdZamestnanec() As Int32
        Get
            Return _IdZamestnanec
        End Get
    End Property

    Public ReadOnly Property JmenoZamestnance() As String
        Get
            Return _JmenoZamestnance
        End Get
    End Property

    Public ReadOnly Property PrijmeniZamestnance() As String
        Get
            Return _PrijmeniZamestnance
        End Get
    End Property

    Public ReadOnly Property DatumNarozeniZamestnance() As Date
        Get
            Return _DatumNarozeniZamestnance
        End Get
    End Property

    Public ReadOnly Property JeAdmin() As Boolean
        Get
            Return _JeAdmin
        End Get
    End Property
    Public ReadOnly Property Certifikat() As Byte()
        Get
            Return _Certifikat
        End Get
    End Property

    Public ReadOnly Property CertifikatHesloCrypted() As String
        Get
            Return _CertifikatHesloCrypted
        End Get
    End Property
    Public ReadOnly Property StavAutentizace() As EStavAutentizace
        Get
            Return _StavAutentizace
        End Get
    End Property
#End Region
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies every field from the IDM proxy token; the string and array fields are taken as given,
    ''' without Nothing checks.
    ''' </summary>
    Friend Sub New(ByVal pt As srIdm.PrihlasovaciToken)
        Me._KodAis = pt.KodAis
        Me._IdZamestnanec = CType(pt.IdZamestnanec, Integer)
        Me._JeAdmin = pt.JeAdmin
        Me._JmenoZamestnance = pt.JmenoZamestnance
        Me._PrijmeniZamestnance = pt.PrijmeniZamestnance
        Me._DatumNarozeniZamestnance = pt.DatumNarozeniZamestnance
        ' The cast keeps the numeric value, so a status number with no matching member is stored
        ' as it is rather than rejected.
        Me._StavAutentizace = CType(pt.StavAutentizace, EStavAutentizace)

        Me._Certifikat = pt.Certifikat
        Me._CertifikatHesloCrypted = pt.CertifikatHesloCrypted

    End Sub
    ''' <summary>
    ''' Builds a fresh IDM proxy token from the stored fields, the reverse of the Friend
    ''' constructor.
    ''' </summary>
    Friend Function DejTokenIdm() As srIdm.PrihlasovaciToken
        Dim pt As New srIdm.PrihlasovaciToken With {.KodAis = Me.KodAis,
                .Certifikat = Me.Certifikat,
                .CertifikatHesloCrypted = Me.CertifikatHesloCrypted,
                .IdZamestnanec = Me.IdZamestnanec,
                .JeAdmin = Me.JeAdmin,
                .JmenoZamestnance = Me.JmenoZamestnance,
                .PrijmeniZamestnance = Me.PrijmeniZamestnance,
                .DatumNarozeniZamestnance = Me.DatumNarozeniZamestnance,
                .StavAutentizace = CType(Me.StavAutentizace, srIdm.enStavAutentizace)
            }
        Return pt
    End Function
    ''' <summary>
    ''' Uses the same field mapping as DejTokenIdm but targets the KZR proxy type, whose status enum
    ''' must share the same numbers.
    ''' </summary>
    Friend Function DejTokenKzr() As srKzr.PrihlasovaciToken
        Dim pt As New srKzr.PrihlasovaciToken With {.KodAis = Me.KodAis,
                .Certifikat = Me.Certifikat,
                .CertifikatHesloCrypted = Me.CertifikatHesloCrypted,
                .IdZamestnanec = Me.IdZamestnanec,
                .JeAdmin = Me.JeAdmin,
                .JmenoZamestnance = Me.JmenoZamestnance,
                .PrijmeniZamestnance = Me.PrijmeniZamestnance,
                .DatumNarozeniZamestnance = Me.DatumNarozeniZamestnance,
                .StavAutentizace = CType(Me.StavAutentizace, srKzr.enStavAutentizace)
            }
        Return pt
    End Function
End Class
