' Lookup and conversion helpers for the connector. Local subject ids are resolved in the Fenix
' database over OLE DB, and database values are converted with fixed defaults for Nothing and
' DBNull. Sync timestamps are stored in heg_eksub_changed. Green code lists (banks, EU member
' countries, districts) are loaded through ServiceGate query requests into dictionary fields of
' the class that persist between calls; the district lookups fill their dictionary lazily on first
' use. PSČ and address-type lookups run a query per call, are wrapped in Try, log any error to
' file and database, and then return 0.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports Syvafen.Fenix.GreenConnector.Utils
Imports Noris.WS.ServiceGate
Imports Noris.Clients.ServiceGate
Imports Lcs.SubjektSGC.SpolecneTypy
Imports System.Collections.Generic

Partial Public Class Connector

    ''' <summary>
    ''' Returns the local ek_sub id for the given subject, or 0 when neither lookup finds it. The
    ''' lookup by the Green subject number comes first; the lookup by ICO plus name is only a
    ''' fallback.
    ''' </summary>
    Private Function DejIdEksubIfExists(eksub As EksubFx) As Integer
        Dim id_eksub As Integer = 0
        Using connection As New OleDbConnection(_ConStrFenix)
            connection.Open()
            ' A Green subject number of 0 or less means the subject has no Green counterpart, so
            ' the first query is skipped.
            If eksub.CisloSubjektuHeg > 0 Then
                Using command As New OleDbCommand("SELECT ek_sub FROM kdf_ekosub WHERE cislo_subjektu_ext=?", connection)
                    command.Parameters.Add(New OleDbParameter("cislo_subjektu_ext", OleDbType.Integer)).Value = eksub.CisloSubjektuHeg
                    id_eksub = DbVal.ToInt(command.ExecuteScalar())
                End Using
            End If
            ' The fallback runs only when the first lookup left the id at 0 and both ICO and name
            ' are present. Val parses leading digits, so an ICO of "abc" gives 0 and the lookup is
            ' skipped. The name must also be non-blank after trimming.
            If id_eksub = 0 AndAlso (eksub.Ico IsNot Nothing And eksub.Nazev IsNot Nothing) AndAlso (Val(eksub.Ico) > 0 And eksub.Nazev.Trim.Length > 0) Then
                Using command As New OleDbCommand("SELECT TOP 1 ek_sub FROM kdf_ekosub WHERE ico=? " & _
                        " AND naz_org=? ", connection)
                    ' Leading zeros vanish through Val: an ICO of "00123456" is sent as the
                    ' decimal 123456.
                    command.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(Val(eksub.Ico))
                    command.Parameters.Add(New OleDbParameter("naz_org", OleDbType.VarChar)).Value = eksub.Nazev.Trim()
                    id_eksub = DbVal.ToInt(command.ExecuteScalar())
                End Using
            End If

        End Using
        Return id_eksub
    End Function

    ''' <summary>
    ''' vrací String z daného objektu, pokud udaj obsahuje DBNull, vrací ""
    ''' </summary>
    ''' <param name="udaj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DejStringHodnotu(ByVal udaj As Object) As String
        If udaj Is Nothing Then
            Return ""
        ElseIf udaj Is DBNull.Value Then
            Return ""
        Else
            Return udaj.ToString
        End If
    End Function

    ''' <summary>
    ''' vrací Integer z daného objektu, pokud udaj obsahuje DBNull, vrací 0
    ''' </summary>
    ''' <param name="udaj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DejIntHodnotu(ByVal udaj As Object) As Integer
        If udaj Is Nothing Then
            Return 0
        ElseIf udaj Is DBNull.Value Then
            Return 0
        Else
            ' The VB conversion rounds fractional values to the nearest even number (2.5 becomes
            ' 2) and throws for text that is not numeric; Nothing and DBNull never reach it.
            Return CType(udaj, Integer)
        End If
    End Function

    ''' <summary>
    ''' vrací Short z daného objektu, pokud udaj obsahuje DBNull, vrací 0
    ''' </summary>
    ''' <param name="udaj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DejShortHodnotu(ByVal udaj As Object) As Short
        If udaj Is Nothing Then
            Return 0
        ElseIf udaj Is DBNull.Value Then
            Return 0
        Else
            Return CType(udaj, Short)
        End If
    End Function

    ''' <summary>
    ''' vrací Decimal z daného objektu, pokud udaj obsahuje DBNull, vrací 0
    ''' </summary>
    ''' <param name="udaj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DejDecHodnotu(ByVal udaj As Object) As Decimal
        If udaj Is Nothing Then
            Return 0
        ElseIf udaj Is DBNull.Value Then
            Return 0
        Else
            Return CType(udaj, Decimal)
        End If
    End Function

    ''' <summary>
    ''' vrací Date z daného objektu, pokud udaj obsahuje DBNull, vrací 1.1.1990
    ''' </summary>
    ''' <param name="udaj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DejDateHodnotu(ByVal udaj As Object) As Date
        If udaj Is Nothing Then
            Return #1/1/1990#
        ElseIf udaj Is DBNull.Value Then
            Return #1/1/1990#
        Else
            Return CType(udaj, Date)
        End If
    End Function

    ''' <summary>
    ''' vrací Double z daného objektu, pokud udaj obsahuje DBNull, vrací 0
    ''' </summary>
    ''' <param name="udaj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DejDoubleHodnotu(ByVal udaj As Object) As Double
        If udaj Is Nothing Then
            Return 0
        ElseIf udaj Is DBNull.Value Then
            Return 0
        Else
            Return CType(udaj, Double)
        End If
    End Function

    ''' <summary>
    ''' převádí zadaný datum do ODBC SQL formátu (např. 2012-04-10 07:36:11)
    ''' </summary>
    ''' <param name="vstup"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DatumProSQL(ByVal vstup As Date) As String
        ' The month and day are padded to two digits and the time uses 24-hour format, so 5 Jan
        ' 2009 14:03:09 gives "2009-01-05 14:03:09".
        Return vstup.Year.ToString & "-" & Format(vstup.Month, "00") _
            & "-" & Format(vstup.Day, "00") & " " & Format(vstup, "HH:mm:ss")
    End Function

    ''' <summary>
    ''' Runs the statement on a connection that the caller owns and has already opened; this method
    ''' neither opens nor closes it.
    ''' </summary>
    Private Sub VykonejPrikaz(ByVal prikaz As String, ByVal conn As OleDbConnection)
        Using command As OleDbCommand = New OleDbCommand(prikaz, conn)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reads the earliest stored time for the given event type, with the type's numeric value
    ''' matched against the id column.
    ''' </summary>
    Friend Shared Function DejPosledniDatum(ByVal TypUdalosti As ETypUdalosti) As Date
        Dim vysledek As Date = #1/1/1990#
        Dim cmdTxt As String = "SELECT MIN(cas) FROM heg_eksub_changed WHERE id=?"
        Try
            Using connection As New OleDbConnection(ConnectionKeeper.ConnString)
                connection.Open()
                Using command As New OleDbCommand(cmdTxt, connection)
                    command.Parameters.Add(New OleDbParameter("id", OleDbType.Integer)).Value = CInt(TypUdalosti)
                    ' When no row matches, MIN returns NULL; converting DBNull to Date throws, and
                    ' the Catch turns that into the 1.1.1990 default.
                    vysledek = command.ExecuteScalar()
                End Using
                connection.Close()
            End Using
        Catch ex As Exception
            vysledek = #1/1/1990#
        End Try
        Return vysledek
    End Function

    ''' <summary>
    ''' Replaces any stored times for the event type with the single given time, so that a later
    ''' DejPosledniDatum returns exactly vDatum.
    ''' </summary>
    Private Sub UlozPosledniDatum(ByVal TypUdalosti As ETypUdalosti, ByVal vDatum As Date)
        Dim cmdTxt As String = "DELETE heg_eksub_changed WHERE id=?"

        Using connection As New OleDbConnection(ConnectionKeeper.ConnString)
            connection.Open()

            Using command As New OleDbCommand(cmdTxt, connection)
                command.Parameters.Add(New OleDbParameter("id", OleDbType.Integer)).Value = CInt(TypUdalosti)
                command.ExecuteNonQuery()

                ' The id parameter added for the DELETE stays in the collection and fills the
                ' first placeholder of the INSERT; cas fills the second.
                command.CommandText = "INSERT INTO heg_eksub_changed (id, cas, typ) VALUES (?, ?, 0)"
                command.Parameters.Add(New OleDbParameter("cas", OleDbType.Date)).Value = vDatum
                command.ExecuteNonQuery()
            End Using

            connection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Here the id column holds the subject id and typ holds the event type, so only that subject's
    ''' rows for that type are deleted.
    ''' </summary>
    Private Sub VymazatDatumZmeny(ByVal IdEksub As Integer, ByVal TypUdalosti As ETypUdalosti)
        Dim cmdTxt As String = "DELETE heg_eksub_changed WHERE id=? AND typ=?"

        Using connection As New OleDbConnection(ConnectionKeeper.ConnString)
            connection.Open()

            Using command As New OleDbCommand(cmdTxt, connection)
                command.Parameters.Add(New OleDbParameter("id", OleDbType.Integer)).Value = IdEksub
                command.Parameters.Add(New OleDbParameter("typ", OleDbType.SmallInt)).Value = CShort(TypUdalosti)
                command.ExecuteNonQuery()
            End Using

            connection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Načte seznam bank z Greena
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NaplnSeznamBank()

        ' Calling the method again rebuilds the list from scratch, because it is cleared before it
        ' is reloaded.
        If _BankyHegList Is Nothing Then _BankyHegList = New Dictionary(Of String, Integer)
        _BankyHegList.Clear()

        Dim data As DataTable = New QuerySelectRequest With {
            .SelectCommand = "SELECT reference_subjektu, s.cislo_subjektu FROM lcs.subjekty AS s " & _
                        "JOIN lcs.bankovni_ustav AS u ON " & _
                        " (s.cislo_subjektu=u.cislo_subjektu) ORDER BY s.nazev_subjektu",
                        .ResultType = QuerySelectResultType.DataTable
            }.Process(HegConnection.SGC).Table

        For Each row As DataRow In data.Rows

            ' A repeated bank reference makes Add throw; the exception is swallowed, so the first
            ' row in name order keeps the key.
            Try
                _BankyHegList.Add(row(0).ToString, row(1))
            Catch ex As Exception
                ' asi duplicitní klíč, ale to je tu klidně
            End Try

        Next

    End Sub

    ''' <summary>
    ''' Načte seznam zemí z Greena
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NaplnSeznamZemi()

        If _ZemeHegList Is Nothing Then _ZemeHegList = New Dictionary(Of String, Integer)
        _ZemeHegList.Clear()

        Dim data As DataTable = New QuerySelectRequest With {
                .SelectCommand = "SELECT z.plny_nazev, s.cislo_subjektu FROM lcs.subjekty AS s " & _
                        "JOIN lcs.zeme AS z ON " & _
                        " (s.cislo_subjektu=z.cislo_subjektu) " & _
                        "WHERE clenska_zeme_eu = 'A' " & _
                        "ORDER BY s.nazev_subjektu",
                                .ResultType = QuerySelectResultType.DataTable
            }.Process(HegConnection.SGC).Table

        ' Only countries flagged as EU members are loaded, keyed by full name. This Add has no
        ' guard, so a repeated full name raises an exception out of the method.
        For Each row As DataRow In data.Rows
            _ZemeHegList.Add(row(0).ToString, row(1))
        Next
    End Sub

    ''' <summary>
    ''' Načte seznam okresů z Greena
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NaplnSeznamOkresu()

        If _OkresyHegList Is Nothing Then _OkresyHegList = New Dictionary(Of String, Integer)
        _OkresyHegList.Clear()

        Dim data As DataTable = New QuerySelectRequest With {
     .SelectCommand = "SELECT s.nazev_subjektu, o.cislo_subjektu FROM lcs.ciselnik_okresu_hlavicka o " & _
                 " JOIN lcs.subjekty s ON (o.cislo_subjektu=s.cislo_subjektu)" & _
                        " ORDER BY nazev_subjektu",
     .ResultType = QuerySelectResultType.DataTable
 }.Process(HegConnection.SGC).Table

        ' Keys are district names and values are Green subject numbers.
        For Each row As DataRow In data.Rows
            _OkresyHegList.Add(row(0).ToString, row(1))
        Next

    End Sub

    ''' <summary>
    ''' v ciselniku okresu najde a vrati hled. okres. 
    ''' A sem s nim, abychom nenacitali na kazdem requestu vsechny okresy.
    ''' Nalezena hodnota se pak podstrci v Okres_HEG.
    ''' </summary>
    ''' <param name="cisloSubjektu"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DejHegOkresDleId(cisloSubjektu As Integer) As String
        ' Returns "" when no district has the given subject number.
        Dim vysl As String = ""
        If _OkresyHegList Is Nothing Then NaplnSeznamOkresu()

        ' The reverse lookup scans the whole dictionary without stopping early, so if several
        ' names share the number, the one enumerated last wins.
        For Each klice As KeyValuePair(Of String, Integer) In _OkresyHegList
            If cisloSubjektu.Equals(klice.Value) Then
                vysl = klice.Key
            End If
        Next

        Return vysl
    End Function

    ''' <summary>
    ''' Je to de facto to samé, co DejHegOkresDleId, ale asi to tu z optimalizace
    ''' dá i opačný směr.
    ''' </summary>
    ''' <param name="okres"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DejHegIdOkresDleNazvu(okres As String) As Integer
        Dim id_okres As Integer = 0
        ' The lookup by name is exact and case-sensitive under the dictionary's default comparer,
        ' and it returns 0 for an unknown name. A Nothing name makes ContainsKey throw, and the
        ' exception is not caught here.
        If _OkresyHegList Is Nothing Then NaplnSeznamOkresu()

        If _OkresyHegList.ContainsKey(okres) Then
            id_okres = _OkresyHegList.Item(okres)
        End If

        Return id_okres
    End Function

    ''' <summary>
    ''' Results are cached in _PSCHegList, keyed by the PSČ string as given; the dictionary must
    ''' already exist when this method is called.
    ''' </summary>
    Private Function DejHegPscId(ByVal psc As String, ByVal ls As LogOnScope, logFileName As String) As Integer
        Dim vysledek As Integer = 0

        Try
            ' Only successful lookups are cached, so a PSČ that was not found is queried again on
            ' the next call.
            If _PSCHegList.ContainsKey(psc) Then
                vysledek = _PSCHegList(psc)
            Else
                Dim data As DataTable
                Dim query As New QuerySelectRequest With {.SelectCommand = "SELECT TOP 1 s.cislo_subjektu FROM lcs.subjekty s " & _
                "JOIN lcs.psc p ON (s.cislo_subjektu=p.cislo_subjektu)"}
                ' Val skips spaces, so both "11000" and "110 00" become 11000, which is formatted
                ' as the reference "110 00". They are still cached under separate keys.
                query.SelectCommand += " WHERE reference_subjektu='" + Format(Val(psc), "000 00") + "'"
                query.ResultType = QuerySelectResultType.DataTable
                data = query.Process(HegConnection.SGC).Table
                For Each row As DataRow In data.Rows
                    ' TOP 1 allows at most one row, so each PSČ key is added to the cache at most
                    ' once here.
                    vysledek = row.Item(0)

                    _PSCHegList.Add(psc, vysledek)
                Next
            End If
        Catch ex As Exception
            LogToFile(logFileName, "!! Green: chyba při hledání PSČ (" & psc & ")" & vbNewLine & _
                ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při hledání PSČ (" & psc & ")" & vbNewLine & _
                ex.ToString)
        End Try

        Return vysledek
    End Function

    ''' <summary>
    ''' Finds the Green subject number of an address type by its exact name, restricted to the
    ''' subjects in the code list numbered 6843. Nothing is cached, so each call runs a query, and 0
    ''' means the type was not found or an error occurred.
    ''' </summary>
    Private Function DejHegSubjektTypuAdresy(ByVal typAdresy As String, logFileName As String) As Integer
        Dim vysledek As Integer = 0

        Try
            Dim data As DataTable
            Dim query As New QuerySelectRequest With {.SelectCommand = "SELECT lcs.adresa_typ.cislo_subjektu AS adresa_typ_cislo_subjektu FROM lcs.subjekty"}
            query.SelectCommand += " JOIN lcs.adresa_typ ON lcs.subjekty.cislo_subjektu=lcs.adresa_typ.cislo_subjektu"
            ' Single quotes are doubled for the SQL literal, so O'Neil is sent as 'O''Neil'.
            query.SelectCommand += " WHERE lcs.subjekty.cislo_poradace = 6843 AND lcs.subjekty.nazev_subjektu = '" + Replace(typAdresy, "'", "''") + "'"
            query.ResultType = QuerySelectResultType.DataTable
            data = query.Process(HegConnection.SGC).Table
            ' If several subjects share the name, the last row returned decides the result.
            For Each row As DataRow In data.Rows
                vysledek = row.Item(0)
            Next
        Catch ex As Exception
            LogToFile(logFileName, "!! Green: chyba při hledání typu adresy (" & typAdresy & ")" & vbNewLine & _
                ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
            LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při hledání typu adresy (" & typAdresy & ")" & vbNewLine & _
                ex.ToString)
        End Try

        Return vysledek
    End Function

End Class
