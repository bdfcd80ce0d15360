''' <summary>
''' Holds one item of a payment calendar as an immutable, COM-visible record: a subject number and
''' an object number, a row number, a name, quantity and unit price, base amounts and VAT amounts
''' each paired with a currency variant, a VAT rate, a unit id and abbreviation, a limit and an
''' amount blocked by contract. Values enter only through the constructors and leave only through
''' read-only properties, so an instance never changes after it is built. The parameterless
''' constructor exists for COM, which creates objects without arguments. An instance made that way
''' has all numbers zero, both strings Nothing and Limit at -1.
''' </summary>
<ComClass(PolozkaPlatebnihoKalendare.ClassId, PolozkaPlatebnihoKalendare.InterfaceId, PolozkaPlatebnihoKalendare.EventsId)> _
Public Class PolozkaPlatebnihoKalendare


#Region " COM GUIDs "
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "eb5c0470-3621-4c9f-a8c8-5c35120a5d17"
    Public Const InterfaceId As String = "7f5a5c0e-80b1-4c47-9469-16548e3e34d3"
    Public Const EventsId As String = "018943e1-a231-4a0f-9431-1bb0ec35d12e"
#End Region

    Private _CisloSubjektu As Integer
    Private _CisloObjektu As Integer
    Private _RadekCislo As Integer

    Private _Nazev As String
    Private _Pocet As Double
    Private _CenaJedn As Double
    Private _CenaZaklad As Double
    Private _CenaZakladMena As Double
    Private _SazbaDph As Double
    Private _DphCelkem As Double
    Private _DphCelkemMena As Double
    Private _JednotkaId As Integer
    Private _JednotkaZkratka As String
    ''' <summary>
    ''' The -1 initializer applies only to the parameterless constructor; the full constructor
    ''' overwrites it with whatever Limit it receives.
    ''' </summary>
    Private _Limit As Integer = -1
    ''' <summary>
    ''' This is the only amount held as Decimal; every other amount is Double, so code that mixes
    ''' them needs an explicit conversion.
    ''' </summary>
    Private _BlokovanoSmlouvou As Decimal = 0

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each argument is copied into its field unchanged, with no validation. Null strings, negative
    ''' quantities or a VAT total inconsistent with the base and rate are all stored as given, and
    ''' nothing recomputes one amount from another.
    ''' </summary>
    Public Sub New(ByVal CisloSubjektu As Integer, _
        ByVal CisloObjektu As Integer, _
        ByVal RadekCislo As Integer, _
        ByVal Nazev As String, _
        ByVal Pocet As Double, _
        ByVal CenaJedn As Double,
        ByVal CenaZaklad As Double,
        ByVal CenaZakladMena As Double,
        ByVal SazbaDph As Double,
        ByVal DphCelkem As Double,
        ByVal DphCelkemMena As Double,
        ByVal JednotkaId As Integer,
        ByVal JednotkaZkratka As String,
        ByVal Limit As Integer,
        ByVal BlokovanoSmlouvou As Decimal)

        Me._CisloSubjektu = CisloSubjektu
        Me._CisloObjektu = CisloObjektu
        Me._RadekCislo = RadekCislo
        Me._Nazev = Nazev
        Me._Pocet = Pocet
        Me._CenaJedn = CenaJedn
        Me._CenaZaklad = CenaZaklad
        Me._CenaZakladMena = CenaZakladMena
        Me._SazbaDph = SazbaDph
        Me._DphCelkem = DphCelkem
        Me._DphCelkemMena = DphCelkemMena
        Me._JednotkaId = JednotkaId
        Me._JednotkaZkratka = JednotkaZkratka
        Me._Limit = Limit
        Me._BlokovanoSmlouvou = BlokovanoSmlouvou
    End Sub


    Public ReadOnly Property CisloSubjektu() As Integer
        Get
            Return Me._CisloSubjektu
        End Get
    End Property

    Public ReadOnly Property CisloObjektu() As Integer
        Get
            Return Me._CisloObjektu
        End Get
    End Property

    Public ReadOnly Property RadekCislo() As Integer
        Get
            Return Me._RadekCislo
        End Get
    End Property
    Public ReadOnly Property Nazev() As String
        Get
            Return Me._Nazev
        End Get
    End Property

    Public ReadOnly Property Pocet() As Double
        Get
            Return Me._Pocet
        End Get
    End Property

    Public ReadOnly Property CenaJedn() As Double
        Get
            Return Me._CenaJedn
        End Get
    End Property

    Public ReadOnly Property CenaZaklad() As Double
        Get
            Return Me._CenaZaklad
        End Get
    End Property

    Public ReadOnly Property CenaZakladMena() As Double
        Get
            Return Me._CenaZakladMena
        End Get
    End Property

    Public ReadOnly Property SazbaDph() As Double
        Get
            Return Me._SazbaDph
        End Get
    End Property

    Public ReadOnly Property DphCelkem() As Double
        Get
            Return Me._DphCelkem
        End Get
    End Property

    Public ReadOnly Property DphCelkemMena() As Double
        Get
            Return Me._DphCelkemMena
        End Get
    End Property

    Public ReadOnly Property JednotkaId() As Integer
        Get
            Return Me._JednotkaId
        End Get
    End Property

    Public ReadOnly Property JednotkaZkratka() As String
        Get
            Return Me._JednotkaZkratka
        End Get
    End Property

    ''' <summary>
    ''' Returns -1 for instances built with the parameterless constructor, and otherwise the value
    ''' passed to the full constructor.
    ''' </summary>
    Public ReadOnly Property Limit() As Integer
        Get
            Return Me._Limit
        End Get
    End Property

    ''' <summary>
    ''' Returns the Decimal stored at construction, which is 0 when the parameterless constructor
    ''' was used.
    ''' </summary>
    Public ReadOnly Property BlokovanoSmlouvou() As Decimal
        Get
            Return Me._BlokovanoSmlouvou
        End Get
    End Property

End Class
