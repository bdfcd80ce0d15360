' Loads the lines of one order from the obj_rad table into read-only row objects and collects them
' in a list that data-bound controls can sort. DejSeznamRadkuObjednavky is the entry point. It
' opens its own OLE DB connection, reads the rows in line-number order and builds one
' ObjednavkaRadek per row. It then returns them as an ObjednavkaRadekList. Sorting requested later
' through the binding interface reorders that same list in place.
Imports System.Data.OleDb
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' One order line as read from the database; every field is set only in the constructor and exposed
''' through getters, so a row cannot change after it is loaded.
''' </summary>
Public Class ObjednavkaRadek
    Private _IdObjednavky As Integer
    Private _CisloRadku As Integer
    Private _Mnozstvi As Decimal
    Private _MerJedn As String
    Private _PredmetObjednavky As String
    Private _PredpokladanaCena As Decimal
    Private _Limit As Integer
    Private _Stav As String
    Private _IdZbozi As Integer
    Private _Realizovano As Decimal
    Private _KatalogCislo As String
    Private _Baleni As String
    ''' <summary>
    ''' SazbaDph, LimitNaklad and DatSplatnosti are nullable, so callers must check HasValue before
    ''' using their values.
    ''' </summary>
    Private _SazbaDph As Decimal?
    Private _LimitNaklad As Integer?
    Private _RokRozpoctu As Int16
    Private _KodCpv As String
    Private _DatSplatnosti As Date?

    ''' <summary>
    ''' Arguments are positional and many neighbours share a type (Integer, Decimal, String), so the
    ''' compiler will not catch two swapped values; the call in DejSeznamRadkuObjednavky must follow
    ''' exactly this order.
    ''' </summary>
    Public Sub New(vIdObjednavky As Integer, vCisloRadku As Integer, vMnozstvi As Decimal, vMerJedn As String, vPredmetObjednavky As String, vPredpokladanaCena As Decimal, vLimit As Integer, vStav As String, vIdZbozi As Integer, vRealizovano As Decimal, vKatalogcislo As String, vBaleni As String, vSazbaDph As Decimal?, vLimitNaklad As Integer?, vRokRozpoctu As Int16, vKodCpv As String, vDatSplatnosti As Date?)
        _Baleni = vBaleni
        _CisloRadku = vCisloRadku
        _DatSplatnosti = vDatSplatnosti
        _IdObjednavky = vIdObjednavky
        _IdZbozi = vIdZbozi
        _KatalogCislo = vKatalogcislo
        _KodCpv = vKodCpv
        _Limit = vLimit
        _LimitNaklad = vLimitNaklad
        _MerJedn = vMerJedn
        _Mnozstvi = vMnozstvi
        _PredmetObjednavky = vPredmetObjednavky
        _PredpokladanaCena = vPredpokladanaCena
        _Realizovano = vRealizovano
        _RokRozpoctu = vRokRozpoctu
        _SazbaDph = vSazbaDph
        _Stav = vStav
    End Sub


    Public ReadOnly Property IdObjednavky As Integer
        Get
            Return _IdObjednavky
        End Get
    End Property
    Public ReadOnly Property CisloRadku As Integer
        Get
            Return _CisloRadku
        End Get
    End Property
    Public ReadOnly Property Mnozstvi As Decimal
        Get
            Return _Mnozstvi
        End Get
    End Property
    Public ReadOnly Property MerJedn As String
        Get
            Return _MerJedn
        End Get
    End Property
    Public ReadOnly Property PredmetObjednavky As String
        Get
            Return _PredmetObjednavky
        End Get
    End Property
    Public ReadOnly Property PredpokladanaCena As Decimal
        Get
            Return _PredpokladanaCena
        End Get
    End Property
    Public ReadOnly Property Limit As Integer
        Get
            Return _Limit
        End Get
    End Property
    Public ReadOnly Property Stav As String
        Get
            Return _Stav
        End Get
    End Property
    Public ReadOnly Property IdZbozi As Integer
        Get
            Return _IdZbozi
        End Get
    End Property
    Public ReadOnly Property Realizovano As Decimal
        Get
            Return _Realizovano
        End Get
    End Property
    Public ReadOnly Property KatalogCislo As String
        Get
            Return _KatalogCislo
        End Get
    End Property
    Public ReadOnly Property Baleni As String
        Get
            Return _Baleni
        End Get
    End Property
    Public ReadOnly Property SazbaDph As Decimal?
        Get
            Return _SazbaDph
        End Get
    End Property
    Public ReadOnly Property LimitNaklad As Integer?
        Get
            Return _LimitNaklad
        End Get
    End Property
    Public ReadOnly Property RokRozpoctu As Int16
        Get
            Return _RokRozpoctu
        End Get
    End Property
    Public ReadOnly Property KodCpv As String
        Get
            Return _KodCpv
        End Get
    End Property
    Public ReadOnly Property DatSplatnosti As Date?
        Get
            Return _DatSplatnosti
        End Get
    End Property
End Class

''' <summary>
''' BindingList has no sorting of its own; the overrides below add it so a bound grid can sort by a
''' column.
''' </summary>
Public Class ObjednavkaRadekList : Inherits Global.System.ComponentModel.BindingList(Of ObjednavkaRadek)
    ''' <summary>
    ''' Remembers whether and how the list was last sorted, for the IsSortedCore, SortDirectionCore
    ''' and SortPropertyCore getters.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ComponentModel.ListSortDirection,
            _SortProperty As ComponentModel.PropertyDescriptor
    Protected Overrides Sub ApplySortCore(prop As System.ComponentModel.PropertyDescriptor, direction As System.ComponentModel.ListSortDirection)
        ' A BindingList created with the parameterless constructor, as in
        ' DejSeznamRadkuObjednavky, wraps a List(Of T), so the cast succeeds and the items can be
        ' sorted in place.
        Dim list = TryCast(Me.Items, List(Of ObjednavkaRadek))

        If list IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim comparer = New PropertyComparer(Of ObjednavkaRadek)(prop, direction)
            list.Sort(comparer)

            _Sorted = True
        Else
            ' When the items cannot be sorted, the list reports itself as unsorted, but the reset
            ' below is still raised.
            _Sorted = False
        End If

        ' A Reset change with index -1 tells bound controls to reread the whole list, because
        ' every position may have changed.
        OnListChanged(New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Returning True makes the binding infrastructure route sort requests to ApplySortCore.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    ''' <summary>
    ''' Only the flag is cleared; the items keep their current order and no change event is raised.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    ''' <summary>
    ''' Before any sort this returns the enum default (Ascending), and SortPropertyCore returns
    ''' Nothing.
    ''' </summary>
    Protected Overrides ReadOnly Property SortDirectionCore As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Returns all lines of the given order, or an empty list when the order has none.
    ''' </summary>
    Public Shared Function DejSeznamRadkuObjednavky(IdObjednavky As Integer) As ObjednavkaRadekList
        Dim radky As New ObjednavkaRadekList
        Dim dotaz As String

        dotaz = "SELECT obj, cis_rad_obj, mn_dod, mer_jedn, predm_obj, predp_cen_obj, limit, stav, idzbozi, realizovano, katcislo, baleni, sazbadph, limit_naklad, izm, scz, idl, idn, idp, rok_rozpoctu, kod_cpv, dat_splatnosti FROM obj_rad"
        ' OLE DB binds ? placeholders by position, not by name, so the single parameter added
        ' below fills this condition.
        dotaz += " WHERE obj = ? "
        ' The list starts out in line-number order; a later ApplySortCore rearranges it.
        dotaz += " ORDER BY cis_rad_obj "

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using com As New OleDbCommand(dotaz, conn)
                com.Parameters.Add(New OleDbParameter("obj", OleDbType.Integer)).Value = IdObjednavky

                ' zadej dotaz
                Using dr As OleDbDataReader = com.ExecuteReader
                    With dr
                        Do While .Read

                            ' Each column goes through a DbFunkce helper before being passed on.
                            ' The argument order matches the ObjednavkaRadek constructor: for
                            ' example, limit_naklad is the 14th argument, and rok_rozpoctu is read
                            ' as a short for the Int16 parameter.
                            radky.Add(New ObjednavkaRadek(DbFunkce.DbNaInt(dr("obj")), DbFunkce.DbNaInt(dr("cis_rad_obj")),
                                        DbFunkce.DbNaDecimal(dr("mn_dod")), DbFunkce.DbNaString(dr("mer_jedn")), DbFunkce.DbNaString(dr("predm_obj")),
                                        DbFunkce.DbNaDecimal(dr("predp_cen_obj")), DbFunkce.DbNaInt(dr("limit")), DbFunkce.DbNaString(dr("stav")),
                                        DbFunkce.DbNaInt(dr("idzbozi")), DbFunkce.DbNaDecimal(dr("realizovano")),
                                        DbFunkce.DbNaString(dr("katcislo")), DbFunkce.DbNaString(dr("baleni")),
                                        DbFunkce.DbNaDecimal(dr("sazbadph")), DbFunkce.DbNaInt(dr("limit_naklad")),
                                        DbFunkce.DbNaShort(dr("rok_rozpoctu")), DbFunkce.DbNaString(dr("kod_cpv")),
                                        DbFunkce.DbNaNullableDatum(dr("dat_splatnosti"))))
                        Loop
                    End With
                End Using
            End Using
            conn.Close()
        End Using
        ' The connection is already disposed here, but the returned rows stay usable because they
        ' hold only copied values.
        Return radky
    End Function

End Class
