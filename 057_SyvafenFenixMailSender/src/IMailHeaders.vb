Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro kolekci vlastních hlaviček emailu - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE5")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface IMailHeaders
    ''' <summary>
    ''' Přidá vlastní hlavičku
    ''' </summary>
    ''' <param name="name">Název hlavičky</param>
    ''' <param name="value">Hodnota hlavičky</param>
    Sub AddHeader(name As String, value As String)

    ''' <summary>
    ''' Odebere hlavičku podle názvu
    ''' </summary>
    ''' <param name="name">Název hlavičky k odebrání</param>
    Sub RemoveHeader(name As String)

    ''' <summary>
    ''' Vymaže všechny hlavičky
    ''' </summary>
    Sub Clear()

    ''' <summary>
    ''' Počet hlaviček
    ''' </summary>
    ReadOnly Property Count As Integer

    ''' <summary>
    ''' Vrací název hlavičky podle indexu
    ''' </summary>
    ''' <param name="index">Index hlavičky (0-based)</param>
    ''' <returns>Název hlavičky nebo prázdný řetězec pokud index je mimo rozsah</returns>
    Function GetHeaderName(index As Integer) As String

    ''' <summary>
    ''' Vrací hodnotu hlavičky podle indexu
    ''' </summary>
    ''' <param name="index">Index hlavičky (0-based)</param>
    ''' <returns>Hodnota hlavičky nebo prázdný řetězec pokud index je mimo rozsah</returns>
    Function GetHeaderValue(index As Integer) As String
End Interface
