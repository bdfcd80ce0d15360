Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.ComponentModel

''' <summary>
''' Rozpoctové opatření
''' </summary>
''' <remarks></remarks>
Public Class RozpOpList
  Inherits BindingList(Of RozpOp)

#Region "Položky"
  ' Sorting members.
  Private _Sorted As Boolean = False
  ''' <summary>
  ''' These hold the last sort applied; RemoveSortCore clears only _Sorted and leaves them in place.
  ''' </summary>
  Private _SortDirection As ListSortDirection
  Private _SortProperty As PropertyDescriptor
#End Region

#Region "Konstruktory"
  Public Sub New()
  End Sub
#End Region

#Region "Vlastnosti"
  ''' <summary>
  ''' Sorts the list and fires the ListChanged event.
  ''' </summary>
  ''' <param name="direction"></param>
  ''' <param name="prop"></param>
  Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
    ' The sort works as in PrenosZaznamList: it reorders in place only when Items is a List,
    ' otherwise _Sorted is false, and a Reset is raised either way.
    Dim listRef As List(Of RozpOp) = TryCast(Me.Items, List(Of RozpOp))
    If Not (listRef Is Nothing) Then
      ' Set the sort direction and property.
      _SortDirection = direction
      _SortProperty = prop
      Dim comparer As PropertyComparer(Of RozpOp) = New PropertyComparer(Of RozpOp)(prop, direction)
      listRef.Sort(comparer)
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

  ''' <summary>
  ''' The items stay in sorted order; only the flag changes.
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
#End Region

#Region "Metody"

  ''' <summary>
  ''' Vrací data pro sestavu
  ''' </summary>
  ''' <param name="Ico"></param>
  ''' <param name="Rok"></param>
  ''' <param name="Obdobi"></param>
  ''' <remarks></remarks>
  Public Function DejSeznamRozpOp( _
          ByVal Ico As Integer, ByVal Rok As Int16, ByVal Obdobi As Int16) As RozpOpList

    ' The function is an instance member but fills and returns a new list, so the instance it is
    ' called on stays unchanged and the caller must use the return value.
    DejSeznamRozpOp = New RozpOpList
    Dim Sql As String = "SELECT "
    Sql &= "dd, datum_ro, su, uz, od, par, sespol, pol, akce, zazp, sum(zmena_ur) as ZR"
    ' Rows are limited to one ico and rok, every period up to and including Obdobi, dd other than
    ' 34 and su from 222 to 225 inclusive; the three tables are joined through opatreni and konto.
    Sql &= " FROM uc_rozp_op, uc_zmena_r, uc_konto WHERE ico = ? and rok = ? AND obd <= ? and dd <> 34 and uc_rozp_op.opatreni= uc_zmena_r.opatreni and uc_zmena_r.konto = uc_konto.konto  and su >= 222 and su <= 225"
    ' Every non-aggregated column is grouped, so ZR is the sum of zmena_ur for each distinct
    ' combination, returned in the same column order.
    Sql &= " GROUP BY dd, datum_ro, su, uz, od, par, sespol, pol, akce, zazp ORDER BY dd, datum_ro, su, uz, od, par, sespol, pol, akce, zazp"

    Using dbCon As New OleDb.OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      dbCon.Open()
      Using dbCmd As New OleDb.OleDbCommand(Sql, dbCon)
        ' The Integer Ico is bound as Decimal; the positional order ico, rok, obdobi must match
        ' the three placeholders.
        dbCmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
        dbCmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
        dbCmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi

        Using dbRd As OleDbDataReader = dbCmd.ExecuteReader()
          Do While dbRd.Read
            ' Reader indexes 0–10 map to the RozpOp constructor in the SELECT column order, with
            ' each Object value converted implicitly to the parameter type.
            DejSeznamRozpOp.Add(New RozpOp(dbRd(0), dbRd(1), dbRd(2), dbRd(3), dbRd(4), dbRd(5), dbRd(6), dbRd(7), dbRd(8), dbRd(9), dbRd(10)))
          Loop
        End Using
      End Using
      ' Close is explicit, though leaving the Using block would dispose the connection anyway.
      dbCon.Close()
    End Using
  End Function

#End Region

End Class
