Imports System.ComponentModel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Protřídění položek grida - viz klíčový komentář v hlavičce třídy <see cref="Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.UctovaUJList"/>
''' </summary>
''' <remarks></remarks>
Public Class RisreObalkaBankaUcetVlastnikList
    Inherits BindingList(Of RisreObalkaBankaUcetVlastnik)

    ''' <summary>
    ''' Stav setřídění
    ''' </summary>
    ''' <remarks></remarks>
    Private _Sorted As Boolean = False

    ''' <summary>
    ''' Směr uspořádání setřídění
    ''' </summary>
    ''' <remarks></remarks>
    Private _SortDirection As ListSortDirection

    ''' <summary>
    ''' Descriptor třídění
    ''' </summary>
    ''' <remarks></remarks>
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Řadit
    ''' </summary>
    ''' <param name="prop">Property</param>
    ''' <param name="direction">Směr</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        ' Sorts the backing List(Of T) in place. If Items is some other IList, nothing is sorted
        ' and the list is marked unsorted, but the Reset event below is still raised.
        Dim itemsList = TryCast(Me.Items, List(Of RisreObalkaBankaUcetVlastnik))

        If (itemsList Is Nothing) = False Then
            _SortDirection = direction
            _SortProperty = prop

            Dim pc As PropertyComparer(Of RisreObalkaBankaUcetVlastnik) = New PropertyComparer(Of RisreObalkaBankaUcetVlastnik)(prop, direction)
            itemsList.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If

        ' Reset makes bound grids reread every row, because the sort moves items without raising a
        ' change event for each item.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Lze třídit
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Je setříděno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return _Sorted
        End Get
    End Property
    ''' <summary>
    ''' Zruš stav setřídění
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub RemoveSortCore()
        ' Only clears the flag; the items keep their current sorted order.
        _Sorted = False
    End Sub
    ''' <summary>
    ''' Směr sortu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    ''' <summary>
    ''' Sort Property
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Uložení nové dávky a jejího identifikačního záznamu do databáze.
    ''' </summary>
    ''' <param name="IdDavkaExt"></param>
    ''' <param name="IdDavkyRisre"></param>
    ''' <param name="TranId"></param>
    ''' <param name="XmlObalka"></param>
    ''' <param name="FinMistoRis"></param>
    ''' <param name="StavZpracovani"></param>
    ''' <param name="OkamzikOcekZpracovani"></param>
    ''' <param name="XmlVysledek"></param>
    ''' <param name="ZO"></param>
    ''' <param name="UJ">Účetní jednotka, pro kterou je obálka vytvářena</param>
    ''' <returns>Jednoznačný identifikátor vložený dávky do tabulky davka</returns>
    ''' <remarks></remarks>
    Shared Function UlozitNovouDavku(IdDavkaExt As String, IdDavkyRisre As String, TranId As String, XmlObalka As String, FinMistoRis As String, StavZpracovani As RisreHlavickaStav.EStavZpracovani, OkamzikOcekZpracovani As Date, XmlVysledek As String, ZO As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba, UJ As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.UcetniJednotka) As Integer
        UlozitNovouDavku = 0

        Const SqlText As String = _
                "INSERT INTO usp_davka_banka_ucet_vlastnik (id_davka, id_davka_ext, ico, fin_misto_ris, tran_id, xml_obalka, id_zodpovedna_osoba, obalka_vytvoreno, id_davky_risre, stav_zpracovani, datum_stavu, okamzik_ocek_zpracovani, xml_vysledek) " + _
                "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' 1) ID								55) id_davka				Key
        ' 2) Id_banka_ucet_vlastnik_ext		28) id_davka_ext			!Is_required je třeba nastavit
        ' 3) ICO								25) ico						!Is_required je třeba nastavit
        ' 4) Fin_misto_RIS					14) fin_misto_ris			!Is_required je třeba nastavit
        ' 5) Tran_ID						36) tran_id
        ' 5_2) hodnota2						11) xml_obalka
        ' 6) Id_zodpovedna_osoba			23) id_zodpovedna_osoba		!známe ZO (prihlasena osoba)  !Is_required je třeba nastavit
        ' 7) Obalka_vytvoreno				9) obalka_vytvoreno			!dnešní datum							!Is_required je třeba nastavit
        ' 8) id_davky_risre				13) id_davky_risre
        ' 9) stav_zpracovani				5) stav_zpracovani			Vytvoření datové obálky
        ' 10) datum_stavu					6) datum_stavu				Vytvoření datové obálky
        ' 11) okamzik_ocek_zpracovani		12) okamzik_ocek_zpracovani
        ' 12) text xml_vysledek				7) xml_vysledek

        Dim DavkaVytvoreno As Date = Now
        ' There is no Try here. A failure in GetNextID or in the insert propagates to the caller,
        ' and no id is returned.
        Dim NovyIdDavka As Integer = 0

        Using DbC As New OleDb.OleDbConnection(Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            DbC.Open()

            'Zjištění nového id_davka
            NovyIdDavka = Fenix.SpolecneKlient.SpojeniDb.GetNextID("usp_davka_banka_ucet_vlastnik", "id_davka", DbC, Nothing)

            'Uložení samotné obálky
            Using DbCmd As New OleDb.OleDbCommand(SqlText, DbC)
                ' OLE DB binds the ? markers by position, not by name, so these parameters must be
                ' added in exactly the column order of the INSERT list. Swapping two lines stores
                ' values in the wrong columns without an error.
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("id_davka", OleDb.OleDbType.Integer)).Value = NovyIdDavka
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("id_davka_ext", OleDb.OleDbType.VarChar)).Value = IdDavkaExt
                ' Val reads only the leading number of the text, so an ICO of "00012345" is stored
                ' as 12345, and text with no leading digits is stored as 0.
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("ico", OleDb.OleDbType.[Decimal])).Value = CDec(Val(UJ.ICO))   '# 2.2.2013 změněno na UJ, protože v ZO v MZDK chybělo IČO (ale je vyplněné ve SpravceRozpoctu)
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("fin_misto_ris", OleDb.OleDbType.VarChar)).Value = FinMistoRis
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("tran_id", OleDb.OleDbType.VarChar)).Value = TranId
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("xml_obalka", OleDb.OleDbType.LongVarChar)).Value = XmlObalka
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("id_zodpovedna_osoba", OleDb.OleDbType.Integer)).Value = ZO.Id
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("obalka_vytvoreno", OleDb.OleDbType.Date)).Value = DavkaVytvoreno
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("id_davky_risre", OleDb.OleDbType.VarChar)).Value = IdDavkyRisre
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("stav_zpracovani", OleDb.OleDbType.SmallInt)).Value = StavZpracovani
                ' obalka_vytvoreno and datum_stavu get the same captured timestamp, so a new batch
                ' starts with its state date equal to its creation time.
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("datum_stavu", OleDb.OleDbType.Date)).Value = DavkaVytvoreno
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("okamzik_ocek_zpracovani", OleDb.OleDbType.Date)).Value = OkamzikOcekZpracovani
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("xml_vysledek", OleDb.OleDbType.LongVarChar)).Value = XmlVysledek

                DbCmd.ExecuteNonQuery()
            End Using

            DbC.Close()
            ' Set only after ExecuteNonQuery succeeds.
            UlozitNovouDavku = NovyIdDavka
        End Using

    End Function
    ''' <summary>
    ''' Returns False on any exception and swallows it. Otherwise it returns True, also when no row
    ''' has this id.
    ''' </summary>
    Friend Shared Function VymazatDavku(IdDavka As Integer) As Boolean
        VymazatDavku = True
        Try
            Const SqlText As String = "DELETE usp_davka_banka_ucet_vlastnik WHERE id_davka = ?"
            'Připojení k databázi
            Using DbC As New OleDb.OleDbConnection(Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
                'Otevření spojení
                DbC.Open()
                'Smazání
                Using DbCmd As New OleDb.OleDbCommand(SqlText, DbC)
                    DbCmd.Parameters.Add(New OleDb.OleDbParameter("id_davka", OleDb.OleDbType.Integer)).Value = IdDavka
                    DbCmd.ExecuteNonQuery()
                End Using
                DbC.Close()
            End Using

        Catch ex As Exception
            VymazatDavku = False
        End Try
    End Function

    ''' <summary>
    ''' Shared metoda načítající ze SQL datbáze seznam obálek banka_ucet_vlastnik
    ''' </summary>
    ''' <param name="Ico">Ičo, ke kterému se mají davky načíst (z tabulkly xxx)</param>
    ''' <param name="StavZpracovani">Vrací pokud je expilicitně zadáno, jinak pokud je zadáno 0, znamená to, že se mají vrátit všechny obálky bez omezení typu zpracovaní.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DejSeznamObalek(Ico As Decimal, Optional ByVal StavZpracovani As RisreHlavickaStav.EStavZpracovani = RisreHlavickaStav.EStavZpracovani.Inicializováno, Optional ByVal DatumVytvoreni As Date = Nothing) As RisreObalkaBankaUcetVlastnikList

        DejSeznamObalek = New RisreObalkaBankaUcetVlastnikList()
        Dim SeznamZodpovednychOsob As New List(Of Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba)
        Dim ZO As Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.ZodpovednaOsoba

        ' The XML columns are selected as empty strings and the items get Nothing in their place,
        ' so listed batches never carry envelope or result XML.
        Dim SqlText As String = _
"SELECT id_davka, id_davka_ext, ico, fin_misto_ris, tran_id, '' AS xml_obalka, id_zodpovedna_osoba, obalka_vytvoreno, id_davky_risre, stav_zpracovani, datum_stavu, okamzik_ocek_zpracovani, '' AS xml_vysledek " &
"FROM usp_davka_banka_ucet_vlastnik "
        SqlText &= "WHERE ico = ?"
        ' Each optional filter is added here and again where the parameters are added below. Both
        ' conditions must stay identical, because the positional ? markers and the parameters must
        ' match in count and order. A StavZpracovani of 0 or a DatumVytvoreni of Nothing
        ' (Date.MinValue) drops that filter.
        If StavZpracovani <> 0 Or DatumVytvoreni <> DateTime.MinValue Then
            SqlText &= " AND "
            ' pokud je expiictně volé zpracovaní zadáno, přidáme to k podmínkam
            If StavZpracovani <> 0 Then
                SqlText &= "stav_zpracovani = ?"
            End If
            If DatumVytvoreni <> DateTime.MinValue Then
                If StavZpracovani <> 0 Then SqlText &= " AND "
                SqlText &= "obalka_vytvoreno >= ? AND obalka_vytvoreno < ?"
            End If
        End If
        ' Newest batches come first; a later grid sort reorders the list only in memory.
        SqlText &= " ORDER BY obalka_vytvoreno DESC"

        ' These indexes follow the SELECT column order and must change together with it.
        Const IdDavka As Integer = 0 '0)
        Const IdDavkaExt As Integer = 1 '1)
        Const ICO_index As Integer = 2 '2)
        Const FinMistoRis As Integer = 3 '3)
        Const TranId As Integer = 4 '4)
        Const XmlObalka As Integer = 5 '5)
        Const IdZodpovednaOsoba As Integer = 6 '6)
        Const ObalkaVytvoreno As Integer = 7 '7)
        Const IdDavkyRisre As Integer = 8 '8)
        Const StavZpracovani_index As Integer = 9 '9)
        Const DatumStavu As Integer = 10 '10)
        Const OkamzikOcekZpracovani As Integer = 11 '11)
        Const XmlVysledek As Integer = 12 '12)

        Using DbC As New OleDb.OleDbConnection(Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            DbC.Open()
            Using DbCmd As New OleDb.OleDbCommand(SqlText, DbC)
                DbCmd.Parameters.Add(New OleDb.OleDbParameter("ico", OleDb.OleDbType.Decimal)).Value = Ico
                If StavZpracovani <> 0 Then
                    DbCmd.Parameters.Add(New OleDb.OleDbParameter("stav_zpracovani", OleDb.OleDbType.SmallInt)).Value = StavZpracovani
                End If
                If DatumVytvoreni <> DateTime.MinValue Then
                    ' bereme jenom datový záznam toho zadaného dne, takže první podmínka je od, druhá $ je k
                    DbCmd.Parameters.Add(New OleDb.OleDbParameter("obalka_vytvoreno", OleDb.OleDbType.Date)).Value = DatumVytvoreni
                    ' The range runs from DatumVytvoreni to just before the same time one day later.
                    ' A date at 00:00 of the 5th matches 00:00 of the 5th up to, not including,
                    ' 00:00 of the 6th.
                    DbCmd.Parameters.Add(New OleDb.OleDbParameter("obalka_vytvoreno1", OleDb.OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DatumVytvoreni)
                End If

                Using dr As OleDb.OleDbDataReader = DbCmd.ExecuteReader()
                    Do While dr.Read()
                        DejSeznamObalek.Add(New RisreObalkaBankaUcetVlastnik(DbVal.ToInt(dr(IdDavka)),
                                                DbVal.ToStr(dr(IdDavkaExt)),
                                                DbVal.ToStr(dr(ICO_index)),
                                                DbVal.ToStr(dr(FinMistoRis)),
                                                DbVal.ToStr(dr(TranId)),
                                                Nothing,
                                                DbVal.ToInt(dr(IdZodpovednaOsoba)),
                                                DbVal.ToDate(dr(ObalkaVytvoreno)),
                                                DbVal.ToStr(dr(IdDavkyRisre)),
                                                DbVal.ToInt(dr(StavZpracovani_index)),
                                                DbVal.ToDate(dr(DatumStavu)),
                                                DbVal.ToDate(dr(OkamzikOcekZpracovani)),
                                                Nothing
                                            )
                                        )
                        'doplnění odpovídající zodpovědné osoby - s optimalizací na učet počtu opakování (neexistuje purger pod)
                        Dim IdZO As Integer = DejSeznamObalek.Item(DejSeznamObalek.Count - 1).IdZodpovednaOsoba
                        ' An id of 0 means the row has no responsible person, and nothing is
                        ' attached.
                        If IdZO <> 0 Then
                            ' The first row with a given id lets the item fetch its person, and
                            ' that person is cached. Later rows with the same id reuse the cached
                            ' object instead of fetching again.
                            ZO = SeznamZodpovednychOsob.Find(Function(itemOsoba) itemOsoba.Id = IdZO)

                            If (ZO Is Nothing) = False Then
                                DejSeznamObalek.Item(DejSeznamObalek.Count - 1).NastavZodpovednouOsobu(ZO)
                            Else
                                ZO = DejSeznamObalek.Item(DejSeznamObalek.Count - 1).DejZodpovednouOsobu()
                                SeznamZodpovednychOsob.Add(ZO)
                            End If
                        End If
                    Loop
                End Using
            End Using
            DbC.Close()
        End Using
    End Function

End Class
