''' <summary>
''' Údaje o radě, kde se nacházejí invalidní partneři v souvahách ANO, podrozvahách PAS_POD, AKTIVA_POD 
''' </summary>
''' <remarks></remarks>
Public Class RadekDoplnek

#Region "Položky"
  ''' <summary>
  ''' Pořadové číslo řádku výkazu v rámci listu
  ''' </summary>
  Private _Radek As Int32

  ''' <summary>
  ''' Doplněk
  ''' </summary>
  Private _Doplnek As Integer
#End Region

#Region "Konstruktory"
  Public Sub New(ByVal Radek As Int32, ByVal Doplnek As Int32)
    _Doplnek = Doplnek
    _Radek = Radek
  End Sub
#End Region

#Region "Vlastnosti"
  ''' <summary>
  ''' Pořadové číslo řádku výkazu v rámci listu
  ''' </summary>
  Public ReadOnly Property Radek() As Int32
    Get
      Return _Radek
    End Get
  End Property

  ''' <summary>
  ''' Doplněk
  ''' </summary>
  Public ReadOnly Property Doplnek() As Integer
    Get
      Return _Doplnek
    End Get
  End Property
#End Region

End Class
