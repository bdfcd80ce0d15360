' Indexed, COM-visible list of IPredpis records with removal by position and a descending sort by
' due date.
Imports System.Runtime.InteropServices

<System.Runtime.InteropServices.ComVisible(True)> _
Public Interface IPredpisSez

    ''' <summary>
    ''' Dispatch id -4 marks this as the COM enumerator, so COM clients can walk the list with For
    ''' Each.
    ''' </summary>
    <DispId(-4)> _
    Function GetEnumerator() As IEnumerator
    Sub Add(ByRef item As IPredpis)
    Sub Clear()
    ReadOnly Property Count() As Integer
    Default ReadOnly Property Item(ByVal index As Integer) As IPredpis
    Sub RemoveAt(ByVal index As Integer)

    Function DatSeznamPredpisuPosledniUrovneHierarchickehoStromu() As CPredpisSez

    Property Data() As Object

    Sub SortByDatumSplatnostiDescending()

End Interface
