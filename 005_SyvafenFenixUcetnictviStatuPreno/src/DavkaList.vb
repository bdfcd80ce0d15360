' Writes new batches and lists existing ones as Davka objects. VytvoritDavku inserts one header
' row into usp_davka and one link row per id into usp_davka_vykazy, then returns the new id, which
' the id constructor of Davka can read back. DejSeznamDavek reads headers by type and start date
' into Davka objects whose lists load on demand.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

'------------------------------------------------------------------------------------
' Trida pro praci s davkami. Tj. nahravani, generovani davky XML apod.
'------------------------------------------------------------------------------------
'
Public Class DavkaList

    ''' <summary>
    ''' Runs all inserts on one connection with no transaction, so an exception inside the loop
    ''' leaves the header and any earlier links in place. An empty SeznamId writes only the header,
    ''' and a repeated id is inserted once for each occurrence.
    ''' </summary>
    Public Shared Function VytvoritDavku(ByVal TypDavky As Davka.ETypDavky, _
                                         ByVal CasZahajeni As Date, _
                                         ByVal SeznamId As List(Of Integer)) As Integer
        Dim IdDavky As Integer = 0

        'Zapis davky po dokonceni sestavovani
        Const SQLCommand As String = _
               "INSERT INTO usp_davka (id_davka, zahajeno, dokonceno, uzivatel, pocitac, typ)" & _
               " VALUES (?, ?, ?, ?, ?, ?)"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)

            Conn.Open()

            'Ziskani noveho ID davky
            IdDavky = CInt(SpojeniDb.GetNextID("usp_davka", "id_davka", Conn, Nothing))


            ' The id from GetNextID is supplied explicitly as the first column value of the
            ' insert.
            Using cmd As New OleDbCommand(SQLCommand, Conn)

                ' OleDb binds the ? placeholders by position, so these six Add calls must stay in
                ' the column order of the INSERT; the parameter names play no part in matching.
                cmd.Parameters.Add(New OleDbParameter("id_davka", OleDbType.Integer)).Value = IdDavky
                cmd.Parameters.Add(New OleDbParameter("zahajeno", OleDbType.Date)).Value = CasZahajeni
                ' The finish time is the moment of the insert, while the start time comes from the
                ' caller.
                cmd.Parameters.Add(New OleDbParameter("dokonceno", OleDbType.Date)).Value = Now
                ' Truncation keeps the values within 40 and 30 characters; a 45-character login is
                ' stored as its first 40.
                cmd.Parameters.Add(New OleDbParameter("uzivatel", OleDbType.VarChar)).Value = Left(PrihlasenaOsobaUSP.UzivatelFx.Login, 40)
                cmd.Parameters.Add(New OleDbParameter("pocitac", OleDbType.VarChar)).Value = Left(My.Computer.Name, 30)
                cmd.Parameters.Add(New OleDbParameter("typ", OleDbType.SmallInt)).Value = CShort(TypDavky)
                cmd.ExecuteNonQuery()

                'Ulozeni vazeb vykazu na davky
                For Each IdZpravy As Integer In SeznamId
                    ' Clearing drops the six header parameters, which would otherwise come before
                    ' the two new ones and bind by position to the wrong placeholders.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "INSERT INTO usp_davka_vykazy (id_davka, id_vykaz) VALUES (?, ?)"
                    cmd.Parameters.Add(New OleDbParameter("id_davka", OleDbType.Integer)).Value = IdDavky
                    cmd.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = IdZpravy
                    cmd.ExecuteNonQuery()
                Next

            End Using

            Conn.Close()

        End Using

        Return IdDavky
    End Function

    ''' <summary>
    ''' Returns the batches of one type whose start lies from the beginning of OdData's day up to
    ''' the end of DoData's day, newest finish first, or an empty list when none match.
    ''' </summary>
    Public Shared Function DejSeznamDavek(ByVal TypDavky As Davka.ETypDavky, ByVal OdData As Date, ByVal DoData As Date) As List(Of Davka)
        Dim ret As New List(Of Davka)

        Const SQLCommand As String = _
           "SELECT id_davka ,zahajeno ,dokonceno ,uzivatel ,pocitac ,typ FROM usp_davka" & _
           " WHERE typ=? AND zahajeno>= ? AND zahajeno < ?" & _
           " ORDER BY dokonceno DESC"

        Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As New OleDb.OleDbCommand(SQLCommand, conn)

                'Parametry dotazu
                cmd.Parameters.Add(New OleDb.OleDbParameter("typ", OleDbType.SmallInt)).Value = TypDavky

                'Podminka pro datum zahajeni davky
                cmd.Parameters.Add(New OleDb.OleDbParameter("cas_od", OleDbType.Date)).Value = OdData.Date
                ' The upper bound is the midnight after DoData, so the whole last day counts.
                ' Example: DoData 5 March 14:30 gives 6 March 00:00, and a batch started exactly
                ' at that midnight is left out.
                cmd.Parameters.Add(New OleDb.OleDbParameter("cas_do", OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DoData.Date)

                'Cteni dat
                Using Dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
                    Dim r As OleDbDataReader = Dr
                    While r.Read()
                        ' Uses the value constructor, so SeznamZprav and SeznamObalek of each
                        ' result stay unloaded until read.
                        ret.Add(New Davka(CInt(r.Item(0)), CDate(r.Item(1)), CDate(r.Item(2)), CStr(r.Item(3)), CStr(r.Item(4)), CType(r.Item(5), Davka.ETypDavky)))
                    End While
                End Using

            End Using
            conn.Close()
        End Using
        Return ret
    End Function

End Class
