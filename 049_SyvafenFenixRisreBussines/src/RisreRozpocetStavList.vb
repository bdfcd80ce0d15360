' Wraps budget-state rows in a BindingList so a grid can sort them by clicking a column.
' ApplySortCore sorts with PropertyComparer and records the property, direction and sorted flag
' that the *Core overrides report back to the binding machinery. DejSeznamRozpocetStav is the only
' place that fills the list: it reads every stored row of one batch from uc_risre_stav_rozpoctu.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

Public Class RisreRozpocetStavList
    Inherits BindingList(Of RisreRozpocetStav)

    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        ' Items is normally the List that BindingList creates itself. If it were another IList, no
        ' sort happens and the list reports itself as unsorted.
        Dim itemsList = TryCast(Me.Items, List(Of RisreRozpocetStav))
        If itemsList Is Nothing = False Then
            _SortDirection = direction
            _SortProperty = prop

            Dim pc As PropertyComparer(Of RisreRozpocetStav) = New PropertyComparer(Of RisreRozpocetStav)(prop, direction)
            itemsList.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If

        ' A Reset is raised in both branches so bound controls redraw the whole list after its
        ' order changes.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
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
    ''' <summary>
    ''' Only the flag is cleared; the items keep their sorted order, because the original order is
    ''' not stored anywhere.
    ''' </summary>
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


    ''' <summary>
    ''' Returns a new list, which is empty when the batch has no rows. Rows keep the order the
    ''' database returns, because the query has no ORDER BY.
    ''' </summary>
    Public Shared Function DejSeznamRozpocetStav(IdDavky As Integer) As RisreRozpocetStavList

        DejSeznamRozpocetStav = New RisreRozpocetStavList

        ' These indexes must match the column order of the SELECT below.
        Const ColIdDavky As Integer = 0
        Const ColFinMistoRis As Integer = 1
        Const ColZdrojRis As Integer = 2
        Const ColParagrafRis As Integer = 3
        Const ColPolozka_ris As Integer = 4
        Const ColPvsRis As Integer = 5
        Const ColEdsRis As Integer = 6
        Const ColUcelRis As Integer = 7
        Const ColRozpocetSchvaleny As Integer = 8
        Const ColRozpocetPoZmenach As Integer = 9
        Const ColRozpocetKonecny As Integer = 10

        Const SqlText As String = "SELECT id_davky, fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris, pvs_ris, eds_ris, ucel_ris," _
                                & " rozpocet_schvaleny, rozpocet_po_zmenach, rozpocet_konecny" _
                                & " FROM uc_risre_stav_rozpoctu WHERE id_davky = ? "

        Using dbc As New OleDbConnection(Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            dbc.Open()

            Using dbCmd As New OleDbCommand(SqlText, dbc)
                ' Rows come back only for the requested batch, so CInt(dr(0)) yields the IdDavky
                ' that was passed in.
                dbCmd.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdDavky

                Using dr As OleDbDataReader = dbCmd.ExecuteReader
                    With dr
                        Do While .Read
                            ' V tabulce uc_risre_stav_rozpoctu může být duplicitních záznamů pro dané "id_davky"
                            DejSeznamRozpocetStav.Add(New RisreRozpocetStav(CInt(dr(0)),
                                                                            DbVal.ToStr(dr(ColFinMistoRis)),
                                                                            DbVal.ToStr(dr(ColZdrojRis)),
                                                                            DbVal.ToStr(dr(ColParagrafRis)),
                                                                            DbVal.ToStr(dr(ColPolozka_ris)),
                                                                            DbVal.ToStr(dr(ColPvsRis)),
                                                                            DbVal.ToStr(dr(ColEdsRis)),
                                                                            DbVal.ToStr(dr(ColUcelRis)),
                                                                            DbVal.ToDec(dr(8)), DbVal.ToDec(dr(9)), DbVal.ToDec(dr(10))))
                        Loop
                    End With
                End Using
            End Using

            dbc.Close()
        End Using
    End Function

End Class
