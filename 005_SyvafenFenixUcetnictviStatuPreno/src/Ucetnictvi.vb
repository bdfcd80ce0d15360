' Holds the indicators of one statement, a sortable bindable list of them, and a variant that also
' carries row text. Each UkazatelVykazu is immutable once built and keeps both a HodnotaTis and a
' HodnotaKc amount; callers pick one by year through the two HodnotaUkazateleVTisNeboKc functions.
' UkazatelVykazuList.Nacist clears itself, runs one grouped query for a year, period, Ico and
' statement type, adds one indicator per result row and records the count in Pocet. Sorting
' reorders the underlying list in place and raises a Reset so bound controls redraw.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Math

''' <summary>
''' Úkazatel výkazu
''' </summary>
Public Class UkazatelVykazu
    ''' <summary>
    ''' Leaves every field at its default: zero for numbers, Nothing for strings.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    ''' Nový úkazatel výkazu
    ''' </summary>
    Public Sub New(ByVal CastVykazu As Short, ByVal Radek As Integer, _
                  ByVal Doplnek As Integer, ByVal Sloupec As Short, _
                  ByVal HodnotaTis As Decimal, ByVal HodnotaKc As Decimal, _
                  ByVal PartnerAP As String, ByVal PartnerTran As String, _
                  ByVal HodnotaJina As String, ByVal Doplnek2 As String)
        ' Values are stored as given with no checks; both amounts are kept so the choice between
        ' them can be made later per year.
        _CastVykazu = CastVykazu
        _Radek = Radek
        _Doplnek = Doplnek
        _Sloupec = Sloupec
        _HodnotaKc = HodnotaKc
        _HodnotaTis = HodnotaTis
        _PartnerAP = PartnerAP
        _PartnerTran = PartnerTran
        _HodnotaJina = HodnotaJina
        _Doplnek2 = Doplnek2
    End Sub

    Private _CastVykazu As Short
    Private _Radek As Integer
    Private _Doplnek As Integer
    Private _Sloupec As Short
    Private _HodnotaTis As Decimal
    Private _HodnotaKc As Decimal
    Private _Doplnek2 As String
    Private _HodnotaJina As String
    Private _TypHodnoty As Short
    Private _PartnerAP As String
    Private _PartnerTran As String

    Public ReadOnly Property CastVykazu() As Short
        Get
            Return _CastVykazu
        End Get
    End Property

    Public ReadOnly Property Radek() As Integer
        Get
            Return _Radek
        End Get
    End Property

    Public ReadOnly Property Doplnek() As Integer
        Get
            Return _Doplnek
        End Get
    End Property

    Public ReadOnly Property Sloupec() As Short
        Get
            Return _Sloupec
        End Get
    End Property

    Public ReadOnly Property HodnotaTis() As Decimal
        Get
            Return _HodnotaTis
        End Get
    End Property

    Public ReadOnly Property HodnotaKc() As Decimal
        Get
            Return _HodnotaKc
        End Get
    End Property

    Public ReadOnly Property Doplnek2() As String
        Get
            Return _Doplnek2
        End Get
    End Property

    Public ReadOnly Property HodnotaJina() As String
        Get
            Return _HodnotaJina
        End Get
    End Property

    Public ReadOnly Property PartnerAP() As String
        Get
            Return _PartnerAP
        End Get
    End Property

    Public ReadOnly Property PartnerTran() As String
        Get
            Return _PartnerTran
        End Get
    End Property

    ''' <summary>
    ''' Vrátí hodnotu v Kc pro roky >=2011, v Tis pro roky < 2011
    ''' </summary>
    Public Function HodnotaUkazateleVTisNeboKc(ByVal Rok As Short) As Decimal
        ' IIf evaluates both arguments and returns Object, hence the CDec. For example, Rok 2010
        ' gives HodnotaTis and Rok 2011 gives HodnotaKc.
        Return CDec(IIf(Rok >= 2011, _HodnotaKc, _HodnotaTis))
    End Function
    ''' <summary>
    ''' Vrátí hodnotu v Kc pro roky >=2025 nebo (2023,2024 a (nastaveni 'Vykazy od 2023 v Kc'), v Tis u ostatních roků
    ''' </summary>
    Public Function HodnotaUkazateleVTisNeboKc2(ByVal Rok As Short) As Decimal
        ' The year rule is delegated entirely to Nastaveni.Globalni.CenyDoVykazuvKc; True selects
        ' HodnotaKc, False selects HodnotaTis.
        Return CDec(IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Rok), _HodnotaKc, _HodnotaTis))
    End Function

    ''' <summary>
    ''' Formats Radek as an item number, using divisor 100 for values up to 99999 and 100000 above
    ''' that. For example, 1200 gives "012", 1234 gives "01234", 12300000 gives "123" and 12345678
    ''' gives "12345678".
    ''' </summary>
    Public Function GetPolozkaCislo() As String
        Dim x As Integer = 1
        Dim v As Integer = 0
        Dim strCislo As String

        If Me._Radek <= 99999 Then
            x = 100
        Else
            x = 100000
        End If
        ' A remainder means the full row number is shown, padded to 5 or 8 digits. An exact
        ' multiple is shown as its quotient, padded to 3 digits.
        If Me._Radek Mod x > 0 Then
            If x = 100 Then
                strCislo = Me._Radek.ToString("D5")
            Else
                strCislo = Me._Radek.ToString("D8")
            End If
        Else
            ' The division is exact here because the remainder was zero, so CInt does not round.
            v = CInt(Me._Radek / x)
            strCislo = v.ToString("D3")
        End If
        GetPolozkaCislo = strCislo
    End Function


End Class

''' <summary>
''' Třída pro seznam úkazatelů výkazu
''' </summary>
Public Class UkazatelVykazuList
    Inherits BindingList(Of UkazatelVykazu)
    
    ''' <summary>
    ''' Seřadí seznam
    ''' </summary>
    ''' <param name="prop">Property descriptor používaný k řazení</param>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' Items is typed as IList. The cast succeeds when the list was created with the
        ' parameterless BindingList constructor, which backs it with a List(Of T). Otherwise
        ' sorting is skipped and the list is reported as unsorted.
        Dim items As List(Of UkazatelVykazu) = TryCast(Me.Items, List(Of UkazatelVykazu))

        If items IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            ' Items are reordered in place, so the previous order is lost.
            Dim pc As PropertyComparer(Of UkazatelVykazu) = New PropertyComparer(Of UkazatelVykazu)(prop, direction)
            items.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If

        ' Raised in both branches so bound controls reload the whole list.
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Exposed through IsSortedCore, SortDirectionCore and SortPropertyCore. The direction and
    ''' property are kept from the last successful sort.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    '''  Říká, zda třída podporuje řazení prvků.
    ''' </summary>
    '''<returns>
    '''    true, pokud podporuje, jinak false.
    '''</returns>
    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    '''  Říká, zda je seznam seřazen.
    ''' </summary>
    '''<returns>
    ''' true, pokud je seseznam seřazen, jinak false.
    ''' </returns>
    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    ''' <summary>
    ''' Odstraní řazení.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        ' Only clears the flag; items stay in their sorted order and no earlier order is restored.
        _Sorted = False
    End Sub

    ''' <summary>
    ''' Vrací směr řazení
    ''' </summary>
    Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    ''' <summary>
    ''' Vrací property descriptor který je použit pro řazení.
    ''' </summary>
    Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Set only at the end of Nacist. Later Add or Remove calls change Count but not this value.
    ''' </summary>
    Private _Pocet As Integer

    ''' <summary>
    ''' Počet úkazatelů ve výkazu
    ''' </summary>
    Public ReadOnly Property Pocet() As Integer
        Get
            Return _Pocet
        End Get
    End Property

    ''' <summary>
    ''' Načte ze souboru úkazatelů za daný výkaz.
    ''' </summary>
    Public Function Nacist(ByVal Rok As Short, ByVal Obdobi As Short, ByVal Ico As Integer, ByVal TypVykazu As Integer) As UkazatelVykazuList
        ' Clearing first makes repeated calls replace the contents instead of appending.
        Me.Clear()

        ' Joins header and indicator rows and filters them by four positional parameters. Results
        ' are grouped by every non-summed column, so indicator rows that match on all of them come
        ' back as one row with summed amounts. They are ordered by section, row, supplement and
        ' column.
        Dim sqlText As String = "SELECT "
        sqlText += "cast_vykazu,radek,radek_doplnek,sloupec,sum(hodnota_tis) as hodnota_tis,sum(hodnota_kc) as hodnota_kc, partner1, partner2, hodnota_jina, radek_doplnek2"
        sqlText += " FROM uc_vykaz_hlavicka h,uc_vykaz_ukazatele u WHERE h.id_vykaz = u.id_vykaz and rok = ? and obdobi = ? and ico = ? and interni_cislo_typu_vyk = ?"
        sqlText += " GROUP BY cast_vykazu,radek,radek_doplnek,sloupec"
        sqlText += " , partner1, partner2, hodnota_jina, radek_doplnek2"
        sqlText += " ORDER BY 1, 2, 3, 4"

        ' Nacteni
        Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As OleDbCommand = New OleDbCommand(sqlText, conn)
                ' OleDb binds parameters by position, not by name, so these Add calls must stay in
                ' the same order as the ? marks: rok, obdobi, ico, interni_cislo_typu_vyk.
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                cmd.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = TypVykazu

                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    With reader
                        While reader.Read()
                            ' Reader indexes follow the SELECT column order. Columns 0 to 5 are
                            ' cast directly, so they must be non-null. Columns 6 to 9 go through
                            ' DbVal.ToStr.
                            Me.Add(New UkazatelVykazu(CType(reader.Item(0), Short), _
                                                      CType(reader.Item(1), Integer), CType(reader.Item(2), Integer), _
                                                      CType(reader.Item(3), Short), CType(reader.Item(4), Decimal), _
                                                      CType(reader.Item(5), Decimal), DbVal.ToStr(reader.Item(6)), _
                                                      DbVal.ToStr(reader.Item(7)), DbVal.ToStr(reader.Item(8)), DbVal.ToStr(reader.Item(9))))
                        End While
                    End With
                End Using
            End Using

            conn.Close()
        End Using

        _Pocet = Me.Count
        ' Returns the same instance, so a call can be chained or used directly as a binding
        ' source.
        Return Me
    End Function

End Class

''' <summary>
''' Úkazatel výkazu se zobrazeným číslem a textem řádku
''' </summary>
Public Class UkazatelVykazuSOznacenimRadku
    Inherits UkazatelVykazu

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Nový úkazatel výkazu
    ''' </summary>
    Public Sub New(ByVal CastVykazu As Short, ByVal Radek As Integer, _
                  ByVal Doplnek As Integer, ByVal Sloupec As Short, _
                  ByVal HodnotaTis As Decimal, ByVal HodnotaKc As Decimal, _
                  ByVal PartnerAP As String, ByVal PartnerTran As String, _
                  ByVal HodnotaJina As String, ByVal Doplnek2 As String, _
                  ByVal RadekText As String)
        ' The base constructor stores all indicator values; only the row text is added here.
        MyBase.New(CastVykazu, Radek, Doplnek, Sloupec, HodnotaTis, HodnotaKc, PartnerAP, PartnerTran, HodnotaJina, Doplnek2)
        _RadekText = RadekText
    End Sub

    ''' <summary>
    ''' Set only by the full constructor. The parameterless constructor leaves it as Nothing.
    ''' </summary>
    Private _RadekText As String

    Public ReadOnly Property RadekText() As String
        Get
            Return _RadekText
        End Get
    End Property

End Class
