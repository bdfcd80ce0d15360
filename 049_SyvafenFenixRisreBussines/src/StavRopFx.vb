' Models one entry in the status history of a budget measure and loads the whole history for one
' measure. StavRopFx is an immutable record: its constructor sets all five fields, and they are
' exposed only through read-only properties. StavRopFxList is a sortable BindingList with the same
' sort bookkeeping as SpravceRozpoctuList. Its shared DejSeznamStavuRopFx fills a new list from
' uc_prip_rop_ris_stav rows in ascending time order.
Imports System.ComponentModel
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.Data.OleDb

''' <summary>
''' Reprezentuje stav rozpočtových opatření
''' </summary>
Public Class StavRopFx

    Private _IdRopFx As Integer
    ''' <summary>
    ''' Key of this history row, taken from id_rop_ris_stav, while _IdRopFx holds the owning
    ''' id_rop_ris.
    ''' </summary>
    Private _IdStav As Integer
    Private _Stav As RozpoctoveOpatreniFx.EStavRis
    Private _Login As String
    ''' <summary>
    ''' Set from okamzik_stav_ris, which is the column the loader sorts by.
    ''' </summary>
    Private _DatumCas As Date

    Public Sub New(vIdRopFx As Integer, vIdStav As Integer, vStav As RozpoctoveOpatreniFx.EStavRis, vLogin As String, vDatumCas As Date)
        _IdRopFx = vIdRopFx
        _IdStav = vIdStav
        _Stav = vStav
        _Login = vLogin
        _DatumCas = vDatumCas
    End Sub

    Public ReadOnly Property IdRopFx As Integer
        Get
            Return Me._IdRopFx
        End Get
    End Property

    Public ReadOnly Property IdStav As Integer
        Get
            Return Me._IdStav
        End Get
    End Property

    Public ReadOnly Property Stav As RozpoctoveOpatreniFx.EStavRis
        Get
            Return Me._Stav
        End Get
    End Property

    Public ReadOnly Property Login As String
        Get
            Return Me._Login
        End Get
    End Property

    Public ReadOnly Property DatumCas As Date
        Get
            Return Me._DatumCas
        End Get
    End Property

End Class

Public Class StavRopFxList
    Inherits BindingList(Of StavRopFx)

    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Sort list
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' Sorting happens only when the store is a List(Of StavRopFx), as with the parameterless
        ' constructor that DejSeznamStavuRopFx uses.
        Dim items As List(Of StavRopFx) = TryCast(Me.Items, List(Of StavRopFx))

        If items IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop
            Dim pc As PropertyComparer(Of StavRopFx) = New PropertyComparer(Of StavRopFx)(prop, direction)
            items.Sort(pc)
            _Sorted = True
        Else
            Me._Sorted = False
        End If

        ' Raised in both branches, so bound controls refresh after every sort request.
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
        ' Does not restore chronological order; the items stay as last sorted.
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
    ''' Vrací seznam stavů historie pohybu Rozpočtovýh opatření
    ''' </summary>
    Public Shared Function DejSeznamStavuRopFx(vIdRopFx As Integer) As StavRopFxList

        Dim seznam As StavRopFxList = New StavRopFxList

        Dim sql As String = "SELECT id_rop_ris_stav, id_rop_ris, stav_ris, login_stav_ris, okamzik_stav_ris "
        ' No direction is given, so the order is ascending and the list starts with the oldest
        ' status.
        sql = sql & " FROM uc_prip_rop_ris_stav WHERE id_rop_ris = ? ORDER BY okamzik_stav_ris"

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(sql, conn)

                '1->Nastav parametry SQL stamentu
                cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = vIdRopFx

                ' An id with no matching rows yields an empty list, not Nothing.
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    Dim r As OleDbDataReader = reader
                    While reader.Read

                        'Add StavRopFx item to List
                        seznam.Add(New StavRopFx(
                                    DbFunkce.DbNaInt(r("id_rop_ris")),
                                    DbFunkce.DbNaInt(r("id_rop_ris_stav")),
                                    DbFunkce.DbNaShort(r("stav_ris")),
                                    DbFunkce.DbNaString(r("login_stav_ris")),
                                    DbFunkce.DbNaDatum(r("okamzik_stav_ris"))))

                    End While
                End Using
            End Using
            conn.Close()

        End Using
        Return seznam
    End Function

End Class
