''' <summary>
''' Holds one item of a cash document for COM clients: name, quantity, unit price, base amount,
''' total VAT, VAT code and variable symbol. No value is derived from another here. CenaZaklad and
''' DPHCelkem must be filled by the caller; they are not computed from Pocet and CenaJedn.
''' </summary>
<ComClass(PokladniDokladPolFx.ClassId, PokladniDokladPolFx.InterfaceId, PokladniDokladPolFx.EventsId)> _
Public Class PokladniDokladPolFx

#Region "COM GUIDs"
    ''' <summary>
    ''' COM identifiers used by the ComClass attribute; they must stay fixed for clients already
    ''' registered against them.
    ''' </summary>
    Public Const ClassId As String = "769D6C4E-C833-40DB-AE9B-CAD53DB41934"
    Public Const InterfaceId As String = "EB021625-B823-4DAE-B7D3-D78039886065"
    Public Const EventsId As String = "150B8C51-6368-4412-988B-58525A93BE3F"
#End Region

    ''' <summary>
    ''' Public parameterless constructor needed for creation through COM.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Private _Nazev As String = ""

    ''' <summary>
    ''' Quantity is a whole number, so fractional quantities cannot be stored.
    ''' </summary>
    Private _Pocet As Integer
    Private _CenaJedn As Double
    Private _CenaZaklad As Double
    Private _DPHCelkem As Double
    Private _KodDPH As String = ""
    Private _VariabilniSymbol As String = ""


    Public Property Nazev() As String
        Get
            Return _Nazev
        End Get
        Set(ByVal Value As String)
            _Nazev = Value
        End Set
    End Property

    Public Property KodDPH() As String
        Get
            Return _KodDPH
        End Get
        Set(ByVal Value As String)
            _KodDPH = Value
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

    Public Property Pocet() As Integer
        Get
            Return _Pocet
        End Get
        Set(ByVal Value As Integer)
            _Pocet = Value
        End Set
    End Property

    Public Property CenaJedn() As Double
        Get
            Return _CenaJedn
        End Get
        Set(ByVal Value As Double)
            _CenaJedn = Value
        End Set
    End Property

    Public Property CenaZaklad() As Double
        Get
            Return _CenaZaklad
        End Get
        Set(ByVal Value As Double)
            _CenaZaklad = Value
        End Set
    End Property

    Public Property DPHCelkem() As Double
        Get
            Return _DPHCelkem
        End Get
        Set(ByVal Value As Double)
            _DPHCelkem = Value
        End Set
    End Property

End Class
