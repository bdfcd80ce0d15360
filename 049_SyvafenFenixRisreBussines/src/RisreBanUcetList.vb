' Holds a sortable, searchable list of bank account records that can be filled in two ways: from
' the usp_risre_ban_ucty view for one Ico, or from the stored envelope of a batch. It can also
' turn its items back into outgoing batch messages. For a batch, DejSeznamBanUctu reads the items
' that were sent, and if a result exists, ZpracujVysledek pairs each result entry with an account
' by matching Cislo and returns copies carrying the processing messages.
' DejVysledekPodleStavuZpracovani then filters those copies by their worst message type. Every
' lookup by Cislo goes through Find and FindCore, which scan the items in order using reflection.
' The companion classes hold one result message each and a sortable list of them.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class RisreBanUcetList
    Inherits System.ComponentModel.BindingList(Of RisreBanUcet)
    ''' <summary>
    ''' Reported through IsSortedCore. Only a successful ApplySortCore sets it, and RemoveSortCore
    ''' clears it.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As System.ComponentModel.ListSortDirection
    Private _SortProperty As System.ComponentModel.PropertyDescriptor
    ''' <summary>
    ''' Stays Nothing for lists loaded by Ico and for lists built by ZpracujVysledek or
    ''' DejVysledekPodleStavuZpracovani, until a caller assigns it.
    ''' </summary>
    Private _UlozenaObalka As RisreObalkaBankaUcetVlastnik
    ''' <summary>
    ''' NaplnDavkaSeznamPolozkaBankaUcetVlastnik reads birth dates back by character position (1-4,
    ''' 6-7, 9-10), so this layout and that parsing must change together.
    ''' </summary>
    Private Const DATUM_FORMAT_ISO = "yyyy-MM-dd"

    Public ReadOnly Property JeUlozenaObalka As Boolean
        Get
            If _UlozenaObalka Is Nothing Then
                Return False
            End If
            Return True
        End Get
    End Property

    Public Property UlozenaObalka As RisreObalkaBankaUcetVlastnik
        Get
            Return _UlozenaObalka
        End Get
        Set(value As RisreObalkaBankaUcetVlastnik)
            _UlozenaObalka = value
        End Set
    End Property

    Protected Overrides Sub ApplySortCore(prop As System.ComponentModel.PropertyDescriptor, direction As System.ComponentModel.ListSortDirection)
        ' The cast lets Sort reorder the backing list in place. If Items is not a List, nothing is
        ' sorted and _Sorted ends up False.
        Dim itemList As List(Of RisreBanUcet) = TryCast(Me.Items, List(Of RisreBanUcet))
        If itemList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop

            Dim comparer = New PropertyComparer(Of RisreBanUcet)(prop, direction)
            itemList.Sort(comparer)

            _Sorted = True
        Else
            _Sorted = False
        End If
        ' Reset is raised in both branches so that bound controls re-read the whole list.
        Me.OnListChanged(New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, -1))
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    Protected Overrides Sub RemoveSortCore()
        ' Only the flag is cleared. The items keep their sorted order because the original order
        ' is never stored.
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Reads 14 columns per row but builds 15 strings, because the birth date column (index 12)
    ''' expands into the ISO date plus a grid mask. Items are numbered 1, 2, 3 and so on in reader
    ''' order.
    ''' </summary>
    Public Shared Function DejSeznamBanUctu(Ico As Decimal) As RisreBanUcetList
        Dim result As New RisreBanUcetList()


        Dim sql As String = "SELECT financni_misto, bu_stat, bu_kod, bu_cislo, bu_iban, vlastnik_typ, vlastnik_ico, vlastnik_dic, vlastnik_nazev, vlastnik_nepodnikajici, vlastnik_jmeno, vlastnik_prijmeni, vlastnik_datum_nar, vlastnik_typ_osoby FROM usp_risre_ban_ucty WHERE ico = ?"

        Using cnDb As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            cnDb.Open()
            Using cm As New OleDb.OleDbCommand(sql, cnDb)
                ' OleDb binds ? placeholders by position, so "ico" serves only as a label.
                cm.Parameters.Add(New OleDb.OleDbParameter("ico", OleDb.OleDbType.Decimal)).Value = Ico

                Using dr As OleDb.OleDbDataReader = cm.ExecuteReader
                    With dr
                        While .Read
                            Dim lstHodnoty As New List(Of String)
                            Dim cislo As Integer

                            ' Columns 0-13 follow the SELECT order, and every branch below keeps
                            ' lstHodnoty aligned with the constructor arguments.
                            For pomI As Integer = 0 To 13
                                If .Item(pomI) Is DBNull.Value Then
                                    lstHodnoty.Add(String.Empty)
                                    ' A null birth date still adds a second empty entry, so the
                                    ' two values after it stay at indexes 13 and 14.
                                    If pomI = 12 Then lstHodnoty.Add(String.Empty)
                                Else
                                    Select Case pomI
                                        Case 9
                                            ' Turns column 9 into a flag: "0" gives "N" and any
                                            ' other non-null value, such as "1", gives "A". A null
                                            ' value gives an empty string from the branch above
                                            ' instead.
                                            If DbVal.ToStr(.Item(pomI)) = "0" Then
                                                lstHodnoty.Add("N")
                                            Else
                                                lstHodnoty.Add("A")
                                            End If
                                        Case 12
                                            ' A stored birth date comes out as yyyy-MM-dd text and
                                            ' is followed by the fixed mask "##.##.####".
                                            lstHodnoty.Add(DbVal.ToDate(.Item(pomI)).ToString(DATUM_FORMAT_ISO))
                                            lstHodnoty.Add("##.##.####")
                                        Case Else

                                            ' Trim removes the padding that fixed-width columns
                                            ' return.
                                            lstHodnoty.Add(Trim(DbVal.ToStr(.Item(pomI))))
                                    End Select
                                End If
                            Next

                            ' Cislo is the item's 1-based position when it is added, so the third
                            ' row gets 3. FindItemByCislo and ZpracujVysledek later look items up
                            ' by this key.
                            cislo = result.Count + 1
                            result.Add(New RisreBanUcet(cislo, lstHodnoty(0), lstHodnoty(1), lstHodnoty(2), lstHodnoty(3), lstHodnoty(4), lstHodnoty(5), lstHodnoty(6), lstHodnoty(7), lstHodnoty(8), lstHodnoty(9), lstHodnoty(10), lstHodnoty(11), lstHodnoty(12), lstHodnoty(13), lstHodnoty(14)))

                        End While
                    End With
                End Using
            End Using
            cnDb.Close()
        End Using

        ' A list read from the database carries no envelope, so JeUlozenaObalka returns False.
        result.UlozenaObalka = Nothing
        Return result
    End Function


    ''' <summary>
    ''' Rebuilds the list from the batch's stored envelope. If the envelope also holds a result, the
    ''' list is replaced by the result-annotated copies from ZpracujVysledek. Any exception,
    ''' including a failed cast, returns Nothing rather than a partly filled list.
    ''' </summary>
    Public Shared Function DejSeznamBanUctu(IdDavka As Integer) As RisreBanUcetList
        Dim result As New RisreBanUcetList
        Dim BuStat As String
        Dim BuKod As String
        Dim BuCislo As String
        Dim BuIban As String
        Dim VlastnikTyp As String
        Dim VlastnikIco As String
        Dim VlastnikDic As String
        Dim VlastnikNazev As String
        Dim VlastnikNepodnikajici As String
        Dim VlastnikJmeno As String
        Dim VlastnikPrijmeni As String
        Dim VlastnikDatumNarozeni As String
        Dim VlastnikDatNarGridView As String
        Dim VlastnikTypOsoby As String
        Dim ObalkaBankaUcetVlastnik As RisreObalkaBankaUcetVlastnik

        Try
            ObalkaBankaUcetVlastnik = New RisreObalkaBankaUcetVlastnik(IdDavka)
            If ObalkaBankaUcetVlastnik Is Nothing Then
                Return Nothing
            End If

            Dim DavkaBankaUcetVlastnik As WsRisre028.DavkaBankaUcetVlastnikType
            ' The body item must be a RisreZpravaType whose Item is a DavkaBankaUcetVlastnikType.
            ' Any other content makes DirectCast throw, and the Catch then returns Nothing.
            DavkaBankaUcetVlastnik = DirectCast(DirectCast(ObalkaBankaUcetVlastnik.DejObalku.EnvelopeBody.Item, WsRisre028.RisreZpravaType).Item, WsRisre028.DavkaBankaUcetVlastnikType)
            Dim MistoFinancni As String = DavkaBankaUcetVlastnik.MistoFinancni.Value

            For PomI As Integer = 1 To DavkaBankaUcetVlastnik.Polozka.Length
                ' Val reads leading digits, so "12" gives 12, "7a" gives 7 and non-numeric text
                ' gives 0.
                Dim Cislo As Integer = CInt(Val(DavkaBankaUcetVlastnik.Polozka(PomI - 1).Cislo))
                With DavkaBankaUcetVlastnik.Polozka(PomI - 1).BankaUcet
                    ' Each missing element becomes an empty string.
                    ' NaplnDavkaSeznamPolozkaBankaUcetVlastnik omits empty Kod, Cislo and IBAN
                    ' again, so their absence survives a round trip.
                    If .Stat Is Nothing Then BuStat = String.Empty Else BuStat = .Stat.Value
                    If .Kod Is Nothing Then BuKod = String.Empty Else BuKod = .Kod.Value
                    If .Cislo Is Nothing Then BuCislo = String.Empty Else BuCislo = .Cislo.Value
                    If .IBAN Is Nothing Then BuIban = String.Empty Else BuIban = .IBAN.Value
                    If .Vlastnik Is Nothing Then
                        VlastnikTyp = String.Empty
                        VlastnikIco = String.Empty
                        VlastnikDic = String.Empty
                        VlastnikNazev = String.Empty
                        VlastnikNepodnikajici = String.Empty
                        VlastnikJmeno = String.Empty
                        VlastnikPrijmeni = String.Empty
                        VlastnikDatumNarozeni = String.Empty
                        VlastnikDatNarGridView = String.Empty
                        VlastnikTypOsoby = String.Empty
                    Else
                        With .Vlastnik
                            If .Typ Is Nothing Then VlastnikTyp = String.Empty Else VlastnikTyp = .Typ.Value
                            If .IC Is Nothing Then VlastnikIco = String.Empty Else VlastnikIco = .IC.Value
                            If .DIC Is Nothing Then VlastnikDic = String.Empty Else VlastnikDic = .DIC.Value
                            If .Nazev Is Nothing Then VlastnikNazev = String.Empty Else VlastnikNazev = .Nazev.Value
                            ' A missing flag defaults to "N" here, whereas the database path
                            ' leaves a null flag empty.
                            If .OsobaNepodnikajiciPriznak Is Nothing Then VlastnikNepodnikajici = "N" Else VlastnikNepodnikajici = IIf(.OsobaNepodnikajiciPriznak.Value, "A", "N").ToString
                            If .Jmeno Is Nothing Then VlastnikJmeno = String.Empty Else VlastnikJmeno = .Jmeno.Value
                            If .Prijmeni Is Nothing Then VlastnikPrijmeni = String.Empty Else VlastnikPrijmeni = .Prijmeni.Value
                            If .NarozeniDatum Is Nothing Then
                                VlastnikDatumNarozeni = String.Empty
                                VlastnikDatNarGridView = String.Empty
                            Else
                                VlastnikDatumNarozeni = .NarozeniDatum.Value.ToString(DATUM_FORMAT_ISO)
                                ' The mask is set only when a date is present, the same as on the
                                ' database path.
                                VlastnikDatNarGridView = "##.##.####"
                            End If
                            ' The envelope has no value for this field, so it is always empty on
                            ' this path.
                            VlastnikTypOsoby = String.Empty
                        End With
                    End If

                End With
                ' Every item takes the batch-level MistoFinancni.
                result.Add(New RisreBanUcet(Cislo, MistoFinancni, BuStat, BuKod, BuCislo, BuIban, VlastnikTyp, VlastnikIco, VlastnikDic, VlastnikNazev, VlastnikNepodnikajici, VlastnikJmeno, VlastnikPrijmeni, VlastnikDatumNarozeni, VlastnikDatNarGridView, VlastnikTypOsoby))
            Next

            Dim DavkaBankaUcetVlastnikVysledek As WsRisre028.DavkaBankaUcetVlastnikVysledekType
            DavkaBankaUcetVlastnikVysledek = ObalkaBankaUcetVlastnik.DejDavkaBankaUcetVlastnikVysledek
            If DavkaBankaUcetVlastnikVysledek IsNot Nothing Then
                ' Only an envelope that is not yet finished is marked finished and stamped with
                ' the load time. Reloading a finished or failed batch therefore keeps its earlier
                ' state and time.
                If Not (ObalkaBankaUcetVlastnik.StavZpracovani = RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování Or ObalkaBankaUcetVlastnik.StavZpracovani = RisreHlavickaStav.EStavZpracovani.Ukončeno_s_chybou) Then
                    ObalkaBankaUcetVlastnik.SetStavZpracovani(RisreHlavickaStav.EStavZpracovani.Ukončeno_zpracování)
                    ObalkaBankaUcetVlastnik.NastavDatumNacteni(Now)
                End If
                ' The returned list holds only the accounts named in the result, in result order.
                ' Sent items that have no result entry are dropped.
                result = result.ZpracujVysledek(DavkaBankaUcetVlastnikVysledek)
            End If

        Catch
            Return Nothing
        End Try

        ' The envelope is attached whether or not a result was found.
        result.UlozenaObalka = ObalkaBankaUcetVlastnik
        Return result
    End Function

    ''' <summary>
    ''' Serializes the items as a RisrePortal XML document and passes the batch id out through
    ''' retDavkaID. An empty list returns an empty string and an empty id.
    ''' </summary>
    Public Function DataBankaUcetVlastnikDoXmlProRisrePortal(ByRef retDavkaID As String) As String
        Dim Davka As New DataBankaUcetVlastnikType
        Dim Pom() As WsRisre028.DavkaSeznamPolozkaBankaUcetVlastnikType

        retDavkaID = String.Empty
        If Me.Count > 0 Then
            Davka.Davka = New DavkaBankaUcetVlastnikType1
            ' The id is "DBUV" followed by the first item's FinancniMisto, today's date as
            ' yyyyMMdd and the current time as HHmmss. It is unique only to the second, and it
            ' uses the first item's financial place for the whole batch.
            Davka.DavkaID = "DBUV" & Me.Item(0).FinancniMisto & Date.Today.ToString("yyyyMMdd") & Now.ToString("HHmmss")
            retDavkaID = Davka.DavkaID
            Davka.Davka.MistoFinancni = New WsRisre028.MistoFinancniType With {.Value = Me.Item(0).FinancniMisto}
            ReDim Pom(Me.Count - 1)
            For i = 0 To Me.Count - 1
                Pom(i) = NaplnDavkaSeznamPolozkaBankaUcetVlastnik(i)
            Next
            Davka.Davka.Polozka = Pom
            Return TvurceXML.SerializujObjekt(Davka, TvurceXML.ETypKSerializaci.jako_dokument, "urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1")
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Builds the same batch and id as DataBankaUcetVlastnikDoXmlProRisrePortal, but returns the
    ''' web-service object, or Nothing for an empty list.
    ''' </summary>
    Public Function DavkaBankaUcetVlastnikDbuvZprava(ByRef retDavkaID As String) As WsRisre028.DavkaBankaUcetVlastnikType
        retDavkaID = String.Empty
        If Me.Count > 0 Then
            Dim Davka As New WsRisre028.DavkaBankaUcetVlastnikType
            Dim Pom() As WsRisre028.DavkaSeznamPolozkaBankaUcetVlastnikType
            Davka.DavkaIdExterni = New WsRisre028.DavkaIdExterniType With {.Value = "DBUV" & Me.Item(0).FinancniMisto & Date.Today.ToString("yyyyMMdd") & Now.ToString("HHmmss")}
            retDavkaID = Davka.DavkaIdExterni.Value

            Davka.MistoFinancni = New WsRisre028.MistoFinancniType With {.Value = Me.Item(0).FinancniMisto}
            ReDim Pom(Me.Count - 1)
            For i = 0 To Me.Count - 1
                Pom(i) = NaplnDavkaSeznamPolozkaBankaUcetVlastnik(i)
            Next
            Davka.Polozka = Pom

            Return Davka
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' For each result entry, the account with the same Cislo is looked up first in the new list
    ''' and then in this one. Repeated entries for one Cislo therefore add their messages to the
    ''' same copy, and entries with no matching account are skipped. Because copies are made, this
    ''' list's items are not changed.
    ''' </summary>
    Public Function ZpracujVysledek(DavkaBankaUcetVlastnikVysledek As WsRisre028.DavkaBankaUcetVlastnikVysledekType) As RisreBanUcetList
        Dim result As New RisreBanUcetList
        Dim BanUcet As RisreBanUcet
        Dim BanUcetCislo As Integer

        For i = 0 To DavkaBankaUcetVlastnikVysledek.Polozka.Length - 1
            Dim DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType = DavkaBankaUcetVlastnikVysledek.Polozka(i)

            BanUcetCislo = CInt(Val(DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.Cislo))
            BanUcet = result.FindItemByCislo(BanUcetCislo)
            If BanUcet Is Nothing Then
                BanUcet = FindItemByCislo(BanUcetCislo)
                If BanUcet IsNot Nothing Then
                    With BanUcet
                        ' The constructor copies only the account data, so the processing fields
                        ' of the copy start empty.
                        result.Add(New RisreBanUcet(.Cislo, .FinancniMisto, .Stat, .Kod, .CisloUctu, .IBAN, .VlastnikTyp, .VlastnikIco, .VlastnikDic, .VlastnikNazev, .VlastnikNepodnikajici, .VlastnikJmeno, .VlastnikPrijmeni, .VlastnikDatumNarozeni, .VlastnikDatNarGridView, .VlastnikTypOsoby))
                    End With
                    ' The copy just added is the one that receives the result below.
                    BanUcet = result.Item(result.Count - 1)
                End If
            End If

            If BanUcet IsNot Nothing Then
                ' ZpracovaniPriznak.Value is read without a null check, so every result entry must
                ' carry it.
                BanUcet.ZpracovaniPriznak = DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.ZpracovaniPriznak.Value
                If DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.ZpracovaniVysledek IsNot Nothing Then
                    BanUcet.ZpracovaniVysledekTypMaximum = DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.ZpracovaniVysledek.TypMaximum.Value
                    If DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.ZpracovaniVysledek.Polozka.Length > 0 Then
                        ' The message list is created only when there are messages, so items
                        ' without any keep Nothing.
                        If BanUcet.ZpracovaniVysledekPolozkaList Is Nothing Then BanUcet.ZpracovaniVysledekPolozkaList = New RisreBanUcetZpracovaniVysledekPolozkaList
                        For j = 0 To DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.ZpracovaniVysledek.Polozka.Length - 1
                            With DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType.ZpracovaniVysledek.Polozka(j)
                                ' The constructor upper-cases Typ, so "e" and "E" are both treated
                                ' as an error by TypPopis.
                                BanUcet.ZpracovaniVysledekPolozkaList.Add(New RisreBanUcetZpracovaniVysledekPolozka(.Typ.Value, .ID.Value, .Text.Value))
                            End With
                        Next
                    End If
                End If
            End If

            DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType = Nothing
        Next

        Return result
    End Function

    ''' <summary>
    ''' The levels run from the widest filter to the narrowest. Each alias shares its value with the
    ''' level above, so either name selects the same filter.
    ''' </summary>
    Public Enum DataFilterVysledekLevel As Integer
        AllItems
        ErrorsWarningsInformations
        ErrorsWarnings
        Errors
        ' The same values under the names the main program (058) uses.
        Vse = AllItems
        ChybyVarovaniaUpozorneni = ErrorsWarningsInformations
        ChybyVarovania = ErrorsWarnings
        PouzeChyby = Errors
    End Enum

    ''' <summary>
    ''' Returns a new list that refers to the same item objects and keeps those whose
    ''' ZpracovaniVysledekTypMaximum passes the level. For example, "W" passes
    ''' ErrorsWarningsInformations and ErrorsWarnings but not Errors. The comparison is exact, and
    ''' items with no result appear only under AllItems.
    ''' </summary>
    Public Function DejVysledekPodleStavuZpracovani(level As DataFilterVysledekLevel) As RisreBanUcetList
        Dim result As New RisreBanUcetList
        Dim resString As String

        If Me.Count = 0 Then Return result

        For Index = 0 To Me.Count - 1
            Select Case level
                Case DataFilterVysledekLevel.AllItems
                    result.Add(Me.Item(Index))

                Case DataFilterVysledekLevel.ErrorsWarningsInformations
                    resString = Me.Item(Index).ZpracovaniVysledekTypMaximum
                    If resString = "E" OrElse resString = "W" OrElse resString = "I" Then result.Add(Me.Item(Index))

                Case DataFilterVysledekLevel.ErrorsWarnings
                    resString = Me.Item(Index).ZpracovaniVysledekTypMaximum
                    If resString = "E" OrElse resString = "W" Then result.Add(Me.Item(Index))

                Case DataFilterVysledekLevel.Errors
                    resString = Me.Item(Index).ZpracovaniVysledekTypMaximum
                    If resString = "E" Then result.Add(Me.Item(Index))

            End Select
        Next
        Return result
    End Function

    ''' <summary>
    ''' Empty Kod, CisloUctu, IBAN and owner fields are left out of the message. Stat, Vlastnik and
    ''' Vlastnik.Typ are always written, even when empty.
    ''' </summary>
    Private Function NaplnDavkaSeznamPolozkaBankaUcetVlastnik(Index As Integer) As WsRisre028.DavkaSeznamPolozkaBankaUcetVlastnikType
        Dim Polozka As RisreBanUcet
        Dim Pom As WsRisre028.DavkaSeznamPolozkaBankaUcetVlastnikType

        Polozka = Me.Item(Index)

        Pom = New WsRisre028.DavkaSeznamPolozkaBankaUcetVlastnikType
        Pom.Cislo = Polozka.Cislo.ToString
        Pom.BankaUcet = New WsRisre028.BankaUcetType
        With Pom.BankaUcet
            .Stat = New WsRisre028.BankaUcetStatType With {.Value = Polozka.Stat}
            If Polozka.Kod <> String.Empty Then .Kod = New WsRisre028.BankaUcetKodType With {.Value = Polozka.Kod}
            If Polozka.CisloUctu <> String.Empty Then .Cislo = New WsRisre028.BankaUcetCisloType With {.Value = Polozka.CisloUctu}
            If Polozka.IBAN <> String.Empty Then .IBAN = New WsRisre028.BankaUcetIBANType With {.Value = Polozka.IBAN}
            .Vlastnik = New WsRisre028.BankaUcetVlastnikType
            With .Vlastnik
                .Typ = New WsRisre028.VlastnikTypType With {.Value = Polozka.VlastnikTyp}

                ' "1" or "A" gives True, any other non-empty value such as "N" or "0" gives False,
                ' and an empty value leaves the flag out.
                If Polozka.VlastnikNepodnikajici <> String.Empty Then
                    Dim Pomocna As Boolean
                    Select Case Polozka.VlastnikNepodnikajici
                        Case "1", "A"
                            Pomocna = True
                        Case Else
                            Pomocna = False
                    End Select
                    .OsobaNepodnikajiciPriznak = New WsRisre028.VlastnikOsobaNepodnikajiciPriznakType With {.Value = Pomocna}
                End If

                If Polozka.VlastnikIco <> String.Empty Then .IC = New WsRisre028.SubjektICOType With {.Value = Polozka.VlastnikIco}
                If Polozka.VlastnikDic <> String.Empty Then .DIC = New WsRisre028.DICType With {.Value = Polozka.VlastnikDic}
                If Polozka.VlastnikNazev <> String.Empty Then .Nazev = New WsRisre028.VlastnikNazevType With {.Value = Polozka.VlastnikNazev}
                If Polozka.VlastnikJmeno <> String.Empty Then .Jmeno = New WsRisre028.VlastnikJmenoType With {.Value = Polozka.VlastnikJmeno}
                If Polozka.VlastnikPrijmeni <> String.Empty Then .Prijmeni = New WsRisre028.VlastnikPrijmeniType With {.Value = Polozka.VlastnikPrijmeni}
                If Polozka.VlastnikDatumNarozeni <> String.Empty Then
                    Dim Pomocna As Date
                    ' Splits yyyy-MM-dd text into year (characters 1-4), month (6-7) and day
                    ' (9-10). Text in any other layout makes CInt fail.
                    Pomocna = DateSerial(CInt(Mid(Polozka.VlastnikDatumNarozeni, 1, 4)), CInt(Mid(Polozka.VlastnikDatumNarozeni, 6, 2)), CInt(Mid(Polozka.VlastnikDatumNarozeni, 9, 2)))
                    .NarozeniDatum = New WsRisre028.VlastnikNarozeniDatumType With {.Value = Pomocna}
                End If
            End With
        End With

        Return Pom
    End Function

    Protected Overrides ReadOnly Property SupportsSearchingCore As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Linear scan that compares property values with Equals, so the key must have the same runtime
    ''' type as the value. It returns the first matching index, or -1 when nothing matches or the
    ''' key is Nothing.
    ''' </summary>
    Protected Overrides Function FindCore(prop As System.ComponentModel.PropertyDescriptor, key As Object) As Integer
        ' Get the property info for the specified property.
        Dim propInfo As Reflection.PropertyInfo = GetType(RisreBanUcet).GetProperty(prop.Name)
        Dim item As RisreBanUcet
        If key IsNot Nothing Then
            ' Loop through the items to see if the key
            ' value matches the property value.
            For i As Integer = 0 To Me.Count - 1
                item = DirectCast(Me.Items(i), RisreBanUcet)
                If propInfo.GetValue(item, Nothing).Equals(key) Then
                    Return i
                End If
            Next
        End If
        Return -1
    End Function

    ''' <summary>
    ''' The True argument makes the name match ignore case, so "cislo" finds Cislo.
    ''' </summary>
    Public Function Find(propertyName As String, key As Object) As Integer
        ' Check the properties for a property with the specified name.
        Dim prop As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(GetType(RisreBanUcet)).Find(propertyName, True)

        ' If there is not a match, return -1 otherwise pass search to
        ' FindCore method.
        If prop Is Nothing Then
            Return -1
        Else
            Return Me.FindCore(prop, key)
        End If
    End Function

    ''' <summary>
    ''' Returns String.Empty when either the Cislo or the property is not found, so a missing value
    ''' looks the same as an empty string value.
    ''' </summary>
    Public Function FindPropertyValueByCislo(Cislo As Integer, propertyName As String) As Object
        Dim Index As Integer
        Dim prop As System.ComponentModel.PropertyDescriptor
        Dim item As RisreBanUcet
        Dim propInfo As Reflection.PropertyInfo

        Index = Find("Cislo", Cislo)
        If Index = -1 Then Return String.Empty

        prop = System.ComponentModel.TypeDescriptor.GetProperties(GetType(RisreBanUcet)).Find(propertyName, True)
        If prop Is Nothing Then
            Return String.Empty
        End If

        item = Me.Item(Index)
        propInfo = GetType(RisreBanUcet).GetProperty(prop.Name)
        Return propInfo.GetValue(item, Nothing)
    End Function

    ''' <summary>
    ''' Returns the first item with this Cislo, or Nothing if there is none. ZpracujVysledek relies
    ''' on this to pair result entries with accounts.
    ''' </summary>
    Public Function FindItemByCislo(Cislo As Integer) As RisreBanUcet
        Dim Index As Integer

        Index = Find("Cislo", Cislo)
        If Index = -1 Then Return Nothing

        Return Me.Item(Index)
    End Function

End Class

''' <summary>
''' Holds one processing message from a result: its type code, ID and text.
''' </summary>
Public Class RisreBanUcetZpracovaniVysledekPolozka
    Private _Typ As String
    Private _ID As String
    Private _Text As String

    ''' <summary>
    ''' The parameterless constructor leaves all three fields Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(Typ As String, ID As String, Text As String)
        ' The type code is stored in upper case so that TypPopis and the filter letters "E", "W"
        ' and "I" match.
        _Typ = UCase(Typ)
        _ID = ID
        _Text = Text
    End Sub

    Public ReadOnly Property Typ As String
        Get
            Return _Typ
        End Get
    End Property

    ''' <summary>
    ''' Any other code, including an empty one, gives a single space.
    ''' </summary>
    Public ReadOnly Property TypPopis As String
        Get
            Select Case _Typ
                Case "E"
                    Return "Chyba"
                Case "W"
                    Return "Varování"
                Case "I"
                    Return "Informace"
                Case Else
                    Return " "
            End Select
        End Get
    End Property

    Public ReadOnly Property ID As String
        Get
            Return _ID
        End Get
    End Property

    Public ReadOnly Property Text As String
        Get
            Return _Text
        End Get
    End Property
End Class

''' <summary>
''' Sorts like RisreBanUcetList, applied here to the messages of one account.
''' </summary>
Public Class RisreBanUcetZpracovaniVysledekPolozkaList
    Inherits System.ComponentModel.BindingList(Of RisreBanUcetZpracovaniVysledekPolozka)
    Private _Sorted As Boolean = False
    Private _SortDirection As System.ComponentModel.ListSortDirection
    Private _SortProperty As System.ComponentModel.PropertyDescriptor

    Protected Overrides Sub ApplySortCore(prop As System.ComponentModel.PropertyDescriptor, direction As System.ComponentModel.ListSortDirection)
        Dim itemList As List(Of RisreBanUcetZpracovaniVysledekPolozka) = TryCast(Me.Items, List(Of RisreBanUcetZpracovaniVysledekPolozka))
        If itemList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop

            Dim comparer = New PropertyComparer(Of RisreBanUcetZpracovaniVysledekPolozka)(prop, direction)
            itemList.Sort(comparer)

            _Sorted = True
        Else
            _Sorted = False
        End If
        Me.OnListChanged(New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, -1))
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property
End Class
