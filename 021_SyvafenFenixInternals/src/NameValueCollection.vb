''' <summary>Kolekce dvojic název - hodnota. V kolekci nemohou existovat dvě položky se stejným názvem.</summary>
Public Class NameValueCollection
  Implements IEnumerable

  Private mCol As Collection

  ''' <summary>Přidá prvek do kolekce. Pokud již prvek se stejným názvem existuje, vyvolá výjimku.</summary>
  Public Function Add(ByVal name As String, ByVal value As String) As NameValue
    Dim rtn As New NameValue
    rtn.Value = value
    rtn.Name = name
    mCol.Add(rtn, rtn.Name)
    Return rtn
  End Function

  ''' <param name="keyname">Název klíče</param>
  ''' <returns>Vrací True, pokud kolekce obsahuje zadaný klíč.</returns>
  Public Function Contains(ByVal keyname As String) As Boolean
    Return mCol.Contains(keyname)
  End Function

  ''' <summary>Vymaže kolekci</summary>
  Public Sub Clear()
    mCol = Nothing
    mCol = New Collection
  End Sub

  ''' <param name="name">Název klíče</param>
  ''' <returns>Vrací prvek kolekce dle názvu jeho klíče</returns>
  Public Default ReadOnly Property item(ByVal name As String) As NameValue
    Get
      Return CType(mCol.Item(name), NameValue)
    End Get
  End Property

  ''' <summary>Vrací počet prvků v kolekci.</summary>
  Public ReadOnly Property Count() As Integer
    Get
      Return mCol.Count
    End Get
  End Property

  ''' <summary>Iterátor, který umožňuje procházet kolekci ve VB.</summary>
  Public Function GetEnumerator() As System.Collections.IEnumerator _
      Implements System.Collections.IEnumerable.GetEnumerator
    Return mCol.GetEnumerator()
  End Function

  ''' <remarks>Odstraní prvek z kolekce</remarks>
  Public Sub Remove(ByVal name As String)
    mCol.Remove(name)
  End Sub

  Public Sub New()
    MyBase.New()
    mCol = New Collection
  End Sub

  Public Overloads Overrides Function ToString() As String
    Return ToString(String.Empty)
  End Function

  ''' <remarks>Vrací seznam dvojic název=hodnota oddělených středníkem; hodnoty názvů uvedených v excludeNamesList jsou nahrazeny hvězdičkami.</remarks>
  Public Overloads Function ToString(ByVal excludeNamesList As String) As String
    Dim rtn As String
    Dim nvValue As String = ""
    Dim sb As New System.Text.StringBuilder
    Dim nvExclude As Boolean
    excludeNamesList = excludeNamesList.ToUpper()

    For Each nv As NameValue In mCol
      nvExclude = System.Text.RegularExpressions.Regex.IsMatch(excludeNamesList, "(?<!\w)" & System.Text.RegularExpressions.Regex.Escape(nv.Name.ToUpper()) & "(?!\w)")
      If sb.ToString.Length > 0 Then sb.Append(";")
      If nvExclude Then
        nvValue = New String("*"c, 6)
      Else
        nvValue = nv.Value
      End If
      sb.Append(nv.Name & "=" & nvValue)
    Next
    rtn = sb.ToString

    Return rtn
  End Function

End Class
