' Keeps the lines of one reservation in a bindable list that can be sorted by any property, and
' loads those lines from the database. DejSeznamRezervacePolozka reads every line of a reservation
' with a single parameterised OleDb query. It turns each row into a RezervacePolozkaFx, in
' line-number order. Sorting is done in place on the list's underlying storage through
' PropertyComparer. The chosen property and direction are kept so that bound controls can query
' them. After each sort request, a Reset notification tells bound views to reload all items.
Option Strict Off

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' BindingList reports no sorting support by default, and the sort core members overridden here
''' supply it.
''' </summary>
Public Class RezervacePolozkaFxList
    Inherits BindingList(Of RezervacePolozkaFx)

    ''' <summary>
    ''' This is True only after a successful ApplySortCore and until RemoveSortCore. It is reported
    ''' through IsSortedCore.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overloads Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)

        ' Items is the underlying IList, and sorting needs a List so that List.Sort can reorder it
        ' in place. If the cast fails, nothing is reordered and the list reports itself unsorted.
        Dim items As List(Of RezervacePolozkaFx) = TryCast(MyBase.Items, List(Of RezervacePolozkaFx))

        If items IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of RezervacePolozkaFx)(prop, direction)
            items.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If

        ' This is raised in both branches, so bound views refresh after every sort request, even
        ' when no sort took place.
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
    ''' Only clears the flag. The items keep their current sorted order, and no ListChanged event is
    ''' raised.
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
    ''' Returns a new list filled with the lines of the given reservation. With no matching rows, it
    ''' is empty rather than Nothing.
    ''' </summary>
    Public Shared Function DejSeznamRezervacePolozka(ByVal IdRezervace As Integer) As RezervacePolozkaFxList

        Dim RezervacePolozkaList As New RezervacePolozkaFxList()

        Dim sqlCommand As String = "SELECT rr.id_rezervace AS id_rezervace, id_radek_rez, " & _
                                "rez_vicelet_cis, rez_vicelet_radek, " & _
                                "rr.dat_splatnosti AS dat_splatnosti, castka_rezervace, kod_meny, text_radek, " & _
                                "fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris, eds_ris, pvs_ris, " & _
                                "ucel_ris, zazp_ris, uzem_jednotka_ris, uz_ris, " & _
                                "castka_blokace_kdf, castka_vyuzita_kdf, castka_vyuzita_ban, castka_preuct, " & _
                                "radek_stav_ekis, radek_stav_ris "

        sqlCommand += ",ul.akce, ul.org, ul.zazp"
        sqlCommand += " FROM obj_rezervace_radky rr"
        ' These are inner joins, so a line appears only if all of the following exist: an order
        ' row with the same line id, a header of this reservation whose rez_cislo_ekis equals that
        ' order row's obj, and a matching uc_limit row. Lines missing any of these are left out.
        sqlCommand += " JOIN obj_rad obr ON (rr.id_radek_rez = obr.cis_rad_obj)"
        sqlCommand += " JOIN obj_rezervace_hl rh ON (rh.id_rezervace = rr.id_rezervace AND rh.rez_cislo_ekis = obr.obj)"
        sqlCommand += " JOIN uc_limit ul ON (obr.limit = ul.limit)"

        ' OleDb binds ? placeholders by position, so the single parameter added below supplies
        ' this value. Its name is not used for matching.
        sqlCommand += " WHERE rr.id_rezervace = ? "
        ' Ordering by line id gives the list its initial order before any sort is applied.
        sqlCommand += " ORDER BY id_radek_rez "

        Using connection As New OleDbConnection(ConnectionKeeper.ConnString)

            connection.Open()

            Using command As New OleDbCommand(sqlCommand, connection)

                command.Parameters.Add(New OleDbParameter("id_rezervace", OleDbType.Integer)).Value = IdRezervace

                Using reader As OleDbDataReader = command.ExecuteReader()

                    With reader
                        Do While .Read()
                            ' Arguments follow the constructor's positional order, including
                            ' radek_stav_ekis before radek_stav_ris. akce, org and zazp come from
                            ' uc_limit and become the line's limit numbers.
                            RezervacePolozkaList.Add(New RezervacePolozkaFx(DbFunkce.DbNaInt(reader("id_rezervace")), _
                                                                            DbFunkce.DbNaShort(reader("id_radek_rez")), _
                                                                            DbFunkce.DbNaString(reader("rez_vicelet_cis")), _
                                                                            DbFunkce.DbNaNullableShort(reader("rez_vicelet_radek")), _
                                                                            DbFunkce.DbNaDatum(reader("dat_splatnosti")), _
                                                                            DbFunkce.DbNaDecimal(reader("castka_rezervace")), _
                                                                            DbFunkce.DbNaString(reader("kod_meny")), _
                                                                            DbFunkce.DbNaString(reader("text_radek")), _
                                                                            DbFunkce.DbNaString(reader("fin_misto_ris")), _
                                                                            DbFunkce.DbNaString(reader("zdroj_ris")), _
                                                                            DbFunkce.DbNaString(reader("paragraf_ris")), _
                                                                            DbFunkce.DbNaString(reader("polozka_ris")), _
                                                                            DbFunkce.DbNaString(reader("eds_ris")), _
                                                                            DbFunkce.DbNaString(reader("pvs_ris")), _
                                                                            DbFunkce.DbNaString(reader("ucel_ris")), _
                                                                            DbFunkce.DbNaString(reader("zazp_ris")), _
                                                                            DbFunkce.DbNaString(reader("uzem_jednotka_ris")), _
                                                                            DbFunkce.DbNaString(reader("uz_ris")), _
                                                                            DbFunkce.DbNaDecimal(reader("castka_blokace_kdf")), _
                                                                            DbFunkce.DbNaDecimal(reader("castka_vyuzita_kdf")), _
                                                                            DbFunkce.DbNaDecimal(reader("castka_vyuzita_ban")), _
                                                                            DbFunkce.DbNaDecimal(reader("castka_preuct")), _
                                                                            DbFunkce.DbNaString(reader("radek_stav_ekis")), _
                                                                            DbFunkce.DbNaString(reader("radek_stav_ris")), _
                                                                            DbFunkce.DbNaInt(reader("akce")), _
                                                                            DbFunkce.DbNaInt(reader("org")), _
                                                                            DbFunkce.DbNaShort(reader("zazp"))))
                        Loop
                    End With

                End Using

            End Using

            connection.Close()

        End Using

        Return RezervacePolozkaList

    End Function

End Class
