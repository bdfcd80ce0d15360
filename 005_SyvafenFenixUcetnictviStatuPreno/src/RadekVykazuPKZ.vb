''' <summary>
''' Carries a set of values as an immutable record. Sixteen private fields are filled only by one of
''' three constructors and read back through matching read-only properties. The constructor a caller
''' picks therefore decides which values the object can ever report. The amounts and the date are
''' nullable, so a value never supplied stays distinct from zero or a default date.
''' </summary>
Public Class RadekVykazuPKZ

  Private _IdVykaz As Integer
  Private _RadekIdentifikace As String
  Private _PartnerIco As String
  Private _TypKrk As String
  Private _IdKrk As String
  Private _VykazKod As String
  Private _VykazCast As String
  Private _Polozka As String
  Private _Sloupec As String
  ''' <summary>
  ''' The three nullable amounts keep HasValue False when not given, so zero and absent stay
  ''' different. The parameterless and three-argument constructors leave all of them absent.
  ''' </summary>
  Private _CastkaVysvetlovana As Nullable(Of Decimal)
  Private _TextZadost As String
  Private _TextVysvetleni As String
  Private _VykazDatumPrijeti As Nullable(Of DateTime)
  Private _VykazIdentifikator As String
  Private _CastkaJednotky As Nullable(Of Decimal)
  Private _CastkaPartner As Nullable(Of Decimal)

  ''' <summary>
  ''' Leaves every field at its default: IdVykaz is 0, each string is Nothing, and the nullable
  ''' amounts and date have no value. With no setters, such an object cannot be filled in later.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Sets only IdVykaz, RadekIdentifikace and TextVysvetleni. The other thirteen fields keep their
  ''' defaults, so PartnerIco returns Nothing and CastkaPartner.HasValue is False.
  ''' </summary>
  Public Sub New(ByVal IdVykaz As Integer, ByVal RadekIdentifikace As String, ByVal TextVysvetleni As String)
    _IdVykaz = IdVykaz
    _RadekIdentifikace = RadekIdentifikace
    _TextVysvetleni = TextVysvetleni
  End Sub

  ''' <summary>
  ''' Copies each argument into its field unchanged, with no trimming or checks, so a Nothing string
  ''' or a value-less amount passes straight through to its property.
  ''' </summary>
  Public Sub New(ByVal IdVykaz As Integer, ByVal RadekIdentifikace As String, ByVal PartnerIco As String, ByVal TypKrk As String,
                 ByVal IdKrk As String, ByVal VykazKod As String, ByVal VykazCast As String, ByVal Polozka As String, ByVal Sloupec As String,
                 ByVal CastkaVysvetlovana As Nullable(Of Decimal), ByVal TextZadost As String, ByVal TextVysvetleni As String,
                 ByVal VykazDatumPrijeti As Nullable(Of DateTime), ByVal VykazIdentifikator As String, ByVal CastkaJednotky As Nullable(Of Decimal),
                 ByVal CastkaPartner As Nullable(Of Decimal))
    _IdVykaz = IdVykaz
    _RadekIdentifikace = RadekIdentifikace
    _PartnerIco = PartnerIco
    _TypKrk = TypKrk
    _IdKrk = IdKrk
    _VykazKod = VykazKod
    _VykazCast = VykazCast
    _Polozka = Polozka
    _Sloupec = Sloupec
    _CastkaVysvetlovana = CastkaVysvetlovana
    _TextZadost = TextZadost
    _TextVysvetleni = TextVysvetleni
    _VykazDatumPrijeti = VykazDatumPrijeti
    _VykazIdentifikator = VykazIdentifikator
    _CastkaJednotky = CastkaJednotky
    _CastkaPartner = CastkaPartner
  End Sub


  ''' <summary>
  ''' Each property only returns its field, and no field is assigned outside the constructors, so
  ''' repeated reads give the same value.
  ''' </summary>
  Public ReadOnly Property IdVykaz As Integer
    Get
      Return Me._IdVykaz
    End Get
  End Property

  Public ReadOnly Property RadekIdentifikace As String
    Get
      Return _RadekIdentifikace
    End Get
  End Property

  Public ReadOnly Property PartnerIco As String
    Get
      Return _PartnerIco
    End Get
  End Property

  Public ReadOnly Property TypKrk As String
    Get
      Return _TypKrk
    End Get
  End Property

  Public ReadOnly Property IdKrk As String
    Get
      Return _IdKrk
    End Get
  End Property

  Public ReadOnly Property VykazKod As String
    Get
      Return _VykazKod
    End Get
  End Property

  Public ReadOnly Property VykazCast As String
    Get
      Return _VykazCast
    End Get
  End Property

  Public ReadOnly Property Polozka As String
    Get
      Return _Polozka
    End Get
  End Property

  Public ReadOnly Property Sloupec As String
    Get
      Return _Sloupec
    End Get
  End Property

  Public ReadOnly Property CastkaVysvetlovana As Nullable(Of Decimal)
    Get
      Return _CastkaVysvetlovana
    End Get
  End Property

  Public ReadOnly Property TextZadost As String
    Get
      Return _TextZadost
    End Get
  End Property

  Public ReadOnly Property TextVysvetleni As String
    Get
      Return _TextVysvetleni
    End Get
  End Property

  Public ReadOnly Property VykazDatumPrijeti As Nullable(Of DateTime)
    Get
      Return _VykazDatumPrijeti
    End Get
  End Property

  Public ReadOnly Property VykazIdentifikator As String
    Get
      Return _VykazIdentifikator
    End Get
  End Property

  Public ReadOnly Property CastkaJednotky As Nullable(Of Decimal)
    Get
      Return _CastkaJednotky
    End Get
  End Property

  Public ReadOnly Property CastkaPartner As Nullable(Of Decimal)
    Get
      Return _CastkaPartner
    End Get
  End Property

End Class
