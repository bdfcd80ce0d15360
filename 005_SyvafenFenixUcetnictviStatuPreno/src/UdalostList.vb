' Writes and queries the event log in usp_udalost and supplies the choices for its filter lists.
' ZapisUdalost inserts one row with an ID from GetNextID inside one transaction and swallows any
' failure, so logging never raises to the caller. DejSeznamUdalosti appends an SQL clause with a ?
' for each filter that is set. It then adds the parameters under the same conditions and in the
' same order, because OLE DB binds by position, not by name. The three list helpers can put an
' "all" placeholder first.
Imports System.Data.oledb

Public Class UdalostList

    ''' <summary>
    ''' ICO 0 is the default when no organisation applies, and DejSeznamUdalosti reads it back as
    ''' Nothing.
    ''' </summary>
    Public Shared Sub ZapisUdalost(ByVal UdalostPopis As String, ByVal TypUdalosti As Udalost.ETypUdalosti, Optional ByVal ICO As Decimal = 0)
        Dim Trans As OleDbTransaction = Nothing

        Using Conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            Try
                Conn.Open()
                Trans = Conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                ' The next ID is taken on the same connection and transaction as the insert, so
                ' both commit or roll back together.
                Dim idNextUdalost = SpolecneKlient.SpojeniDb.GetNextID("usp_udalost", "id_udalost", Conn, Trans)

                Using Cmd = New OleDbCommand("INSERT INTO usp_udalost (id_udalost, ico, typ, uzivatel, pocitac, datumcas, popis) VALUES(?, ?,?, ?, ?,?, ?)", Conn, Trans)
                    Cmd.Parameters.Add(New OleDbParameter("@id_udalost", OleDbType.Integer)).Value = CType(idNextUdalost, Integer)
                    Cmd.Parameters.Add(New OleDbParameter("@ico", OleDbType.Decimal)).Value = ICO
                    Cmd.Parameters.Add(New OleDbParameter("@typ", OleDbType.SmallInt)).Value = CType(TypUdalosti, Short)
                    ' Left cuts each text to its column width, and the appended space means an
                    ' empty value is still stored as one space.
                    Cmd.Parameters.Add(New OleDbParameter("@uzivatel", OleDbType.VarChar)).Value = Left(PrihlasenaOsobaUSP.UzivatelFx.Login & " ", 40)
                    Cmd.Parameters.Add(New OleDbParameter("@pocitac", OleDbType.VarChar)).Value = Left(My.Computer.Name & " ", 30)
                    ' Now is the local clock of the machine writing the event.
                    Cmd.Parameters.Add(New OleDbParameter("@datumcas", OleDbType.Date)).Value = Now
                    Cmd.Parameters.Add(New OleDbParameter("@udalost", OleDbType.VarChar)).Value = Left(UdalostPopis & " ", 255)
                    Cmd.ExecuteNonQuery()
                    Trans.Commit()
                End Using
            Catch ex As Exception
                Try
                    If Trans IsNot Nothing Then
                        Trans.Rollback()
                    End If
                Catch
                End Try
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' ICO -1 and empty strings mean no filter on that column.
    ''' </summary>
    Public Shared Function DejSeznamUdalosti(ByVal OdData As Date, ByVal DoData As Date, Optional ByVal ICO As Decimal = -1, Optional ByVal Typ As String = "", Optional ByVal Uzivatel As String = "", Optional ByVal Pocitac As String = "", Optional ByVal PopisObsahuje As String = "") As List(Of Udalost)
        Dim ls As List(Of Udalost) = New List(Of Udalost)()
        Dim sSQL As String

        sSQL = "SELECT id_udalost, ico, typ, uzivatel, pocitac, datumcas, popis FROM usp_udalost"
        sSQL = sSQL & " WHERE datumcas >= ?" & " AND datumcas < ?"
        If ICO <> -1 Then
            sSQL = sSQL & " AND ico=? "
        End If
        If Typ <> "" Then
            sSQL = sSQL & " AND typ=? "
        End If
        If Uzivatel <> "" Then
            sSQL = sSQL & " AND uzivatel=? "
        End If
        If Pocitac <> "" Then
            sSQL = sSQL & " AND pocitac=? "
        End If
        If PopisObsahuje <> "" Then
            sSQL = sSQL & " AND popis LIKE ? "
        End If
        sSQL = sSQL & " ORDER BY datumcas DESC"

        Using Conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            Conn.Open()

            Using Cmd = New OleDbCommand(sSQL, Conn)
                'datum od
                Cmd.Parameters.Add(New OleDbParameter("cas_od", OleDbType.Date)).Value = OdData.Date
                'do
                Cmd.Parameters.Add(New OleDbParameter("cas_do", OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DoData.Date)

                'limit
                If ICO <> -1 Then
                    Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = ICO
                End If
                If Typ <> "" Then
                    ' Typ must hold the numeric code as text, because CInt throws on anything
                    ' else.
                    Cmd.Parameters.Add(New OleDbParameter("typ", OleDbType.SmallInt)).Value = CType(CInt(Typ), Udalost.ETypUdalosti)
                End If
                If Uzivatel <> "" Then
                    Cmd.Parameters.Add(New OleDbParameter("uzivatel", OleDbType.VarChar)).Value = Uzivatel
                End If
                If Pocitac <> "" Then
                    Cmd.Parameters.Add(New OleDbParameter("pocitac", OleDbType.VarChar)).Value = Pocitac
                End If
                If PopisObsahuje <> "" Then
                    ' Wrapping in % makes a contains match, and a % or _ typed by the user also
                    ' acts as a wildcard.
                    Cmd.Parameters.Add(New OleDbParameter("popis", OleDbType.VarChar)).Value = "%" & PopisObsahuje & "%"
                End If

                Using myReader As OleDbDataReader = Cmd.ExecuteReader()
                    While (myReader.Read())
                        ls.Add(New Udalost(CType(myReader(0), Integer),
                            IIf(myReader(1) = 0, Nothing, myReader(1).ToString()),
                            CType(myReader(2), Udalost.ETypUdalosti),
                            CType(myReader(3), String), CType(myReader(4), String),
                            CType(myReader(5), Date), CType(myReader(6), String)
                            ))
                    End While
                End Using
            End Using

            Conn.Close()
        End Using

        Return ls
    End Function

    Public Shared Function DejSeznamUzivateluUdalosti(ByVal VcetneVsichni As Boolean) As List(Of String)
        Dim ls As List(Of String) = New List(Of String)

        ' Users who are not admins get only their own login, with no placeholder and no query.
        If Not PrihlasenaOsobaUSP.UzivatelFx.JeAdmin Then
            ls.Add(PrihlasenaOsobaUSP.UzivatelFx.Login)

            Return ls
        End If

        If VcetneVsichni Then
            ' The placeholder goes first, so it sits at index 0 ahead of the sorted names.
            ls.Add("(všichni)")
        End If

        Dim sSQL As String
        sSQL = "SELECT DISTINCT uzivatel FROM usp_udalost ORDER BY uzivatel"

        Using Conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            Conn.Open()

            Using Cmd = New OleDbCommand(sSQL, Conn)
                Using myReader As OleDbDataReader = Cmd.ExecuteReader()
                    While (myReader.Read())
                        ls.Add(CType(myReader(0), String))
                    End While

                End Using
            End Using
            Conn.Close()
        End Using

        Return ls
    End Function

    Public Shared Function DejSeznamPocitacuUdalosti(ByVal VcetneVsichni As Boolean) As List(Of String)
        Dim ls As List(Of String) = New List(Of String)

        ' Unlike the user list, the computer list is not limited for non-admins.
        If VcetneVsichni Then
            ls.Add("(všechny)")
        End If

        Dim sSQL As String
        sSQL = "SELECT DISTINCT pocitac FROM usp_udalost ORDER BY pocitac"

        Using Conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            Conn.Open()

            Using Cmd = New OleDbCommand(sSQL, Conn)
                Using myReader As OleDbDataReader = Cmd.ExecuteReader()
                    While (myReader.Read())
                        ls.Add(CType(myReader(0), String))
                    End While

                End Using
            End Using

            Conn.Close()
        End Using

        Return ls
    End Function

    ''' <summary>
    ''' Returns enum names, not numbers, with the optional "(všechny)" placeholder first. Each
    ''' value is listed once, under one of its names, so that a name's position is its value.
    ''' </summary>
    Public Shared Function DejSeznamTypuUdalosti(ByVal VcetneVsichni As Boolean) As List(Of String)
        Dim ls As List(Of String) = New List(Of String)

        If VcetneVsichni Then
            ls.Add("(všechny)")
        End If

        ' GetValues yields a value once per name, in ascending order, so aliases repeat a value.
        ' Each repeat gives the same ToString, and the Contains check skips it.
        For Each Val As Udalost.ETypUdalosti In ([Enum].GetValues(GetType(Udalost.ETypUdalosti)))
            If Not ls.Contains(Val.ToString) Then ls.Add(Val.ToString)
        Next

        Return ls
    End Function

End Class
