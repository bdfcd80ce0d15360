' Pairs a CPredpis with a paid Decimal amount, both set once in the constructor and exposed
' read-only afterwards; CPredpisSUhradouSez is a generic List of these pairs whose constructor
' takes a CPohledavka.
Imports Syvafen.Fenix.Poh.Data
Public Class CPredpisSUhradou
  Private mPredpis As CPredpis
  Private mUhrazeno As Decimal

  Public ReadOnly Property Predpis() As CPredpis
    Get
      Return mPredpis
    End Get
  End Property

  Public ReadOnly Property Uhrazeno() As Decimal
    Get
      Return mUhrazeno
    End Get
  End Property

  Private Sub Inicializace()
  End Sub

  Public Sub New(ByVal aPredpis As CPredpis, ByVal aUhrazeno As Decimal)
    mPredpis = aPredpis
    mUhrazeno = aUhrazeno
  End Sub
End Class

Public Class CPredpisSUhradouSez
  Inherits System.Collections.Generic.List(Of CPredpisSUhradou)

  Public Sub New(ByVal aPohledavka As CPohledavka)

  End Sub
End Class
