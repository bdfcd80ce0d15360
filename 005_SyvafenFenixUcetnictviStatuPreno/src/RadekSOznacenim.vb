''' <summary>
''' Řádek výkazu stavy a obraty s písmenným nebo slovním označením
''' </summary>
''' <remarks></remarks>
Public Class RadekSOznacenim

#Region "Položky"

  ''' <summary>
  ''' Pořadové číslo řádku výkazu
  ''' </summary>
  Private _Radek As Int32

  ''' <summary>
  ''' ALFANUMERICKÉ OZNAČENÍ
  ''' </summary>
  Private _Oznaceni As String
#End Region

#Region "Konstruktory"
  Public Sub New(ByVal radek As Int32, ByVal oznaceni As String)
    _Radek = radek
    _Oznaceni = oznaceni
  End Sub

#End Region

#Region "Vlastnosti"

  ''' <summary>
  ''' Pořadové číslo řádku výkazu
  ''' </summary>
  Public ReadOnly Property Radek() As Int32
    Get
      Return _Radek
    End Get
  End Property

  ''' <summary>
  ''' ALFANUMERICKÉ OZNAČENÍ
  ''' </summary>
  Public ReadOnly Property Oznaceni() As String
    Get
      Return _Oznaceni
    End Get
  End Property

#End Region

End Class
