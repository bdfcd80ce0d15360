''' <summary>
''' Holds Radek, Doplnek and Hodnota, set once by the constructor in that parameter order and only
''' returned by read-only properties, so an instance never changes after creation.
''' </summary>
Public Class RadekDoplnekHodnota

  Private _Radek As Integer
  Private _Doplnek As Integer
  Private _Hodnota As Decimal

  Public Sub New(ByVal Radek As Integer, ByVal Doplnek As Integer, ByVal Hodnota As Decimal)
    _Doplnek = Doplnek
    _Hodnota = Hodnota
    _Radek = Radek
  End Sub

  Public ReadOnly Property Radek() As Integer
    Get
      Return _Radek
    End Get
  End Property

  Public ReadOnly Property Doplnek() As Integer
    Get
      Return _Doplnek
    End Get
  End Property

  Public ReadOnly Property Hodnota() As Decimal
    Get
      Return _Hodnota
    End Get
  End Property

End Class
