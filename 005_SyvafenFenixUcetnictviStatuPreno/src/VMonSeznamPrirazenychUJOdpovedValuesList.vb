' Binding list of assigned-unit rows that turns on sorting for a bound grid. ApplySortCore sorts
' the backing list in place with PropertyComparer, records the property and direction, and sends a
' Reset notification. The other overrides report that saved state back.
Imports System.ComponentModel
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonSeznamPrirazenychUJOdpovedValuesList
    Inherits BindingList(Of VMonSeznamPrirazenychUJOdpovedValues)
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' The sort only works when the backing store is a List(Of T), as with the parameterless
        ' constructor. A list wrapped over some other IList leaves the order unchanged and reports
        ' not sorted.
        Dim itemsList As List(Of VMonSeznamPrirazenychUJOdpovedValues) = TryCast(Me.Items, List(Of VMonSeznamPrirazenychUJOdpovedValues))
        If itemsList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of VMonSeznamPrirazenychUJOdpovedValues)(prop, direction)
            itemsList.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' Raised in both branches. Index -1 with Reset makes bound controls reread the whole list
        ' rather than single items.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub
    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property
    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _Sorted
        End Get
    End Property
    ''' <summary>
    ''' Only clears the flag. The items keep their sorted order, and the saved property and
    ''' direction stay as they were.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub
    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property
    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property
End Class
