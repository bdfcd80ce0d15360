' Keeps a sortable, bindable list of envelope records (Obalka) and the shared database routines
' that create, delete and query them. UlozitNovouObalku writes the envelope under the id of its
' message, first replacing any earlier envelope with that id, then stamps the message and records
' a creation action. DejSeznamObalek builds one SELECT whose positional "?" placeholders are
' filled in the same order the SQL text adds them, and it uses rozdelitSeznam, dejZastupce and
' dejZOdleId as helpers. The sort overrides let bound grids sort the loaded rows in memory.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Public Class ObalkaList
    Inherits System.ComponentModel.BindingList(Of Obalka)

    Private _Sorted As Boolean = False
    Private _SortDirection As System.ComponentModel.ListSortDirection
    Private _SortProperty As System.ComponentModel.PropertyDescriptor

    ''' <summary>
    ''' Sorts the underlying List in place with a property comparer and remembers the property and
    ''' direction for SortPropertyCore and SortDirectionCore; if Items is not a List(Of Obalka), the
    ''' list is reported as unsorted.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection)
        Dim polozky As List(Of Obalka) = TryCast(Me.Items, List(Of Obalka))

        If polozky IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As PropertyComparer(Of Obalka) = New PropertyComparer(Of Obalka)(prop, direction)
            polozky.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' A Reset with index -1 tells bound controls to reload every row, because sorting moved
        ' rows without raising per-item events.
        OnListChanged(New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, -1))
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
    ''' Only clears the flag; the rows keep their sorted order and the stored property and direction
    ''' stay as they were.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Returns the new envelope id, which is always the message id passed in, because the envelope
    ''' and the message share one key.
    ''' </summary>
    Friend Shared Function UlozitNovouObalku(ByVal IdZpravy As Integer _
            , ByVal TransactionId As String _
            , ByVal XmlObalka As String _
            , ByVal ZO As ZodpovednaOsoba _
            ) As Integer
        ' vrací Id_Obalka
        UlozitNovouObalku = 0 ' notifikuje o chybe
        ' One timestamp is used both for the envelope creation time and for the message's
        ' vlozeno_do_obalky, so the two values match exactly.
        Dim t As Date = Now
        Dim sql As String = "INSERT INTO usp_obalka (id_obalka,tran_id,xml_obalka,"
        sql &= " id_zodpovedna_osoba,obalka_vytvoreno,stav) VALUES (?,?,?, ?,?,?)"

        Using cn As New OleDbConnection(ConnectionKeeper.ConnString)

            cn.Open()
            Dim id_zprava As Integer
            Using cmd As New OleDbCommand("SELECT obalka_vytvoreno FROM usp_obalka WHERE id_obalka=" & IdZpravy, cn)
                ' ExecuteScalar yields Nothing when no envelope row exists, which leaves the
                ' nullable without a value and skips the replacement branch.
                Dim DrivejsiObalkaVytvoreno As DateTime? = cmd.ExecuteScalar
                ' pokud existuje vymazeme ji
                If DrivejsiObalkaVytvoreno.HasValue Then
                    ' The message box only informs the user and offers no cancel, so the old
                    ' envelope and its action rows are always deleted before the insert.
                    MsgBox("V databázi už je dřívejší obálka pro tuto zprávu, vytvořená dne: " _
                           & DrivejsiObalkaVytvoreno.Value.ToShortDateString & " " _
                           & DrivejsiObalkaVytvoreno.Value.ToShortTimeString _
                           & vbCrLf & vbCrLf _
                           & "Dřívější obálka bude nahrazena novou obálkou", vbExclamation + vbOKOnly _
                           , "Upozornění")
                    cmd.CommandText = "DELETE usp_obalka WHERE id_obalka=" & IdZpravy
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DELETE usp_akce_obalky WHERE id_obalka=?"
                    ' The parameter is added only for this second command, because the first
                    ' DELETE carries the id in its text.
                    cmd.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = IdZpravy
                    cmd.ExecuteNonQuery()
                End If
            End Using
            id_zprava = IdZpravy
            Using cmd2 As New OleDbCommand(sql, cn)

                ' The parameters are added in the same order as the placeholders in sql: id,
                ' transaction id, XML, responsible person, time, state.
                cmd2.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = id_zprava
                cmd2.Parameters.Add(New OleDbParameter("tran_id", OleDbType.VarChar)).Value = TransactionId
                cmd2.Parameters.Add(New OleDbParameter("xml_obalka", OleDbType.LongVarChar)).Value = XmlObalka
                cmd2.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = ZO.Id
                cmd2.Parameters.Add(New OleDbParameter("obalka_vytvoreno", OleDbType.Date)).Value = t
                cmd2.Parameters.Add(New OleDbParameter("stav", OleDbType.SmallInt)).Value = Obalka.EStavObalky.Vytvorena
                ' vkládáme novou
                cmd2.ExecuteNonQuery()
                ' označíme příslušnou zprávu
                cmd2.Parameters.Clear()
                ' The parameters are cleared first so that only these two positional values feed
                ' the UPDATE.
                cmd2.CommandText = "UPDATE usp_zprava SET vlozeno_do_obalky=? WHERE id_zprava=?"
                cmd2.Parameters.Add(New OleDbParameter("vlozeno_do_obalky", OleDbType.Date)).Value = t
                cmd2.Parameters.Add(New OleDbParameter("id_zprava", OleDbType.Integer)).Value = IdZpravy

                cmd2.ExecuteNonQuery()
            End Using
            cn.Close()
            ' přidáme akci
            Dim novaObalka As New Obalka(id_zprava)
            novaObalka.PridatAkciObalky(AkceObalky.ETypAkce.Vytvoreni, "")
            UlozitNovouObalku = id_zprava
        End Using
    End Function

    ''' <summary>
    ''' Returns True unless an exception is thrown, in which case it returns False. Deleting an id
    ''' that has no rows still counts as success.
    ''' </summary>
    Friend Shared Function VymazatObalku(ByVal IdObalka As Integer) As Boolean
        ' vrací true pokud operace proběhla v pořádku
        VymazatObalku = True ' že je vše OK
        Try
            Dim sql As String
            sql = "DELETE usp_obalka WHERE id_obalka=?"

            Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
                cn.Open()
                Using cmd As New OleDbCommand(sql, cn)
                    cmd.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = IdObalka
                    cmd.ExecuteNonQuery()
                    ' The same command and its id parameter are reused, so the action rows are
                    ' removed for the same envelope.
                    cmd.CommandText = "DELETE usp_akce_obalky WHERE id_obalka=?"
                    cmd.ExecuteNonQuery()

                End Using
                cn.Close()
            End Using

        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Rok and Obdobi are always applied. The date, report-type and ICO filters are added only when
    ''' they are supplied. fStavObalky 0 means any state, and any other value keeps only rows whose
    ''' state equals it.
    ''' </summary>
    Public Shared Function DejSeznamObalek(ByVal Rok As Short _
            , ByVal Obdobi As Short _
            , ByVal SeznamTypuVykazu As String _
            , ByVal SeznamIco As String _
        , Optional ByVal fStavObalky As Integer = 0 _
            , Optional ByVal DatumVytvoreni As Date = Nothing _
            ) As ObalkaList

        DejSeznamObalek = New ObalkaList

        ' All responsible persons are loaded once so that each row can be matched in memory
        ' instead of by its own query.
        Dim ZoAll As ZodpovednaOsobaList = ZodpovednaOsobaList.DejSeznam

        Dim sql As String
        sql = "SELECT id_obalka, tran_id, id_zodpovedna_osoba, obalka_vytvoreno, stav"
        sql &= " FROM usp_obalka o JOIN usp_zprava z ON (o.id_obalka=z.id_zprava)" _
            & " WHERE rok = ? AND obdobi = ?"
        ' The date filter applies only when a date was given. The range runs from that moment to
        ' just before one day later, e.g. 5.3. 00:00 up to, not including, 6.3. 00:00.
        If DatumVytvoreni <> Nothing And DatumVytvoreni <> Nothing Then
            ' spojení se zprávou a uplatnění třídících kritérií
            sql &= " AND obalka_vytvoreno >= ? AND obalka_vytvoreno < ?"
        End If
        Dim typyVykazu As List(Of String) = Nothing
        Dim seznamIcoPolozky As List(Of String) = Nothing
        If Len(SeznamTypuVykazu) > 0 Then
            typyVykazu = rozdelitSeznam(SeznamTypuVykazu)
            ' One placeholder is added per list item, for example "A,B" gives "IN (?,?)", and the
            ' values are bound later in the same order.
            sql = sql & " AND typ_vykazu IN (" & dejZastupce(typyVykazu.Count) & ")"
        End If
        If Len(SeznamIco) > 0 Then
            seznamIcoPolozky = rozdelitSeznam(SeznamIco)
            sql = sql & " AND ico IN (" & dejZastupce(seznamIcoPolozky.Count) & ")"
        End If

        sql &= " ORDER BY obalka_vytvoreno DESC"

        Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
            cn.Open()
            Using cmd As New OleDbCommand(sql, cn)
                ' OleDb binds by position, so these Add calls must follow the order in which the
                ' SQL text above added its "?" marks.
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok

                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                If DatumVytvoreni <> Nothing And DatumVytvoreni <> Nothing Then
                    cmd.Parameters.Add(New OleDbParameter("obalka_vytvoreno", OleDbType.Date)).Value = DatumVytvoreni ' od
                    cmd.Parameters.Add(New OleDbParameter("obalka_vytvoreno1", OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DatumVytvoreni) 'do
                End If
                If typyVykazu IsNot Nothing Then
                    For i As Integer = 0 To typyVykazu.Count - 1
                        cmd.Parameters.Add(New OleDbParameter("typ_vykazu" & i, OleDbType.VarChar)).Value = typyVykazu(i)
                    Next
                End If
                If seznamIcoPolozky IsNot Nothing Then
                    For i As Integer = 0 To seznamIcoPolozky.Count - 1
                        cmd.Parameters.Add(New OleDbParameter("ico" & i, OleDbType.VarChar)).Value = seznamIcoPolozky(i)
                    Next
                End If

                Using r As OleDbDataReader = cmd.ExecuteReader

                    While r.Read

                        ' The transaction id is parsed from text into a Guid, the Zprava is built
                        ' from the same id as the envelope, and a NULL state becomes Nezjisteno.
                        Dim ob As Object = New Obalka(r(0), New Guid(DbVal.ToStr(r(1))), Nothing _
                                             , dejZOdleId(DbVal.ToInt(r(2)), ZoAll), r(3) _
                                             , New Zprava(DbVal.ToInt(r(0))), IIf(r(4) Is DBNull.Value, Obalka.EStavObalky.Nezjisteno, r(4)))


                        If fStavObalky = 0 Then
                            DejSeznamObalek.Add(ob)
                        Else
                            ' ob is declared As Object, so stav is resolved by late binding at run
                            ' time. The state filter runs after reading, on the client.
                            If ob.stav = fStavObalky Then
                                DejSeznamObalek.Add(ob)
                            End If
                        End If

                    End While

                End Using
            End Using
            cn.Close()
        End Using
    End Function
    ''' <summary>
    ''' Splits a comma-separated list, dropping whitespace outside quotes, keeping commas inside
    ''' quotes and turning a doubled quote into one. For example, "A, 'B,C', 'D''E'" gives A, B,C
    ''' and D'E.
    ''' </summary>
    Private Shared Function rozdelitSeznam(ByVal Seznam As String) As List(Of String)
        ' rozdělí seznam hodnot oddělených čárkou, hodnoty mohou být v apostrofech
        Dim polozky As New List(Of String)
        Dim sb As New System.Text.StringBuilder
        Dim vApostrofech As Boolean = False
        Dim i As Integer = 0
        While i < Seznam.Length
            Dim c As Char = Seznam(i)
            If vApostrofech Then
                If c = "'"c Then
                    ' A doubled apostrophe inside quotes stands for a literal apostrophe, so the
                    ' second one is skipped.
                    If i + 1 < Seznam.Length AndAlso Seznam(i + 1) = "'"c Then
                        sb.Append(c)
                        i += 1
                    Else
                        vApostrofech = False
                    End If
                Else
                    sb.Append(c)
                End If
            ElseIf c = "'"c Then
                vApostrofech = True
            ElseIf c = ","c Then
                polozky.Add(sb.ToString)
                sb.Length = 0
            ElseIf Not Char.IsWhiteSpace(c) Then
                sb.Append(c)
            End If
            i += 1
        End While
        ' The last item is always added, so the result has at least one entry; a trailing comma
        ' gives an empty final item.
        polozky.Add(sb.ToString)
        Return polozky
    End Function

    ''' <summary>
    ''' Pocet 3 gives "?,?,?". Pocet 0 creates an empty array and returns an empty string.
    ''' </summary>
    Private Shared Function dejZastupce(ByVal Pocet As Integer) As String
        Dim zastupci(Pocet - 1) As String
        For i As Integer = 0 To Pocet - 1
            zastupci(i) = "?"
        Next
        Return String.Join(",", zastupci)
    End Function

    ''' <summary>
    ''' A linear search that returns the first person whose Id matches, or Nothing when none does.
    ''' </summary>
    Private Shared Function dejZOdleId(ByVal Id As Integer, ByVal ZOlist As ZodpovednaOsobaList) As ZodpovednaOsoba
        For Each ZO As ZodpovednaOsoba In ZOlist
            If Id = ZO.Id Then
                Return ZO
            End If
        Next
        Return Nothing
    End Function

End Class
