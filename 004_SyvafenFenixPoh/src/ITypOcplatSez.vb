Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Com
Imports System.Runtime.InteropServices

''' <summary>
''' Early-bound COM clients bind by member order, so reordering or removing members breaks them. New
''' members belong at the end.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)>
Public Interface ITypOcplatSez
  ''' <summary>
  ''' DispId -4 is DISPID_NEWENUM, which COM clients use for For Each over the collection. With
  ''' another id, enumeration from COM stops working.
  ''' </summary>
  <DispId(-4)>
  Function GetEnumerator() As IEnumerator

  ''' <summary>
  ''' Naplni kolekci ocplatky pro predany typ pohledavky
  ''' </summary>
  ''' <param name="aIdTypuPohledavky">Id typu pohledavky</param>
  Sub NaplnitPodleTypuPohledavky(ByVal aIdTypuPohledavky As Integer)

  ''' <summary>
  ''' Metoda vrací ocplat dle zadaného znaku.
  ''' </summary>
  ''' <param name="aTypOcplatZnak">Znak typu ocplat.</param>
  Function DatItem(ByVal aTypOcplatZnak As String) As CTypOcplat

  ''' <summary>
  ''' Metoda kontroluje existenci ocplaky.
  ''' </summary>
  ''' <param name="aIdTypuPohledavky">ID typu pohledávky.</param>
  ''' <param name="aZnak">Znak ocplaky.</param>
  ''' <param name="aIco">IČO majitele.</param>
  Function TypExistujeVSeznamu(ByVal aIdTypuPohledavky As Integer, ByVal aZnak As String, ByVal aIco As CIco) As Boolean

  ''' <summary>
  ''' Přidání nového typu ocplat.
  ''' </summary>
  ''' <param name="aIdTypuPohledavky">Id typu pohledávky.</param>
  ''' <param name="aZnak">Znak.</param>
  ''' <param name="aIcoMajitele">IČO majitele.</param>
  Function PridatNovy(ByVal aIdTypuPohledavky As Integer, ByVal aZnak As String, ByVal aIcoMajitele As CIco) As CTypOcplat

  ''' <summary>
  ''' Uložení ocplat do databáze.
  ''' </summary>
  Sub Ulozit()

End Interface
