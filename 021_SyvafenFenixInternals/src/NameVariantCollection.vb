Public Class NameVariantCollection
  Implements IEnumerable

  Private mCol As New Collection
  Public Function Contains(ByVal keyname As String) As Boolean
    Return mCol.Contains(keyname)
  End Function

  Public Sub Clear()
    mCol = Nothing
    mCol = New Collection
  End Sub

  Public Function Add(ByVal keyname As String, ByVal value As Object) As NameVariant
    Dim rtn As NameVariant
    If Contains(keyname) Then
      rtn = Me(keyname)
      rtn.Value = value
    Else
      rtn = New NameVariant(keyname, value)
      mCol.Add(rtn, rtn.Name)
    End If

    Return rtn
  End Function

  ''' <param name="keyname">Název klíče</param>
  ''' <returns>Vrací prvek kolekce podle názvu klíče, je-li nalezen, jinak Nothing</returns>
  Public Default ReadOnly Property item(ByVal keyname As String) As NameVariant
    Get
      Dim rtn As NameVariant
      If Contains(keyname) Then
        rtn = CType(mCol.Item(keyname), NameVariant)
      Else
        rtn = Nothing
      End If
      Return rtn
    End Get
  End Property

  ''' <summary>Počet položek v kolekci</summary>
  Public ReadOnly Property Count() As Integer
    Get
      Count = mCol.Count
    End Get
  End Property

  ''' <summary>Enumerátor, aby bylo možno procházet kolekci pomocí For Each ve VB</summary>
  ''' <returns>enumerátor</returns>
  Public Function GetEnumerator() As System.Collections.IEnumerator _
      Implements System.Collections.IEnumerable.GetEnumerator
    Return mCol.GetEnumerator()
  End Function

  ''' <summary>Odstraní prvek z kolekce.</summary>
  Public Sub Remove(ByVal keyname As String)
    mCol.Remove(keyname)
  End Sub

End Class
