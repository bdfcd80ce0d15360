''' <typeparam>7.3.0</typeparam><modified>6.1.0</modified>
Friend Class UdalostList
  ''' <summary>
  ''' Reads heg_log rows whose datum lies in the inclusive range OdData..DoData, newest first,
  ''' optionally filtered by event type and by text contained in udalost. Each optional filter adds
  ''' a ? to the SQL and a parameter in the same order, because OleDb binds placeholders by
  ''' position, not by name.
  ''' </summary>
  Friend Shared Function DejSeznamUdalosti(ByVal OdData As Date, ByVal DoData As Date, ByVal TypUdalosti As Udalost.ETypUdalosti, Optional ByVal popisObsahuje As String = "") As List(Of Udalost)
    Dim IO As New List(Of Udalost)

    Using OleDbConnection As New OleDb.OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      OleDbConnection.Open()
      Dim SqlPrikaz As String = "SELECT id_heg_log, datum, uzivatel, pocitac, typ, udalost FROM heg_log "
      SqlPrikaz &= " WHERE datum>=? AND datum<=?"
      ' _Vše means no type filter. The same test guards the parameter below so placeholders and
      ' parameters stay paired.
      If TypUdalosti <> Udalost.ETypUdalosti._Vše Then
        SqlPrikaz &= " AND typ=?"
      End If
      ' An empty popisObsahuje skips the text filter. The same length test decides whether the
      ' LIKE parameter is added.
      If popisObsahuje.Length > 0 Then
        SqlPrikaz &= " AND udalost LIKE ?"
      End If
      SqlPrikaz &= " ORDER BY datum DESC"
      Using Prikaz As New OleDb.OleDbCommand(SqlPrikaz, OleDbConnection)
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("datum_od", OleDb.OleDbType.Date)).Value = OdData
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("datum_do", OleDb.OleDbType.Date)).Value = DoData
        If TypUdalosti <> Udalost.ETypUdalosti._Vše Then
          Prikaz.Parameters.Add(New OleDb.OleDbParameter("typ", OleDb.OleDbType.SmallInt)).Value = CShort(TypUdalosti)
        End If
        If popisObsahuje.Length > 0 Then
          ' Wraps the trimmed text in % so LIKE matches it anywhere, e.g. " chyba " becomes
          ' "%chyba%". A whitespace-only string passes the length check and becomes "%%", which
          ' matches every row.
          Prikaz.Parameters.Add(New OleDb.OleDbParameter("udalost", OleDb.OleDbType.VarChar)).Value = "%" & Trim(popisObsahuje) & "%"
        End If
        Using Cte As OleDb.OleDbDataReader = Prikaz.ExecuteReader
          With Cte
            Do While .Read
              ' Columns are read by ordinal in SELECT order: id, datum, uzivatel, pocitac, typ,
              ' udalost. DbVal converts each raw value.
              IO.Add(New Udalost(DbVal.ToInt(.Item(0)), DbVal.ToDate(.Item(1)), DbVal.ToStr(.Item(2)), DbVal.ToStr(.Item(3)), DbVal.ToInt(.Item(4)), DbVal.ToStr(.Item(5))))
            Loop
          End With 'Cte
        End Using 'Cte
      End Using 'Prikaz
    End Using 'OleDbConnection

    Return IO
  End Function 'DejSeznamUdalosti

  ''' <typeparam>7.3.0</typeparam><modified>6.1.0</modified>
  Friend Shared Function DejSeznamUdalosti(ByVal PocetMinut As Int16, ByVal TypUdalosti As Udalost.ETypUdalosti, Optional ByVal popisObsahuje As String = "") As List(Of Udalost)
    ' Builds the same query as the range overload but with only a lower bound, giving the rows
    ' from the last PocetMinut minutes.
    Dim IO As New List(Of Udalost)

    Using OleDbConnection As New OleDb.OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      OleDbConnection.Open()
      Dim SqlPrikaz As String = "SELECT id_heg_log, datum, uzivatel, pocitac, typ, udalost FROM heg_log "
      SqlPrikaz &= " WHERE datum>=?"
      If TypUdalosti <> Udalost.ETypUdalosti._Vše Then
        SqlPrikaz &= " AND typ=?"
      End If
      If popisObsahuje.Length > 0 Then
        SqlPrikaz &= " AND udalost LIKE ?"
      End If
      SqlPrikaz &= " ORDER BY datum DESC"
      Using Prikaz As New OleDb.OleDbCommand(SqlPrikaz, OleDbConnection)
        ' The cutoff comes from the client clock minus PocetMinut, e.g. 30 at 10:00 gives 09:30. A
        ' negative value moves the cutoff into the future.
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("datum", OleDb.OleDbType.Date)).Value = DateAdd(DateInterval.Minute, -PocetMinut, Now)
        If TypUdalosti <> Udalost.ETypUdalosti._Vše Then
          Prikaz.Parameters.Add(New OleDb.OleDbParameter("typ", OleDb.OleDbType.SmallInt)).Value = CShort(TypUdalosti)
        End If
        If popisObsahuje.Length > 0 Then
          Prikaz.Parameters.Add(New OleDb.OleDbParameter("udalost", OleDb.OleDbType.VarChar)).Value = "%" & Trim(popisObsahuje) & "%"
        End If
        Using Cte As OleDb.OleDbDataReader = Prikaz.ExecuteReader
          With Cte
            Do While .Read
              IO.Add(New Udalost(DbVal.ToInt(.Item(0)), DbVal.ToDate(.Item(1)), DbVal.ToStr(.Item(2)), DbVal.ToStr(.Item(3)), DbVal.ToInt(.Item(4)), DbVal.ToStr(.Item(5))))
            Loop
          End With 'Cte
        End Using 'Cte
      End Using 'Prikaz
    End Using 'OleDbConnection

    Return IO
  End Function 'DejSeznamUdalosti

  ''' <typeparam>7.3.0</typeparam><modified>6.1.0</modified>
  Friend Shared Sub Add(ByVal TypUdalosti As Udalost.ETypUdalosti, ByVal Popis As String)
    ' Inserts one row per call. The timestamp comes from the database server's GETDATE(), while
    ' the user and computer names come from the client process.
    Using OleDbConnection As New OleDb.OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      OleDbConnection.Open()
      Dim SqlPrikaz As String = "INSERT INTO heg_log (datum, uzivatel, pocitac, typ, udalost) VALUES (GETDATE(), ?, ?, ?, ?)"
      Using Prikaz As New OleDb.OleDbCommand(SqlPrikaz, OleDbConnection)
        ' Parameters follow the VALUES order uzivatel, pocitac, typ, udalost, since binding is
        ' positional.
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("uzivatel", OleDb.OleDbType.VarChar)).Value = Environment.UserName
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("pocitac", OleDb.OleDbType.VarChar)).Value = My.Computer.Name
        ' The type is stored as a SmallInt, the same form the read methods use when filtering on
        ' typ.
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("typ", OleDb.OleDbType.SmallInt)).Value = CShort(TypUdalosti)
        Prikaz.Parameters.Add(New OleDb.OleDbParameter("udalost", OleDb.OleDbType.VarChar)).Value = Popis
        Prikaz.ExecuteNonQuery()
      End Using 'Prikaz
    End Using 'OleDbConnection
  End Sub 'Add

End Class 'UdalostList
