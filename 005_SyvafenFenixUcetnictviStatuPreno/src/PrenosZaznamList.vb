Imports System.ComponentModel.Design
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.ComponentModel

''' <summary>
''' Seznam záznamů o přenosech
''' </summary>
''' <remarks></remarks>
Public Class PrenosZaznamList
  Inherits BindingList(Of PrenosZaznam)

#Region "Položky"
  ' Sorting members.
  Private _Sorted As Boolean = False
  ''' <summary>
  ''' These hold the last sort applied and are reported through SortDirectionCore and
  ''' SortPropertyCore; RemoveSortCore leaves them in place and only clears _Sorted.
  ''' </summary>
  Private _SortDirection As ListSortDirection
  Private _SortProperty As PropertyDescriptor
#End Region

#Region "Metody"
  ''' <summary>
  ''' Sorts the list and fires the ListChanged event.
  ''' </summary>
  ''' <param name="direction"></param>
  ''' <param name="prop"></param>
  Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
    ' Items is typed as IList, so the cast to List is what makes the in-place Sort with a comparer
    ' available; if the backing collection is not a List, nothing is reordered and the list
    ' reports itself as unsorted.
    Dim listRef As List(Of PrenosZaznam) = TryCast(Me.Items, List(Of PrenosZaznam))
    If Not (listRef Is Nothing) Then
      ' Set the sort direction and property.
      _SortDirection = direction
      _SortProperty = prop
      Dim comparer As PropertyComparer(Of PrenosZaznam) = New PropertyComparer(Of PrenosZaznam)(prop, direction)
      listRef.Sort(comparer)
      _Sorted = True
    Else
      _Sorted = False
    End If
    ' The Reset notification is raised in both branches, so bound controls rebuild their whole
    ' view whether or not a sort actually happened.
    OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
  End Sub

  ''' <summary>
  ''' Returning True lets the BindingList base route IBindingList.ApplySort calls to ApplySortCore.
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
  ''' Only the flag is cleared: the items keep their sorted order, since the original order is not
  ''' stored anywhere.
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

#Region "Statické metody"
  ''' <summary>
  ''' Vrací seznam záznamů o přenosech
  ''' </summary>
  ''' <param name="OdData"></param>
  ''' <param name="DoData"></param>
  ''' <param name="Vysledek"></param>
  ''' <param name="ZkratkaTypu"></param>
  ''' <param name="Ico"></param>
  ''' <remarks></remarks>
  Public Shared Function DejSeznamZaznamuOPrenosech( _
    ByVal OdData As Date, ByVal DoData As Date, ByVal Vysledek As PrenosZaznam.EVysledekPrenosu, _
    Optional ByVal ZkratkaTypu As String = "", Optional ByVal Ico As Decimal = 0) As PrenosZaznamList

    ' The function name is used as the result variable and is filled row by row below; with no
    ' matching rows an empty list is returned.
    DejSeznamZaznamuOPrenosech = New PrenosZaznamList()

    Dim Sql As String = "SELECT id_prenos,datum_cas,rok,obdobi,ico,zkratka_typu,kod_zo,url,"
    Sql &= "vysledek,http_kod,popis_chyby,id_obalka,tran_id FROM usp_prenos"
    ' The range is half-open: the upper bound is set to midnight after DoData, so a DoData value
    ' carrying 15:20 still includes every record of that whole day.
    Sql &= " WHERE datum_cas >= ? AND datum_cas < ?"

    ' A result of 0 means no filter; Uspech becomes vysledek=1 and any other non-zero value
    ' becomes vysledek=0, written into the SQL as a literal rather than a parameter.
    If Not Vysledek = 0 Then
      Sql &= " AND vysledek="
      If Vysledek = PrenosZaznam.EVysledekPrenosu.Uspech Then
        Sql &= "1"
      Else
        Sql &= "0"
      End If
    End If
    ' Only a positive Ico adds the filter; 0, the default, and negative values return every
    ' company.
    If Not Ico <= 0 Then
      Sql &= " AND ico=?"
    End If
    ' An empty string or the "<Všechny>" choice means all types, so no filter is added.
    If Not ZkratkaTypu = "" And Not ZkratkaTypu = "<Všechny>" Then
      Sql &= " AND zkratka_typu=?"
    End If
    Sql &= " ORDER BY datum_cas DESC"

    ' OleDb binds "?" placeholders by position, so the parameters must be added in the same order
    ' as the placeholders: the two dates, then ico, then zkratka_typu. The conditions below must
    ' match the ones that built the SQL, or the count and order would no longer agree.
    Using dbCon As New OleDb.OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      dbCon.Open()
      Using dbCmd As New OleDb.OleDbCommand(Sql, dbCon)
        ' .Date drops the time part, so the lower bound is midnight at the start of OdData.
        dbCmd.Parameters.Add(New OleDbParameter("datum_vytvoreni_od", OleDbType.Date)).Value = OdData.Date
        dbCmd.Parameters.Add(New OleDbParameter("datum_vytvoreni_do", OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DoData.Date)

        If Not Ico <= 0 Then
          dbCmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
        End If
        If Not ZkratkaTypu = "" And Not ZkratkaTypu = "<Všechny>" Then
          dbCmd.Parameters.Add(New OleDbParameter("zkratka_typu", OleDbType.Char)).Value = ZkratkaTypu
        End If
        Using dbRd As OleDbDataReader = dbCmd.ExecuteReader()
          Do While dbRd.Read
            ' Reader indexes 0–12 follow the SELECT column order, which matches the constructor's
            ' argument order. The text columns go through ToString, so a DBNull becomes an empty
            ' string; the other columns are passed as Object and converted to the constructor's
            ' parameter types.
            DejSeznamZaznamuOPrenosech.Add(New PrenosZaznam( _
                dbRd(0), CDate(dbRd(1)), dbRd(2), dbRd(3), _
                dbRd(4).ToString(), dbRd(5).ToString(), dbRd(6).ToString(), dbRd(7).ToString(), _
                dbRd(8), dbRd(9), dbRd(10).ToString(), dbRd(11), dbRd(12).ToString()))
          Loop
        End Using
      End Using
      dbCon.Close()
    End Using
  End Function

  ''' <summary>
  ''' Uloží záznam o prenosu 
  ''' </summary>
  ''' <param name="PrenosZaznam"></param>
  ''' <remarks></remarks>
  Public Shared Sub ZapisZaznamOPrenosu(ByVal PrenosZaznam As PrenosZaznam)
    ' Opens a connection, takes the next id_prenos from SpojeniDb.GetNextID on that same
    ' connection without a transaction (Nothing), and then inserts one row.
    Using DbCon As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      Try
        DbCon.Open()
        Dim ID As Integer = SpolecneKlient.SpojeniDb.GetNextID("usp_prenos", "id_prenos", DbCon, Nothing)
        ' Thirteen positional placeholders in column order; the parameters below are added in
        ' exactly that order, because their names are ignored when binding.
        Using DbCmd As OleDbCommand = New OleDbCommand("INSERT INTO usp_prenos (id_prenos,datum_cas,rok,obdobi,ico,zkratka_typu,kod_zo,url,vysledek,http_kod,popis_chyby,id_obalka,tran_id) VALUES(?,?,?, ?,?,?, ?,?,?, ?,?,?, ?)", DbCon)
          DbCmd.Parameters.Add(New OleDbParameter("@id", OleDbType.Integer)).Value = ID
          With PrenosZaznam
            DbCmd.Parameters.Add(New OleDbParameter("@datum_cas", OleDbType.Date)).Value = .DatumCas
            DbCmd.Parameters.Add(New OleDbParameter("@rok", OleDbType.SmallInt)).Value = .Rok
            DbCmd.Parameters.Add(New OleDbParameter("@obdobi", OleDbType.SmallInt)).Value = .Obdobi
            DbCmd.Parameters.Add(New OleDbParameter("@ico", OleDbType.Decimal)).Value = CDec(.Ico)
            DbCmd.Parameters.Add(New OleDbParameter("@zkratka_typu", OleDbType.VarChar)).Value = .ZkratkaTypu
            DbCmd.Parameters.Add(New OleDbParameter("@kod_zo", OleDbType.VarChar)).Value = .KodZO
            DbCmd.Parameters.Add(New OleDbParameter("@url", OleDbType.VarChar)).Value = .URL
            ' The Boolean Uspech is stored as 1 or 0, the same values the vysledek filter in
            ' DejSeznamZaznamuOPrenosech compares against.
            DbCmd.Parameters.Add(New OleDbParameter("@vysledek", OleDbType.SmallInt)).Value = IIf(.Uspech, 1, 0)
            DbCmd.Parameters.Add(New OleDbParameter("@http_kod", OleDbType.SmallInt)).Value = .HttpKod
            ' A space is appended and the result is cut to 255 characters, so an empty or Nothing
            ' description is stored as " " and a 300-character one keeps its first 255.
            DbCmd.Parameters.Add(New OleDbParameter("@popis_chyby", OleDbType.VarChar)).Value = Strings.Left(.PopisChyby & " ", 255)
            DbCmd.Parameters.Add(New OleDbParameter("@id_obalka", OleDbType.Integer)).Value = .IdObalka
            DbCmd.Parameters.Add(New OleDbParameter("@tran_id", OleDbType.VarChar)).Value = .TranId
          End With
          DbCmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
        ' Any failure, whether opening, fetching the id or inserting, is rethrown with a Czech
        ' message prefix, and the original exception is kept as InnerException.
        Throw New Exception("Nastala chyba zaznamenávání přenosu" & vbCrLf & ex.Message, ex)
      End Try
    End Using
  End Sub

#End Region

End Class
