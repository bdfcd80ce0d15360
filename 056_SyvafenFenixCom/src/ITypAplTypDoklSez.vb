' Indexed, COM-visible list of CTypAplTypDokl items with add, clear, count and removal by
' position.
Imports System.Runtime.InteropServices

<System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ITypAplTypDoklSez

    ''' <summary>
    ''' Dispatch id -4 exposes this as the COM enumerator for For Each.
    ''' </summary>
    <DispId(-4)> _
    Function GetEnumerator() As IEnumerator
    Sub Add(ByVal item As CTypAplTypDokl)
    Sub Clear()
    ReadOnly Property Count() As Integer
    Default ReadOnly Property Item(ByVal index As Integer) As CTypAplTypDokl
    Sub RemoveAt(ByVal index As Integer)

End Interface
