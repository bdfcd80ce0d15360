' Holds budget administrators as a bindable list that bound grids can sort by any property, and
' loads them from the kdf_srp table. The sort overrides store the property, the direction and a
' sorted flag in three fields that the base BindingList reads back through its *Core properties.
' DejSeznamSpravcuRozpoctu builds one parameterized OLE DB query for a year and an optional ico
' filter, and returns a new list ordered by srp.
Imports System.ComponentModel
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.Data.OleDb

''' <summary>
''' List správců rozpočtu
''' </summary>
Public Class SpravceRozpoctuList
    Inherits BindingList(Of SpravceRozpoctu)

    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Sort list
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' The cast succeeds for the List(Of T) that the parameterless constructor wraps. Otherwise
        ' nothing is sorted and the flag is cleared.
        Dim items As List(Of SpravceRozpoctu) = TryCast(Me.Items, List(Of SpravceRozpoctu))

        If items IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop
            Dim pc As PropertyComparer(Of SpravceRozpoctu) = New PropertyComparer(Of SpravceRozpoctu)(prop, direction)
            items.Sort(pc)
            _Sorted = True
        Else
            Me._Sorted = False
        End If

        ' Reset makes bound controls re-read every row, because the in-place sort moves items
        ' without raising per-item events.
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

    Protected Overrides Sub RemoveSortCore()
        ' Clears the flag only; the items keep their last sorted order.
        Me._Sorted = False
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
    ''' Vrací list všech správců rozpočtu registrovaných pro daný rok a pro zadaný seznam ico.
    ''' </summary>
    Public Shared Function DejSeznamSpravcuRozpoctu(vRok As Short, SeznamIco As String) As SpravceRozpoctuList

        Dim lSeznam As SpravceRozpoctuList = New SpravceRozpoctuList()

        Dim sql As String = "SELECT sr, srp, naz_srp, ico, sr_rok FROM kdf_srp WHERE sr_rok = ? "
        Dim lIco As New List(Of String)

        ' Len also returns 0 for Nothing, so a null or empty list means no ico filter and every
        ' administrator of the year is returned.
        If Len(SeznamIco) > 0 Then
            For Each lPolozka As String In SeznamIco.Split(","c)
                Dim lHodnota As String = lPolozka.Trim()
                ' Quoted SQL literals are unwrapped, so "'123', 'A''B'" yields 123 and A'B.
                ' Unquoted entries are kept as trimmed.
                If lHodnota.Length >= 2 AndAlso lHodnota.StartsWith("'") AndAlso lHodnota.EndsWith("'") Then
                    lHodnota = lHodnota.Substring(1, lHodnota.Length - 2).Replace("''", "'")
                End If
                lIco.Add(lHodnota)
            Next
            ' One marker is added per value; for example, two values give AND ico IN (?, ?).
            sql = sql & " AND ico IN (" & String.Join(", ", Enumerable.Repeat("?", lIco.Count)) & ")"
        End If
        sql = sql & " ORDER BY srp "

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(sql, conn)

                ' OLE DB binds ? markers by position, so the year goes first and the ico values
                ' follow in placeholder order.
                cmd.Parameters.Add(New OleDbParameter("sr_rok", OleDbType.SmallInt)).Value = vRok
                For Each lHodnota As String In lIco
                    cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.VarChar)).Value = lHodnota
                Next

                Using reader As OleDbDataReader = cmd.ExecuteReader
                    Dim r As OleDbDataReader = reader
                    While reader.Read

                        ' Columns are read by name and passed in the constructor order sr, srp,
                        ' naz_srp, ico, sr_rok.
                        lSeznam.Add(New SpravceRozpoctu(
                                    DbFunkce.DbNaInt(r("sr")),
                                    DbFunkce.DbNaString(r("srp")),
                                    DbFunkce.DbNaString(r("naz_srp")),
                                    DbFunkce.DbNaString(r("ico")),
                                    DbFunkce.DbNaShort(r("sr_rok"))))

                    End While
                End Using
            End Using
            conn.Close()
        End Using
        Return lSeznam
    End Function

End Class
