Imports System.Collections.Generic
Imports System.ComponentModel

''' <summary>
''' 'How to Sort
''' </summary>
''' <typeparam name="T"></typeparam>
''' <remarks></remarks>
Public Class PropertyComparer(Of T)
  Inherits Comparer(Of T)

#Region "Položky"
  Private _property As PropertyDescriptor
  Private _direction As ListSortDirection
#End Region

#Region "Konstruktory"
  Public Sub New(ByVal [property] As PropertyDescriptor, ByVal direction As ListSortDirection)
    _property = [property]
    _direction = direction
  End Sub
#End Region

#Region "Metody"

  Public Overrides Function Compare(ByVal xWord As T, ByVal yWord As T) As Integer
    ' Get property values
    Dim xValue As Object = GetPropertyValue(xWord, _property.Name)
    Dim yValue As Object = GetPropertyValue(yWord, _property.Name)

    ' Determine sort order
    If _direction = ListSortDirection.Ascending Then
      Return CompareAscending(xValue, yValue)
    Else
      Return CompareDescending(xValue, yValue)
    End If
  End Function

  Public Overloads Function GetHashCode(ByVal obj As T) As Integer
    Return obj.GetHashCode()
  End Function

#End Region

#Region "Privátní metody"
  ' Compare two property values of any type.
  Private Function CompareAscending(ByVal xValue As Object, ByVal yValue As Object) As Integer
    Dim result As Integer

    ' If values implement IComparable
    If TypeOf xValue Is IComparable Then
      If TypeOf xValue Is Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.TypVykazu.EOznaceniTypu Then
        result = xValue.ToString().CompareTo(yValue.ToString())
      Else
        result = DirectCast(xValue, IComparable).CompareTo(yValue)
      End If
      ' Null values go first
    ElseIf xValue Is Nothing Or yValue Is Nothing Then
      If xValue Is Nothing And Not yValue Is Nothing Then
        result = -1
      ElseIf xValue Is Nothing And yValue Is Nothing Then
        result = 0
      Else
        result = 1
      End If
    ElseIf xValue.Equals(yValue) Then
      result = 0
      ' Values are not equivalent, so compare as string values
    Else : result = xValue.ToString().CompareTo(yValue.ToString())
    End If
    Return result
  End Function

  Private Function CompareDescending(ByVal xValue As Object, ByVal yValue As Object) As Integer
    ' Return result adjusted for ascending or descending sort order ie
    ' multiplied by 1 for ascending or -1 for descending
    Return CompareAscending(xValue, yValue) * (-1)
  End Function

  Private Function GetPropertyValue(ByVal value As T, ByVal [property] As String) As Object
    Return value.GetType().GetProperty([property]).GetValue(value, Nothing)
  End Function
#End Region

End Class
