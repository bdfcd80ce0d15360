Imports System.ComponentModel


''' <summary>
''' Compares two items by the value of one named property, so it can order lists in either
''' direction, for example for a bound grid sorted by column.
''' </summary>
Public Class PropertyComparer(Of T)
    Inherits Comparer(Of T)

    Private _property As PropertyDescriptor
    Private _direction As ListSortDirection

    Public Sub New(ByVal [property] As PropertyDescriptor, ByVal direction As ListSortDirection)
        Me._property = [property]
        Me._direction = direction
    End Sub

    ''' <summary>
    ''' Reads the same named property from both items by reflection, then picks the ascending or
    ''' descending comparison from the direction fixed in the constructor.
    ''' </summary>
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

    ''' <summary>
    ''' Overloads rather than overrides, so this method is used only when it is called with a T
    ''' argument.
    ''' </summary>
    Public Overloads Function GetHashCode(ByVal obj As T) As Integer
        Return obj.GetHashCode()
    End Function

    Private Function CompareAscending(ByVal xValue As Object, ByVal yValue As Object) As Integer
        Dim result As Integer

        ' Null is the smallest possible value
        If TypeOf xValue Is IComparable Then
            ' Because this test comes first, the null rules below apply only when xValue is not
            ' IComparable. A null x is never IComparable, so x = Nothing and y = "a" gives -1
            ' ascending and +1 descending.
            result = (DirectCast(xValue, IComparable)).CompareTo(yValue)
        ElseIf xValue Is Nothing Or yValue Is Nothing Then
            If xValue Is Nothing And yValue IsNot Nothing Then
                result = -1
            ElseIf xValue Is Nothing And yValue Is Nothing Then
                result = 0
            Else
                ' xValue not nothing AndAlso yValue is Nothing
                result = 1
            End If
        ElseIf xValue.Equals(yValue) Then
            result = 0
        Else
            ' When the values are neither comparable nor equal, they are ordered by their string
            ' forms.
            result = xValue.ToString().CompareTo(yValue.ToString())
        End If

        Return result
    End Function

    Private Function CompareDescending(ByVal xValue As Object, ByVal yValue As Object) As Integer
        ' Return result adjusted for ascending or descending sort order ie
        ' multiplied by 1 for ascending or -1 for descending
        Return CompareAscending(xValue, yValue) * -1
    End Function

    Private Function GetPropertyValue(ByVal value As T, ByVal [property] As String) As Object
        ' Looks up the property on the runtime type of the item by the descriptor's name, so the
        ' property must be public on that type. If value is Nothing, GetType throws.
        Dim propertyInfo As System.Reflection.PropertyInfo = value.[GetType]().GetProperty([property])
        Return propertyInfo.GetValue(value, Nothing)
    End Function
End Class
