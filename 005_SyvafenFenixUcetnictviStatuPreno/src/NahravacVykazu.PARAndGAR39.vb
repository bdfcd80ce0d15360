' Copies two imported statement packages, project partnership rows and provided guarantees, from
' the deserialized Inbox39 objects into the statement store. Each loader first saves a new
' statement header through UlozNovouHlavickuVykazu and wraps the returned handle in a UcetniVykaz.
' It then walks the rows and writes each field that is present with ZapisJinouHodnotuVykazu, at a
' section, row and column address. The shared fields _JmenoVykazuProLog and
' _JmenoCastiVykazuProLog name the statement and the part being read, so a failure can be rethrown
' with the subject's IČO and that part named. Both fields are emptied once a load finishes without
' error.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class NahravacVykazu

#Region "Proměnné"

#End Region

#Region "Třídy sloužící pro informace o importovaném ohlášení/výkazu"

    ''' <summary>
    ''' Holds four identification strings for an imported partner subject or person. Each starts as
    ''' String.Empty, so comparisons against String.Empty need no Nothing check unless a caller
    ''' assigns Nothing.
    ''' </summary>
    Private Class PartnerSubjektOsobaIdentifikaceImport

        Private _IC As String
        Private _Nazev As String
        Private _OsobaJmeno As String
        Private _Zeme As String


        Public Sub New()
            _IC = String.Empty
            _Nazev = String.Empty
            _OsobaJmeno = String.Empty
            _Zeme = String.Empty

        End Sub


        ''' <summary>
        ''' Setters store the value exactly as given, including Nothing, with no trimming or
        ''' validation.
        ''' </summary>
        Public Property IC As String
            Get
                Return _IC
            End Get
            Set(value As String)
                _IC = value
            End Set
        End Property

        Public Property Nazev As String
            Get
                Return _Nazev
            End Get
            Set(value As String)
                _Nazev = value
            End Set
        End Property

        Public Property OsobaJmeno As String
            Get
                Return _OsobaJmeno
            End Get
            Set(value As String)
                _OsobaJmeno = value
            End Set
        End Property

        Public Property Zeme As String
            Get
                Return _Zeme
            End Get
            Set(value As String)
                _Zeme = value
            End Set
        End Property

    End Class

#End Region

#Region "Funkce pro načítání balíčků výkazů"

    '************************************************
    'Metoda pro načíst hodnoty ohlášení "## ,39 Projekty PP"
    '************************************************
    Private Shared Function PAR_Naplnit_Balicek39(ByVal ObjVykazu As Inbox39.ProjektyPartnerstvi, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal Rok As Short, Obdobi As Short) As Boolean
        ' Navrat is still True on every path that reaches the end. False is returned only when the
        ' header cannot be saved, because the catch block rethrows instead of returning.
        Dim Navrat As Boolean = True
        Dim pole As Inbox39.ProjektRadekType1()
        ' Jmeno is the composed text for column 1, CasX the trimmed project name and Zkazka the
        ' public contract number. All three are reset again for each row.
        Dim Jmeno, CasX, Zkazka As String
        Jmeno = String.Empty
        CasX = String.Empty
        Zkazka = String.Empty

        ' Set before the Try so the catch message can name the statement; this package has a
        ' single part, shown as a dash.
        _JmenoVykazuProLog = "Údaje o projektech partnerství"
        _JmenoCastiVykazuProLog = "-"

        With ObjVykazu

            Try
                Dim handle As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAR, Rok, Obdobi, TypHodnoty)
                ' A negative handle means the header was not saved, and the method returns False
                ' without writing any row. This return also skips the reset of the two log names
                ' at the end of the method.
                If handle < 0 Then Return False
                Dim vykazX As New UcetniVykaz(handle)

                ' Rows may be absent, in which case only the header is stored. The loop counts
                ' from 1, so indx is both the 1-based row number in the store and one more than
                ' the array index: three rows land on rows 1, 2 and 3.
                pole = .Radek
                If Not pole Is Nothing Then
                    For indx As Integer = 1 To pole.Length

                        With pole(indx - 1)
                            ' Reset per row so text from the previous row never carries into this
                            ' one when a field is missing.
                            Jmeno = String.Empty
                            CasX = String.Empty
                            Zkazka = String.Empty

                            If Not .ProjektNazev Is Nothing Then
                                If Not .ProjektNazev.Value Is Nothing Then
                                    ' Only the project name is trimmed. A whitespace-only name
                                    ' therefore becomes empty and is treated as missing below,
                                    ' while the contract number is used untrimmed.
                                    CasX = Trim(.ProjektNazev.Value)
                                End If
                            End If

                            If Not .VerejnaZakazkaCisloEvidencniVestnik Is Nothing Then
                                ' The casts to IdentifikatorType, TextType and CenaType throw if
                                ' the property holds another type. Such an exception is caught
                                ' below and rethrown with the statement context.
                                If Not CType(.VerejnaZakazkaCisloEvidencniVestnik, Inbox39.IdentifikatorType).Value Is Nothing Then
                                    Zkazka = CType(.VerejnaZakazkaCisloEvidencniVestnik, Inbox39.IdentifikatorType).Value
                                End If
                            End If

                            ' Column 1 joins the contract number and the project name with one
                            ' space. Zkazka "Z1" with CasX "Most" gives "Z1 Most", CasX alone
                            ' gives "Most", and Zkazka alone gives "Z1".
                            If Zkazka <> String.Empty Then
                                Jmeno = Zkazka
                            End If

                            If CasX <> String.Empty Then
                                If Jmeno <> String.Empty Then
                                    Jmeno = Jmeno & Space(1)
                                End If
                                Jmeno = Jmeno & CasX
                            End If

                            ' When both parts are empty a single space is written, so column 1 is
                            ' stored for every row even when the row carries no name.
                            If Jmeno = String.Empty Then
                                Jmeno = Space(1)
                            End If

                            ' Section 0 is used for every cell of this package, the row is indx
                            ' and the column is fixed per field. The trailing arguments are
                            ' identical in every call of both loaders; only the value, the address
                            ' and the value kind vary.
                            vykazX.ZapisJinouHodnotuVykazu(Jmeno, 0, indx, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)

                            ' From here on each column is written only if its field is present, so
                            ' a missing field leaves no cell rather than an empty one.
                            If Not .ProjektDruh Is Nothing Then
                                If Not CType(.ProjektDruh, Inbox39.IdentifikatorType).Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CType(.ProjektDruh, Inbox39.IdentifikatorType).Value, 0, indx, 2, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            If Not .SmlouvaDatum Is Nothing Then
                                ' The date is turned into text with CStr, whose output follows the
                                ' current culture, and is stored with the Datum kind.
                                vykazX.ZapisJinouHodnotuVykazu(CStr(.SmlouvaDatum.Value), 0, indx, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum, "", " ", " ", 0)
                            End If

                            If Not .DodavatelNazev Is Nothing Then
                                If Not .DodavatelNazev.Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(.DodavatelNazev.Value, 0, indx, 4, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            If Not .DodavatelIC Is Nothing Then
                                If Not CType(.DodavatelIC, Inbox39.IdentifikatorType).Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CType(.DodavatelIC, Inbox39.IdentifikatorType).Value, 0, indx, 5, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            ' Start and end years arrive as TextType and are stored as plain text,
                            ' not as numbers.
                            If Not .RokZahajeni Is Nothing Then
                                If Not CType(.RokZahajeni, Inbox39.TextType).Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CType(.RokZahajeni, Inbox39.TextType).Value, 0, indx, 6, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            If Not .RokUkonceni Is Nothing Then
                                If Not CType(.RokUkonceni, Inbox39.TextType).Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CType(.RokUkonceni, Inbox39.TextType).Value, 0, indx, 7, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            If Not .MajetekPorizovanyOceneniSmlouva Is Nothing Then
                                ' Amounts are converted with CStr and stored with the Finance
                                ' kind. Only the wrapper object is checked for Nothing here, not
                                ' its Value. Column numbers continue one per field in the order
                                ' written, ending at 29.
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.MajetekPorizovanyOceneniSmlouva, Inbox39.CenaType).Value), 0, indx, 8, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            ' Columns 9 to 12 hold acquisition spending for the four years before
                            ' the reporting year, oldest first, and column 13 holds the total.
                            If Not .VydajePorizeniRokMinus4 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.VydajePorizeniRokMinus4, Inbox39.CenaType).Value), 0, indx, 9, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .VydajePorizeniRokMinus3 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.VydajePorizeniRokMinus3, Inbox39.CenaType).Value), 0, indx, 10, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .VydajePorizeniRokMinus2 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.VydajePorizeniRokMinus2, Inbox39.CenaType).Value), 0, indx, 11, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .VydajePorizeniRokMinus1 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.VydajePorizeniRokMinus1, Inbox39.CenaType).Value), 0, indx, 12, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .VydajePorizeniCelkem Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.VydajePorizeniCelkem, Inbox39.CenaType).Value), 0, indx, 13, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            ' Columns 14 and 15 are text, checked for a Nothing Value like the
                            ' identifiers above.
                            If Not .PlatbaDostupnostPocatek Is Nothing Then
                                If Not CType(.PlatbaDostupnostPocatek, Inbox39.TextType).Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CType(.PlatbaDostupnostPocatek, Inbox39.TextType).Value, 0, indx, 14, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            If Not .PlatbaDostupnostKonec Is Nothing Then
                                If Not CType(.PlatbaDostupnostKonec, Inbox39.TextType).Value Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CType(.PlatbaDostupnostKonec, Inbox39.TextType).Value, 0, indx, 15, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                End If
                            End If

                            ' Columns 16 to 23 alternate per year, oldest first, between the
                            ' availability payment and its asset acquisition share. Column 24
                            ' holds the total of that share.
                            If Not .PlatbaDostupnostRokMinus4 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostRokMinus4, Inbox39.CenaType).Value), 0, indx, 16, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostPorizeniMajetkuRokMinus4 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostPorizeniMajetkuRokMinus4, Inbox39.CenaType).Value), 0, indx, 17, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostRokMinus3 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostRokMinus3, Inbox39.CenaType).Value), 0, indx, 18, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostPorizeniMajetkuRokMinus3 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostPorizeniMajetkuRokMinus3, Inbox39.CenaType).Value), 0, indx, 19, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostRokMinus2 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostRokMinus2, Inbox39.CenaType).Value), 0, indx, 20, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostPorizeniMajetkuRokMinus2 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostPorizeniMajetkuRokMinus2, Inbox39.CenaType).Value), 0, indx, 21, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostRokMinus1 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostRokMinus1, Inbox39.CenaType).Value), 0, indx, 22, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostPorizeniMajetkuRokMinus1 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostPorizeniMajetkuRokMinus1, Inbox39.CenaType).Value), 0, indx, 23, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbaDostupnostPorizeniMajetkuCelkem Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbaDostupnostPorizeniMajetkuCelkem, Inbox39.CenaType).Value), 0, indx, 24, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            ' Columns 25 to 28 hold the other payments for the same four years,
                            ' and column 29 holds their total.
                            If Not .PlatbyDalsiRokMinus4 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbyDalsiRokMinus4, Inbox39.CenaType).Value), 0, indx, 25, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbyDalsiRokMinus3 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbyDalsiRokMinus3, Inbox39.CenaType).Value), 0, indx, 26, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbyDalsiRokMinus2 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbyDalsiRokMinus2, Inbox39.CenaType).Value), 0, indx, 27, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbyDalsiRokMinus1 Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbyDalsiRokMinus1, Inbox39.CenaType).Value), 0, indx, 28, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                            If Not .PlatbyDalsiCelkem Is Nothing Then
                                vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlatbyDalsiCelkem, Inbox39.CenaType).Value), 0, indx, 29, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                            End If

                        End With
                    Next
                End If

            Catch ex As Exception
                Navrat = False
                ' The rethrown message carries the statement name, the subject IČO read from the
                ' header, the part name and the original message, and keeps the original exception
                ' as InnerException. The header is read again here, so the message can only be
                ' built if the header and its IČO are present.
                Throw New Exception("Při načítání výkazu """ & _JmenoVykazuProLog & """ pro IČO " & CType(CType(.VykazHlavicka, Inbox39.VykazHlavickaType).SubjektICO, Inbox39.IdentifikatorType).Value & " při zpracování části výkazu """ & _JmenoCastiVykazuProLog & """ nastala chyba: " & vbCrLf & ex.Message, ex)
            End Try
        End With

        ' Emptied after a successful load so the fields no longer name this statement.
        _JmenoVykazuProLog = ""
        _JmenoCastiVykazuProLog = ""

        ' Reached only without an exception, so the value here is True.
        Return Navrat
    End Function


    '************************************************
    'Metoda pro načíst hodnoty ohlášení "## ,39 Garance"
    '************************************************
    Private Shared Function GAR_Naplnit_Balicek39(ByVal ObjVykazu As Inbox39.GarancePoskytnute, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal Rok As Short, Obdobi As Short) As Boolean
        Dim Navrat As Boolean = True
        Dim pole As Inbox39.GaranceRadekType1()
        ' SL is the section number under which a part's rows are stored: 100 for one-off
        ' guarantees and 200 for the other guarantees.
        Dim SL As Short

        _JmenoVykazuProLog = "Údaje o poskytnutých garancích"
        ' The part name is replaced inside the loop, so an error reports whichever of the two
        ' parts was being read.
        _JmenoCastiVykazuProLog = "-"

        With ObjVykazu

            Try

                Dim handle As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.GAR, Rok, Obdobi, TypHodnoty)
                ' As in the project loader, a negative handle ends the load with False before any
                ' row is written.
                If handle < 0 Then Return False
                Dim vykazX As New UcetniVykaz(handle)

                ' Two passes over the two guarantee arrays. Pass 1 reads GaranceJednorazove into
                ' section 100, and pass 2 reads GaranceOstatni into section 200.
                For indx As Integer = 1 To 2

                    If indx = 1 Then
                        pole = .GaranceJednorazove
                        SL = 100
                        _JmenoCastiVykazuProLog = "Garance jednorázové"
                    Else
                        pole = .GaranceOstatni
                        SL = 200
                        _JmenoCastiVykazuProLog = "Garance ostatní"
                    End If

                    ' A missing array skips only that part; the other part is still loaded.
                    If Not pole Is Nothing Then
                        ' Row numbers restart at 1 in each part. The first one-off guarantee and
                        ' the first other guarantee both use row 1 and are told apart by section,
                        ' as (100, 1) and (200, 1).
                        For prom As Integer = 1 To pole.Length

                            With pole(prom - 1)
                                ' Columns step by ten per field group. Creditor and debtor
                                ' identifiers and names go to 10 to 40 and the guarantee date to
                                ' 50. The receivable goes to 60, with principal at 61 and interest
                                ' at 62, and the performance date to 70. Performance goes to 80 to
                                ' 82, the total since provision to 90, the debt instrument to 100
                                ' and the subject of surety to 110.
                                If Not .VeritelIC Is Nothing Then
                                    If Not CType(.VeritelIC, Inbox39.IdentifikatorType).Value Is Nothing Then
                                        vykazX.ZapisJinouHodnotuVykazu(CType(.VeritelIC, Inbox39.IdentifikatorType).Value, SL, prom, 10, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    End If
                                End If

                                If Not .VeritelNazev Is Nothing Then
                                    If Not .VeritelNazev.Value Is Nothing Then
                                        vykazX.ZapisJinouHodnotuVykazu(.VeritelNazev.Value, SL, prom, 20, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    End If
                                End If

                                If Not .DluznikIC Is Nothing Then
                                    If Not CType(.DluznikIC, Inbox39.IdentifikatorType).Value Is Nothing Then
                                        vykazX.ZapisJinouHodnotuVykazu(CType(.DluznikIC, Inbox39.IdentifikatorType).Value, SL, prom, 30, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    End If
                                End If

                                If Not .DluznikNazev Is Nothing Then
                                    If Not .DluznikNazev.Value Is Nothing Then
                                        vykazX.ZapisJinouHodnotuVykazu(.DluznikNazev.Value, SL, prom, 40, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    End If
                                End If

                                If Not .GaranceDatum Is Nothing Then
                                    ' Dates go through CStr as in the project loader and are
                                    ' stored with the Datum kind.
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(.GaranceDatum.Value), SL, prom, 50, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum, "", " ", " ", 0)
                                End If

                                If Not .PohledavkaHodnotaCelkem Is Nothing Then
                                    ' Amounts are stored as text with the Finance kind. Column 60
                                    ' holds the total, and 61 and 62 hold principal and interest,
                                    ' which are not checked against the total here.
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PohledavkaHodnotaCelkem, Inbox39.CenaType).Value), SL, prom, 60, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                If Not .PohledavkaHodnotaJistina Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PohledavkaHodnotaJistina, Inbox39.CenaType).Value), SL, prom, 61, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                If Not .PohledavkaHodnotaUrok Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PohledavkaHodnotaUrok, Inbox39.CenaType).Value), SL, prom, 62, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                If Not .PlneniDatum Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(.PlneniDatum.Value), SL, prom, 70, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum, "", " ", " ", 0)
                                End If

                                If Not .PlneniHodnotaCelkem Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlneniHodnotaCelkem, Inbox39.CenaType).Value), SL, prom, 80, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                If Not .PlneniHodnotaJistina Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlneniHodnotaJistina, Inbox39.CenaType).Value), SL, prom, 81, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                If Not .PlneniHodnotaUrok Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlneniHodnotaUrok, Inbox39.CenaType).Value), SL, prom, 82, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                If Not .PlneniHodnotaCelkemOdPoskytnuti Is Nothing Then
                                    vykazX.ZapisJinouHodnotuVykazu(CStr(CType(.PlneniHodnotaCelkemOdPoskytnuti, Inbox39.CenaType).Value), SL, prom, 90, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance, "", " ", " ", 0)
                                End If

                                ' The debt instrument identifier and the surety subject are text
                                ' fields, written only when both the wrapper and its Value are
                                ' present.
                                If Not .NastrojDluhovy Is Nothing Then
                                    If Not CType(.NastrojDluhovy, Inbox39.IdentifikatorType).Value Is Nothing Then
                                        vykazX.ZapisJinouHodnotuVykazu(CType(.NastrojDluhovy, Inbox39.IdentifikatorType).Value, SL, prom, 100, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    End If
                                End If

                                If Not .RuceniPredmet Is Nothing Then
                                    If Not .RuceniPredmet.Value Is Nothing Then
                                        vykazX.ZapisJinouHodnotuVykazu(.RuceniPredmet.Value, SL, prom, 110, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                                    End If
                                End If

                            End With

                        Next
                    End If

                Next

            Catch ex As Exception
                Navrat = False
                ' Same rethrow as in the project loader, naming the guarantee part that was
                ' current when the error happened.
                Throw New Exception("Při načítání výkazu """ & _JmenoVykazuProLog & """ pro IČO " & CType(CType(.VykazHlavicka, Inbox39.VykazHlavickaType).SubjektICO, Inbox39.IdentifikatorType).Value & " při zpracování části výkazu """ & _JmenoCastiVykazuProLog & """ nastala chyba: " & vbCrLf & ex.Message, ex)
            End Try
        End With

        ' Cleared only on the normal path; the early return after a failed header and the rethrow
        ' both leave the two fields set.
        _JmenoVykazuProLog = ""
        _JmenoCastiVykazuProLog = ""

        Return Navrat
    End Function

#End Region

End Class
