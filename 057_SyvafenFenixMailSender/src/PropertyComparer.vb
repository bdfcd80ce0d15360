Imports System.ComponentModel

'Generic comparer for any property of any type, as long as
'that type's implementation of Object.Equals is valid providing also implementing IComparable
Public Class PropertyComparer(Of T)
    Inherits Comparer(Of T)

    Private _property As PropertyDescriptor
    Private _direction As ListSortDirection

    'Public constructor requiring Collection's object type, property name and sort direction
    ''' <summary>Instantializes a new PropertyComparer</summary>
    ''' <param name="property">The name of the property to sort by in a Collection of type T</param>
    ''' <param name="direction">The direction of the sort for this PropertyComparer</param>
    Public Sub New(ByVal [property] As PropertyDescriptor, ByVal direction As ListSortDirection)
        _property = [property]
        _direction = direction
    End Sub

    Public Overrides Function Compare(ByVal xWord As T, ByVal yWord As T) As Integer
        Dim xValue As Object
        Dim yValue As Object

        xValue = GetPropertyValue(xWord, _property.Name)
        yValue = GetPropertyValue(yWord, _property.Name)

        If _direction = ListSortDirection.Ascending Then
            Return CompareAscending(xValue, yValue)
        Else
            Return CompareDescending(xValue, yValue)
        End If
    End Function

    Public Overloads Function GetHashCode(ByVal obj As T) As Integer
        Return obj.GetHashCode
    End Function

    Private Function CompareAscending(ByVal xValue As Object, ByVal yValue As Object) As Integer
        Dim result As Integer

        If TypeOf xValue Is IComparable Then
            result = DirectCast(xValue, IComparable).CompareTo(yValue)
        ElseIf xValue Is Nothing Or yValue Is Nothing Then
            If xValue Is Nothing And yValue IsNot Nothing Then
                result = -1
            ElseIf xValue Is Nothing And yValue Is Nothing Then
                result = 0
            Else
                result = 1
            End If
        ElseIf xValue.Equals(yValue) Then
            result = 0
        Else
            result = xValue.ToString.CompareTo(yValue.ToString)
        End If

        Return result
    End Function

    Private Function CompareDescending(ByVal xValue As Object, ByVal yValue As Object) As Integer
        Return CompareAscending(xValue, yValue) * -1
    End Function

    Private Function GetPropertyValue(ByVal value As T, ByVal [property] As String) As Object
        Return value.GetType().GetProperty([property]).GetValue(value, Nothing)
    End Function

End Class
