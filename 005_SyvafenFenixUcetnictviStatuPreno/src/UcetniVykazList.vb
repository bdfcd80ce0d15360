' Keeps a grid-sortable list of accounting report headers and provides shared OleDb routines that
' read, count, create and reset those headers in uc_vykaz_hlavicka and its side tables. Every
' routine opens its own connection from ConnectionKeeper.ConnString and binds year, period and
' other values as positional parameters. Comma-separated number filters go through OverSeznamCisel
' before they are pasted into IN clauses. The import path runs ZalozNovyVykazDejId_Ifc, which
' picks full or partial clearing and calls VycistitAZalozitVykaz_Ifc. That function merges contact
' persons, finds any existing header, deletes dependent rows and then inserts a new header or
' updates the existing one. Updating resets id_xml_zprava to 0, so the report shows up again in
' DejSeznamPripravenychKeKonverziDoXml and DejPocetPripravenychKeKonverziDoXml.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base
Imports Syvafen.Fenix.SpolecneKlient.UcetniObdobi

''' <summary>
''' Binding list of report rows for a data grid, with single-property sorting wired into the
''' BindingList sort hooks; the shared functions below fill and return new instances of it.
''' </summary>
Public Class UcetniVykazList
    Inherits BindingList(Of IUcetniVykazGridView)

    ''' <summary>
    ''' Reported through IsSortedCore; set by ApplySortCore and cleared by RemoveSortCore.
    ''' </summary>
    Private _Sorted As Boolean = False
    ''' <summary>
    ''' Last requested direction, kept so the grid can show the sort glyph; it stays in place after
    ''' RemoveSortCore.
    ''' </summary>
    Private _SortDirection As ListSortDirection
    ''' <summary>
    ''' Last sorted property. It is Nothing until the first ApplySortCore call.
    ''' </summary>
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Smalí položky listu podle vybrané vlastnosti (datlowová mřížka seřadí podle jednoho ůdaje)
    ''' </summary>
    ''' <param name="prop">Serazovana vlastnost (napr. jmeno spolecnosti)</param>
    ''' <param name="direction">serazeni vzestupne nebo sezstupne</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        ' The parameterless BindingList constructor backs Items with a List(Of T), so the cast
        ' succeeds for instances created with New UcetniVykazList and the list can be sorted in
        ' place.
        Dim itemsList As List(Of IUcetniVykazGridView) = TryCast(Items, List(Of IUcetniVykazGridView))

        ' If Items is some other IList, nothing is sorted and only the Sorted flag is cleared.
        If Not itemsList Is Nothing Then
            _SortDirection = direction
            _SortProperty = prop

            ' PropertyComparer compares rows by the chosen property in the given direction;
            ' List.Sort reorders the shared Items storage directly, so no per-item change events
            ' are raised.
            Dim pc As New PropertyComparer(Of IUcetniVykazGridView)(prop, direction)
            itemsList.Sort(pc)

            _Sorted = True
        Else
            _Sorted = False
        End If
        ' A single Reset event is raised in both branches, so the bound grid re-reads every row
        ' instead of tracking individual moves.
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
    ''' Only the flag is cleared: the items keep their sorted order and no ListChanged event is
    ''' raised.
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
    ''' Ověří, že seznam obsahuje pouze čísla oddělená čárkami
    ''' </summary>
    Private Shared Function OverSeznamCisel(Seznam As String) As String
        ' Accepts optionally signed integers or decimals separated by commas, with optional
        ' spaces. For example "62, 63" and "-1.5,2" pass, while "62;63", "62," and an empty string
        ' throw ArgumentException. The input is returned unchanged, spaces included, because
        ' callers paste it straight into an SQL IN list.
        If Not Regex.IsMatch(Seznam, "^\s*-?[0-9]+(\.[0-9]+)?(\s*,\s*-?[0-9]+(\.[0-9]+)?)*\s*$") Then
            Throw New ArgumentException("Seznam smí obsahovat pouze čísla oddělená čárkami.")
        End If
        Return Seznam
    End Function

    ''' <summary>
    ''' Načte všechny informace z ůčetního výkazu z tabulky uc_vykaz_hlavicka
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function DejSeznamPripravenychKeKonverziDoXml(Rok As Short, Obdobi As Short _
                                                       , SeznamTypuVykazu As String, SeznamIco As String) As UcetniVykazList

        ' Returns headers for the given year and period that have an action row with typ_akce 1
        ' and id_xml_zprava 0, optionally narrowed by report type and ICO lists. Rows are ordered
        ' by compose time.
        Dim result As New UcetniVykazList

        Dim sql As String = "SELECT h.id_vykaz, h.rok, h.obdobi, h.ico, h.interni_cislo_typu_vyk, okamzik_sestaveni,login_sestaveni,id_xml_zprava"
        sql &= ", k.jmeno, k.email, k.telefon"
        sql &= " FROM  uc_vykaz_hlavicka h JOIN uc_vykaz_hlavicka_akce a ON (h.id_vykaz=a.id_vykaz)"
        ' The contact table is LEFT JOINed, so headers without a contact row are still returned,
        ' with NULL name, email and phone.
        sql &= " LEFT JOIN uc_vykaz_hlavicka_kontakt k ON (h.id_vykaz=k.id_vykaz)"
        sql &= " WHERE typ_akce = " & 1
        ' OleDb binds ? placeholders by position, not by name, so the two Parameters.Add calls
        ' below must keep the order rok, obdobi. The IN filters add no placeholders.
        sql &= " AND h.rok=? AND h.obdobi=? "
        ' Len returns 0 for both Nothing and "", so either one skips the filter.
        If Len(SeznamTypuVykazu) > 0 Then sql &= " AND h.interni_cislo_typu_vyk IN (" & OverSeznamCisel(SeznamTypuVykazu) & ")"
        If Len(SeznamIco) > 0 Then sql &= " AND h.ico IN (" & OverSeznamCisel(SeznamIco) & ")"
        ' Headers already tied to an XML message have a nonzero id_xml_zprava and are left out;
        ' VycistitAZalozitVykaz_Ifc sets it back to 0 when it refreshes an existing header.
        sql &= " AND id_xml_zprava = 0"
        sql &= " ORDER BY okamzik_sestaveni"

        Dim vykaz As UcetniVykaz = Nothing

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi

                Using sdr As OleDbDataReader = cmd.ExecuteReader()
                    With sdr
                        Do While .Read
                            ' Reader columns map by position onto the UcetniVykaz constructor, in
                            ' the SELECT order. Columns 8–10 come from the LEFT JOIN, so DBNull is
                            ' turned into "" before ToString. IIf evaluates both branches, which
                            ' does no harm here because neither has side effects.
                            vykaz = New UcetniVykaz(.Item(0), .Item(1), .Item(2), .Item(3).ToString, .Item(4) _
                                                    , .Item(5), .Item(6).ToString, .Item(7), IIf(.Item(8) Is DBNull.Value, "", .Item(8)).ToString _
                                                    , IIf(.Item(9) Is DBNull.Value, "", .Item(9)).ToString, IIf(.Item(10) Is DBNull.Value, "", .Item(10)).ToString)
                            result.Add(vykaz)
                        Loop
                    End With
                End Using
            End Using
            conn.Close()
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Načte počet všech informací z ůčetního výkazu z tabulky uc_vykaz_hlavicka pro aktuální období
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function DejPocetPripravenychKeKonverziDoXml() As Integer

        ' Starting value that the scalar result replaces; a database failure raises an exception
        ' rather than returning -1.
        Dim result As Integer = -1

        ' The year and period are not passed in; they come from the current accounting period that
        ' UcetniObdobi loads over the same connection string.
        Dim uo As Syvafen.Fenix.SpolecneKlient.UcetniObdobi = Syvafen.Fenix.SpolecneKlient.UcetniObdobi.VratUcetniObdobi(SpolecneKlient.ConnectionKeeper.ConnString)

        ' Counts rows of the same header-to-action join and filters as
        ' DejSeznamPripravenychKeKonverziDoXml, without the type and ICO filters, so both
        ' functions agree for the current period.
        Dim sql As String = "SELECT COUNT(*) "

        sql &= " FROM  uc_vykaz_hlavicka h JOIN uc_vykaz_hlavicka_akce a ON (h.id_vykaz=a.id_vykaz)"
        sql &= " WHERE typ_akce = " & 1
        sql &= " AND rok=? AND obdobi=? "
        sql &= " AND id_xml_zprava = 0"

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = uo.Rok
                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = uo.Obdobi

                result = Syvafen.Fenix.SpolecneKlient.DbVal.ToInt(cmd.ExecuteScalar())
            End Using
            conn.Close()
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Načte pouze přehledové (grid) informace o ůčetních výkazech z tabulky uc_vykaz_hlavicka a dal¨ích pro daný rok a období
    ''' </summary>
    ''' <param name="Rok">ůčetní rok</param>
    ''' <param name="Obdobi">ůčetní období</param>
    ''' <param name="SeznamTypuVykazu">Volitelná podmínka pro výběr konkrétních druhů výkazů, oddělené čárkami</param>
    ''' <param name="SeznamIco">Volitelná podmínka pro výběr konkrétních společností, oddělené čárkami</param>
    ''' <remarks></remarks>
    Public Shared Function DejSeznamVykazu(Rok As Short, Obdobi As Short _
                                           , SeznamTypuVykazu As String, SeznamIco As String) As UcetniVykazList

        ' Returns every header of the given year and period, whatever its action or XML state,
        ' with optional type and ICO filters and contact data from the LEFT JOIN. Rows are ordered
        ' by compose time.
        Dim result As New UcetniVykazList

        Dim sql As String = "SELECT h.id_vykaz, h.rok, h.obdobi, h.ico, interni_cislo_typu_vyk, okamzik_sestaveni,login_sestaveni,id_xml_zprava"
        sql &= ", k.jmeno, k.email, k.telefon"
        sql &= " FROM uc_vykaz_hlavicka h"
        sql &= " LEFT JOIN uc_vykaz_hlavicka_kontakt k ON (h.id_vykaz=k.id_vykaz)"
        sql &= " WHERE h.rok=? AND h.obdobi=? "
        If Len(SeznamTypuVykazu) > 0 Then sql &= " AND interni_cislo_typu_vyk IN (" & OverSeznamCisel(SeznamTypuVykazu) & ")"
        If Len(SeznamIco) > 0 Then sql &= " AND h.ico IN (" & OverSeznamCisel(SeznamIco) & ")"
        sql &= " ORDER BY okamzik_sestaveni"

        Dim vykaz As UcetniVykaz = Nothing

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi

                Using sdr As OleDbDataReader = cmd.ExecuteReader()
                    With sdr
                        Do While .Read
                            ' Same column-to-constructor mapping and DBNull handling as in
                            ' DejSeznamPripravenychKeKonverziDoXml.
                            vykaz = New UcetniVykaz(.Item(0), .Item(1), .Item(2), .Item(3).ToString, .Item(4) _
                                                    , .Item(5), .Item(6).ToString, .Item(7), IIf(.Item(8) Is DBNull.Value, "", .Item(8)).ToString _
                                                    , IIf(.Item(9) Is DBNull.Value, "", .Item(9)).ToString, IIf(.Item(10) Is DBNull.Value, "", .Item(10)).ToString)

                            Dim pakce As AkceVykazu = vykaz.PosledniAkce
                            result.Add(vykaz)
                        Loop
                    End With
                End Using
            End Using
            conn.Close()
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Vrací seznam všech roztříděných stavů za účetní období Typ výkazů 62
    ''' </summary>
    Public Shared Function DejSeznamVykazuPrilohaZaObdobi(Rok As Short, Obdobi As Short, SeznamIco As String) As UcetniVykazList

        ' Lists report type 62 for a year and period, optionally for given ICOs. A header must
        ' have at least one action row to be listed.
        Dim result As New UcetniVykazList

        Dim sql As String = "SELECT h.id_vykaz, h.rok, h.obdobi, h.ico, interni_cislo_typu_vyk, okamzik_sestaveni,login_sestaveni,id_xml_zprava"
        sql &= ", k.jmeno, k.email, k.telefon"
        sql &= " FROM uc_vykaz_hlavicka h"
        sql &= " LEFT JOIN uc_vykaz_hlavicka_kontakt k ON (h.id_vykaz=k.id_vykaz)"
        sql &= " WHERE h.rok=? AND h.obdobi=? "
        ' The IN subquery, unlike a JOIN, lists a header once even when it has several action
        ' rows.
        sql &= " AND h.id_vykaz IN (SELECT a.id_vykaz FROM uc_vykaz_hlavicka_akce a)"
        If Len(SeznamIco) > 0 Then sql &= " AND h.ico IN (" & OverSeznamCisel(SeznamIco) & ")"
        ' The type is a fixed literal, so this function has no type filter parameter.
        sql &= " AND interni_cislo_typu_vyk=62"
        sql &= " ORDER BY okamzik_sestaveni"


        Dim vykaz As UcetniVykaz = Nothing

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi

                Using sdr As OleDbDataReader = cmd.ExecuteReader()
                    With sdr
                        Do While .Read


                            ' Column mapping and DBNull handling match the other list readers.
                            vykaz = New UcetniVykaz(.Item(0), .Item(1), .Item(2), .Item(3).ToString, .Item(4) _
                                         , .Item(5), .Item(6).ToString, .Item(7), IIf(.Item(8) Is DBNull.Value, "", .Item(8)).ToString _
                                         , IIf(.Item(9) Is DBNull.Value, "", .Item(9)).ToString, IIf(.Item(10) Is DBNull.Value, "", .Item(10)).ToString)
                            result.Add(vykaz)
                        Loop
                    End With
                End Using
            End Using
            conn.Close()
        End Using

        Return result

    End Function

    ''' <summary>
    ''' Založí prázdný výkaz s nastavenou inicializací. Vrací primární klič nového výkazu
    ''' </summary>
    ''' <param name="Rok">ůčetní rok</param>
    ''' <param name="Obdobi">ůčetní období</param>
    ''' <param name="Ico">ověřovací IČ</param>
    ''' <param name="InterniCislo">Interní číslo typu výkazu</param>
    ''' <param name="Hlavicka">hlavička výkazu</param>
    ''' <remarks></remarks>
    Public Shared Function ZalozNovyVykazDejId_Ifc(Rok As Short, Obdobi As Short, Ico As Decimal, InterniCislo As TypVykazu.EOznaceniTypu _
                                               , Hlavicka As Csuis.Base.IVykazHlavicka) As Integer
        ' Returns the id_vykaz of the header that the import should fill, which is either newly
        ' created or kept, as decided in VycistitAZalozitVykaz_Ifc.
        Dim vysledek As Integer = 0

        ' The general type decides the clearing mode. When it is FIN2_M_2026, NKUM, PKP, PAP or
        ' PAPr, only the sections that belong to InterniCislo are cleared and the header is kept.
        ' For any other type the whole report is deleted and created again.
        Dim ObecnyTyp As TypVykazu.EOznaceniTypu = TypVykazu.DejObecnyTypVykazu(InterniCislo)
        Select Case ObecnyTyp
            Case TypVykazu.EOznaceniTypu.FIN2_M_2026, TypVykazu.EOznaceniTypu.NKUM, TypVykazu.EOznaceniTypu.PKP _
                , TypVykazu.EOznaceniTypu.PAP, TypVykazu.EOznaceniTypu.PAPr
                vysledek = VycistitAZalozitVykaz_Ifc(Rok, Obdobi, Ico, InterniCislo, Hlavicka, True)
            Case Else
                vysledek = VycistitAZalozitVykaz_Ifc(Rok, Obdobi, Ico, InterniCislo, Hlavicka)
        End Select

        Return vysledek

    End Function


    ''' <summary>
    ''' Works in three steps. It first builds the contact name, email and phone from the header. It
    ''' then finds an existing header by year, period, ICO and parent type, checks the stored report
    ''' date and deletes dependent rows. Finally it inserts a new header, with optional contact and
    ''' dopl rows, or updates the kept header and its contact. It returns the header id.
    ''' </summary>
    Private Shared Function VycistitAZalozitVykaz_Ifc(Rok As Short, Obdobi As Short, Ico As Decimal _
                                                 , InterniCislo As TypVykazu.EOznaceniTypu _
                                                 , Hlavicka As Csuis.Base.IVykazHlavicka _
                                                 , Optional CistitJenCastVykazu As Boolean = False) As Integer

        Dim Email As String = "", Jmeno As String = "", Telefon As String = "" 'pozor default ma prijit i do db kde muze byt prazdny retezec
        Dim osobyKompletni As Boolean = False
        Dim ExistujeTabulkaDopl As Boolean = False
        Dim id_vykaz_hlavicka_uz_ulozeno As Integer = 0
        Dim id_vykaz_kontakt_uz_ulozeno As Integer = 0

        ' A Date set to Nothing holds the default DateTime value. That value is what gets compared
        ' and stored when no header object is passed.
        Dim DatumVykazuZImportu As Date = Nothing
        If Not Hlavicka Is Nothing Then
            DatumVykazuZImportu = Hlavicka.DatumVykazValue
        End If

        '1/ Načtení existující hlavičky kontaktní osoby - priorita osoba vyplňující
        If TypVykazu.TypHlavicky_VykazUcetStatniZaverecnyHlavickaType(InterniCislo) Then
            Dim OO As IOsobaOdpovedna = Nothing, OOkontroluje As IOsobaOdpovedna = Nothing
            If Not Hlavicka Is Nothing Then
                OO = CType(Hlavicka, IVykazHlavickaOsobaOdpovedna).GetOsobaVyplnujici
                OOkontroluje = CType(Hlavicka, IVykazHlavickaOsobaOdpovedna).GetOsobaKontrolujici
                ' Both persons must pass the completeness check; otherwise osobyKompletni stays
                ' False and no contact row is written or updated later. With Hlavicka Nothing it
                ' also stays False.
                osobyKompletni = KontrolaVykazu.JeOdpovednaOsobaVykazuKompletni(OO) And KontrolaVykazu.JeOdpovednaOsobaVykazuKompletni(OOkontroluje)
            End If
            If osobyKompletni Then
                'kontaktni osoby jsou vyplnene spravne
                If OO.JmenoValue = OOkontroluje.JmenoValue _
                    And (OO.EmailValue = OOkontroluje.EmailValue Or (String.IsNullOrWhiteSpace(OO.EmailValue) And String.IsNullOrWhiteSpace(OOkontroluje.EmailValue))) _
                    And OO.TelefonValue = OOkontroluje.TelefonValue Then
                    ' Matching name, email (or both blank) and phone count as one person, so
                    ' single values are stored.
                    Jmeno = OO.JmenoValue
                    If String.IsNullOrWhiteSpace(OO.EmailValue) Then
                        ' A blank email is stored as one space rather than an empty string.
                        Email = Space(1)
                    Else
                        Email = OO.EmailValue
                    End If
                    Telefon = OO.TelefonValue
                Else ' ruzni  => se strednikem
                    ' Different persons are joined with ";" in the order filling person, checking
                    ' person. For example, names A and B give "A;B", and emails blank and x@y give
                    ' " ;x@y".
                    Jmeno = OO.JmenoValue & ";" & OOkontroluje.JmenoValue
                    If String.IsNullOrWhiteSpace(OO.EmailValue) And String.IsNullOrWhiteSpace(OOkontroluje.EmailValue) Then
                        ' Only when both emails are blank is the merged email empty, with no
                        ' separator.
                        Email = String.Empty
                    Else
                        If String.IsNullOrWhiteSpace(OO.EmailValue) Then
                            Email = Space(1)
                        Else
                            Email = OO.EmailValue
                        End If
                        Email &= ";"
                        If String.IsNullOrWhiteSpace(OOkontroluje.EmailValue) Then
                            Email &= Space(1)
                        Else
                            Email &= OOkontroluje.EmailValue
                        End If
                    End If
                    ' Phones are always joined, even when one side is empty, so "123" and "" give
                    ' "123;".
                    Telefon = OO.TelefonValue & ";" & OOkontroluje.TelefonValue
                End If
            End If
        ElseIf TypVykazu.TypHlavicky_VykazFin212M2026HlavickaType(InterniCislo) Then
            ' Report types using the FIN 2-12 M header pair the contact person with the budget
            ' contact person; the merge rules are the same as in the branch above.
            Dim KO As IOsobaKontaktni = Nothing, KOkontroluje As IOsobaKontaktni = Nothing
            If Not Hlavicka Is Nothing Then
                KO = CType(Hlavicka, IVykazHlavickaOsobaKontaktni).GetOsobaKontaktni
                KOkontroluje = CType(Hlavicka, IVykazHlavickaOsobaKontaktniRozpocet).GetOsobaKontaktniRozpocet
                osobyKompletni = KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(KO) And KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(KOkontroluje)
            End If
            If osobyKompletni Then
                'kontaktni osoby jsou vyplnene spravne
                If KO.JmenoValue = KOkontroluje.JmenoValue _
                    And (KO.EmailValue = KOkontroluje.EmailValue Or (String.IsNullOrWhiteSpace(KO.EmailValue) And String.IsNullOrWhiteSpace(KOkontroluje.EmailValue))) _
                    And KO.TelefonValue = KOkontroluje.TelefonValue Then
                    ' Same single-person case as above: a blank email becomes one space.
                    Jmeno = KO.JmenoValue
                    If String.IsNullOrWhiteSpace(KO.EmailValue) Then
                        Email = Space(1)
                    Else
                        Email = KO.EmailValue
                    End If
                    Telefon = KO.TelefonValue
                Else ' ruzni  => se strednikem
                    ' Different persons are joined with ";", contact person first and budget
                    ' contact second.
                    Jmeno = KO.JmenoValue & ";" & KOkontroluje.JmenoValue
                    If String.IsNullOrWhiteSpace(KO.EmailValue) And String.IsNullOrWhiteSpace(KOkontroluje.EmailValue) Then
                        Email = String.Empty
                    Else
                        If String.IsNullOrWhiteSpace(KO.EmailValue) Then
                            Email = Space(1)
                        Else
                            Email = KO.EmailValue
                        End If
                        Email &= ";"
                        If String.IsNullOrWhiteSpace(KOkontroluje.EmailValue) Then
                            Email &= Space(1)
                        Else
                            Email &= KOkontroluje.EmailValue
                        End If
                    End If
                    Telefon = KO.TelefonValue & ";" & KOkontroluje.TelefonValue
                End If
            End If
        Else
            ' Any other header type has one contact person, and completeness is judged on that
            ' person alone.
            Dim OOGenericka As IOsobaKontaktni = Nothing
            If Not Hlavicka Is Nothing Then
                OOGenericka = CType(Hlavicka, IVykazHlavickaOsobaKontaktni).GetOsobaKontaktni
            End If
            ' These values are copied even when the person is incomplete. They are written to
            ' the database only when osobyKompletni is True.
            If Not OOGenericka Is Nothing Then
                Email = OOGenericka.EmailValue
                Jmeno = OOGenericka.JmenoValue
                Telefon = OOGenericka.TelefonValue
                osobyKompletni = KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(OOGenericka)
            End If
        End If
        Dim IdVykaz As Integer = 0

        Dim s_cast_vykazu As String = ""
        Dim interni_cislo As TypVykazu.EOznaceniTypu = InterniCislo

        ' Sub-types are stored under their parent type, and each one names the cast_vykazu
        ' sections it owns. For example, PAP11 looks up and creates a PAP header and, when
        ' clearing partially, deletes only rows of section 1100. Any other type keeps its own
        ' number with the section list "9999".
        Select Case InterniCislo

            Case TypVykazu.EOznaceniTypu.PAP_S ' PAP stav 2025
                interni_cislo = TypVykazu.EOznaceniTypu.PAP
                ' PAP_S owns the nine sections 100 through 900 at once.
                s_cast_vykazu = "100,200,300,400,500,600,700,800,900"

            Case TypVykazu.EOznaceniTypu.PAP10
                interni_cislo = TypVykazu.EOznaceniTypu.PAP
                s_cast_vykazu = "1000"

            Case TypVykazu.EOznaceniTypu.PAP11
                interni_cislo = TypVykazu.EOznaceniTypu.PAP
                s_cast_vykazu = "1100"
            Case TypVykazu.EOznaceniTypu.PAP12
                interni_cislo = TypVykazu.EOznaceniTypu.PAP
                s_cast_vykazu = "1200"
            Case TypVykazu.EOznaceniTypu.PAP13
                interni_cislo = TypVykazu.EOznaceniTypu.PAP
                s_cast_vykazu = "1300"
            Case TypVykazu.EOznaceniTypu.PAPr14
                interni_cislo = TypVykazu.EOznaceniTypu.PAPr
                s_cast_vykazu = "1400"
            Case TypVykazu.EOznaceniTypu.PAPr15
                interni_cislo = TypVykazu.EOznaceniTypu.PAPr
                s_cast_vykazu = "1500"
            Case TypVykazu.EOznaceniTypu.PAPr16
                interni_cislo = TypVykazu.EOznaceniTypu.PAPr
                s_cast_vykazu = "1600"
            Case TypVykazu.EOznaceniTypu.PAPr17
                interni_cislo = TypVykazu.EOznaceniTypu.PAPr
                s_cast_vykazu = "1700"

            Case TypVykazu.EOznaceniTypu.PKP1 'PKP - 2026
                interni_cislo = TypVykazu.EOznaceniTypu.PKP
                ' PKP1 owns the two sections 101 and 102.
                s_cast_vykazu = "101,102"
            Case TypVykazu.EOznaceniTypu.PKP2
                interni_cislo = TypVykazu.EOznaceniTypu.PKP
                s_cast_vykazu = "200"
            Case TypVykazu.EOznaceniTypu.PKP3
                interni_cislo = TypVykazu.EOznaceniTypu.PKP
                s_cast_vykazu = "300"
            Case TypVykazu.EOznaceniTypu.PKP4
                interni_cislo = TypVykazu.EOznaceniTypu.PKP
                s_cast_vykazu = "400"
            Case TypVykazu.EOznaceniTypu.PKP5
                interni_cislo = TypVykazu.EOznaceniTypu.PKP
                s_cast_vykazu = "500"
            Case TypVykazu.EOznaceniTypu.PKP6
                interni_cislo = TypVykazu.EOznaceniTypu.PKP
                s_cast_vykazu = "600"

            Case Else
                s_cast_vykazu = "9999"
        End Select

        Dim datum_vykazu_u_existujiciho_vykazu As Date?
        datum_vykazu_u_existujiciho_vykazu = Nothing
        ' Only PKP, PAP and PAPr use the supplementary table uc_vykaz_hlavicka_dopl, and its
        ' existence is checked first so that later statements never touch a missing table.
        If interni_cislo = TypVykazu.EOznaceniTypu.PKP OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAP) OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAPr) Then
            ExistujeTabulkaDopl = DatabaseChecker.ExistujeTabulka("uc_vykaz_hlavicka_dopl")
        End If

        Dim obj_datum_vykazu_u_existujiciho_vykazu As Object = Nothing
        ' Looks up an existing header by the parent type in interni_cislo, not by the sub-type
        ' that was passed in.
        Dim sql_u As String = "SELECT id_vykaz FROM uc_vykaz_hlavicka WHERE rok=? AND obdobi=? AND ico=? AND interni_cislo_typu_vyk=?"
        Using conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sql_u, conn)
                Dim p As OleDb.OleDbParameterCollection = cmd.Parameters
                p.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                p.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                p.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                p.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = interni_cislo

                ' ExecuteScalar returns Nothing when no row matches, and CInt(Nothing) gives 0, so
                ' 0 means no existing header.
                id_vykaz_hlavicka_uz_ulozeno = CInt(cmd.ExecuteScalar)
                If id_vykaz_hlavicka_uz_ulozeno > 0 Then ' tabulka je již založena - není třeba ho zakládat
                    ' The command is reused for several statements; the parameters are cleared
                    ' each time because positional placeholders would otherwise bind stale values.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = id_vykaz_hlavicka_uz_ulozeno
                    cmd.CommandText = "SELECT COUNT(id_vykaz) FROM uc_vykaz_hlavicka_kontakt WHERE id_vykaz = ?"
                    ' The count only signals whether a contact row exists. A positive count is
                    ' replaced by the header id so that later code can test it with > 0.
                    id_vykaz_kontakt_uz_ulozeno = CInt(cmd.ExecuteScalar)
                    If id_vykaz_kontakt_uz_ulozeno > 0 Then
                        id_vykaz_kontakt_uz_ulozeno = id_vykaz_hlavicka_uz_ulozeno
                    End If

                    Select Case interni_cislo
                        Case TypVykazu.EOznaceniTypu.PKP
                            If ExistujeTabulkaDopl Then 'tabulka pro PKP se vzdy vytvari, proto lze ziskat datum z db
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = id_vykaz_hlavicka_uz_ulozeno
                                cmd.CommandText = "SELECT datum_vykazu FROM uc_vykaz_hlavicka_dopl WHERE id_vykaz = ?"
                                ' ExecuteScalar returns Nothing when the dopl row is missing; in
                                ' that case no stored date is known and the date check below is
                                ' skipped.
                                obj_datum_vykazu_u_existujiciho_vykazu = cmd.ExecuteScalar
                                If obj_datum_vykazu_u_existujiciho_vykazu Is Nothing Then
                                    datum_vykazu_u_existujiciho_vykazu = Nothing
                                Else
                                    datum_vykazu_u_existujiciho_vykazu = DbVal.ToDate(obj_datum_vykazu_u_existujiciho_vykazu)
                                End If
                            Else
                                datum_vykazu_u_existujiciho_vykazu = Nothing
                            End If
                        ' For PAP and PAPr no stored date is read, so the date check never fires
                        ' for them.
                        Case TypVykazu.EOznaceniTypu.PAP, TypVykazu.EOznaceniTypu.PAPr
                        Case Else
                            datum_vykazu_u_existujiciho_vykazu = Nothing
                    End Select

                End If
                With cmd
                    If interni_cislo = TypVykazu.EOznaceniTypu.PKP OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAP) OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAPr) Then
                        ' Dates are compared only as yyyy-MM-dd text, so the time of day is
                        ' ignored. A mismatch throws before any row is deleted and leaves the
                        ' stored report untouched.
                        If datum_vykazu_u_existujiciho_vykazu.HasValue AndAlso Format(datum_vykazu_u_existujiciho_vykazu, "yyyy-MM-dd") <> Format(DatumVykazuZImportu, "yyyy-MM-dd") Then
                            Throw New Exception("Pro IČO " & Ico & " a období " & Obdobi & "/" & Rok & " byl v evidenci nalezen jiný výkaz typu " & interni_cislo.ToString & " s hodnotou údaje ""Datum výkazu"" " & Format(datum_vykazu_u_existujiciho_vykazu, "dd.MM.yyyy") & " zatímco importovaný výkaz má hodnotou údaje ""Datum výkazu"" " & Format(DatumVykazuZImportu, "dd.MM.yyyy") & ". V jednom období nelze zaznamenat pro jednu organizaci dva různé výkazy typu " & interni_cislo.ToString & " s různou hodnotou údaje ""Datum výkazu""!")
                        End If
                    End If
                    .Parameters.Clear()
                    ' When no header was found this value is 0, so the DELETE statements below run
                    ' with id_vykaz 0.
                    .Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = id_vykaz_hlavicka_uz_ulozeno

                    ' Partial clearing keeps the header and its id. It removes all action rows,
                    ' the indicator rows of this sub-type's sections, and the stored contact only
                    ' when the new contact persons are incomplete.
                    If CistitJenCastVykazu Then
                        .CommandText = "DELETE uc_vykaz_hlavicka_akce WHERE id_vykaz=? "
                        .ExecuteNonQuery()
                        ' s_cast_vykazu holds only literals from the Select Case above, so no
                        ' caller input reaches this IN list.
                        .CommandText = "DELETE uc_vykaz_ukazatele WHERE id_vykaz=? AND cast_vykazu IN (" & s_cast_vykazu & ")"
                        .ExecuteNonQuery()

                        If Not osobyKompletni And id_vykaz_kontakt_uz_ulozeno > 0 Then
                            .CommandText = "DELETE uc_vykaz_hlavicka_kontakt WHERE id_vykaz=?"
                            .ExecuteNonQuery()
                            ' Clearing the flag keeps later code consistent: the UPDATE path would
                            ' insert a contact row rather than update the one just deleted.
                            id_vykaz_kontakt_uz_ulozeno = 0
                        End If
                        IdVykaz = id_vykaz_hlavicka_uz_ulozeno
                    Else
                        ' Full clearing zeroes both ids, so the code below takes the INSERT path
                        ' and the report gets a fresh id instead of keeping the old one.
                        id_vykaz_hlavicka_uz_ulozeno = 0
                        id_vykaz_kontakt_uz_ulozeno = 0

                        .CommandText = "DELETE uc_vykaz_hlavicka WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                        .CommandText = "DELETE uc_vykaz_hlavicka_kontakt WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                        .CommandText = "DELETE uc_vykaz_hlavicka_akce WHERE id_vykaz=?"
                        .ExecuteNonQuery()
                        .CommandText = "DELETE uc_vykaz_ukazatele WHERE id_vykaz=?"
                        .ExecuteNonQuery()

                        .CommandText = "DELETE uc_vykaz_priloha WHERE id_vykaz=?"
                        .ExecuteNonQuery()

                        ' The dopl row goes only for PKP, PAP and PAPr, and only when the table
                        ' exists.
                        If interni_cislo = TypVykazu.EOznaceniTypu.PKP OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAP) OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAPr) Then
                            If ExistujeTabulkaDopl Then
                                .CommandText = "DELETE uc_vykaz_hlavicka_dopl WHERE id_vykaz=?"
                                .ExecuteNonQuery()
                            End If
                        End If
                    End If
                End With
            End Using
            conn.Close()
        End Using

        If id_vykaz_hlavicka_uz_ulozeno = 0 Then

            sql_u = "INSERT INTO uc_vykaz_hlavicka (id_vykaz,rok,obdobi,ico,interni_cislo_typu_vyk"
            sql_u &= ",kontrola_vazeb_mezi,kontrola_vazeb_vnitro,kontrola_prip,kontrola_sum"
            ' New headers start with the four check columns set to one space and id_xml_zprava 0,
            ' which lists them among reports waiting for XML conversion.
            sql_u &= ",okamzik_sestaveni,login_sestaveni,id_xml_zprava) VALUES (?,?,?,?,?, ' ',' ',' ',' ', ?,?,0)"

            Using conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()

                ' The next id is taken on this connection just before the INSERT, outside any
                ' transaction.
                Dim new_id_vykaz As Integer = CInt(SpolecneKlient.SpojeniDb.GetNextID("uc_vykaz_hlavicka", "id_vykaz", conn, Nothing))

                Using cmd As New OleDbCommand(sql_u, conn)
                    Dim p As OleDb.OleDbParameterCollection = cmd.Parameters
                    p.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = new_id_vykaz
                    p.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                    p.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                    p.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico

                    ' The parent type is stored, so PAP10 and PAP11 imports share one PAP header.
                    p.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = CShort(interni_cislo)
                    p.Add(New OleDbParameter("okamzik_sestaveni", OleDbType.Date)).Value = Now()
                    ' Compose time and login record who built or last rebuilt the report.
                    p.Add(New OleDbParameter("login_sestaveni", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login

                    cmd.ExecuteNonQuery()
                    IdVykaz = new_id_vykaz
                    ' A contact row is written only when the persons passed the completeness
                    ' check; otherwise the report has no contact row.
                    If osobyKompletni Then

                        cmd.Parameters.Clear()
                        With cmd.Parameters
                            .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = new_id_vykaz
                            .Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                            .Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                            .Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                            .Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = Jmeno
                            .Add(New OleDbParameter("email", OleDbType.VarChar)).Value = Email
                            .Add(New OleDbParameter("telefon", OleDbType.VarChar)).Value = Telefon
                        End With
                        ' CommandText is set after the parameters; only their order has to match
                        ' the seven placeholders.
                        cmd.CommandText = "INSERT INTO uc_vykaz_hlavicka_kontakt (id_vykaz,rok,obdobi,ico,jmeno,email,telefon) VALUES (?,?,?,?, ?,?,?)"

                        cmd.ExecuteNonQuery()
                    End If


                    If interni_cislo = TypVykazu.EOznaceniTypu.PKP OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAP) OrElse CInt(interni_cislo) = CInt(TypVykazu.EOznaceniTypu.PAPr) Then
                        ' A dopl row with the import's report date is added only when the table
                        ' exists and no stored date was read, so an existing date is never
                        ' duplicated.
                        If ExistujeTabulkaDopl AndAlso datum_vykazu_u_existujiciho_vykazu Is Nothing Then
                            cmd.Parameters.Clear()
                            With cmd.Parameters
                                .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = new_id_vykaz
                                .Add(New OleDbParameter("datum_vykazu", OleDbType.Date)).Value = DatumVykazuZImportu
                            End With
                            cmd.CommandText = "INSERT INTO uc_vykaz_hlavicka_dopl (id_vykaz,datum_vykazu) VALUES (?,?)"
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                End Using 'pro command
                conn.Close()
            End Using  'pro db
        Else

            ' Reusing a kept header refreshes compose time and login and resets id_xml_zprava to
            ' 0, so the report again counts as ready for XML conversion.
            sql_u = "UPDATE uc_vykaz_hlavicka SET okamzik_sestaveni = ?, login_sestaveni = ?, id_xml_zprava = 0 WHERE id_vykaz = ?"

            Using conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()

                Using cmd As New OleDbCommand(sql_u, conn)
                    With cmd.Parameters
                        .Add(New OleDbParameter("okamzik_sestaveni", OleDbType.Date)).Value = Now()
                        .Add(New OleDbParameter("login_sestaveni", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login
                        .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = id_vykaz_hlavicka_uz_ulozeno
                    End With
                    cmd.ExecuteNonQuery()

                    If osobyKompletni Then
                        cmd.Parameters.Clear()
                        ' Depending on whether a contact row exists, it is updated in place or
                        ' inserted; the parameter order follows the placeholders of each
                        ' statement.
                        If id_vykaz_kontakt_uz_ulozeno > 0 Then
                            With cmd.Parameters
                                .Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = Jmeno
                                .Add(New OleDbParameter("email", OleDbType.VarChar)).Value = Email
                                .Add(New OleDbParameter("telefon", OleDbType.VarChar)).Value = Telefon
                                .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = id_vykaz_hlavicka_uz_ulozeno
                            End With
                            cmd.CommandText = "UPDATE uc_vykaz_hlavicka_kontakt SET jmeno = ?, email = ?, telefon = ? WHERE id_vykaz = ?"
                        Else
                            With cmd.Parameters
                                .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = id_vykaz_hlavicka_uz_ulozeno
                                .Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                                .Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                                .Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                                .Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = Jmeno
                                .Add(New OleDbParameter("email", OleDbType.VarChar)).Value = Email
                                .Add(New OleDbParameter("telefon", OleDbType.VarChar)).Value = Telefon
                            End With

                            cmd.CommandText = "INSERT INTO uc_vykaz_hlavicka_kontakt (id_vykaz,rok,obdobi,ico,jmeno,email,telefon) VALUES (?,?,?,?, ?,?,?)"

                        End If
                        ' Runs whichever contact statement the branch above prepared.
                        cmd.ExecuteNonQuery()
                    End If
                End Using


                conn.Close()
            End Using
        End If
        ' Holds the new id after an insert or the kept id after a partial clear. The update path
        ' keeps id_vykaz_hlavicka_uz_ulozeno as the live id.
        Return IdVykaz
    End Function

    ''' <summary>
    ''' Zjisti interni id vykazu z modulu ucetnictvi dle jeho identifikace ve strukture zpravy z modulu komunikace
    ''' </summary>
    ''' <param name="vZprava">Zprava</param>
    ''' <returns>Interni id vykazu (id_vykaz) v tabulce uc_vykaz_hlavicka nebo 0 pokud takovy neplatny id neexistuje nebo 0 pokud zprava je nastavena na Nothing</returns>
    ''' <remarks></remarks>
    Public Shared Function GetIdVykazuDleZpravy(vZprava As Zprava) As Integer

        ' Stays 0 when the message is Nothing; otherwise it takes whatever DbVal.ToInt makes of
        ' the MAX result.
        Dim id_vykaz_vnitrni As Integer = 0

        If Not vZprava Is Nothing Then

            ' MAX picks the highest id when several headers share year, period, ICO and type.
            Dim sql As String = "SELECT MAX(id_vykaz) FROM  uc_vykaz_hlavicka "
            sql &= " WHERE rok=? AND obdobi=? AND ico = ? AND interni_cislo_typu_vyk = ?"

            Using conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()

                Using cmd As New OleDbCommand(sql, conn)
                    cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = vZprava.Rok
                    cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = vZprava.Obdobi
                    cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = vZprava.Ico
                    ' CShort throws OverflowException for type codes outside the Short range.
                    Dim dtinterni_cislo_typu_vyk As Short = CShort(vZprava.TypVykazu)
                    ' Codes above 400 are divided by 10 with integer division, at most twice, to
                    ' reach the stored type number. For example, 6211 becomes 621 and then 62,
                    ' 4500 becomes 450 and then 45, 401 becomes 40, and 62 stays 62.
                    If dtinterni_cislo_typu_vyk > 400 Then
                        dtinterni_cislo_typu_vyk = CShort(dtinterni_cislo_typu_vyk \ 10)
                    End If
                    If dtinterni_cislo_typu_vyk > 400 Then
                        dtinterni_cislo_typu_vyk = CShort(dtinterni_cislo_typu_vyk \ 10)
                    End If

                    cmd.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = dtinterni_cislo_typu_vyk
                    id_vykaz_vnitrni = DbVal.ToInt(cmd.ExecuteScalar)
                End Using
                conn.Close()
            End Using

        End If

        Return id_vykaz_vnitrni
    End Function

End Class
