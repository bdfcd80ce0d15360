' Loads accounting documents and their line items from the tables uc_doklad_ris and uc_obraty_ris
' over OleDb, and exposes them as binding lists that a bound grid can sort. DokladRisList and
' DokladRisPolozkaList override the same BindingList sort hooks: ApplySortCore sorts the inner
' List in place with PropertyComparer and then raises a Reset, and the Core properties report the
' stored state back. Shared factory methods open a connection from ConnectionKeeper.ConnString,
' run a query with positional parameters, map each row by column index to a constructor, and
' return the filled list. Documents are filtered by year and ico, line items by document id, and
' DejSeznamRoku lists the years found plus the current year.
Imports System.ComponentModel
Imports System.Data.OleDb

Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.DbVal
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class DokladRisList
    Inherits BindingList(Of DokladRis)

    ''' <summary>
    ''' Set only by ApplySortCore and reported through IsSortedCore. RemoveSortCore clears it, and
    ''' so does a sort that could not run.
    ''' </summary>
    Private _Sorted As Boolean = False
    ''' <summary>
    ''' Together with _SortProperty, this holds the last requested sort so the Core properties can
    ''' report it. Neither field is reset when the sort is removed or fails, so both can still
    ''' describe a sort that is no longer in effect.
    ''' </summary>
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' Items is typed as IList, so a cast to List is needed before List.Sort can be called. If
        ' the backing store is not a List, nothing is sorted and the list is marked unsorted.
        Dim ItemsList As List(Of DokladRis) = TryCast(Me.Items, List(Of DokladRis))

        If ItemsList IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop
            Dim compareInstance As New PropertyComparer(Of DokladRis)(prop, direction)
            ' List.Sort is not stable, so rows with equal keys may change their relative order on
            ' every sort.
            ItemsList.Sort(compareInstance)
            Me._Sorted = True
        Else
            Me._Sorted = False
        End If

        ' A Reset with index -1 tells bound controls to reread the whole list. It is raised even
        ' when the cast failed and nothing moved.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))

    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            ' Returning True lets bound grids offer column-header sorting, which then comes
            ' through ApplySortCore.
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return Me._Sorted
        End Get
    End Property

    Protected Overrides Sub RemoveSortCore()
        ' Only the flag is cleared. The items stay in their sorted order because the original
        ' order was never kept.
        Me._Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
        Get
            Return Me._SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
        Get
            Return Me._SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Returns the documents of year Rok for the given Ico, newest first by dat_poriz. An empty
    ''' result gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Function DejSeznamDokladuRis(ByVal Rok As Short, ByVal Ico As String) As DokladRisList
        Dim Lst As New DokladRisList

        ' The reader is read by ordinal, so the order of these 15 columns must match the
        ' constructor arguments in the Add call below. Adding or reordering a column needs the
        ' same change in both places.
        Dim SqlSelect As String = _
          "SELECT id_doklad_ris, rok, doklad, stav_preuct, id_davka_ris, polozka_cislo, druh_preuct,"
        SqlSelect &= "  uc_identifikator_ekis, uc_poznamka, uc_datum_ris, login_poriz, dat_poriz, ico, doklad_ris, datum_preuctovani"
        SqlSelect &= "  FROM uc_doklad_ris WHERE rok = ? AND ico = ? ORDER BY dat_poriz DESC"

        Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(SqlSelect, conn)
                ' OleDb binds '?' placeholders by position, and the parameter names are ignored.
                ' The parameters must therefore be added in the order rok, ico.
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                ' Ico arrives as a string and Val keeps only its leading numeric part. For
                ' example, "00123" becomes 123 and "12a" becomes 12, while an empty or non-numeric
                ' string becomes 0 and matches only rows whose ico is 0.
                cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(Val(Ico))

                Using dtr As OleDbDataReader = cmd.ExecuteReader()
                    While dtr.Read
                        ' Each column goes through a DbVal converter. datum_preuctovani is read
                        ' with ToNullDate, whereas dat_poriz and uc_datum_ris use ToDate.
                        Lst.Add(New DokladRis(ToInt(dtr(0)), ToShort(dtr(1)), ToInt(dtr(2)), ToStr(dtr(3)), _
                           ToStr(dtr(4)), ToShort(dtr(5)), ToStr(dtr(6)), ToStr(dtr(7)), ToStr(dtr(8)), _
                           ToDate(dtr(9)), ToStr(dtr(10)), ToDate(dtr(11)), ToStr(dtr(12)), ToStr(dtr(13)), _
                           ToNullDate(dtr(14))))
                    End While
                End Using
            End Using
            conn.Close()
        End Using
        Return Lst
    End Function

    ''' <summary>
    ''' Vrací seznam všech roků, pro které existuje záznam v tabulce uc_doklad_ris
    ''' </summary>
    Public Shared Function DejSeznamRoku() As List(Of Short)
        ' The list comes back in ascending order from the ORDER BY and always includes the current
        ' year, even when the table is empty.
        Dim lst As New List(Of Short)
        Dim SqlSelect As String = "SELECT DISTINCT rok FROM uc_doklad_ris ORDER BY rok"
        Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(SqlSelect, conn)
                Using dtr As OleDbDataReader = cmd.ExecuteReader()
                    Do While dtr.Read
                        ' rok is converted with ToShort, matching the SmallInt type used when
                        ' filtering documents by year.
                        lst.Add(ToShort(dtr(0)))
                    Loop
                End Using
            End Using
            conn.Close()
        End Using
        ' The current year is appended at the end rather than inserted. If the table only holds
        ' years later than the current one, the list is therefore no longer ascending.
        If lst.Contains(CShort(Now.Year)) = False Then lst.Add(CShort(Now.Year))
        Return lst
    End Function

End Class

'''<summary>
''' Položka dokladu, Rozpis Platby podle Rozpočtové skladby
'''</summary>
Public Class DokladRisPolozka

    ''' <summary>
    ''' Every field of DokladRisPolozka is assigned only in the constructor and exposed through a
    ''' read-only property, so an item cannot be changed after it is loaded.
    ''' </summary>
    Private _IdDoklad As Integer
    Public ReadOnly Property IdDoklad() As Integer
        Get
            Return Me._IdDoklad
        End Get
    End Property

    Private _CisloRadku As Short
    Public ReadOnly Property CisloRadku() As Short
        Get
            Return Me._CisloRadku
        End Get
    End Property

    Private _CisloRadkuRis As Short
    Public ReadOnly Property CisloRadkuRis() As Short
        Get
            Return Me._CisloRadkuRis
        End Get
    End Property

    Private _Odesilatel As Short
    Public ReadOnly Property Odesilatel() As Short
        Get
            Return Me._Odesilatel
        End Get
    End Property

    Private _Prijemce As Short
    Public ReadOnly Property Prijemce() As Short
        Get
            Return Me._Prijemce
        End Get
    End Property

    Private _Castka As Decimal
    Public ReadOnly Property Castka() As Decimal
        Get
            Return Me._Castka
        End Get
    End Property

    Private _KodMeny As String
    Public ReadOnly Property KodMeny() As String
        Get
            Return Me._KodMeny
        End Get
    End Property
    Private _TextPolozky As String
    Public ReadOnly Property TextPolozky() As String
        Get
            Return Me._TextPolozky
        End Get
    End Property

    Private _FinMistoRis As String
    Public ReadOnly Property FinMistoRis() As String
        Get
            Return Me._FinMistoRis
        End Get
    End Property

    Private _ZdrojRis As String
    Public ReadOnly Property ZdrojRis() As String
        Get
            Return Me._ZdrojRis
        End Get
    End Property

    Private _ParagrafRis As String
    Public ReadOnly Property ParagrafRis() As String
        Get
            Return Me._ParagrafRis
        End Get
    End Property

    Private _PolozkaRis As String
    Public ReadOnly Property PolozkaRis() As String
        Get
            Return Me._PolozkaRis
        End Get
    End Property

    Private _EdsRis As String
    Public ReadOnly Property EdsRis() As String
        Get
            Return Me._EdsRis
        End Get
    End Property

    Private _PvsRis As String
    Public ReadOnly Property PvsRis() As String
        Get
            Return Me._PvsRis
        End Get
    End Property

    Private _UcelRis As String
    Public ReadOnly Property UcelRis() As String
        Get
            Return Me._UcelRis
        End Get
    End Property

    Private _ZazpRis As String
    Public ReadOnly Property ZazpRis() As String
        Get
            Return Me._ZazpRis
        End Get
    End Property

    Private _UzemJednotkaRis As String
    Public ReadOnly Property UzemJednotkaRis() As String
        Get
            Return Me._UzemJednotkaRis
        End Get
    End Property

    Private _UzRis As String
    Public ReadOnly Property UzRis() As String
        Get
            Return Me._UzRis
        End Get
    End Property

    Private _RezervaceIdentifRis As String
    Public ReadOnly Property RezervaceIdentifRis() As String
        Get
            Return Me._RezervaceIdentifRis
        End Get
    End Property

    ''' <summary>
    ''' The name IdRadekReezervace is used as spelled by the constructor and the list loader, so
    ''' renaming it means changing every caller.
    ''' </summary>
    Private _IdRadekReezervace As Short
    Public ReadOnly Property IdRadekReezervace() As Short
        Get
            Return Me._IdRadekReezervace
        End Get
    End Property

    Private _PoridilLogin As String
    Public ReadOnly Property PoridilLogin() As String
        Get
            Return Me._PoridilLogin
        End Get
    End Property

    Private _DatumPorizeni As Date
    Public ReadOnly Property DatumPorizeni() As Date
        Get
            Return Me._DatumPorizeni
        End Get
    End Property

    ''' <summary>
    ''' The parameter order follows the column order of the DejSeznamPolozekDokladuRis query, which
    ''' builds items positionally. Values are stored as given, with no checks.
    ''' </summary>
    Public Sub New(ByVal vIdDoklad As Integer, ByVal vCisloRadku As Short, ByVal vCisloRadkuRis As Short, ByVal vOdesilatel As Short, _
            ByVal vPrijemce As Short, ByVal vCastka As Decimal, ByVal vKodMeny As String, ByVal vTextPolozky As String, _
            ByVal vFinMistoRis As String, ByVal vZdrojRis As String, ByVal vParagrafRis As String, ByVal vPolozkaRis As String, _
            ByVal vEdsRis As String, ByVal vPvsRis As String, ByVal vUcelRis As String, ByVal vZazpRis As String, _
            ByVal vUzemJednotkaRis As String, ByVal vUzRis As String, ByVal vRezervaceIdentifRis As String, _
            ByVal vIdRadekReezervace As Short, ByVal vPoridilLogin As String, ByVal vDatumPorizeni As Date)
        Me._IdDoklad = vIdDoklad
        Me._CisloRadku = vCisloRadku
        Me._CisloRadkuRis = vCisloRadkuRis
        Me._Odesilatel = vOdesilatel
        Me._Prijemce = vPrijemce
        Me._Castka = vCastka
        Me._KodMeny = vKodMeny
        Me._TextPolozky = vTextPolozky
        Me._FinMistoRis = vFinMistoRis
        Me._ZdrojRis = vZdrojRis
        Me._ParagrafRis = vParagrafRis
        Me._PolozkaRis = vPolozkaRis
        Me._EdsRis = vEdsRis
        Me._PvsRis = vPvsRis
        Me._UcelRis = vUcelRis
        Me._ZazpRis = vZazpRis
        Me._UzemJednotkaRis = vUzemJednotkaRis
        Me._UzRis = vUzRis
        Me._RezervaceIdentifRis = vRezervaceIdentifRis
        Me._IdRadekReezervace = vIdRadekReezervace
        Me._PoridilLogin = vPoridilLogin
        Me._DatumPorizeni = vDatumPorizeni
    End Sub

