''' <summary>
''' Immutable holder for one receivable indicator row. Values are set only through the constructor.
''' </summary>
Public Class UkazatelOzPoh
    ''' <summary>
    ''' Every backing field is written only in the constructor, so each property returns the value
    ''' given at construction.
    ''' </summary>
    Private _Id As Integer
    Private _IdOZ As Integer
    ''' <summary>
    ''' Being a Short, this field can hold only -32768 to 32767, so callers must narrow any wider
    ''' value before constructing.
    ''' </summary>
    Private _SU As Short
    Private _IcoPartnera As Decimal
    ''' <summary>
    ''' Date is a value type, so passing Nothing stores the default Date (1 January 0001) rather
    ''' than an empty value.
    ''' </summary>
    Private _DatumSplatnosti As Date
    ''' <summary>
    ''' String fields keep whatever was passed, with no trimming or check, so Nothing stays Nothing.
    ''' </summary>
    Private _Cinnost As String
    Private _VolnyText As String
    Private _CastkaKc As Decimal
    Private _CastkaKc2 As Decimal
    Private _TitulVecny As String
    Private _TitulPorizeni As String

    ''' <summary>
    ''' IcoPartnera stays a Decimal with no formatting, so leading zeros are not shown, unlike the
    ''' padded Udalost.ICO. CastkaKc and CastkaKc2 are stored separately, with no relation computed
    ''' between them.
    ''' </summary>
    Public Sub New(ByVal Id As Integer, ByVal IdOZ As Integer, ByVal SU As Short, ByVal IcoPartnera As Decimal,
         ByVal DatumSplatnosti As Date, ByVal Cinnost As String, ByVal VolnyText As String, ByVal CastkaKc As Decimal,
         ByVal CastkaKc2 As Decimal, ByVal TitulVecny As String, ByVal TitulPorizeni As String)
        ' Arguments are copied unchanged into their matching fields, and nothing is rejected.
        _Id = Id
        _IdOZ = IdOZ
        _SU = SU
        _IcoPartnera = IcoPartnera
        _DatumSplatnosti = DatumSplatnosti
        _Cinnost = Cinnost
        _VolnyText = VolnyText
        _CastkaKc = CastkaKc
        _CastkaKc2 = CastkaKc2
        _TitulVecny = TitulVecny
        _TitulPorizeni = TitulPorizeni
    End Sub

    Public ReadOnly Property Id As Integer
        Get
            Return _Id
        End Get
    End Property

    Public ReadOnly Property IdOZ As Integer
        Get
            Return _IdOZ
        End Get
    End Property

    Public ReadOnly Property SU As Short
        Get
            Return _SU
        End Get
    End Property

    ''' <summary>
    ''' Decimal also accepts fractions, and the constructor does not reject them, so a value such as
    ''' 1234.5 comes back unchanged.
    ''' </summary>
    Public ReadOnly Property IcoPartnera As Decimal
        Get
            Return _IcoPartnera
        End Get
    End Property

    Public ReadOnly Property DatumSplatnosti As Date
        Get
            Return _DatumSplatnosti
        End Get
    End Property

    Public ReadOnly Property Cinnost As String
        Get
            Return _Cinnost
        End Get
    End Property

    Public ReadOnly Property VolnyText As String
        Get
            Return _VolnyText
        End Get
    End Property

    Public ReadOnly Property CastkaKc As Decimal
        Get
            Return _CastkaKc
        End Get
    End Property

    ''' <summary>
    ''' Zero or negative amounts come back as given, because the constructor applies no sign or
    ''' range check.
    ''' </summary>
    Public ReadOnly Property CastkaKc2 As Decimal
        Get
            Return _CastkaKc2
        End Get
    End Property

    Public ReadOnly Property TitulVecny As String
        Get
            Return _TitulVecny
        End Get
    End Property

    ''' <summary>
    ''' Returns the same string reference passed in, and Nothing if Nothing was given.
    ''' </summary>
    Public ReadOnly Property TitulPorizeni As String
        Get
            Return _TitulPorizeni
        End Get
    End Property
End Class
