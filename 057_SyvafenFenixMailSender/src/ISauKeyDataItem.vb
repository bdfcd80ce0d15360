Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro práci s jedním SAUKEY záznamem - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("B2C3D4E5-F678-9012-3456-7890ABCDEF14")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface ISauKeyDataItem
    ''' <summary>
    ''' Název typu klíče (vlastnost KeyTextENUM v SAUKEY tabulkách)
    ''' </summary>
    Property KeyText As String
    
    ''' <summary>
    ''' Hodnota klíče (vlastnost KeyNUM nebo KeyTEXT v SAUKEY tabulkách)
    ''' </summary>
    Property KeyValue As Object
    
    ''' <summary>
    ''' Volitelný parametr 1 pro další informaci (vlastnost Param1 v SAUKEY tabulkách)
    ''' </summary>
    Property Param1 As String
    
    ''' <summary>
    ''' Volitelný parametr 2 pro další informaci (vlastnost Param2 v SAUKEY tabulkách)
    ''' </summary>
    Property Param2 As String
End Interface
