Imports System.ComponentModel

''' <summary>
''' Contacts of an Outlook address book, shown in a grid that the user may sort by any column.
''' </summary>
Public Class KontaktList
    Inherits BindingList(Of Kontakt)

    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        Dim listRef As List(Of Kontakt) = TryCast(Items, List(Of Kontakt))
        If listRef IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            listRef.Sort(New PropertyComparer(Of Kontakt)(prop, direction))
            _Sorted = True
        Else
            _Sorted = False
        End If
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property
End Class
