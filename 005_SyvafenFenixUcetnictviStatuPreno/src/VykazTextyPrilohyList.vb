' Holds attachment text rows for one report as a bindable list that can be sorted by any property
' and loaded from the database. The sort overrides reorder the underlying List in place using a
' PropertyComparer built from the chosen property and direction. After sorting they raise a Reset
' so bound controls redraw. Nacist returns a freshly filled list and stores its row count in this
' instance's Pocet.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Public Class VykazTextyPrilohyList
    Inherits BindingList(Of VykazTextyPrilohy)

    ''' <summary>
    ''' Set only by Nacist to the count of the list it returned, so it reflects the last load, not
    ''' this list's own items.
    ''' </summary>
    Private _Pocet As Integer
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor



#Region "Vlastnosti"
    Public ReadOnly Property Pocet() As Integer
        Get
            Return _Pocet
        End Get
    End Property


#End Region

#Region "Razeni"

    Protected Overrides Sub ApplySortCore( _
        ByVal prop As PropertyDescriptor, _
        ByVal direction As ListSortDirection)

        ' Sort is available only when the backing store really is a List; otherwise the list is
        ' marked unsorted, yet a Reset is still raised.
        Dim items As List(Of VykazTextyPrilohy) = TryCast(Me.Items, List(Of VykazTextyPrilohy))

        If Not items Is Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As PropertyComparer(Of VykazTextyPrilohy) = _
                New PropertyComparer(Of VykazTextyPrilohy)(prop, direction)

            items.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' Reset with index -1 makes bound controls re-read every row, since any position may have
        ' changed.
        OnListChanged(New ListChangedEventArgs( _
            ListChangedType.Reset, -1))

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
    ''' Only clears the flag; items keep their current order and the stored property and direction
    ''' remain.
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

#Region "Nacteni a ulozeni"
    Public Function Nacist(ByVal IdVykaz As Integer) As VykazTextyPrilohyList


        ' Rows go into a new instance, so the caller must use the returned list; this one's items
        ' stay unchanged.
        Dim Vysledek As New VykazTextyPrilohyList()

        Dim sql As String
        sql = "SELECT "
        sql += "h.id_vykaz as id,cast_vykazu,poradi_textu,hodnota_tis,hodnota_kc,oznaceni_ukazatele,text_prilohy"
        sql += " FROM uc_vykaz_hlavicka h,uc_vykaz_priloha p WHERE h.id_vykaz = p.id_vykaz and h.id_vykaz = ?"
        ' Orders by the second and third selected columns, the report part and then the text
        ' order.
        sql += " ORDER BY 2,3"

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As New OleDbCommand(sql, conn)

                ' OleDb binds parameters by position, so the single ? takes this value whatever
                ' the name.
                cmd.Parameters.Add(New OleDbParameter("id", OleDbType.Integer)).Value = IdVykaz
                Using sdr As OleDbDataReader = cmd.ExecuteReader

                    Dim t_znak As String = ""

                    With sdr

                        While .Read

                            ' Only the text column maps NULL to an empty string; a NULL in any
                            ' other used column makes its CType throw.
                            If (DBNull.Value Is .Item(6)) Then
                                t_znak = ""
                            Else
                                t_znak = .Item(6).ToString()
                            End If

                            Vysledek.Add(New VykazTextyPrilohy(CType(.Item(1), Integer), _
                                                       CType(.Item(2), Integer), _
                                                       CType(.Item(3), Decimal), _
                                                       CType(.Item(4), Decimal), _
                                                       CType(.Item(5), String), t_znak))
                        End While
                    End With
                End Using
            End Using
            conn.Close()
        End Using

        _Pocet = Vysledek.Count
        Return Vysledek

    End Function

#End Region


End Class
