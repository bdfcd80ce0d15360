' A bindable, sortable list of RisreCerpaniStav items, plus a shared loader that fills one from
' table uc_risre_stav_cerpani for a single batch id. Sorting works by the BindingList core
' overrides. ApplySortCore sorts the inner list in place with a PropertyComparer and records the
' property and direction. It then raises a Reset event so bound views reread the list.
' IsSortedCore, SortPropertyCore and SortDirectionCore report what the last sort stored.
Imports System
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class RisreCerpaniStavList
Inherits BindingList(Of RisreCerpaniStav)
'pro implementaci BindingList, sorting, ..., ...
    Private _Sorted As Boolean

    Public Sub New()
        _Sorted = False
    End Sub

    Protected Overrides Sub ApplySortCore(ByVal prop As System.ComponentModel.PropertyDescriptor,
                                               ByVal direction As ListSortDirection)

        Dim items As List(Of RisreCerpaniStav)
        ' With the parameterless constructor the inner store is a List(Of T), so the cast
        ' succeeds; if it fails, the list is left unsorted and marked so, but Reset is still
        ' raised.
        items = TryCast(Me.Items, List(Of RisreCerpaniStav))

        If items IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop

            Dim pc As PropertyComparer(Of RisreCerpaniStav) = New PropertyComparer(Of RisreCerpaniStav)(prop, direction)

            ' List.Sort is not stable, so items with equal keys may swap their relative order on
            ' each sort.
            items.Sort(pc)
            Me._Sorted = True
        Else
            Me._Sorted = False
        End If

        ' Reset with index -1 tells bound grids to redraw everything; without it they would keep
        ' showing the old order.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return Me._Sorted
        End Get
    End Property

    ''' <summary>
    ''' Only clears the flag; the items keep whatever order the last sort gave them.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        Me._Sorted = False
    End Sub

    Private _SortDirection As ListSortDirection
    Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
        Get
            Return Me._SortDirection
        End Get
    End Property

    Private _SortProperty As PropertyDescriptor
    Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
        Get
            Return Me._SortProperty
        End Get
    End Property


    ''' <summary>
    ''' Returns an empty list, never Nothing, when the batch has no rows, and rows come in database
    ''' order because the query has no ORDER BY. Columns are read by ordinal, so the constructor
    ''' arguments must follow the SELECT column order.
    ''' </summary>
    Public Shared Function DejSeznamCerpani(ByVal IdDavky As Integer) As RisreCerpaniStavList

        Dim oCerpani As New RisreCerpaniStavList

        Dim sSQL As String = "SELECT id_davky, fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris, pvs_ris, eds_ris, ucel_ris, zazp_ris,"
        sSQL &= " uzem_jednotka_ris, uz_ris, castka_cerpani, typ_hodnoty FROM uc_risre_stav_cerpani WHERE id_davky = ? "

        Using DB As New OleDbConnection(ConnectionKeeper.ConnString)
            DB.Open()
            Using CM As New OleDbCommand(sSQL, DB)

                '--- PARAMETRY DOTAZU
                CM.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdDavky

                Using dr As OleDbDataReader = CM.ExecuteReader
                    With dr
                        While .Read
                            oCerpani.Add(New RisreCerpaniStav(
                                                 .Item(0),
                                                 DbVal.ToStr(.Item(1)),
                                                 DbVal.ToStr(.Item(2)),
                                                 DbVal.ToStr(.Item(3)),
                                                 DbVal.ToStr(.Item(4)),
                                                 DbVal.ToStr(.Item(5)),
                                                 DbVal.ToStr(.Item(6)),
                                                 DbVal.ToStr(.Item(7)),
                                                 DbVal.ToStr(.Item(8)),
                                                 DbVal.ToStr(.Item(9)),
                                                 DbVal.ToStr(.Item(10)),
                                                 DbVal.ToDec(.Item(11)),
                                                 DbVal.ToShort(.Item(12))))

                        End While
                    End With
                End Using 'dr
            End Using ' CM
            DB.Close()
        End Using ' DB

        Return oCerpani

    End Function

End Class 'RisreCerpaniStavList
