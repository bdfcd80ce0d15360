' Holds RozpoctoveOpatreniFx records in a BindingList that bound controls can sort by one
' property, and loads them for one year from uc_prip_rop_ris through a shared factory.
' ApplySortCore sorts the underlying List in place with a PropertyComparer and stores the property
' and direction, which the Sort*Core properties then report. The factory builds the SQL text piece
' by piece and adds OleDb parameters in the same order as the "?" placeholders appear: the year
' first, then one per ICO value. Each row becomes one RozpoctoveOpatreniFx, with the newest
' datum_poriz first.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.OleDb

Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class RozpoctoveOpatreniFxList
    Inherits BindingList(Of RozpoctoveOpatreniFx)

    ''' <summary>
    ''' Becomes True only after a successful ApplySortCore and False again in RemoveSortCore;
    ''' IsSortedCore reports it.
    ''' </summary>
    Private _Sorted As Boolean = False
    ''' <summary>
    ''' The last applied direction and property; RemoveSortCore does not reset them, so they keep
    ''' their old values after a sort is removed.
    ''' </summary>
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Sorts the stored items in place, so the original order is lost. A BindingList built with its
    ''' parameterless constructor stores a List(Of T), so the cast succeeds; if Items were some
    ''' other IList, nothing is sorted and the list is reported as unsorted.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        Dim itemList As List(Of RozpoctoveOpatreniFx) = TryCast(Me.Items, List(Of RozpoctoveOpatreniFx))
        If itemList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of RozpoctoveOpatreniFx)(prop, direction)
            itemList.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' Raised in both branches: the in-place sort raises no per-item events, so bound controls
        ' need a Reset (index -1) to read the whole list again.
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Returning True lets the IBindingList sort calls, such as a grid column-header click, reach
    ''' ApplySortCore.
    ''' </summary>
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
    ''' Only clears the flag; the items stay in their sorted order.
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

    Enum EStavZpracovaniRop
        Všechna
        Neodeslaná
        Odeslaná
    End Enum

    ''' <summary>
    ''' stavRis _Všechna_ turns off the state filter; an empty or Nothing SeznamIco turns off the
    ''' ICO filter, because Len returns 0 for both. Each call opens its own connection and returns a
    ''' new list.
    ''' </summary>
    Shared Function DejSeznamRozpoctoveOpatreni(ByVal vRok As Short, ByVal SeznamIco As String, ByVal stavRis As RozpoctoveOpatreniFx.EStavRis) As RozpoctoveOpatreniFxList
        Dim seznam As New RozpoctoveOpatreniFxList
        Dim zamestnanostRegulace As RozpoctoveOpatreniFx.ZamestnanostRegulaceClass

        Dim select_uc_prip_rozp_opat As [String] = "SELECT h.id_rop_ris, ico, kapitola, rok, cislo_ro, datum_ro, typ_operace, a_hlavicka_cislo, a_hlavicka_rok," & _
                                                    "c_jednaci_oss, pracovnik_oss, c_jednaci_kap, pracovnik_kap, text_ro, text_ro_doprovodny, cislo_ro_oprava," & _
                                                    "datum_chevid_oprava, login_poriz, datum_poriz, identifikator_ris, druh_dokladu_ris, datum_prijeti_ris," & _
                                                    "datum_chevid_ris, cislo_rop_kap_ris, rzam_rok, rzam_obdobi FROM uc_prip_rop_ris h"
        ' The state table is joined only when filtering by state, so unfiltered queries return
        ' each header row once.
        If stavRis <> RozpoctoveOpatreniFx.EStavRis._Všechna_ Then
            select_uc_prip_rozp_opat &= " JOIN uc_prip_rop_ris_stav s ON (h.id_rop_ris=s.id_rop_ris)"
        End If
        ' The year is the first placeholder, so its parameter must be added first: OleDb binds "?"
        ' by position, not by name.
        select_uc_prip_rozp_opat &= " WHERE rok = ? "
        If stavRis <> RozpoctoveOpatreniFx.EStavRis._Všechna_ Then
            ' The subquery picks the latest okamzik_stav_ris of each header, so a record matches
            ' only when its most recent state equals stavRis; the enum is written into the SQL as
            ' its numeric value.
            select_uc_prip_rozp_opat &= " AND s.okamzik_stav_ris = (SELECT MAX(p.okamzik_stav_ris) FROM uc_prip_rop_ris_stav p WHERE h.id_rop_ris=p.id_rop_ris) AND s.stav_ris = " & CShort(stavRis)
        End If

        Dim seznamHodnotIco As New List(Of String)
        ' Each comma-separated item becomes one "?" and one value. For "'00012345', 'O''K', 678"
        ' the values are 00012345, O'K and 678, and the SQL gets " AND ico IN (?,?,?)".
        If Len(SeznamIco) > 0 Then
            Dim zastupci As New List(Of String)
            For Each cast As String In SeznamIco.Split(","c)
                Dim ico As String = cast.Trim()
                ' Quoted items lose their outer quotes and doubled quotes are undone, so a list
                ' written as SQL literals still yields plain parameter values; the length check
                ' keeps a lone "'" as it is.
                If ico.Length >= 2 AndAlso ico.StartsWith("'") AndAlso ico.EndsWith("'") Then
                    ico = ico.Substring(1, ico.Length - 2).Replace("''", "'")
                End If
                seznamHodnotIco.Add(ico)
                zastupci.Add("?")
            Next
            select_uc_prip_rozp_opat &= " AND ico IN (" & String.Join(",", zastupci.ToArray()) & ")"
        End If

        select_uc_prip_rozp_opat &= " ORDER BY datum_poriz DESC"

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using comm As New OleDbCommand(select_uc_prip_rozp_opat, conn)
                ' The names are only labels; what matters is that the year is added before the
                ' loop of ICO values, matching the placeholder order.
                comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = vRok
                For i As Integer = 0 To seznamHodnotIco.Count - 1
                    comm.Parameters.Add(New OleDbParameter("ico" & i.ToString(), OleDbType.VarChar)).Value = seznamHodnotIco(i)
                Next

                Using reader As OleDbDataReader = comm.ExecuteReader()
                    With reader
                        While .Read()
                            ' Both columns are passed raw and converted together by
                            ' RozpoctoveOpatreniFx rather than by a DbFunkce helper.
                            zamestnanostRegulace = RozpoctoveOpatreniFx.GetZamestnanostRegulaceFromDBValues(.Item("rzam_rok"), .Item("rzam_obdobi"))

                            ' Arguments follow the RozpoctoveOpatreniFx constructor order exactly;
                            ' the argument before zamestnanostRegulace is passed as Nothing.
                            seznam.Add(New RozpoctoveOpatreniFx( _
                                                        DbFunkce.DbNaInt(.Item("id_rop_ris")), _
                                                        DbFunkce.DbNaString(.Item("ico")), _
                                                        DbFunkce.DbNaShort(.Item("kapitola")), _
                                                        DbFunkce.DbNaShort(.Item("rok")), _
                                                        DbFunkce.DbNaShort(.Item("cislo_ro")), _
                                                        DbFunkce.DbNaDatum(.Item("datum_ro")), _
                                                        DbFunkce.DbNaShort(.Item("typ_operace")), _
                                                        DbFunkce.DbNaString(.Item("a_hlavicka_cislo")), _
                                                        DbFunkce.DbNaNullableShort(.Item("a_hlavicka_rok")), _
                                                        DbFunkce.DbNaString(.Item("c_jednaci_oss")), _
                                                        DbFunkce.DbNaString(.Item("pracovnik_oss")), _
                                                        DbFunkce.DbNaString(.Item("c_jednaci_kap")), _
                                                        DbFunkce.DbNaString(.Item("pracovnik_kap")), _
                                                        DbFunkce.DbNaString(.Item("text_ro")), _
                                                        DbFunkce.DbNaString(.Item("text_ro_doprovodny")), _
                                                        DbFunkce.DbNaNullableShort(.Item("cislo_ro_oprava")), _
                                                        DbFunkce.DbNaNullableDatum(.Item("datum_chevid_oprava")), _
                                                        DbFunkce.DbNaString(.Item("login_poriz")), _
                                                        DbFunkce.DbNaDatum(.Item("datum_poriz")), _
                                                        DbFunkce.DbNaString(.Item("identifikator_ris")), _
                                                        DbFunkce.DbNaShort(.Item("druh_dokladu_ris")), _
                                                        DbFunkce.DbNaNullableDatum(.Item("datum_prijeti_ris")), _
                                                        DbFunkce.DbNaNullableDatum(.Item("datum_chevid_ris")), _
                                                        DbFunkce.DbNaString(.Item("cislo_rop_kap_ris")), _
                                                        Nothing, _
                                                        zamestnanostRegulace _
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
