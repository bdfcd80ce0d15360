' Loads received financial statements into the accounting statement store for these statement
' types: PKP part 6, the PKZ request and statement, the PUZV loan overview and the PTR transfer
' statement. PKP6, PUZV and PTR share one pattern. UlozNovouHlavickuVykazu saves a new header and
' returns its key, a UcetniVykaz is built on that key, and each received row is written as a cell
' addressed by part, row and column. Numeric cells go through ZapisHodnotuVykazu and text and date
' cells through ZapisJinouHodnotuVykazu. PKZ data is instead handed to UcetniVykazPKZ, and the
' statement header is checked before anything is stored. Failures appear as a False return, a log
' entry, or an exception whose message names the ICO and the row.
Option Explicit On
Option Strict On
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.FileSystem
Imports Syvafen.Fenix.File2Db


Partial Public Class NahravacVykazu

#Region "Naplnění výkazu Přehled poskytnutých půjček na běžný účet"

    ''' <summary>
    ''' Writes the PKP part 6 statement into part 600. Each row's item number is normalised, then
    ''' resolved to a row number. The current-period amount goes to column 1 and the previous-period
    ''' amount to column 2. Returns False only when the header cannot be saved.
    ''' </summary>
    Private Shared Function PKP6Naplnit(ByVal ObjVykazu As Csuis.Inbox52.VykazPKPCast6, ByVal TypHodnoty As Bussines.UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean

        Dim vrat As Boolean = True
        With ObjVykazu
            Dim UkVykaz As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PKP6, Rok, Obdobi, TypHodnoty)
            ' A negative key means the header was not saved, so no cells are written and the
            ' caller gets False.
            If UkVykaz < 0 Then
                Return False
            End If
            Dim objVykaz As New UcetniVykaz(UkVykaz)
            If Not .Cast6 Is Nothing Then
                Dim zdCis As String = ""
                Dim RadekVykazu As Integer = 0
                For Each Radek In .Cast6
                    ' Trim removes surrounding spaces and the next line appends a trailing dot
                    ' when it is missing, so both "4" and " 4. " become "4." before the row
                    ' lookup.
                    zdCis = Trim(CType(Radek.PolozkaCislo, Csuis.Inbox52.IdentifikatorType).Value)
                    If Microsoft.VisualBasic.Right(zdCis, 1) <> "." Then zdCis = zdCis & "."
                    ' The normalised text is resolved within part 600; a result of zero or less
                    ' means no matching row, and that received row is skipped without any error.
                    RadekVykazu = objVykaz.DejCisloRadkuDleTextu(zdCis, 600)
                    If RadekVykazu > 0 Then
                        ' Missing or zero amounts are not written, so those cells stay empty
                        ' rather than holding an explicit zero.
                        If Not Radek.ObdobiBezne Is Nothing AndAlso CType(Radek.ObdobiBezne, Csuis.Inbox52.CenaType).Value <> 0 Then
                            objVykaz.ZapisHodnotuVykazu(CType(Radek.ObdobiBezne, Csuis.Inbox52.CenaType).Value, TypHodnoty, 600, RadekVykazu, 1, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If
                        If Not Radek.ObdobiMinule Is Nothing AndAlso CType(Radek.ObdobiMinule, Csuis.Inbox52.CenaType).Value <> 0 Then
                            objVykaz.ZapisHodnotuVykazu(CType(Radek.ObdobiMinule, Csuis.Inbox52.CenaType).Value, TypHodnoty, 600, RadekVykazu, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If
                    End If
                Next
            End If

        End With
        ' vrat is never changed after its initial True, so reaching this line always reports
        ' success.
        Return vrat
    End Function

#End Region

#Region "Naplnění žádanky výkazu PKZ ve Fenixu z dat obsažených v přijaté zadance PKZ"

    ''' <summary>
    ''' Passes the received PKZ request, the ICO and the envelope XML to
    ''' UcetniVykazPKZ.ZapsatZadanku and returns its result. Any exception is caught and its message
    ''' is appended to the log file named by the caller. In that case UspesnyImport keeps its
    ''' initial False, so the caller sees only False and never the exception.
    ''' </summary>
    Public Shared Function PKZ_Zadanka_Naplnit(ByVal objVykazu As Csuis.Inbox52.ZadankaPKZ, ByVal ico As String, ByVal envelopeXmlStr As String, ByVal JmenoSouboruLogu As String) As Boolean

        Dim UspesnyImport As Boolean = False

        Try
            UspesnyImport = UcetniVykazPKZ.ZapsatZadanku(objVykazu, ico, envelopeXmlStr)
        Catch ex As Exception
            FileWriter.PripojDoSouboru(JmenoSouboruLogu, "Nepodařilo se naplnit žádanku PKZ:  " & vbCrLf & ex.Message, True)
        End Try

        Return UspesnyImport
    End Function
#End Region
#Region "Naplnění výkazu PKZ ve Fenixu z dat obsažených v přijatém výkazu PKZ"
    ''' <summary>
    ''' The header check runs first, so a statement with an unknown ICO or a failed contact check
    ''' never reaches ZalozitNeboAktualizovatVykaz. Either failure returns False.
    ''' </summary>
    Private Shared Function PKZ_Vykaz_Naplnit(ByVal ObjVykazu As Csuis.Inbox52.VykazPKZ) As Boolean
        ' Uloží výkaz do DB KDF 5.2
        If Not KontrolaHlavickaVykazuPkzImport(ObjVykazu.VykazHlavicka, CType(ObjVykazu.ZadankaIdentifikace, Csuis.Inbox52.IdentifikatorType).Value) Then
            ' The check has already logged or handled the reason, and nothing has been stored at
            ' this point.
            Return False
        End If

        ' The statement is created or updated in one call; its False is passed straight through,
        ' with no logging here.
        If Not UcetniVykazPKZ.ZalozitNeboAktualizovatVykaz(ObjVykazu) Then
            Return False
        End If

        ' Reached only when both the header check and the store call succeeded.
        Return True
    End Function
#End Region
#Region "Kontrola hlavičky výkazu při importu"

    ' Kontrola hlavičky načteného výkazu
    Private Shared Function KontrolaHlavickaVykazuPkzImport(ByVal Hlavicka As Csuis.Inbox52.VykazHlavickaType, ByVal ZadankaIdentifikace As String) As Boolean
        ' Vrat is never changed, so the result depends only on the two early returns below.
        Dim Vrat As Boolean = True
        ' Rok and Obdobi stay 0 when the header has no DatumVykaz, and 0 is then what gets
        ' validated and logged.
        Dim Rok As Short = 0
        Dim Obdobi As Short = 0
        If Not Hlavicka.DatumVykaz Is Nothing Then
            ' Year and month come from the statement date. A date in month 6 of some year gives
            ' Obdobi = 6 and Rok = that year.
            Rok = CShort(CType(Hlavicka.DatumVykaz, Csuis.Inbox52.DatumType).Value.Year)
            Obdobi = CShort(CType(Hlavicka.DatumVykaz, Csuis.Inbox52.DatumType).Value.Month)
        End If
        ' Assigning Nothing to a Decimal gives 0, so a missing ICO value is checked as ICO 0.
        Dim Ico As Decimal = Nothing
        If Not CType(Hlavicka.SubjektICO, Csuis.Inbox52.IdentifikatorType).Value Is Nothing Then
            ' CDec throws when the ICO text is not numeric, and that exception is not caught here.
            Ico = CDec(CType(Hlavicka.SubjektICO, Csuis.Inbox52.IdentifikatorType).Value)
        End If

        ' The ICO must be valid for the statement's year. The log message writes the period as
        ' Obdobi/Rok, so month 6 gives "6/" followed by the year.
        If UcetniJednotkaList.JePlatneIcoProRok(Ico, Rok) = False Then
            ' This writes to the class-level log file name, not to a file passed in by the caller.
            FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz PKZ pro IČO " & CStr(Ico) & " a období " & Obdobi.ToString & "/" & Rok.ToString & " nemá aktuálně zavedené IČO v databázi", True)
            Return False
        End If

        ' The contact-person check uses the PKZ_V statement type and the ICO and period derived
        ' above; a failure returns False.
        If Not KontrolaKontaktniOsobaVykazuImport(Hlavicka, TypVykazu.EOznaceniTypu.PKZ_V, Ico, Rok, Obdobi, False) Then
            Return False
        End If

        Return Vrat
    End Function

#End Region

#Region "Naplnění výkazu Přehled úvěrů ve Fenixu z dat obsažených v přijatém výkazu PUZV"
    ''' <summary>
    ''' Writes the PUZV loan overview into part 0, using the 1-based position of each received row
    ''' as its row number. Column 1, and for foreign or personal partners column 2, identify the
    ''' partner. Columns 3 to 13 hold the loan details, amounts and dates. Any invalid partner
    ''' throws and stops the import.
    ''' </summary>
    Private Shared Function PUZV_Naplnit_Balicek52(ByVal ObjVykazu As Csuis.Inbox52.VykazPrehledUveru, ByVal TypHodnoty As Bussines.UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean

        Dim vrat As Boolean = True
        With ObjVykazu

            Dim UkVykaz As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PUZV, Rok, Obdobi, TypHodnoty)
            ' When the header cannot be saved, the function returns before any row is examined.
            If UkVykaz < 0 Then
                Return False
            End If

            Dim objVykaz As New UcetniVykaz(UkVykaz)
            Dim VykazChybovaHlaska As String = ""
            If Not .Radek Is Nothing Then
                Dim CiselnikPartneru As PartnerSubjektOsobaIdentifikaceImport
                ' cisRadek starts at 1 so the same number serves as the stored row number and as
                ' the row shown in error messages; the array itself is indexed as cisRadek - 1.
                For cisRadek As Integer = 1 To .Radek.Length
                    With .Radek(cisRadek - 1)
                        ' The message prefix is rebuilt for each row from the header's ICO and
                        ' compilation date plus the row number, so a failure in the third row ends
                        ' with "v řádku 3 ".
                        VykazChybovaHlaska = "Ve výkazu PUZV pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).SubjektICO, Inbox52.IdentifikatorType).Value & " sestaveném " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).DatumSestaveni, Inbox52.DatumType).Value & " v řádku " & cisRadek.ToString & " "
                        ' The partner is resolved first, because columns 1 and 2 depend on which
                        ' kind of partner this is; Nothing is treated as a missing partner.
                        CiselnikPartneru = dejPartnerySubjektOsobaIdentifikace_Inbox52(.Partner)
                        If CiselnikPartneru Is Nothing Then Throw New Exception(VykazChybovaHlaska & "není zadána hodnota partnera - nahrávání výkazu je přerušeno!")
                        ' Partner kinds are tried in a fixed order: a company IC, then a country,
                        ' then a personal name. The first non-empty one decides what is written.
                        If CiselnikPartneru.IC <> String.Empty Then
                            ' The IC must be admissible for the statement year. Only column 1 is
                            ' written for such a partner, and an inadmissible IC throws.
                            If objVykaz.JePripustnaHodnotaPartnera(Rok, CiselnikPartneru.IC, False) Then
                                objVykaz.ZapisJinouHodnotuVykazu(CiselnikPartneru.IC, 0, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                            Else
                                Throw New Exception(VykazChybovaHlaska & "je zadána nepřípustná hodnota partnera " & CiselnikPartneru.IC & " - nahrávání výkazu je přerušeno!")
                            End If
                        ElseIf CiselnikPartneru.Zeme <> String.Empty Then
                            ' A country partner must also be admissible for the year and must
                            ' carry a non-blank name. The country goes to column 1 and the name to
                            ' column 2; failing either test throws.
                            If objVykaz.JePripustnaHodnotaPartnera(Rok, CiselnikPartneru.Zeme, False) Then
                                If Trim(CiselnikPartneru.Nazev) <> String.Empty Then
                                    objVykaz.ZapisJinouHodnotuVykazu(CiselnikPartneru.Zeme, 0, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    objVykaz.ZapisJinouHodnotuVykazu(CiselnikPartneru.Nazev, 0, cisRadek, 2, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                Else
                                    Throw New Exception(VykazChybovaHlaska & "není vyplněný název u zahraničního partnera " & CiselnikPartneru.Zeme & " - nahrávání výkazu je přerušeno!")
                                End If
                            Else
                                Throw New Exception(VykazChybovaHlaska & "je zadána nepřípustná hodnota partnera " & CiselnikPartneru.Zeme & " - nahrávání výkazu je přerušeno!")
                            End If
                        ElseIf Trim(CiselnikPartneru.OsobaJmeno) <> String.Empty Then
                            ' A personal partner gets the fixed code "111" in column 1 and the
                            ' name in column 2, with no admissibility check.
                            objVykaz.ZapisJinouHodnotuVykazu("111", 0, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                            objVykaz.ZapisJinouHodnotuVykazu(CiselnikPartneru.OsobaJmeno, 0, cisRadek, 2, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                        Else
                            ' The exception leaves the function at once. Rows before this one have
                            ' already been passed to the write calls.
                            Throw New Exception(VykazChybovaHlaska & "není zadána hodnota partnera - nahrávání výkazu je přerušeno!")
                        End If

                        ' Columns 3 to 5 are optional text values; missing elements leave their
                        ' cells unwritten.
                        If Not .UverZapujckaNFV Is Nothing Then
                            objVykaz.ZapisJinouHodnotuVykazu(CType(.UverZapujckaNFV, Inbox52.IdentifikatorType).Value, 0, cisRadek, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                        End If
                        If Not .UcelPopis Is Nothing Then
                            objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.UcelPopis, Inbox52.TextType).Value), 0, cisRadek, 4, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                        End If
                        If Not .MenaKod Is Nothing Then
                            objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.MenaKod, Inbox52.TextType).Value), 0, cisRadek, 5, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                        End If

                        ' hodnoty
                        If Not .UverZapujckaHodnota Is Nothing Then
                            objVykaz.ZapisHodnotuVykazu(CDec(CType(.UverZapujckaHodnota, Inbox52.CenaType).Value), TypHodnoty, 0, cisRadek, 6, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If
                        If Not .UverZapujckaCerpaniHodnota Is Nothing Then
                            objVykaz.ZapisHodnotuVykazu(CDec(CType(.UverZapujckaCerpaniHodnota, Inbox52.CenaType).Value), TypHodnoty, 0, cisRadek, 7, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If
                        If Not .UverZapujckaJistinaSplacena Is Nothing Then
                            objVykaz.ZapisHodnotuVykazu(CDec(CType(.UverZapujckaJistinaSplacena, Inbox52.CenaType).Value), TypHodnoty, 0, cisRadek, 8, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If
                        If Not .UverZapujckaUrokyZaplacene Is Nothing Then
                            objVykaz.ZapisHodnotuVykazu(CDec(CType(.UverZapujckaUrokyZaplacene, Inbox52.CenaType).Value), TypHodnoty, 0, cisRadek, 9, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If

                        If Not .UrokSazba Is Nothing Then
                            ' The interest rate is stored as text in column 10, not as a numeric
                            ' value.
                            objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.UrokSazba, Inbox52.TextType).Value), 0, cisRadek, 10, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                        End If

                        If Not .SmlouvaDatum Is Nothing Then
                            ' The contract date and due date go to columns 11 and 12 with the
                            ' Datum value type, converted to text with CStr.
                            objVykaz.ZapisJinouHodnotuVykazu(CStr(.SmlouvaDatum.Value), 0, cisRadek, 11, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum, "", " ", " ", 0)
                        End If
                        If Not .SplatnostDatum Is Nothing Then
                            objVykaz.ZapisJinouHodnotuVykazu(CStr(.SplatnostDatum.Value), 0, cisRadek, 12, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum, "", " ", " ", 0)
                        End If

                        If Not .RuceniZpusob Is Nothing Then
                            ' The guarantee method goes to column 13.
                            objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.RuceniZpusob, Inbox52.IdentifikatorType).Value), 0, cisRadek, 13, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                        End If
                    End With
                Next
            End If

        End With
        ' vrat is never changed, so any return from this line reports success; every row failure
        ' leaves by an exception instead.
        Return vrat
    End Function
#End Region

#Region "Načtení výkazu PTR ze systému ISIS"

    ''' <summary>
    ''' Writes the PTR transfer statement into four parts. Non-investment transfers go to 101 for
    ''' Obec and 102 for DobrovolnySvazekObci, and investment transfers to 201 and 202. Each row
    ''' needs its title (column 1), approved amount (column 2) and actual amount (column 3). Any
    ''' missing element jumps to ChybaStruktury, which throws.
    ''' </summary>
    Private Shared Function PTR_Naplnit_Balicek50(ByVal ObjVykazu As Csuis.Inbox50.VykazTransferyPoskytnute, ByVal TypHodnoty As Bussines.UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean

        ' An empty message means no structural problem. ChybaStruktury uses this to tell a normal
        ' fall-through from a jump.
        Dim ChybovaHlaskaParsovani As String = String.Empty
        Dim Vrat As Boolean = True
        ' UkDil is set just before each list is written, so every cell lands in the part of the
        ' list being processed.
        Dim UkDil As Short = 0

        With ObjVykazu
            Dim UkVykaz As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PTR, Rok, Obdobi, TypHodnoty)
            ' A failed header save returns False before any structure check, so no exception is
            ' raised in that case.
            If UkVykaz < 0 Then Return False
            Dim objVykaz As New UcetniVykaz(UkVykaz)
            'transfery neinvesticni (UkDil=101)
            If Not .TransferyNeinvesticni Is Nothing Then
                With .TransferyNeinvesticni
                    ' The Obec and DobrovolnySvazekObci lists are each optional. Only the
                    ' enclosing TransferyNeinvesticni and TransferyInvesticni elements are
                    ' required.
                    If Not .Obec Is Nothing Then
                        UkDil = 101
                        For cisRadek As Integer = 1 To .Obec.Length
                            With .Obec(cisRadek - 1)
                                If Not .TitulDotacni Is Nothing Then
                                    objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.TitulDotacni, Inbox50.TextType).Value), UkDil, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                Else
                                    ' The message names the missing element, the section and the
                                    ' row, so row 2 ends with "řádek č. 2". Cells written earlier
                                    ' in this row and in earlier rows remain written when the jump
                                    ' happens.
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TitulDotacni"". Část: ""TransferyNeinvesticni.Obec"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySchvaleneHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySchvaleneHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySchvaleneHodnota"". Část: ""TransferyNeinvesticni.Obec"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySkutecnostHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySkutecnostHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 3, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySkutecnostHodnota"". Část: ""TransferyNeinvesticni.Obec"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                            End With
                        Next

                    End If
                    ' Parts 101 and 102 are filled independently, so a statement may have rows in
                    ' one, both or neither.
                    If Not .DobrovolnySvazekObci Is Nothing Then
                        UkDil = 102
                        For cisRadek As Integer = 1 To .DobrovolnySvazekObci.Length
                            With .DobrovolnySvazekObci(cisRadek - 1)
                                If Not .TitulDotacni Is Nothing Then
                                    objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.TitulDotacni, Inbox50.TextType).Value), UkDil, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TitulDotacni"". Část: ""TransferyNeinvesticni.DobrovolnySvazekObci"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySchvaleneHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySchvaleneHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySchvaleneHodnota"". Část: ""TransferyNeinvesticni.DobrovolnySvazekObci"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySkutecnostHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySkutecnostHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 3, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySkutecnostHodnota"". Část: ""TransferyNeinvesticni.DobrovolnySvazekObci"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                            End With
                        Next
                    End If
                End With
            Else
                ' A missing non-investment section stops processing before the investment section
                ' is read.
                ChybovaHlaskaParsovani = "Nekompletní struktura výkazu - chybí element ""TransferyNeinvesticni"" !"
                GoTo ChybaStruktury
            End If

            'transfery investicni (UkDil=201)
            If Not .TransferyInvesticni Is Nothing Then
                With .TransferyInvesticni
                    If Not .Obec Is Nothing Then
                        UkDil = 201
                        For cisRadek As Integer = 1 To .Obec.Length
                            With .Obec(cisRadek - 1)
                                If Not .TitulDotacni Is Nothing Then
                                    objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.TitulDotacni, Inbox50.TextType).Value), UkDil, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TitulDotacni"". Část: ""TransferyInvesticni.Obec"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySchvaleneHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySchvaleneHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySchvaleneHodnota"". Část: ""TransferyInvesticni.Obec"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySkutecnostHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySkutecnostHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 3, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySkutecnostHodnota"". Část: ""TransferyInvesticni.Obec"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                            End With
                        Next

                    End If

                    If Not .DobrovolnySvazekObci Is Nothing Then
                        UkDil = 202
                        For cisRadek As Integer = 1 To .DobrovolnySvazekObci.Length
                            With .DobrovolnySvazekObci(cisRadek - 1)
                                If Not .TitulDotacni Is Nothing Then
                                    objVykaz.ZapisJinouHodnotuVykazu(CStr(CType(.TitulDotacni, Inbox50.TextType).Value), UkDil, cisRadek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TitulDotacni"". Část: ""TransferyInvesticni.DobrovolnySvazekObci"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySchvaleneHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySchvaleneHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySchvaleneHodnota"". Část: ""TransferyInvesticni.DobrovolnySvazekObci"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                                If Not .TransferySkutecnostHodnota Is Nothing Then
                                    objVykaz.ZapisHodnotuVykazu(CDec(CType(.TransferySkutecnostHodnota, Inbox50.CenaType).Value), TypHodnoty, UkDil, cisRadek, 3, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                                Else
                                    ChybovaHlaskaParsovani = String.Format("Nekompletní struktura výkazu - chybí element ""TransferySkutecnostHodnota"". Část: ""TransferyInvesticni.DobrovolnySvazekObci"", řádek č. {0}", cisRadek)
                                    GoTo ChybaStruktury
                                End If
                            End With
                        Next
                    End If
                End With
            Else
                ' A missing investment section is reported only after the whole non-investment
                ' section has been written.
                ChybovaHlaskaParsovani = "Nekompletní struktura výkazu - chybí element ""TransferyInvesticni"" !"
                GoTo ChybaStruktury
            End If

        End With
' This label is reached both by falling out of the With block and by each GoTo above; the message
' test below tells the two apart.
ChybaStruktury:
        If ChybovaHlaskaParsovani <> String.Empty Then
            ' The message is prefixed with the ICO and compilation date from the version 5.0
            ' header. The exception propagates to the caller instead of returning False.
            Throw New Exception("Ve výkazu PTR pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Inbox50.VykazHlavickaType).SubjektICO, Inbox50.IdentifikatorType).Value & " sestaveném " & CType(CType(ObjVykazu.VykazHlavicka, Inbox50.VykazHlavickaType).DatumSestaveni, Inbox50.DatumType).Value & " byl zjištěn následující problém: " & vbCrLf & ChybovaHlaskaParsovani & vbCrLf & "Nahrávání výkazu je přerušeno!")
        End If
        ' Vrat is never changed, so only a run without structural problems reaches here, and it
        ' returns True.
        Return Vrat
    End Function
#End Region

End Class
