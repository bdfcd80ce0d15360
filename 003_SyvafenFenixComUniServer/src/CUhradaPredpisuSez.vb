''' <summary>
''' Exposes a list of CUhradaPredpisu to COM through IUhradaPredpisuSez. Each member forwards to the
''' underlying generic List. A Data slot carries one caller-supplied object alongside the items.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)>
Public Interface IUhradaPredpisuSez
  ''' <summary>
  ''' DispId -4 marks the standard COM enumerator member, which lets COM clients iterate the list
  ''' with For Each.
  ''' </summary>
  <System.Runtime.InteropServices.DispId(-4)>
  Function GetEnumerator() As System.Collections.IEnumerator
  Sub Add(ByVal item As CUhradaPredpisu)
  Sub Clear()
  ReadOnly Property Count() As Integer
  Default ReadOnly Property Item(ByVal index As Integer) As CUhradaPredpisu
  Sub RemoveAt(ByVal index As Integer)
  Property Data() As Object
End Interface

''' <summary>
''' With ClassInterfaceType.None, COM clients see only IUhradaPredpisuSez, so a member must be on
''' that interface to be callable from COM.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)>
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)>
Public Class CUhradaPredpisuSez
  Inherits System.Collections.Generic.List(Of CUhradaPredpisu)
  Implements IUhradaPredpisuSez

  Private mData As Object

  <System.Runtime.InteropServices.DispId(-4)>
  Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IUhradaPredpisuSez.GetEnumerator
    Return MyBase.GetEnumerator()
  End Function

  Public Shadows Sub Add(ByVal item As CUhradaPredpisu) Implements IUhradaPredpisuSez.Add
    MyBase.Add(item)
  End Sub

  Public Shadows Sub Clear() Implements IUhradaPredpisuSez.Clear
    MyBase.Clear()
  End Sub

  Public Shadows ReadOnly Property Count() As Integer Implements IUhradaPredpisuSez.Count
    Get
      Return MyBase.Count
    End Get
  End Property

  ''' <summary>
  ''' An out-of-range index throws ArgumentOutOfRangeException from the base List.
  ''' </summary>
  Public Shadows ReadOnly Property Item(ByVal index As Integer) As CUhradaPredpisu Implements IUhradaPredpisuSez.Item
    Get
      Item = MyBase.Item(index)
    End Get
  End Property

  Public Shadows Sub RemoveAt(ByVal index As Integer) Implements IUhradaPredpisuSez.RemoveAt
    MyBase.RemoveAt(index)
  End Sub

  ''' <summary>
  ''' Holds whatever object the caller attaches; the list itself never reads it.
  ''' </summary>
  Public Property Data() As Object Implements IUhradaPredpisuSez.Data
    Get
      Return mData
    End Get
    Set(ByVal Value As Object)
      mData = Value
    End Set
  End Property

End Class
