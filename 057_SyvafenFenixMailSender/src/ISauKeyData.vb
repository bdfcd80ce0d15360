Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro práci s kolekcí SAUKEY dat - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("B2C3D4E5-F678-9012-3456-7890ABCDEF13")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface ISauKeyData
    ''' <summary>
    ''' Počet klíčů v kolekci
    ''' </summary>
    ReadOnly Property Count As Integer
    
    ''' <summary>
    ''' Přidání nového klíče do kolekce
    ''' </summary>
    ''' <param name="keyText">Název typu klíče (vlastnost KeyTextENUM v SAUKEY tabulkám)</param>
    ''' <param name="keyValue">Hodnota klíče (vlastnost KeyNUM nebo KeyTEXT v SAUKEY tabulkám)</param>
    ''' <param name="param1">Volitelný parametr 1 pro další informaci (vlastnost Param1 v SAUKEY tabulkách)</param>
    ''' <param name="param2">Volitelný parametr 2 pro další informaci (vlastnost Param2 v SAUKEY tabulkách)</param>
    Sub AddKey(keyText As String, keyValue As Object, Optional param1 As String = "", Optional param2 As String = "")
    
    ''' <summary>
    ''' Vrací klíč podle indexu
    ''' </summary>
    ''' <param name="index">Index záznamu v kolekci (0-based)</param>
    ''' <returns>Platný ISauKeyDataItem nebo vyvolá výjimku při neplatném indexu</returns>
    Function GetKey(index As Integer) As ISauKeyDataItem
    
    ''' <summary>
    ''' Vymaže všechny položky v kolekci
    ''' </summary>
    Sub Clear()
End Interface
