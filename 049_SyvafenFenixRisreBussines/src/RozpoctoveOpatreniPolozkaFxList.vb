' Holds the lines of one RozpoctoveOpatreniFx in a BindingList that bound controls can sort by one
' property, and loads them from uc_prip_rop_ris_radky through a shared factory. Sorting works as
' in RozpoctoveOpatreniFxList: an in-place List.Sort with a PropertyComparer, remembered settings
' and a Reset notification. The loader reads every line row with the given id_rop_ris into a new
' list, in line-number order.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.OleDb

Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class RozpoctoveOpatreniPolozkaFxList
    Inherits BindingList(Of RozpoctoveOpatreniPolozkaFx)

    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor


    ''' <summary>
    ''' The cast succeeds for the List a parameterless BindingList creates; otherwise nothing is
    ''' sorted. Either way the Reset event (index -1) makes bound controls read the whole list
    ''' again.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        Dim itemList As List(Of RozpoctoveOpatreniPolozkaFx) = TryCast(Me.Items, List(Of RozpoctoveOpatreniPolozkaFx))
        If itemList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of RozpoctoveOpatreniPolozkaFx)(prop, direction)
            itemList.Sort(pc)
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
    ''' Clears only the flag: items keep their sorted order, and the stored direction and property
    ''' keep their old values.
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
    ''' Returns a new list, which is empty when no line has this id; each call opens and closes its
    ''' own connection.
    ''' </summary>
    Shared Function DejSeznamRozpoctoveOpatreniPolozka(ByVal IdRozpoctoveOpatreni As Integer) As RozpoctoveOpatreniPolozkaFxList
        Dim seznam As New RozpoctoveOpatreniPolozkaFxList

        Dim select_uc_prip_rozp_opatk As String = "SELECT id_prip_radky_ris, id_rop_ris, cislo_rad_rop, fin_misto_ris, paragraf_ris, polozka_ris, zdroj_ris," & _
        "pvs_ris, ucel_ris, eds_ris, kod_meny, castka_r, text_ris, rozpocet_druh, narok_druh FROM uc_prip_rop_ris_radky"

        select_uc_prip_rozp_opatk &= " WHERE id_rop_ris = ? "
        ' Lines arrive ordered by cislo_rad_rop, so the list keeps line-number order until a sort
        ' is applied.
        select_uc_prip_rozp_opatk &= " ORDER BY cislo_rad_rop "

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using comm As New OleDbCommand(select_uc_prip_rozp_opatk, conn)

                ' The single positional "?" takes the header id as an OleDb Integer.
                comm.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = IdRozpoctoveOpatreni

                Using reader As OleDbDataReader = comm.ExecuteReader()
                    With reader
                        While .Read()

                            ' Column conversions follow the RozpoctoveOpatreniPolozkaFx
                            ' constructor order exactly; castka_r goes through the Decimal helper
                            ' so the amount stays Decimal.
                            seznam.Add(New RozpoctoveOpatreniPolozkaFx( _
                               DbFunkce.DbNaInt(.Item("id_prip_radky_ris")), _
                               DbFunkce.DbNaInt(.Item("id_rop_ris")), _
                               DbFunkce.DbNaShort(.Item("cislo_rad_rop")), _
                               DbFunkce.DbNaString(.Item("fin_misto_ris")), _
                               DbFunkce.DbNaString(.Item("paragraf_ris")), _
                               DbFunkce.DbNaString(.Item("polozka_ris")), _
                               DbFunkce.DbNaString(.Item("zdroj_ris")), _
                               DbFunkce.DbNaString(.Item("pvs_ris")), _
                               DbFunkce.DbNaString(.Item("ucel_ris")), _
                               DbFunkce.DbNaString(.Item("eds_ris")), _
                               DbFunkce.DbNaString(.Item("kod_meny")), _
                               DbFunkce.DbNaDecimal(.Item("castka_r")), _
                               DbFunkce.DbNaString(.Item("text_ris")), _
                               DbFunkce.DbNaString(.Item("rozpocet_druh")), _
                               DbFunkce.DbNaString(.Item("narok_druh")) _
                               ))

                        End While
                    End With
                End Using

            End Using

            ' The explicit Close comes before the Using block disposes the connection.
            conn.Close()
        End Using
        Return seznam
    End Function

End Class
