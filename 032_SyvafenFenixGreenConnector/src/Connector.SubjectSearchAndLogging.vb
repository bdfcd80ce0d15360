' Looks up subject numbers of existing organisations through ServiceGate SQL queries: by birth
' date plus first and last name, by personal number, or by company ID. Installment subject numbers
' come from the in-memory _SplatkaHegList instead. Each lookup returns 0 when its input is
' unusable, nothing matches or the query throws; errors are queued through LogToDb rather than
' rethrown. Logging helpers write either a row into the sau_logfenix table, a line into a text
' file, or an entry in the shared UdalostList. The book synchronisation upserts one book record,
' stores the returned record number back on the book, then inserts the year records still missing
' for that number.
Imports Noris.Clients.Win
Imports Noris.Clients
Imports Noris.Clients.ServiceGate
Imports Noris.WS.ServiceGate
Imports Noris.WS.Parameters
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Lcs.WebServices.Utils.ServiceGateUtils

Partial Public Class Connector

#Region "Hledání SubjektuID"
    ''' <summary>
    ''' Returns 0 without querying unless the date differs from both the default Date and #1/1/1990#
    ''' and both names are non-blank. VB's Trim turns Nothing into "", so a Nothing name also yields
    ''' 0. Both sides are trimmed and upper-cased, so " novak " matches a stored "Novák " only if
    ''' the upper-cased letters are equal.
    ''' </summary>
    Private Function DejCisloSubjektuOrganizaceFODleParam(ByVal datumNar As Date, ByVal jmeno As String, ByVal prijmeni As String) As Integer
        Dim result As Integer = 0
        If datumNar <> Nothing And datumNar <> #1/1/1990# And Trim(jmeno) <> "" And Trim(prijmeni) <> "" Then
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Try
                    Dim req2 As New QuerySelectRequest With {.SelectCommand = "SELECT TOP 1 cislo_subjektu FROM lcs.organizace"}
                    req2.SelectCommand &= " WHERE datum_narozeni = '" & DatumProSQL(datumNar) & "'"
                    ' Single quotes are doubled so a name such as O'Neil goes into the literal as
                    ' O''Neil.
                    req2.SelectCommand &= " AND rtrim(ltrim(UPPER(jmeno))) = '" & jmeno.ToUpper().Trim().Replace("'", "''") & "'"
                    req2.SelectCommand &= " AND rtrim(ltrim(UPPER(prijmeni))) = '" & prijmeni.ToUpper().Trim().Replace("'", "''") & "'"
                    req2.ResultType = QuerySelectResultType.DataTable
                    Dim resp2 = req2.Process(HegConnection.SGC)
                    Dim tab2 = resp2.Table
                    ' TOP 1 gives at most one row, so the loop keeps that row's value; an empty
                    ' table leaves result at 0.
                    For Each rw As DataRow In tab2.Rows
                        result = rw(0)
                    Next
                Catch ex As Exception
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při hledání Organizace soukromá os. dle param datm nar.,jmeno,příjmení  (" & datumNar.ToShortDateString & "," & jmeno & "," & prijmeni & ")" & vbNewLine & ex.ToString)
                End Try
            End Using
        End If
        Return result
    End Function
    Private Function DejCisloSubjektuOrganizaceDleRc(ByVal rc As String) As Integer
        Dim result As Integer = 0
        ' Val reads only the leading numeric part, so "" or "abc" gives 0 and skips the query,
        ' while "780101/1234" gives 780101 and still searches by the full string.
        If Val(rc) > 0 Then
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Try
                    Dim req2 As New QuerySelectRequest With {.SelectCommand = "SELECT TOP 1 cislo_subjektu FROM lcs.organizace"}
                    ' The extra <> '' condition keeps rows with an empty personal number from ever
                    ' matching.
                    req2.SelectCommand &= " WHERE rodne_cislo ='" & rc.Replace("'", "''") & "' AND rodne_cislo <>''"
                    req2.ResultType = QuerySelectResultType.DataTable
                    Dim resp2 = req2.Process(HegConnection.SGC)
                    Dim tab2 = resp2.Table
                    For Each rw As DataRow In tab2.Rows
                        result = rw(0)
                    Next
                Catch ex As Exception
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při hledání Organizace dle RČ (" & rc & ")" & vbNewLine & ex.ToString)
                End Try
            End Using
        End If
        Return result
    End Function
    Private Function DejCisloSubjektuOrganizaceDleIca(ByVal ico As String) As Integer
        Dim result As Integer = 0
        ' An ID of all zeros such as "00000000" gives Val 0 and is never searched; "00012345"
        ' gives 12345 and is searched as the exact text.
        If Val(ico) > 0 Then
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Try
                    Dim req2 As New QuerySelectRequest With {.SelectCommand = "SELECT TOP 1 cislo_subjektu FROM lcs.organizace"}
                    req2.SelectCommand &= " WHERE ico='" & ico.Replace("'", "''") & "' AND ico<>''"
                    req2.ResultType = QuerySelectResultType.DataTable
                    Dim resp2 = req2.Process(HegConnection.SGC)
                    Dim tab2 = resp2.Table
                    For Each rw As DataRow In tab2.Rows
                        result = rw(0)
                    Next
                Catch ex As Exception
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při hledání Organizace dle IČ (" & ico & ")" & vbNewLine & ex.ToString)
                End Try
            End Using
        End If
        Return result
    End Function
    ''' <summary>
    ''' True only when the shared registry value PovolitTriduObcan reads "1" and the subject is
    ''' either type "F" with a non-empty surname or has DicEU "-1". VB's And/Or evaluate every
    ''' operand, so Prijmeni.Length is read even for non-"F" types and must not be Nothing, and the
    ''' registry is read on every call.
    ''' </summary>
    Private Function jeEksubObcan(ByVal eks As EksubFx) As Boolean
        Return ((eks.TypOsoby = "F" And eks.Prijmeni.Length > 0) Or eks.DicEU = "-1") And Registr.CtiSpolReg("PovolitTriduObcan", "0", SUB_KEY) = "1"
    End Function
    ''' <summary>
    ''' Linear scan over every pair; if several keys match, the last one's value wins, and an
    ''' unknown id returns 0.
    ''' </summary>
    Private Function DejCisloSubjektuSplatky(ByVal splatkaId As Integer) As Integer
        Dim result As Integer = 0
        For Each kvp As KeyValuePair(Of Integer, Integer) In _SplatkaHegList
            If kvp.Key = splatkaId Then
                result = kvp.Value
            End If
        Next
        Return result
    End Function
