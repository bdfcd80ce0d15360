''' --------------------------------------------------------------------------------------------------------------------
''' <summary>
'''   Reprezentuje jednu úhradu</summary>
''' --------------------------------------------------------------------------------------------------------------------
<ComClass(Uhrada.ClassId, Uhrada.InterfaceId, Uhrada.EventsId)> _
Public Class Uhrada

  ''' <summary>
  ''' These GUIDs are the COM identity of the class, its interface and its events; changing any of
  ''' them breaks clients registered against the old ones.
  ''' </summary>
  Public Const ClassId As String = "d4f27071-b005-4239-a24c-009d71d7ffde"
  Public Const InterfaceId As String = "0d6f8d7d-743c-48b8-a029-236e86d8594f"
  Public Const EventsId As String = "8d6a3447-4b2f-48b0-b1fc-b741bfd73709"

  ''' <summary>
  ''' COM can create only classes with a public parameterless constructor; an instance made this way
  ''' keeps every property at its default, and TypUhrady is 0, which no member names.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' --------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  '''   Inicializuje novou instanci třídy Uhrada. </summary>
  ''' <remarks>
  '''   Třída je sice public, ale konstruktor je určen jen pro interní volání. </remarks>
  ''' --------------------------------------------------------------------------------------------------------------------
  Friend Sub New(ByVal CisloNonsubjektu As Integer, ByVal Castka As Double, ByVal CastkaMena As Double, ByVal DatumUhrady As Date, ByVal IdPlaKal As Integer, ByVal TypUhrady As ETypUhrady)
    ' Values are set only here and every property is read-only, so a built Uhrada never changes.
    Me._CisloNonsubjektu = CisloNonsubjektu
    Me._Castka = Castka
    Me._CastkaMena = CastkaMena
    Me._DatumUhrady = DatumUhrady
    Me._IdPlaKal = IdPlaKal
    Me._TypUhrady = TypUhrady
  End Sub 'New

  ' primo hodnoty, ne property, cislo zustane navzdy stejne, nezmeni se.
  Private _CisloNonsubjektu As Integer ''' číslo nonsubjektu
  Public ReadOnly Property CisloNonsubjektu() As Integer
    Get
      Return Me._CisloNonsubjektu
    End Get
  End Property

  Private _Castka As Double ''' Částka (v EURO)
  Public ReadOnly Property Castka() As Double
    Get
      Return Me._Castka
    End Get
  End Property

  Private _CastkaMena As Double ''' Částka v měně
  Public ReadOnly Property CastkaMena() As Double
    Get
      Return Me._CastkaMena
    End Get
  End Property

  Private _DatumUhrady As Date ''' datum úhrady
  Public ReadOnly Property DatumUhrady() As Date
    Get
      Return Me._DatumUhrady
    End Get
  End Property

  Private _IdPlaKal As Integer ''' id pohybu, ke kterému byla úhrada provedena
  Public ReadOnly Property IdPlaKal() As Integer
    Get
      Return Me._IdPlaKal
    End Get
  End Property

  Private _TypUhrady As ETypUhrady
  Public ReadOnly Property TypUhrady() As ETypUhrady
    Get
      Return Me._TypUhrady
    End Get
  End Property

  ''' <summary>
  ''' typy úhrad v GreenFox
  ''' </summary>
  Public Enum ETypUhrady
    ''' <summary>
    ''' Only the explicit numbers count and members are not in numeric order; moving a member is
    ''' harmless, renumbering one changes what callers receive.
    ''' </summary>
    Bankovní_převod = 48
    Pokladna = 49
    Kompenzace = 50
    Záloha = 51
    Dobropis = 52
    Ruční_dorovnání = 53
    Směnka = 54
    Plat_karta = 55
    KR_k_rozvahovému_dni = 75
    DPH_daň = 56
    DPH_základ = 57
    Vypořádání_rozdílu = 86
    Úhrada_dobropisu = 85
    Úhrada_daň_dokladu = 68
    Úhrada_plat_kalendáře = 80
    Odpis_pohledávek = 65
    Rozdíl_z_přechodu_na_EURO = 69
    Počáteční_stavy = 83 '′S″
  End Enum 'ETypUhrady

  ''' <summary>
  ''' Uhrada - pro jakou vlastne ulohu se uhrada zaznamenava
  ''' </summary>
  Public Enum EUlohaUhrady
    '                Vydaná / Přijatá faktura, Poskytnutá / Přijatá Záloha, ...
    Vydaná_faktura = 1
    Došlá_faktura = 2
    ''' <summary>
    ''' Pokladna also exists in ETypUhrady with a different number, so qualify it by the enum name.
    ''' </summary>
    Pokladna = 3
    Banka = 4
  End Enum 'EUlohaUhrady

End Class 'Uhrada
