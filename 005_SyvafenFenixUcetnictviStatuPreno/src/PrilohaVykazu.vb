''' <summary>
''' Holds one read-only attachment row of a report: a section number, a text order key, an indicator
''' label, the attachment text, and the same amount in two scales, thousands of crowns with two
''' decimals and whole crowns. The Friend constructor fills every field at once, so code outside the
''' assembly can only read the values. HodnotaVTisNeboKc picks the scale for a given year from
''' Nastaveni.Globalni.CenyDoVykazuvKc: if it returns true for that year, the crown amount is
''' returned, otherwise the thousands amount.
''' </summary>
Public Class PrilohaVykazu

#Region "Položky"
  ''' <summary>
  ''' Hodnota v tis Kč, 2 desetinná místa
  ''' </summary>
  Private _HodnotaTis As Decimal = 0
  ''' <summary>
  ''' Hodnota v Kč, 0 desetinná místa
  ''' </summary>
  Private _HodnotaKc As Decimal = 0
  Private _OznaceniUkazatele As String = ""
  Private _PoradiTextu As String = ""
  Private _TextPrilohy As String = ""
  Private _CastVykazu As Int16 = 0
#End Region

#Region "Veřejné metody"
  Friend Sub New()
  End Sub

  Friend Sub New(ByVal CastVykazu As Int16, ByVal PoradiTextu As String, ByVal HodnotaTis As Decimal, _
                 ByVal HodnotaKc As Decimal, ByVal Oznaceni As String, _
                 ByVal TextPrilohy As String)

    _CastVykazu = CastVykazu
    _HodnotaKc = HodnotaKc
    _HodnotaTis = HodnotaTis
    _OznaceniUkazatele = Oznaceni
    _PoradiTextu = PoradiTextu
    _TextPrilohy = TextPrilohy
  End Sub

  Public ReadOnly Property HodnotaTis() As Decimal
    Get
      Return _HodnotaTis
    End Get
  End Property

  Public ReadOnly Property HodnotaKc() As Decimal
    Get
      Return _HodnotaKc
    End Get
  End Property

  Public ReadOnly Property OznaceniUkazatele() As String
    Get
      Return _OznaceniUkazatele
    End Get
  End Property

  Public ReadOnly Property PoradiTextu() As String
    Get
      Return _PoradiTextu
    End Get
  End Property

  Public ReadOnly Property TextPrilohy() As String
    Get
      Return _TextPrilohy
    End Get
  End Property

  Public ReadOnly Property CastVykazu() As Int16
    Get
      Return _CastVykazu
    End Get
  End Property

  Public Function HodnotaVTisNeboKc(ByVal Rok As Int16) As Decimal
    If Nastaveni.Globalni.CenyDoVykazuvKc(Rok) Then
      Return _HodnotaKc
    Else
      Return _HodnotaTis
    End If
  End Function

#End Region

End Class
