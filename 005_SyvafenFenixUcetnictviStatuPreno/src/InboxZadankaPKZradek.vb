''' <summary>
''' Holds a read-only copy of one row of a request, taken from a Csuis.Inbox52.ZadankaRadekType. The
''' constructor unwraps each field's .Value into a private backing field, and the matching ReadOnly
''' property returns it. Nothing can change the values after construction, so one instance is a
''' fixed snapshot of the source row.
''' </summary>
Public Class InboxZadankaPKZradek

  ''' <summary>
  ''' ZadankaPKZradek must not be Nothing, because the With block reads its members straight away.
  ''' </summary>
  Public Sub New(ZadankaPKZradek As Csuis.Inbox52.ZadankaRadekType)

    With ZadankaPKZradek
      ' Each optional wrapper is checked before .Value is read. If a wrapper is absent, its field
      ' keeps its default of Nothing. For example, a row with no CastkaPartner makes CastkaPartner
      ' return Nothing, not 0.
      If .CastkaJednotkaUcetni IsNot Nothing Then _CastkaJednotkaUcetni = .CastkaJednotkaUcetni.Value
      If .CastkaPartner IsNot Nothing Then _CastkaPartner = .CastkaPartner.Value
      If .CastkaVysvetlovana IsNot Nothing Then _CastkaVysvetlovana = .CastkaVysvetlovana.Value
      If .IdKRK IsNot Nothing Then _IdKRK = .IdKRK.Value
      If .PartnerIC IsNot Nothing Then _PartnerIC = .PartnerIC.Value
      If .PolozkaCislo IsNot Nothing Then _PolozkaCislo = .PolozkaCislo.Value
      ' This is the one field copied without a Nothing check. The source row must carry
      ' RadekIdentifikace, or reading .Value throws a NullReferenceException here.
      _RadekIdentifikace = .RadekIdentifikace.Value
      If .Sloupec IsNot Nothing Then _Sloupec = .Sloupec.Value
      If .TypKRK IsNot Nothing Then _TypKRK = .TypKRK.Value
      If .VykazCast IsNot Nothing Then _VykazCast = .VykazCast.Value
      ' Date? lets an absent receipt date stay Nothing instead of becoming Date.MinValue.
      If .VykazDatumPrijeti IsNot Nothing Then _VykazDatumPrijeti = .VykazDatumPrijeti.Value
      If .VykazIdentifikator IsNot Nothing Then _VykazIdentifikator = .VykazIdentifikator.Value
      If .VykazKod IsNot Nothing Then _VykazKod = .VykazKod.Value
      If .ZadostText IsNot Nothing Then _ZadostText = .ZadostText.Value
    End With

  End Sub

  ''' <summary>
  ''' The three amounts are Decimal? so a missing amount stays Nothing and can be told apart from a
  ''' real zero.
  ''' </summary>
  Private _CastkaJednotkaUcetni As Decimal?
  Public ReadOnly Property CastkaJednotkaUcetni As Decimal?
    Get
      Return Me._CastkaJednotkaUcetni
    End Get
  End Property

  Private _CastkaPartner As Decimal?
  Public ReadOnly Property CastkaPartner As Decimal?
    Get
      Return Me._CastkaPartner
    End Get
  End Property

  Private _CastkaVysvetlovana As Decimal?
  Public ReadOnly Property CastkaVysvetlovana As Decimal?
    Get
      Return Me._CastkaVysvetlovana
    End Get
  End Property

  Private _IdKRK As String
  Public ReadOnly Property IdKRK As String
    Get
      Return Me._IdKRK
    End Get
  End Property

  Private _PartnerIC As String
  Public ReadOnly Property PartnerIC As String
    Get
      Return Me._PartnerIC
    End Get
  End Property

  Private _PolozkaCislo As String
  Public ReadOnly Property PolozkaCislo As String
    Get
      Return Me._PolozkaCislo
    End Get
  End Property

  Private _RadekIdentifikace As String
  Public ReadOnly Property RadekIdentifikace As String
    Get
      Return Me._RadekIdentifikace
    End Get
  End Property

  Private _Sloupec As String
  Public ReadOnly Property Sloupec As String
    Get
      Return Me._Sloupec
    End Get
  End Property

  Private _TypKRK As String
  Public ReadOnly Property TypKRK As String
    Get
      Return Me._TypKRK
    End Get
  End Property

  Private _VykazCast As String
  Public ReadOnly Property VykazCast As String
    Get
      Return Me._VykazCast
    End Get
  End Property

  Private _VykazDatumPrijeti As Date?
  Public ReadOnly Property VykazDatumPrijeti As Date?
    Get
      Return Me._VykazDatumPrijeti
    End Get
  End Property

  Private _VykazIdentifikator As String
  Public ReadOnly Property VykazIdentifikator As String
    Get
      Return Me._VykazIdentifikator
    End Get
  End Property

  Private _VykazKod As String
  Public ReadOnly Property VykazKod As String
    Get
      Return Me._VykazKod
    End Get
  End Property

  Private _ZadostText As String
  Public ReadOnly Property ZadostText As String
    Get
      Return Me._ZadostText
    End Get
  End Property

End Class
