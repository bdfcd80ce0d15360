' A bindable list of StavKonto rows adds column sorting and a loader for aggregated account
' states. When a bound control asks to sort, ApplySortCore orders the inner list with
' PropertyComparer, records the column and direction that the sort properties then report, and
' raises a Reset so the display refreshes. DejSeznamStavKonto picks one of three grouped queries
' over uc_stav joined with uc_konto, based on Krok. The reader loop uses the same Krok to map
' result columns onto constructor arguments. Both Select Case blocks must therefore always be
' changed together.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Namespace Kontace
Public Class StavKontoList
    Inherits BindingList(Of StavKonto)

    ''' <summary>
    ''' The sort state is reported through IsSortedCore, SortDirectionCore and SortPropertyCore.
    ''' RemoveSortCore clears only the flag.
    ''' </summary>
    Dim _Sorted As Boolean = False
    Dim _SortDirection As ListSortDirection
    Dim _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Defaultní prázdný konstruktor
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Zajišťuje samotné setřídění podle zadaného sloupce
    ''' </summary>
    ''' <param name="prop">Sloupec, podle kterého má být setřídění provedeno</param>
    ''' <param name="direction">Směr řazení - vzestupný nebo sestupný</param>
    Protected Overrides Sub ApplySortCore(ByVal prop As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection)
        ' With the parameterless constructor, BindingList keeps its items in a List(Of T), so this
        ' branch sorts in place. If it wraps another kind of list, nothing is sorted and the list
        ' reports itself unsorted.
        If TypeOf (Items) Is List(Of StavKonto) Then
            Dim list As List(Of StavKonto) = TryCast(Items, List(Of StavKonto))

            _SortDirection = direction
            _SortProperty = prop

            Dim pc As New PropertyComparer(Of StavKonto)(prop, direction)

            ' List.Sort is not stable, so rows that compare equal on the chosen column may change
            ' their relative order from one sort to the next.
            list.Sort(pc)

            _Sorted = True
        Else
            _Sorted = False
        End If

        ' A Reset with index -1 makes bound controls reread the whole list. Without it, a grid
        ' would keep showing the old order. The event is raised even when no sort took place.
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Informace o tom, zda je třída sortovatelná
    ''' </summary>
    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            ' Returning True lets ApplySort reach ApplySortCore. Otherwise the base class rejects
            ' sorting with NotSupportedException.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Informace o tom, zda byla třída roztříděna či nikoliv
    ''' </summary>
    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    ''' <summary>
    ''' Zrušení předchozího třídění dle zadaného sloupce
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        ' The items stay in their sorted order because the order they had before sorting is not
        ' saved.
        _Sorted = False
    End Sub

    ''' <summary>
    ''' Směr třídění - vzestupný či sestupný
    ''' </summary>
    Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    ''' <summary>
    ''' Sloupec, podle kterého se provádí setřídění třídy
    ''' </summary>
    Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Vrací celý seznam stavů kont a účtů dle filtrů
    ''' </summary>
    ''' <param name="Ico">IČO organizace</param>
    ''' <param name="Rok">Rok účtování</param>
    ''' <param name="Obdobi">Období účtování</param>
    ''' <param name="Krok">Hodnota kroku, v kterém se načítá seznam stavů</param>
    ''' <returns>Seznam StavKonto</returns>
    Public Function DejSeznamStavKonto(ByVal Ico As Integer, ByVal Rok As Short, ByVal Obdobi As Short, Optional ByVal Krok As Short = 0) As StavKontoList
        ' The result is a new list, and the instance the method is called on is left untouched, so
        ' callers must use the returned value.
        Dim StavKontoLst As New StavKontoList
        Dim Sql As String = "SELECT "

        ' Krok 1 takes su 225 with au above 60 up to 64 and groups without su. Krok 2 takes su 222
        ' to 223 and groups by dv instead of su and uz. Any other value, including the default 0,
        ' takes su 222 to 223 grouped by su and uz.
        Select Case Krok
            Case 1
                Sql &= "uz, od, par, sespol, pol, akce, zazp, SUM(poc_stav_md-poc_stav_dal) as pocstav,  SUM(mes_obr_md-mes_obr_dal+min_obr_md-min_obr_dal) as skutecnost"
                ' The three placeholders are filled in the order ico, rok, obd_uc, which matches
                ' the order in which the parameters are added below.
                Sql &= " FROM uc_stav, uc_konto WHERE uc_stav.konto = uc_konto.konto and su = 225 and (au>60 and au<=64) and ico = ? and rok = ? AND obd_uc = ?"
                Sql &= " GROUP BY uz, od, par, sespol, pol, akce, zazp ORDER BY uz, od, par, sespol, pol, akce, zazp"
            Case 2
                Sql &= "od, par, sespol, pol, akce, dv, zazp, SUM(sch_rozp) as sr"
                Sql &= " FROM uc_stav, uc_konto WHERE uc_stav.konto = uc_konto.konto and su >= 222 and su <= 223 and ico = ? and rok = ? AND obd_uc = ?"
                Sql &= " GROUP BY od, par, sespol, pol, akce, dv, zazp ORDER BY od, par, sespol, pol, akce, dv, zazp"
            Case Else
                Sql &= "su, uz, od, par, sespol, pol, akce, zazp, SUM(sch_rozp) as sr, SUM(mes_obr_md-mes_obr_dal+min_obr_md-min_obr_dal) as skutecnost"
                Sql &= " FROM uc_stav, uc_konto WHERE uc_stav.konto = uc_konto.konto and su >= 222 and su <= 223 and ico = ? and rok = ? AND obd_uc = ?"
                Sql &= " GROUP BY su, uz, od, par, sespol, pol, akce, zazp ORDER BY su, uz, od, par, sespol, pol, akce, zazp"
        End Select

        Using spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            spojeni.Open()

            Using prikaz As New OleDbCommand(Sql, spojeni)

                ' Parameter order must follow the placeholders, because OleDb ignores the names.
                ' The Integer IČO is bound as the Decimal type.
                prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                prikaz.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                prikaz.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi

                Using dr = prikaz.ExecuteReader
                    While dr.Read
                        ' Must have the same cases as the query selection above, or the column
                        ' indexes will point at the wrong fields.
                        Select Case Krok
                            Case 1
                                ' Step 1 columns are 0 uz through 6 zazp, then 7 pocstav and 8
                                ' skutecnost. The constructor expects Skutecnost before the
                                ' opening balance, so column 8 is passed before column 7. Su, Dv
                                ' and the approved amount are passed as 0.
                                StavKontoLst.Add(New StavKonto(0, CType(dr.Item(0), Integer), CType(dr.Item(1), Short), _
                                                 CType(dr.Item(2), Short), CType(dr.Item(3), Short), CType(dr.Item(4), Short), _
                                                 CType(dr.Item(5), Integer), CType(dr.Item(6), Short), 0, 0, _
                                                 CType(dr.Item(8), Decimal), CType(dr.Item(7), Decimal)))
                            Case 2
                                ' Step 2 columns are 0 od through 4 akce, then 5 dv, 6 zazp and 7
                                ' sr. The constructor takes Zazp before Dv, so a row with dv 7 and
                                ' zazp 3 gives Zazp 3 and Dv 7.
                                StavKontoLst.Add(New StavKonto(0, 0, CType(dr.Item(0), Short), _
                                                 CType(dr.Item(1), Short), CType(dr.Item(2), Short), CType(dr.Item(3), Short), _
                                                 CType(dr.Item(4), Integer), CType(dr.Item(6), Short), CType(dr.Item(5), Integer), _
                                                 CType(dr.Item(7), Decimal), 0, 0))
                            Case Else
                                ' The default step's columns already match the constructor order 0
                                ' to 9. Dv and the opening balance are passed as 0.
                                StavKontoLst.Add(New StavKonto(CType(dr.Item(0), Short), CType(dr.Item(1), Integer), CType(dr.Item(2), Short), _
                                                 CType(dr.Item(3), Short), CType(dr.Item(4), Short), CType(dr.Item(5), Short), _
                                                 CType(dr.Item(6), Integer), CType(dr.Item(7), Short), 0, CType(dr.Item(8), Decimal), CType(dr.Item(9), Decimal), 0))
                        End Select
                    End While
                End Using
            End Using

            spojeni.Close()
        End Using
        Return StavKontoLst
    End Function

End Class
End Namespace
