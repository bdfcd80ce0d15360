' Keeps ZodpovednaOsoba objects in a BindingList that bound controls can sort by any property, and
' adds shared database routines for the usp_zodpovedna_osoba table. Sorting stores the chosen
' property and direction, sorts the wrapped list in place with PropertyComparer and raises a Reset
' so bound views redraw. DejSeznam builds a fresh list from a joined query, DbVymazat removes a
' record and its linked rows in one transaction, and ExistujiObalkyProZO checks for usp_obalka
' rows pointing at an id. Each database routine opens and closes its own connection from
' ConnectionKeeper.ConnString.
Imports System.ComponentModel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
Public Class ZodpovednaOsobaList
    Inherits BindingList(Of ZodpovednaOsoba)

#Region " Private attributes "
    ''' <summary>
    ''' Sort state reported back through IsSortedCore, SortDirectionCore and SortPropertyCore; only
    ''' ApplySortCore sets it, and RemoveSortCore clears just the flag.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor
#End Region

    ''' <summary>
    ''' Sorts the underlying Items storage directly, which BindingList exposes as IList, so the cast
    ''' to List(Of ZodpovednaOsoba) is what gives access to List.Sort.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' Get list to sort
        Dim listRef As List(Of ZodpovednaOsoba) = _
        TryCast(Items, List(Of ZodpovednaOsoba))

        ' Apply and set the sort, if items to sort
        If listRef IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim comparer As New PropertyComparer(Of ZodpovednaOsoba)(prop, direction)
            listRef.Sort(comparer)
            _Sorted = True
        Else
            ' If Items is not a List(Of ZodpovednaOsoba), nothing is reordered and the list
            ' reports itself unsorted.
            _Sorted = False
        End If

        ' Raised in both branches so bound controls reload every row, since an in-place sort sends
        ' no per-item change events.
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
    ''' The items keep the order of the last sort, and the stored property and direction still
    ''' remain readable.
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
    ''' Vrací list všech zodpovědných osob uložených v databázi.
    ''' </summary>
    Public Shared Function DejSeznam() As ZodpovednaOsobaList
        Dim list As New ZodpovednaOsobaList
        ' Column positions matter: the reader below reads by index, so stav must stay at 12 and
        ' id_certifikat at 13.
        Dim sqlCommand As String = "SELECT usp_zodpovedna_osoba.id_zodpovedna_osoba, id_kod, jmeno, prijmeni, email, telefon, "
        sqlCommand &= "mobil, funkce, id_uzivatel, nahradni, neaktivni, login_risre, usp_zo_certifikat.stav, usp_zo_certifikat.id_certifikat "
        ' The left join keeps people with no certificate row; their stav and id_certifikat arrive
        ' as DBNull. A person with several usp_zo_certifikat rows produces one list entry per row.
        sqlCommand &= "FROM usp_zodpovedna_osoba LEFT OUTER JOIN usp_zo_certifikat ON(usp_zodpovedna_osoba.id_zodpovedna_osoba = usp_zo_certifikat.id_zodpovedna_osoba) "
        sqlCommand &= "ORDER BY prijmeni, jmeno"

        Using connection As New OleDbConnection(ConnectionKeeper.ConnString)
            connection.Open()

            Using cmd As New OleDbCommand(sqlCommand, connection)
                Using rdr As OleDbDataReader = cmd.ExecuteReader
                    With rdr
                        Do While .Read
                            ' Neaktivni is the fallback for a missing or unrecognised status.
                            Dim stavCertifikatu As ZodpovednaOsoba.StavCertifikatuCsuisEnum = ZodpovednaOsoba.StavCertifikatuCsuisEnum.Neaktivni
                            Dim objStav = .Item(12)
                            If Not IsDBNull(objStav) Then
                                ' Comparison is case-insensitive and accepts letter or digit
                                ' codes, e.g. "d" becomes "D" and maps to AktivniUlozenyVDatabazi,
                                ' as does "2".
                                Select Case objStav.ToString.ToUpper
                                    Case "L", "1" : stavCertifikatu = ZodpovednaOsoba.StavCertifikatuCsuisEnum.AktivniLokalni
                                    Case "D", "2" : stavCertifikatu = ZodpovednaOsoba.StavCertifikatuCsuisEnum.AktivniUlozenyVDatabazi
                                    Case Else
                                        stavCertifikatu = ZodpovednaOsoba.StavCertifikatuCsuisEnum.Neaktivni
                                End Select
                            End If
                            Dim objCertId = .Item(13)
                            ' Zero stands for the case where the join found no certificate.
                            Dim idCertifikat As Integer = 0
                            If Not IsDBNull(objCertId) Then
                                idCertifikat = CType(objCertId, Integer)
                            End If

                            list.Add(New ZodpovednaOsoba(CInt(.Item(0)), CStr(.Item(1)), CStr(.Item(2)), CStr(.Item(3)), CStr(.Item(4)), _
                                                         CStr(.Item(5)), CStr(.Item(6)), CStr(.Item(7)), New UzivatelFenix(CLng(.Item(8)), ""), _
                                                         CBool(.Item(9)), CBool(.Item(10)), DbNaString(.Item(11)), _
                                                         stavCertifikatu, idCertifikat, Nothing))
                        Loop
                    End With
                End Using
            End Using
            connection.Close()
        End Using
        Return list
    End Function

    ''' <summary>
    ''' Smazání ZO + smazání jejích OPU
    ''' </summary>
    Public Shared Function DbVymazat(ByVal IdZO As Integer, ByRef errorMessage As String) As Boolean
        Dim result As Boolean = False
        ' The composite name is fetched before the try so it is available for the event log and
        ' for the error text in the catch.
        Dim nazevZo As String = New ZodpovednaOsoba(IdZO).NazevSlozeny
        Dim transaction As OleDbTransaction = Nothing
        Try
            Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim cmdText As String = "DELETE usp_zodpovedna_osoba WHERE id_zodpovedna_osoba=?"
                Using cmd As New OleDbCommand(cmdText, conn)
                    cmd.Transaction = transaction
                    ' OleDb binds "?" placeholders by position, so this single parameter is reused
                    ' by every statement below that has one placeholder.
                    cmd.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = IdZO
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DELETE usp_zo_pro_uj WHERE id_zodpovedna_osoba=?"
                    cmd.ExecuteNonQuery()
                    ' Certificates are removed before their usp_zo_certifikat links, because the
                    ' EXISTS subquery finds them through those links; reversing the order would
                    ' leave nothing to match. Only rows with klic 'ZO_CSUIS' are removed.
                    cmd.CommandText = "DELETE FROM usp_certifikat WHERE EXISTS" _
                                        & "(SELECT id_zodpovedna_osoba FROM usp_zo_certifikat c1 INNER JOIN usp_certifikat c2 ON(c1.id_certifikat = c2.id_certifikat)" _
                                        & " AND c1.id_zodpovedna_osoba = ? AND usp_certifikat.id_certifikat = c2.id_certifikat)" _
                                        & " AND klic = 'ZO_CSUIS'"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DELETE FROM usp_zo_certifikat WHERE id_zodpovedna_osoba=?"
                    cmd.ExecuteNonQuery()
                End Using

                Dim zoPersonalCodesStorage = New ZOPersonalCodesStorage
                ' The stored personal-codes archive is removed inside the same transaction, and
                ' everything is committed only if that call returns True; otherwise all deletes
                ' above are rolled back.
                If zoPersonalCodesStorage.DeletePersonalCodesStorageZipFromDB(IdZO, nazevZo, transaction, errorMessage) Then
                    transaction.Commit()
                    errorMessage = String.Empty
                    UdalostList.ZapisUdalost("Byla vymazána Zodpovědná Osoba: " & nazevZo, Udalost.ETypUdalosti.NastaveniZO, 0D)
                    result = True
                Else
                    transaction.Rollback()
                    result = False
                End If

                conn.Close()
            End Using
        Catch ex As Exception
            ' Any exception overwrites errorMessage with the composite name and the exception
            ' text, then rolls back if the transaction had been started.
            errorMessage = String.Format("Při pokusu o vymazání osobních přístupových údajů k osobě ""{0}"" došlo k chybě:{1}{2}", nazevZo, Environment.NewLine, ex.Message)
            If Not transaction Is Nothing Then
                transaction.Rollback()
            End If
            result = False
        End Try
        Return result
    End Function

    Public Shared Function ExistujiObalkyProZO(ByVal IdZO As Integer) As Boolean
        Dim result As Boolean = False
        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            ' Oracle requires a FROM clause, so "FROM dual" is appended only for the Oracle
            ' provider; other providers accept SELECT without FROM.
            Dim cmdText As String = "SELECT 1 " _
                & IIf(ConnectionKeeper.TypOleDb = SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, "FROM dual", "") _
                & " WHERE EXISTS (SELECT id_zodpovedna_osoba FROM usp_obalka " _
                & " WHERE id_zodpovedna_osoba=?)"
            Using cmd As New OleDbCommand(cmdText, conn)
                cmd.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = IdZO
                ' When no usp_obalka row matches, the query returns no row, ExecuteScalar gives
                ' Nothing and the comparison leaves result False.
                result = cmd.ExecuteScalar = 1
            End Using
            conn.Close()
        End Using

        Return result
    End Function
End Class
