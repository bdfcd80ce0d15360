' COM-visible contract for a list of integers. DispId -4 marks GetEnumerator as the COM
' enumerator.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices


<ComVisible(True)>
Public Interface IInt32Sez
    <DispId(-4)>
    Function GetEnumerator() As IEnumerator
    Sub Add(ByVal item As Integer)
    Sub Clear()
    ReadOnly Property Count() As Integer
    Default ReadOnly Property Item(ByVal index As Integer) As Integer
    Sub RemoveAt(ByVal index As Integer)
    Function DatSezCiselOddelenyCarkou() As String
End Interface
