' Reads, filters and updates the uc_risre_stav batch header table and its two detail tables,
' uc_risre_stav_rozpoctu and uc_risre_stav_cerpani, and exposes header rows as a sortable binding
' list for data-bound controls. The shared query methods DejSeznamDavek, DejSeznamRoku,
' DejSeznamIc and DejSeznamIcOSS each open their own OleDb connection from
' ConnectionKeeper.ConnString. The import overloads take a web service response from the WsRisre,
' WsRisre028 or WsRisre031 proxy. Each import runs in a fixed order: it stamps the batch date,
' inserts one detail row per response item (or per amount), then marks the batch as finished.
' VymazDavku removes a batch's detail rows and then its header row.
Imports System.ComponentModel
Imports System.Data.Oledb
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.Risre.Bussines.WsRisre
Imports Syvafen.Fenix.Risre.Bussines.WsRisre028
Imports Syvafen.Fenix.Risre.Bussines.WsRisre031

''' <summary>
''' The instance side only adds sorting to BindingList. All database access is in Shared members, so
''' a caller gets a populated list from DejSeznamDavek rather than by constructing one and filling
''' it.
''' </summary>
Public Class RisreHlavickaStavList
    Inherits BindingList(Of RisreHlavickaStav)

    ''' <summary>
    ''' True only after ApplySortCore has sorted the items. RemoveSortCore and a failed cast in
    ''' ApplySortCore reset it to False.
    ''' </summary>
    Private _Sorted As Boolean = False
    ''' <summary>
    ''' Last requested direction. It is kept even after RemoveSortCore, so SortDirectionCore still
    ''' reports it while IsSortedCore is False.
    ''' </summary>
    Private _SortDirection As ListSortDirection
    ''' <summary>
    ''' Property descriptor used for the last sort, handed to PropertyComparer; like the direction
    ''' it survives RemoveSortCore.
    ''' </summary>
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Sorts in place by reordering the protected Items collection with PropertyComparer. It then
    ''' raises a Reset ListChanged event with index -1 so bound grids reload every row, because
    ''' individual item moves are never reported.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal prop As _
       System.ComponentModel.PropertyDescriptor, _
       ByVal direction As System.ComponentModel.ListSortDirection)
        ' Items is typed as IList, so the cast only succeeds when the backing store is a List(Of
        ' RisreHlavickaStav). If it is not, nothing is reordered, but the Reset event below is
        ' still raised.
        Dim items As List(Of RisreHlavickaStav) = TryCast(Me.Items, List(Of RisreHlavickaStav))
        If items IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim pc As New PropertyComparer(Of RisreHlavickaStav)(prop, direction)
            items.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' vyvolat event ListChanged
        MyBase.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))

    End Sub

    ''' <summary>
    ''' Returning True is what makes BindingList route sort requests from bound controls to
    ''' ApplySortCore; without it the base class would refuse them.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportsSortingCore() _
        As Boolean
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
    ''' Only clears the flag; the items keep the order from the last sort, and no ListChanged event
    ''' is raised.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() _
        As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() _
        As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Writes the status date into datum_stavu of the header row with the given id_davky. A missing
    ''' id updates no rows and raises no error. Any failure is rethrown as a new Exception whose
    ''' message carries the original text, with the original as InnerException.
    ''' </summary>
    Private Shared Sub NastavDatumNacteni(ByVal IdDavka As Integer, ByVal datumStav As DateTime)
        Dim sql As String = "UPDATE uc_risre_stav SET datum_stavu = ? WHERE id_davky = ?"
        Try
            Using DbSpojeni As New OleDbConnection(ConnectionKeeper.ConnString)
                DbSpojeni.Open()
                Using Prikaz As New OleDbCommand(sql, DbSpojeni)
                    ' OleDb binds ? placeholders strictly by position, not by parameter name. The
                    ' date must therefore be added before the id, in the same order as the SET and
                    ' WHERE placeholders.
                    Prikaz.Parameters.Add(New OleDbParameter("uc_risre_stav", OleDbType.Date)).Value = datumStav
                    Prikaz.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdDavka
                    Prikaz.ExecuteNonQuery()
                End Using
                DbSpojeni.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("Při nastavování datumu načtení dávky nastala chyba: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets stav_zpracovani for one batch header. It follows the same connection-per-call and
    ''' exception-wrapping pattern as NastavDatumNacteni, and the import methods call it as their
    ''' final step.
    ''' </summary>
    Private Shared Sub NastavStavDavky(ByVal IdDavka As Integer, ByVal stavZpracovani As RisreHlavickaStav.EStavZpracovani)
        Dim sql As String = "UPDATE uc_risre_stav SET stav_zpracovani = ? WHERE id_davky = ?"
        Try
            Using DbSpojeni As New OleDbConnection(ConnectionKeeper.ConnString)
                DbSpojeni.Open()
                Using Prikaz As New OleDbCommand(sql, DbSpojeni)
                    ' The enum is stored as its numeric value in a SmallInt column. DejSeznamDavek
                    ' reads it back with CType, so the enum's numeric values must stay stable.
                    Prikaz.Parameters.Add(New OleDbParameter("stav_zpracovani", OleDbType.SmallInt)).Value = CShort(stavZpracovani)
                    Prikaz.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdDavka
                    Prikaz.ExecuteNonQuery()
                End Using
                DbSpojeni.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("Při nastavování stavu dávky nastala chyba: " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Returns header rows for one year and one Ico, newest first by okamzik_vytvoreni. Optional
    ''' filters are applied for a name substring, a batch type and a processing state. DavkaObsahuje
    ''' must not be Nothing, because its Length is read directly; an empty string disables the name
    ''' filter.
    ''' </summary>
    Public Shared Function DejSeznamDavek(ByVal Rok As Int16, ByVal Ico As Decimal, ByVal DavkaObsahuje As String,
                                          ByVal typDavky As Bussines.RisreHlavickaStav.ETypDavkyFiltr,
                                          ByVal stavZpracovani As Bussines.RisreHlavickaStav.EStavZpracovaniFiltr) As RisreHlavickaStavList
        Dim vysledek As New RisreHlavickaStavList
        Dim sql As String = "SELECT id_davky, rok, ico, nazev_davky, datum_stavu, fin_misto_ris, " & _
                             "typ_davky, stav_zpracovani, id_davky_risre, " & _
                             " okamzik_ocek_zpracovani, okamzik_vytvoreni " & _
                             "FROM uc_risre_stav WHERE rok = ? AND ico = ?"

        ' Only this filter uses a placeholder. It is appended after the rok and ico placeholders,
        ' so its parameter must be added third, as it is below.
        If DavkaObsahuje.Length > 0 Then sql &= " AND nazev_davky LIKE ?"
        ' A filter value of 0 means no type restriction. Otherwise the numeric enum value is
        ' written straight into the SQL; for example, a filter whose value is 2 appends " AND
        ' typ_davky = 2". This needs no parameter, so parameter positions are unaffected.
        If typDavky <> 0 Then sql &= " AND typ_davky = " & CShort(typDavky).ToString
        ' The _Všechny_ member switches the state filter off. Any other member is inlined by its
        ' numeric value, the same way as the type filter.
        If stavZpracovani <> RisreHlavickaStav.EStavZpracovaniFiltr._Všechny_ Then sql &= " AND stav_zpracovani = " & CShort(stavZpracovani).ToString
        ' Ordering is applied on the server. The list still reports IsSortedCore False until a
        ' bound control requests a sort.
        sql &= " ORDER BY okamzik_vytvoreni DESC"

        Using DbSpojeni As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            DbSpojeni.Open()
            Using Prikaz As New OleDbCommand(sql, DbSpojeni)
                Prikaz.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                ' The value is wrapped in % on both sides, so "ab" matches any nazev_davky
                ' containing "ab". Any % or _ typed by the user keeps its LIKE wildcard meaning.
                If DavkaObsahuje.Length > 0 Then Prikaz.Parameters.Add(New OleDbParameter("nazev_davky", OleDbType.VarChar)).Value = "%" & DavkaObsahuje & "%"
                Using Data As OleDbDataReader = Prikaz.ExecuteReader
                    With Data
                        While .Read
                            ' Columns are read by ordinal in the SELECT order. Columns 6 and 7 are
                            ' cast straight to enums with CType, so a NULL in either would fail
                            ' here. The two timestamp columns go through DbVal.ToNullDate, unlike
                            ' datum_stavu, which uses DbVal.ToDate.
                            vysledek.Add(New RisreHlavickaStav(CInt(.Item(0)), DbVal.ToShort(.Item(1)), DbVal.ToStr(.Item(2)),
                                                               DbVal.ToStr(.Item(3)), DbVal.ToDate(.Item(4)),
                                                               DbVal.ToStr(.Item(5)),
                                                               CType(.Item(6), bussines.RisreHlavickaStav.ETypDavky),
                                                               CType(.Item(7), bussines.RisreHlavickaStav.EStavZpracovani),
                                                               DbVal.ToStr(.Item(8)),
                                                               DbVal.ToNullDate(.Item(9)), DbVal.ToNullDate(.Item(10))))
                        End While
                    End With
                End Using
            End Using
            DbSpojeni.Close()
        End Using
        Return vysledek
    End Function

    ''' <summary>
    ''' Lists the distinct years present in uc_risre_stav in ascending order, then appends the
    ''' current year if it is missing. An empty table therefore yields a single entry. If the table
    ''' already holds a later year, the appended current year ends up last and breaks the ascending
    ''' order.
    ''' </summary>
    Public Shared Function DejSeznamRoku() As List(Of Int16)
        Dim vysledek As New List(Of Int16)
        Dim sql As String = "SELECT DISTINCT rok FROM uc_risre_stav ORDER BY rok"

        Using DbSpojeni As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            DbSpojeni.Open()
            Using Prikaz As New OleDbCommand(sql, DbSpojeni)
                Using Data As OleDbDataReader = Prikaz.ExecuteReader
                    With Data
                        While .Read
                            vysledek.Add(DbVal.ToShort(.Item(0)))
                        End While
                    End With
                End Using
            End Using
            DbSpojeni.Close()
        End Using
        ' Pokud zde ještě není, tak přidáme aktuální rok!
        If Not vysledek.Contains(CShort(Now.Year)) Then vysledek.Add(CShort(Now.Year))
        Return vysledek
    End Function

    ''' <summary>
    ''' Returns "ico - naz_org" strings from the majitel table, ordered by naz_org. When
    ''' UcetniJednotkaList.SeznamLicencovanychIcoZaUCV is Nothing, every majitel row is returned;
    ''' otherwise only rows whose ico is in that array.
    ''' </summary>
    Public Shared Function DejSeznamIc() As List(Of String)
        Dim vysledek As New List(Of String)

        Dim sql As String = "SELECT ico, naz_org FROM majitel"

        ' Z tabulky Majitel, takové ICO, které má svazek uživatele!
        Using DbSpojeni As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            DbSpojeni.Open()
            Using prikaz As New OleDbCommand
                ' Builds one ? placeholder per array entry, because OleDb cannot bind a whole list
                ' to a single parameter.
                If UcetniJednotkaList.SeznamLicencovanychIcoZaUCV IsNot Nothing Then
                    sql = sql & " WHERE ico IN("
                    For iIco As Int32 = 0 To UcetniJednotkaList.SeznamLicencovanychIcoZaUCV.Length - 1
                        sql = sql & "?, "
                        ' Val parses the leading numeric part of each string, and CDec converts it
                        ' to match the Decimal ico column. An entry with no leading digits becomes
                        ' 0 and simply matches nothing.
                        prikaz.Parameters.Add(New OleDbParameter("majitel_ico_" & iIco.ToString, OleDbType.Decimal)).Value = CDec(Val(UcetniJednotkaList.SeznamLicencovanychIcoZaUCV(iIco)))
                    Next
                    ' Removes the trailing ", " left by the loop and closes the list. With three
                    ' entries the clause becomes " WHERE ico IN(?, ?, ?)".
                    sql = Left(sql, sql.Length - 2) & ")"
                End If
                sql = sql & " ORDER BY naz_org"
                prikaz.CommandText = sql
                prikaz.Connection = DbSpojeni

                Using Data As OleDbDataReader = prikaz.ExecuteReader
                    With Data
                        While .Read
                            ' Both values pass through DbVal.ToStr before concatenation; callers
                            ' that need the number split the text on " - ".
                            vysledek.Add(DbVal.ToStr(.Item(0)) & " - " & DbVal.ToStr(.Item(1)))
                        End While
                    End With
                End Using
            End Using
            DbSpojeni.Close()
        End Using
        Return vysledek
    End Function

    ''' <summary>
    ''' Works like DejSeznamIc, but joins uc_majitel and keeps only rows with typ_org 'R' and rizeni
    ''' 'C' for the given year. The result has no ORDER BY, so its order is whatever the database
    ''' returns.
    ''' </summary>
    Public Shared Function DejSeznamIcOSS(ByVal rok As Int32) As List(Of String)
        Dim vysledek As New List(Of String)

        Dim sql As String = "SELECT m.ico, m.naz_org " &
                            "FROM majitel m INNER JOIN uc_majitel u ON (m.ico = u.ico) " &
                            "WHERE u.typ_org = 'R' AND u.rizeni = 'C' AND u.rok = ?"

        ' Z tabulky Majitel, takové ICO, které má svazek uživatele!
        Using DbSpojeni As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            DbSpojeni.Open()
            Using prikaz As New OleDbCommand
                ' The year placeholder comes before the optional IN list in the SQL text, so it
                ' must be the first parameter added, ahead of the loop.
                prikaz.Parameters.Add(New OleDbParameter("rok", OleDbType.Integer)).Value = rok
                ' The extra IN clause is appended with AND because the base query already has a
                ' WHERE. The list is built and trimmed the same way as in DejSeznamIc.
                If UcetniJednotkaList.SeznamLicencovanychIcoZaUCV IsNot Nothing Then
                    sql = sql & " AND m.ico IN("
                    For iIco As Int32 = 0 To UcetniJednotkaList.SeznamLicencovanychIcoZaUCV.Length - 1
                        sql = sql & "?, "
                        prikaz.Parameters.Add(New OleDbParameter("majitel_ico_" & iIco.ToString, OleDbType.Decimal)).Value = CDec(Val(UcetniJednotkaList.SeznamLicencovanychIcoZaUCV(iIco)))
                    Next
                    sql = Left(sql, sql.Length - 2) & ")"
                End If
                prikaz.CommandText = sql
                prikaz.Connection = DbSpojeni

                Using Data As OleDbDataReader = prikaz.ExecuteReader
                    With Data
                        While .Read
                            vysledek.Add(DbVal.ToStr(.Item(0)) & " - " & DbVal.ToStr(.Item(1)))
                        End While
                    End With
                End Using
            End Using
            DbSpojeni.Close()
        End Using
        Return vysledek
    End Function
#Region "Metody vkládání načtených dávek RIS"
    ''' <summary>
    ''' Imports a budget status response from the WsRisre proxy into batch IdHlavicka. A Nothing
    ''' response leaves the database untouched. The WsRisre028 and WsRisre031 overloads below run
    ''' the identical sequence on their own proxy types.
    ''' </summary>
    Friend Shared Function UlozStavyRozpoctu(ByVal IdHlavicka As Integer, ByVal IdDavkaRisre As String,
                                             ByVal stav As WsRisre.RozpocetStavOdpovedType) As Boolean
        Dim rStav As RisreRozpocetStav = Nothing

        If stav IsNot Nothing Then
            ' The header date is written before any detail rows. If a later insert throws, the
            ' date stays set while the state is not yet changed to finished.
            NastavDatumNacteni(IdHlavicka, stav.StavDatum.Value)
            ' Each element of RozpocetStav becomes exactly one uc_risre_stav_rozpoctu row. An
            ' empty array inserts nothing but still marks the batch as finished.
            For i As Int32 = 0 To stav.RozpocetStav.Length - 1
                With stav.RozpocetStav(i)
                    rStav = New RisreRozpocetStav(IdHlavicka, _
                        .MistoFinancni.Value, _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Zdroj), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Paragraf), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.PolozkaRozpoctova), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.StrukturaPrijmovaVydajova), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.EdsSmvsAkce), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Ucel), _
                        .RozpocetSchvaleny.Value, .RozpocetPoZmenach.Value, .RozpocetKonecny.Value)
                End With

                ' Each row is inserted on its own connection with no shared transaction. A failure
                ' partway through therefore keeps the rows already inserted, and the wrapped
                ' exception propagates out of this method.
                ulozStavRozpoctu(IdHlavicka, rStav)
            Next
            ' The batch is marked Ukončeno_zpracování only after every row was inserted without an
            ' exception.
            NastavStavDavky(IdHlavicka, RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
        End If
    End Function
    ''' <summary>
    ''' Same steps as the WsRisre overload; only the proxy namespace of the response type differs.
    ''' </summary>
    Friend Shared Function UlozStavyRozpoctu(ByVal IdHlavicka As Integer, ByVal IdDavkaRisre As String,
                                             ByVal stav As WsRisre028.RozpocetStavOdpovedType) As Boolean
        Dim rStav As RisreRozpocetStav = Nothing

        If stav IsNot Nothing Then
            NastavDatumNacteni(IdHlavicka, stav.StavDatum.Value)
            For i As Int32 = 0 To stav.RozpocetStav.Length - 1
                With stav.RozpocetStav(i)
                    rStav = New RisreRozpocetStav(IdHlavicka, _
                        .MistoFinancni.Value, _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Zdroj), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Paragraf), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.PolozkaRozpoctova), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.StrukturaPrijmovaVydajova), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.EdsSmvsAkce), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Ucel), _
                        .RozpocetSchvaleny.Value, .RozpocetPoZmenach.Value, .RozpocetKonecny.Value)
                End With

                ulozStavRozpoctu(IdHlavicka, rStav)
            Next
            NastavStavDavky(IdHlavicka, RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
        End If
    End Function
    ''' <summary>
    ''' Same steps again for the WsRisre031 response type.
    ''' </summary>
    Friend Shared Function UlozStavyRozpoctu(ByVal IdHlavicka As Integer, ByVal IdDavkaRisre As String,
                                             ByVal stav As WsRisre031.RozpocetStavOdpovedType) As Boolean
        Dim rStav As RisreRozpocetStav = Nothing

        If stav IsNot Nothing Then
            NastavDatumNacteni(IdHlavicka, stav.StavDatum.Value)
            For i As Int32 = 0 To stav.RozpocetStav.Length - 1
                With stav.RozpocetStav(i)
                    rStav = New RisreRozpocetStav(IdHlavicka, _
                        .MistoFinancni.Value, _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Zdroj), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Paragraf), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.PolozkaRozpoctova), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.StrukturaPrijmovaVydajova), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.EdsSmvsAkce), _
                        UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Ucel), _
                        .RozpocetSchvaleny.Value, .RozpocetPoZmenach.Value, .RozpocetKonecny.Value)
                End With

                ulozStavRozpoctu(IdHlavicka, rStav)
            Next
            NastavStavDavky(IdHlavicka, RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
        End If
    End Function

    ''' <summary>
    ''' Inserts one uc_risre_stav_rozpoctu row on a fresh connection. A Nothing rStav is skipped.
    ''' The result is True whenever no exception is thrown, because vysledek is never changed, and
    ''' insert errors are rethrown wrapped in a new Exception.
    ''' </summary>
    Private Shared Function ulozStavRozpoctu(ByVal IdHlavicka As Integer, ByVal rStav As RisreRozpocetStav) As Boolean
        Dim vysledek As Boolean = True

        If rStav IsNot Nothing Then
            Dim sql As String = "INSERT INTO uc_risre_stav_rozpoctu (id_davky, fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris,"
            sql &= "  pvs_ris, eds_ris, ucel_ris, rozpocet_schvaleny, rozpocet_po_zmenach, rozpocet_konecny) "
            sql &= " VALUES(?,?,?,?,?,  ?,?,?,?,?,?)"

            Try
                Using DbSpojeni As New OleDbConnection(ConnectionKeeper.ConnString)
                    DbSpojeni.Open()
                    With rStav
                        Using Prikaz As New OleDbCommand(sql, DbSpojeni)
                            ' The eleven parameters must be added in the same order as the column
                            ' list in the INSERT, since OleDb maps them to the ? placeholders by
                            ' position only.
                            Prikaz.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdHlavicka
                            Prikaz.Parameters.Add(New OleDbParameter("fin_misto_ris", OleDbType.VarChar)).Value = .FinMistoRis
                            Prikaz.Parameters.Add(New OleDbParameter("zdroj_ris", OleDbType.VarChar)).Value = .Zdroj
                            Prikaz.Parameters.Add(New OleDbParameter("paragraf_ris", OleDbType.VarChar)).Value = .Paragraf
                            Prikaz.Parameters.Add(New OleDbParameter("polozka_ris", OleDbType.VarChar)).Value = .Polozka
                            Prikaz.Parameters.Add(New OleDbParameter("pvs_ris", OleDbType.VarChar)).Value = .Pvs
                            Prikaz.Parameters.Add(New OleDbParameter("eds_ris", OleDbType.VarChar)).Value = .Eds
                            Prikaz.Parameters.Add(New OleDbParameter("ucel_ris", OleDbType.VarChar)).Value = .Ucel
                            Prikaz.Parameters.Add(New OleDbParameter("rozpocet_schvaleny", OleDbType.Decimal)).Value = .Schvaleny
                            Prikaz.Parameters.Add(New OleDbParameter("rozpocet_po_zmenach", OleDbType.Decimal)).Value = .PoZmenach
                            Prikaz.Parameters.Add(New OleDbParameter("rozpocet_konecny", OleDbType.Decimal)).Value = .Konecny
                            Prikaz.ExecuteNonQuery()
                        End Using
                    End With
                    DbSpojeni.Close()
                End Using
            Catch ex As Exception
                Throw New Exception("Při ukládání dávky stavu rozpočtu nastala chyba: " & ex.Message, ex)
            End Try
        End If

        Return vysledek
    End Function


    ''' <summary>
    ''' Imports a budget drawing status response from the WsRisre proxy. It differs from
    ''' UlozStavyRozpoctu in producing one row per amount rather than one per item. The date-first,
    ''' state-last order and the partial-failure behaviour are the same.
    ''' </summary>
    Friend Shared Function UlozStavyCerpaniRozpoctu(ByVal IdHlavicka As Integer, ByVal IdDavkaRisre As String,
                                                    ByVal stav As WsRisre.RozpocetCerpaniStavOdpovedType) As Boolean
        Dim rStav As RisreCerpaniStav = Nothing

        If stav IsNot Nothing Then
            NastavDatumNacteni(IdHlavicka, stav.StavDatum.Value)
            For i As Int32 = 0 To stav.RozpocetCerpaniStav.Length - 1
                With stav.RozpocetCerpaniStav(i)
                    ' An item carrying three Castka entries yields three rows that share all
                    ' classification fields and differ only in amount and value type. An item with
                    ' an empty Castka array yields no rows.
                    For c As Int32 = 0 To .Castka.Length - 1
                        ' hodnotaTyp goes through Val before the enum cast. Leading numeric text
                        ' such as "2" becomes 2, and text with no leading digits becomes 0.
                        rStav = New RisreCerpaniStav(IdHlavicka, .MistoFinancni.Value, _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Zdroj), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Paragraf), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.PolozkaRozpoctova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.StrukturaPrijmovaVydajova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.EdsSmvsAkce), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Ucel), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.JednotkaZaznamova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.JednotkaUzemni), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.ZnakUcelovy), _
                            .Castka(c).Value, CType(Val(.Castka(c).hodnotaTyp), RisreCerpaniStav.EtypHodnoty))

                        ulozStavCerpaniRozpoctu(IdHlavicka, rStav)
                    Next
                End With
            Next
            ' Reached only when every amount row was inserted; any exception from
            ' ulozStavCerpaniRozpoctu skips this state change.
            NastavStavDavky(IdHlavicka, RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
        End If
    End Function
    ''' <summary>
    ''' Same per-amount import for the WsRisre028 response type.
    ''' </summary>
    Friend Shared Function UlozStavyCerpaniRozpoctu(ByVal IdHlavicka As Integer, ByVal IdDavkaRisre As String,
                                                    ByVal stav As WsRisre028.RozpocetCerpaniStavOdpovedType) As Boolean
        Dim rStav As RisreCerpaniStav = Nothing

        If stav IsNot Nothing Then
            NastavDatumNacteni(IdHlavicka, stav.StavDatum.Value)
            For i As Int32 = 0 To stav.RozpocetCerpaniStav.Length - 1
                With stav.RozpocetCerpaniStav(i)
                    For c As Int32 = 0 To .Castka.Length - 1
                        rStav = New RisreCerpaniStav(IdHlavicka, .MistoFinancni.Value, _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Zdroj), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Paragraf), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.PolozkaRozpoctova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.StrukturaPrijmovaVydajova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.EdsSmvsAkce), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Ucel), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.JednotkaZaznamova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.JednotkaUzemni), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.ZnakUcelovy), _
                            .Castka(c).Value, CType(Val(.Castka(c).hodnotaTyp), RisreCerpaniStav.EtypHodnoty))

                        ulozStavCerpaniRozpoctu(IdHlavicka, rStav)
                    Next
                End With
            Next
            NastavStavDavky(IdHlavicka, RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
        End If
    End Function
    ''' <summary>
    ''' Same per-amount import for the WsRisre031 response type.
    ''' </summary>
    Friend Shared Function UlozStavyCerpaniRozpoctu(ByVal IdHlavicka As Integer, ByVal IdDavkaRisre As String,
                                                    ByVal stav As WsRisre031.RozpocetCerpaniStavOdpovedType) As Boolean
        Dim rStav As RisreCerpaniStav = Nothing

        If stav IsNot Nothing Then
            NastavDatumNacteni(IdHlavicka, stav.StavDatum.Value)
            For i As Int32 = 0 To stav.RozpocetCerpaniStav.Length - 1
                With stav.RozpocetCerpaniStav(i)
                    For c As Int32 = 0 To .Castka.Length - 1
                        rStav = New RisreCerpaniStav(IdHlavicka, .MistoFinancni.Value, _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Zdroj), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Paragraf), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.PolozkaRozpoctova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.StrukturaPrijmovaVydajova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.EdsSmvsAkce), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.Ucel), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.JednotkaZaznamova), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.JednotkaUzemni), _
                            UcetnictviStatuPrenosy.Bussines.DbFunkceB.NaStringValue(.ZnakUcelovy), _
                            .Castka(c).Value, CType(Val(.Castka(c).hodnotaTyp), RisreCerpaniStav.EtypHodnoty))

                        ulozStavCerpaniRozpoctu(IdHlavicka, rStav)
                    Next
                End With
            Next
            NastavStavDavky(IdHlavicka, RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
        End If
    End Function

    ''' <summary>
    ''' Inserts one uc_risre_stav_cerpani row with thirteen positional parameters in column-list
    ''' order. As with ulozStavRozpoctu, a Nothing row is skipped, True is returned whenever nothing
    ''' throws, and errors are rethrown wrapped.
    ''' </summary>
    Private Shared Function ulozStavCerpaniRozpoctu(ByVal IdHlavicka As Integer, ByVal rStav As RisreCerpaniStav) As Boolean
        Dim vysledek As Boolean = True

        If rStav IsNot Nothing Then
            Dim sql As String = "INSERT INTO uc_risre_stav_cerpani (id_davky, fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris, pvs_ris, eds_ris, "
            sql &= "  ucel_ris, zazp_ris, uzem_jednotka_ris, uz_ris, castka_cerpani, typ_hodnoty) "
            sql &= " VALUES(?,?,?,?,?,?,?,  ?,?,?,?,?,?)"

            Try
                Using DbSpojeni As New OleDbConnection(ConnectionKeeper.ConnString)
                    DbSpojeni.Open()
                    With rStav
                        Using Prikaz As New OleDbCommand(sql, DbSpojeni)
                            Prikaz.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdHlavicka
                            Prikaz.Parameters.Add(New OleDbParameter("fin_misto_ris", OleDbType.VarChar)).Value = .FinMistoRis
                            Prikaz.Parameters.Add(New OleDbParameter("zdroj_ris", OleDbType.VarChar)).Value = .Zdroj
                            Prikaz.Parameters.Add(New OleDbParameter("paragraf_ris", OleDbType.VarChar)).Value = .Paragraf
                            Prikaz.Parameters.Add(New OleDbParameter("polozka_ris", OleDbType.VarChar)).Value = .Polozka
                            Prikaz.Parameters.Add(New OleDbParameter("pvs_ris", OleDbType.VarChar)).Value = .Pvs
                            Prikaz.Parameters.Add(New OleDbParameter("eds_ris", OleDbType.VarChar)).Value = .Eds
                            Prikaz.Parameters.Add(New OleDbParameter("ucel_ris", OleDbType.VarChar)).Value = .Ucel
                            Prikaz.Parameters.Add(New OleDbParameter("zazp_ris", OleDbType.VarChar)).Value = .Zazp
                            Prikaz.Parameters.Add(New OleDbParameter("uzem_jednotka_ris", OleDbType.VarChar)).Value = .UzemJednotka
                            Prikaz.Parameters.Add(New OleDbParameter("uz_ris", OleDbType.VarChar)).Value = .Uz
                            Prikaz.Parameters.Add(New OleDbParameter("castka_cerpani", OleDbType.Decimal)).Value = .CastkaCerpani
                            Prikaz.Parameters.Add(New OleDbParameter("typ_hodnoty", OleDbType.Decimal)).Value = .TypHodnoty
                            Prikaz.ExecuteNonQuery()
                        End Using
                    End With
                    DbSpojeni.Close()
                End Using
            Catch ex As Exception
                Throw New Exception("Při ukládání dávky stavu rozpočtu nastala chyba: " & ex.Message, ex)
            End Try
        End If

        Return vysledek
    End Function


#End Region

#Region "Smazání dávky"

    ''' <summary>
    ''' Checks for a batch name in uc_risre_stav by delegating the lookup to
    ''' SpojeniDb.ExistujeVTabulceHodnota on the nazev_davky column.
    ''' </summary>
    Public Shared Function ExistujeNazevDavky(ByVal nazevDavky As String) As Boolean
        Return SpojeniDb.ExistujeVTabulceHodnota("uc_risre_stav", "nazev_davky", nazevDavky)
    End Function

    ''' <summary>
    ''' Deletes one batch: drawing detail rows first, then budget detail rows, then the header. The
    ''' detail rows are removed before the header row they are keyed to by id_davky. Returns False
    ''' instead of throwing on any failure.
    ''' </summary>
    Public Shared Function VymazDavku(ByVal IdDavka As Integer) As Boolean
        Dim vysledek As Boolean = True

        Dim sqlCerpani As String = "DELETE uc_risre_stav_cerpani WHERE id_davky = ?"

        Try
            Using DbSpojeni As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                DbSpojeni.Open()
                ' One command object runs all three statements. Only CommandText changes, and the
                ' single id_davky parameter stays bound, which works because each statement has
                ' exactly one placeholder.
                Using Prikaz As New OleDbCommand(sqlCerpani, DbSpojeni)
                    Prikaz.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdDavka
                    Prikaz.ExecuteNonQuery()
                    Prikaz.CommandText = "DELETE uc_risre_stav_rozpoctu WHERE id_davky = ?"
                    Prikaz.ExecuteNonQuery()
                    Prikaz.CommandText = "DELETE uc_risre_stav WHERE id_davky = ?"
                    Prikaz.ExecuteNonQuery()
                End Using
                DbSpojeni.Close()
            End Using
        Catch ex As Exception
            ' The exception is discarded, so callers see only False. There is no transaction, so
            ' statements that ran before the failure stay applied.
            vysledek = False
        End Try
        Return vysledek
    End Function
#End Region

End Class
