''' <summary>
''' Adds a string to an exception's Data under a key that is made unique when needed, so repeated
''' keys do not make IDictionary.Add throw.
''' </summary>
Public Class ExceptionDataAdder
  Public Shared Sub AddToData(ByVal toAdd As Exception, ByVal key As String, ByVal value As String)
    If (toAdd Is Nothing) Then Throw New ArgumentNullException("toAdd")

    Dim uniqueKey As String
    uniqueKey = generateUniqueKey(toAdd.Data, StringRoutines.MakeNotNull(key))

    toAdd.Data.Add(uniqueKey, value)
  End Sub

  Private Shared Function generateUniqueKey(ByVal data As IDictionary, ByVal key As String) As String
    Dim keyBase As String = key

    If (String.IsNullOrEmpty(keyBase)) Then keyBase = String.Empty

    Dim isDuplicateKey As Boolean
    Dim currentIndex As Integer
    Dim currKey As String

    currentIndex = 0

    ' The first try is the bare key. After that comes the key plus the counter enclosed by
    ' EncloseWithBrackets, for 1, 2 and so on, until no existing key matches.
    Do
      currKey = buildUniqueKey(keyBase, currentIndex)

      currentIndex += 1

      isDuplicateKey = contains(data.Keys, currKey)
    Loop While (isDuplicateKey)

    Return currKey
  End Function

  Private Shared Function buildUniqueKey(ByVal keyBase As String, ByVal currentIndex As Integer) As String
    If (currentIndex = 0) Then
      Return keyBase
    Else
      Return keyBase & StringRoutines.EncloseWithBrackets(currentIndex.ToString)
    End If
  End Function

  Private Shared Function contains(ByVal keys As ICollection, ByVal key As String) As Boolean
    For Each currentKey As Object In keys
      ' Keys are compared case-sensitively by their ToString text, so a non-string key with the
      ' same text also counts as taken.
      If (key.Equals(currentKey.ToString)) Then
        Return True
      End If
    Next
    Return False
  End Function
End Class