#End Region

    ''' <summary>
    ''' Uses its own connection and transaction, independent of any caller's. Failures are rethrown
    ''' with the original exception as the inner one, unlike LogToDb, which never throws.
    ''' </summary>
    Friend Sub LogFenixEvent(ByVal Description As String)
        Dim tr As OleDbTransaction = Nothing
        Using cn As New OleDbConnection(_ConStrFenix)
            Try
                cn.Open()
                ' The next key is fetched inside the same transaction as the insert, so the key
                ' and the row commit or roll back together.
                tr = cn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Dim id As Integer = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetNextID("sau_logfenix", "klic", cn, tr)
                ' OLE DB binds ? markers by position, so the parameters below must be added in
                ' exactly the column order listed here; their names are not used for binding.
                Using cm As New OleDbCommand("INSERT INTO sau_logfenix (klic ,popis ,uloha ,login_uziv ,info ,datum ,cas, vazba_typ)" & "VALUES (?,?,?, ?,?,?, ?, ?)", cn, tr)
                    With cm
                        .Parameters.Add(New OleDbParameter("@klic", OleDbType.Integer)).Value = id
                        ' Values are cut to column widths: description to 250, application to 8,
                        ' user to 20. Appending " " to UserName makes a Nothing user become a
                        ' single space instead of Nothing.
                        .Parameters.Add(New OleDbParameter("@popis", OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(Description, 250)
                        .Parameters.Add(New OleDbParameter("@uloha", OleDbType.Char)).Value = Microsoft.VisualBasic.Left(AppName, 8)
                        .Parameters.Add(New OleDbParameter("@login_uziv", OleDbType.VarChar)).Value = Microsoft.VisualBasic.Left(UserName & " ", 20)
                        .Parameters.Add(New OleDbParameter("@info", OleDbType.Char)).Value = "I"
                        .Parameters.Add(New OleDbParameter("@datum", OleDbType.Date)).Value = Now
                        ' The date column gets the full Now, while the time also goes separately
                        ' as text, e.g. "14:05:09".
                        .Parameters.Add(New OleDbParameter("@cas", OleDbType.Char)).Value = Now.ToString("HH:mm:ss")
                        .Parameters.Add(New OleDbParameter("@vazba_typ", OleDbType.VarChar)).Value = SUB_KEY
                        .ExecuteNonQuery()
                        tr.Commit()
                    End With
                End Using
                cn.Close()
            Catch ex As Exception
                ' Rollback errors are swallowed so the original exception is the one rethrown.
                Try
                    If tr IsNot Nothing Then
                        tr.Rollback()
                    End If
                Catch
                End Try
                Throw New Exception("Nastala chyba zaznamenávání události" & vbNewLine & ex.Message, ex)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Description takes precedence; msg is used only when Description is Nothing. Passing
    ''' bezTime:=False forces a timestamp just like IncludeTime:=True, e.g. Description "x" becomes
    ''' "dd.MM.yyyy HH:mm:ss x" followed by CRLF.
    ''' </summary>
    Friend Shared Sub LogToFile(ByVal LogFileName As String, Optional ByVal Description As String = Nothing, Optional ByVal NaNovyRadek As Boolean = True, Optional ByVal IncludeTime As Boolean = False,
                                Optional ByVal msg As String = Nothing, Optional ByVal vypisConsoleDeb As Boolean = False, Optional ByVal bezTime As Boolean = True)
        Dim text As String = If(Description, msg)
        If Not bezTime Then IncludeTime = True
        If IncludeTime Then text = Now.ToString("dd.MM.yyyy HH:mm:ss") & " " & text
        If vypisConsoleDeb Then Debug.WriteLine(text)
        ' With an empty file name the text goes at most to Debug output; File.AppendAllText
        ' otherwise creates the file when it does not exist.
        If String.IsNullOrEmpty(LogFileName) Then Return
        IO.File.AppendAllText(LogFileName, text & If(NaNovyRadek, vbCrLf, ""))
    End Sub
    ''' <summary>
    ''' Only adds the event to the shared UdalostList; nothing is written to a database within this
    ''' method.
    ''' </summary>
    Friend Shared Sub LogToDb(ByVal TypUdalosti As Udalost.ETypUdalosti, ByVal PopisUdalosti As String)
        UdalostList.Add(TypUdalosti, PopisUdalosti)
    End Sub


#Region "Insert/update HegSubjekt"

    ''' <summary>
    ''' Returns 0 when the book has neither code nor name, when the PMI evidence type is not found,
    ''' or when a new book fails to save. For an existing book it returns IdHeg even if the update
    ''' throws, so its years are still processed.
    ''' </summary>
    Friend Function InsertUpdateHegKnihaFromFxKniha(ByVal Kniha As PohKnihaFx, ByVal LogFileName As String) As Integer
        Dim result As Integer
        Dim newSubject As Boolean = False
        With Kniha
            ' Both code and name must be empty to stop; a book with only a name continues.
            If .Zkratka = "" And .Nazev = "" Then
                LogToDb(Udalost.ETypUdalosti.ERR_PRE_KNIHY_SYNCHRO, "Pozor - prázdná kniha " & .Zkratka & " - " & .Nazev)
                Exit Function
            End If
            Dim EvidTypKnihyIdHeg As Integer = DejIdHegDleKriter(CLS_PRE_EV_TYPY, FOL_PRE_EV_TYPY, "'" & "PMI" & "'")
            If EvidTypKnihyIdHeg = 0 Then
                LogToDb(Udalost.ETypUdalosti.ERR_PRE_KNIHY_SYNCHRO, "Pozor - nenalezen SV na evidenční typ knihy - reference = PMI")
                Exit Function
            End If

            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

                Dim drK As New DataRecord
                ' A positive IdHeg loads the existing record by number; otherwise the empty record
                ' is saved as a new one, with the same Update action in both cases.
                If Kniha.IdHeg > 0 Then
                    drK = New DataRecord(CLS_PRE_KNIHA, Kniha.IdHeg)
                    result = Kniha.IdHeg
                Else
                    newSubject = True
                End If
                drK.ClassId = CLS_PRE_KNIHA
                drK.FolderId = FOL_PRE_KNIHA
                drK.Name = Kniha.Nazev
                drK.Reference = Kniha.Zkratka
                With drK.Master
                    ' These fixed values are written on every sync, so any change made to them in
                    ' the target record is overwritten.
                    .SetAttribute("konstrukce_variabilni_symbol", 4)
                    .SetAttribute("konstrukce_spec_symbol", 1)
                    .SetAttribute("externi_id", Kniha.Id)
                    .SetAttribute("platnost_od", Kniha.PlatnostOdHeg)
                    .SetAttribute("aktivni_rok", Kniha.Rok)
                    .SetAttribute("pro_externi_agendu", "A")
                    .SetAttribute("pouziva_dph", IIf(Kniha.Dph, "A", "N"))
                    .SetRelation("evidencni_typ", New DataRecord(CLS_PRE_EV_TYPY, EvidTypKnihyIdHeg))
                    .SetAttribute("vymahat", "A")
                    .SetAttribute("generovani_predpisu", 2)
                    ' The overpayment folder constant is passed as the record number of a
                    ' CLS_PORADACE record.
                    .SetRelation("poradac_preplatku", New DataRecord(CLS_PORADACE, FOL_PRE_EV_PREPLATEK))
                    .SetAttribute("sankce", 0)
                    .SetAttribute("vyporadat_bud_predpisy", "N")
                End With

                Dim req2 As New InsertUpdateRequest
                req2.Action = InsertUpdateAction.Update
                req2.Records.Add(drK)
                Try
                    Dim resp As InsertUpdateResponse = req2.Process(_HegConnection.SGC)
                    If Not resp.Records Is Nothing Then
                        With Kniha
                            ' The number comes from the first returned record and is handed, with
                            ' the book's Id, to NastavitCisloSubjektuHeg before the year records
                            ' are built on it.
                            result = resp.Records(0).RecordNumber
                            .NastavitCisloSubjektuHeg(result, .Id)
                            LogToFile(LogFileName, "Green: aktualizována/přidána KNIHA PŘEDPISŮ: " & .Id & " (" & .Nazev & ",kód " & .Zkratka & ") subjekt " & result.ToString, True)
                            LogToDb(Udalost.ETypUdalosti.PRE_KNIHY_SYNCHRO, "Green: aktualizována/přidána KNIHA PŘEDPISŮ: " & .Id & " (" & .Nazev & ", kód " & .Zkratka & ") subjekt " & result.ToString)
                        End With
                    End If
                Catch ex As Exception
                    LogToFile(LogFileName, "!!! Green: chyba při Aktualizaci/přidání KNIHA PŘEDPISŮ: " & Kniha.Id & " (" & Kniha.Nazev & ",kód " & Kniha.Zkratka & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True)
                    LogToDb(Udalost.ETypUdalosti.ERR_PRE_KNIHY_SYNCHRO, "Green: chyba při Aktualizaci/přidání KNIHA PŘEDPISŮ: " & Kniha.Id & " (" & Kniha.Nazev & ", kód " & Kniha.Zkratka & ")" & vbNewLine & ex.ToString)
                    ' For a new book result is still 0 here, so the year step is skipped by
                    ' returning early; an existing book falls through with result = IdHeg.
                    If newSubject Then
                        Return result
                    End If
                End Try
            End Using
        End With

        ' Year records need a valid book number to link to, hence result > 0.
        If Kniha.RokyKnihy.Count > 0 AndAlso result > 0 Then
            Using logon As New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                Dim reqRk As New InsertUpdateRequest
                Dim s As String = ""
                For Each rk As PohKnihaRokyFx In Kniha.RokyKnihy
                    ' Each year is checked by its own query on book, year and folder; only years
                    ' with no existing row, or all years of a newly created book, are queued.
                    Dim existRec As Integer = DejNonSubjektIdHegDleSQL("SELECT cislo_nonsubjektu FROM lcs.PreEvidencniRok WHERE kniha = " & result & " AND rok = " & rk.Rok & " AND cislo_poradace = " & FOL_PRE_KNIHA_ROKY)
                    If newSubject Or existRec = 0 Then
                        Dim drR As New DataRecord
                        drR.ClassId = CLS_PRE_KNIHA_ROKY
                        drR.FolderId = FOL_PRE_KNIHA_ROKY
                        With drR.Master
                            .SetAttribute("je_archivni", IIf(rk.Archivni, "A", "N"))
                            .SetAttribute("rok", rk.Rok)
                            .SetRelation("kniha", New DataRecord(CLS_PRE_KNIHA, result))
                            ' s collects the queued years with a trailing comma, e.g. two years
                            ' give "Y1,Y2,", and is used only in the log text.
                            s &= rk.Rok.ToString & ","
                        End With
                        reqRk.Records.Add(drR)
                    End If
                Next
                ' When every year already exists, no request is sent and the book number is
                ' returned.
                If reqRk.Records.Count = 0 Then
                    Return result
                End If
                ' All missing years go in one Insert request, so a failure affects the whole
                ' batch.
                reqRk.Action = InsertUpdateAction.Insert
                Try
                    Dim respRk As InsertUpdateResponse = reqRk.Process(_HegConnection.SGC)
                    If Not respRk.Records Is Nothing Then
                        With Kniha
                            .NastavitCisloSubjektuHeg(result, .Id)
                            LogToFile(LogFileName, "Green: přidány ROKY KNIHY PŘEDPISŮ: ( roky " & s & ") subjektKniha " & result.ToString, True)
                            LogToDb(Udalost.ETypUdalosti.PRE_EVID_ROKY_KNIHY_SYNCHRO, "Green: přidány ROKY KNIHY PŘEDPISŮ: ( roky " & s & ") subjektKniha " & result.ToString)
                        End With
                    End If
                Catch ex As Exception
                    ' A failed year insert is logged, but the book number is still returned, since
                    ' the book itself was saved.
                    LogToFile(LogFileName, "!!! Green: přidány ROKY KNIHY PŘEDPISŮ: ( roky " & s & ") subjektKniha " & result.ToString & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True)
                    LogToDb(Udalost.ETypUdalosti.ERR_PRE_EVID_ROKY_KNIHY_SYNCHRO, "Green: přidány ROKY KNIHY PŘEDPISŮ: ( roky " & s & ") subjektKniha " & result.ToString & vbNewLine & ex.ToString)
                End Try
            End Using
        End If
        Return result
    End Function


#End Region

End Class
