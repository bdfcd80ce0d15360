' COM-visible interface that exposes only an enumerator, marked DispId -4 for COM iteration.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices


<ComVisible(True)>
Public Interface IList
    <DispId(-4)>
    Function GetEnumerator() As IEnumerator
End Interface
