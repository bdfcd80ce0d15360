' Binding list of report rows that lets a bound grid sort by column. ApplySortCore sorts the
' backing list in place with PropertyComparer and stores the property and direction. It then
' raises a Reset notification, and the read-only overrides return what was stored.
Imports System.ComponentModel
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonSeznamVykazuOdpovedValuesList
    Inherits BindingList(Of VMonSeznamVykazuOdpovedValues)
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' A backing store that is not a List(Of T) makes the cast fail. The rows are then left as
        ' they are, and IsSortedCore reports False while the last property and direction are kept.
        Dim itemsList As List(Of VMonSeznamVykazuOdpovedValues) = TryCast(Me.Items, List(Of VMonSeznamVykazuOdpovedValues))
        If itemsList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of VMonSeznamVykazuOdpovedValues)(prop, direction)
            itemsList.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' Reset with index -1 is raised even when no sort happened. Bound views then redraw all
        ' rows from the current order.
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
    ''' The sorted order remains, because only the flag is cleared.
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