End Class

'''<summary>
''' List of Záznam Rozpočtové skladby
'''</summary>
Public Class DokladRisPolozkaList
    Inherits BindingList(Of DokladRisPolozka)
    ''' <summary>
    ''' These three fields play the same roles as in DokladRisList and are kept in the same way.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor
    ''' <summary>
    ''' Same approach as DokladRisList.ApplySortCore: it sorts in place when Items is a List,
    ''' records the sort, and raises a Reset either way.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        Dim ItemsList As List(Of DokladRisPolozka) = TryCast(Me.Items, List(Of DokladRisPolozka))

        If ItemsList IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop
            Dim compareInstance As New PropertyComparer(Of DokladRisPolozka)(prop, direction)
            ItemsList.Sort(compareInstance)
            Me._Sorted = True
        Else
            Me._Sorted = False
        End If

        ' The Reset makes bound grids redraw all rows after the sort.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))

    End Sub
    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return Me._Sorted
        End Get
    End Property

    ''' <summary>
    ''' The items keep their sorted order; only IsSortedCore changes.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        Me._Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
        Get
            Return Me._SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
        Get
            Return Me._SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Returns the line items of one document, ordered by rad_dokl. An id with no rows yields an
    ''' empty list.
    ''' </summary>
    Public Shared Function DejSeznamPolozekDokladuRis(ByVal IdDokladRis As Integer) As DokladRisPolozkaList
        Dim Lst As New DokladRisPolozkaList
        Dim SqlSelect As String = "SELECT id_doklad_ris, rad_dokl, rad_cislo_ris, odesilatel, prijemce, castka, kod_meny, text_polozky,"
        SqlSelect &= "  fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris, eds_ris, pvs_ris, ucel_ris, zazp_ris, uzem_jednotka_ris, "
        SqlSelect &= "  uz_ris, rez_identifikator_ris, id_radek_rez, login_poriz, dat_poriz FROM uc_obraty_ris"
        ' The 22 selected columns are read by ordinal, in the same order as the DokladRisPolozka
        ' constructor parameters.
        SqlSelect &= "  WHERE id_doklad_ris = ?  ORDER BY rad_dokl"

        Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As OleDbCommand = New OleDbCommand(SqlSelect, conn)
                ' This is the single positional parameter for the WHERE clause. Its OleDbType is
                ' Integer, to match IdDokladRis.
                cmd.Parameters.Add(New OleDbParameter("id_doklad_ris", OleDbType.Integer)).Value = IdDokladRis

                Using dtr As OleDbDataReader = cmd.ExecuteReader()
                    While dtr.Read
                        ' Column 0 uses CInt directly, while the other columns go through DbVal
                        ' converters. Because the WHERE clause requires id_doklad_ris to equal the
                        ' parameter, that column is not null in any returned row.
                        Lst.Add(New DokladRisPolozka(CInt(dtr(0)), ToShort(dtr(1)), ToShort(dtr(2)), ToShort(dtr(3)), ToShort(dtr(4)), ToDec(dtr(5)), _
                                ToStr(dtr(6)), ToStr(dtr(7)), ToStr(dtr(8)), ToStr(dtr(9)), ToStr(dtr(10)), ToStr(dtr(11)), ToStr(dtr(12)), _
                                ToStr(dtr(13)), ToStr(dtr(14)), ToStr(dtr(15)), ToStr(dtr(16)), ToStr(dtr(17)), ToStr(dtr(18)), ToShort(dtr(19)), _
                                ToStr(dtr(20)), ToDate(dtr(21))))
                    End While
                End Using
            End Using
            conn.Close()
        End Using
        Return Lst
    End Function

End Class
