''' <summary>
''' Exposes an enumerator under the standard COM enumeration DispId.
''' </summary>
Public Interface IPredpisSez
  <System.Runtime.InteropServices.DispId(-4)>
  Function GetEnumerator() As System.Collections.IEnumerator
End Interface
