Imports System.ComponentModel
''' <summary>
''' Sortable binding list of processing overview rows (VMonitor.DejPrehledZpracovaniList).
''' </summary>
Public Class VMonPrehledZpracovaniOdpovedValuesList
    Inherits BindingList(Of VMonPrehledZpracovaniOdpovedValues)
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' BindingList builds its own List when no list is passed in, and this class has no
        ' other constructor.
        Dim itemsList As List(Of VMonPrehledZpracovaniOdpovedValues) = TryCast(Me.Items, List(Of VMonPrehledZpracovaniOdpovedValues))
        If itemsList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of VMonPrehledZpracovaniOdpovedValues)(prop, direction)
            ' The sort is unstable, so equal keys keep no fixed order.
            itemsList.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' A Reset event makes bound controls redraw all rows.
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
    Protected Overrides Sub RemoveSortCore()
        ' Only the flag resets. The order stays.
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
