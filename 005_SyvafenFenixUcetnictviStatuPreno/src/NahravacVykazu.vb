' Loads one imported state-accounting report object into the database and checks the responsible
' persons named in report headers. NahratVykazDoDb is the entry point. It stores the log file name
' in shared state, resolves the reporting organisation's type from the header IČO, then picks a
' type-specific fill routine by the report's runtime type and returns that routine's result. The
' person checks share one pass/fail rule and write one log line for each failure. Every helper
' logs to the file set by the last NahratVykazDoDb call, so that call must run before any of them.
#Region "Imports"

Imports System.Data.SqlClient
Imports Syvafen.Fenix.SpolecneKlient.FileSystem
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base
Imports System.Windows.Forms
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
#End Region ' Imports

Partial Public Class NahravacVykazu

#Region "Jmena souboru pro logovani"

    ''' <summary>
    ''' Log file path for every message written by this class; it is shared across all calls and
    ''' replaced on each NahratVykazDoDb call.
    ''' </summary>
    Private Shared _JmenoSouboruLogu As String
    Private Shared _JmenoVykazuProLog, _JmenoCastiVykazuProLog As String

#End Region

    Private Shared OznaceniRadkuToFind As String

    ''' <summary>
    ''' Resolves the organisation type from the report's IČO. It reads it late-bound from
    ''' objVykaz.VykazHlavicka.SubjektIco.Value, so any report type exposing that shape works.
    ''' Returns True only when the IČO is positive and matches a unit with a non-empty name.
    ''' typOrganizace is written only on success, so on failure the caller keeps the default it
    ''' passed in. Every failure, including exceptions such as a Nothing report, is logged and
    ''' yields False.
    ''' </summary>
    Public Shared Function DejTypOrganizaceImportovanehoVykazu(ByVal objVykaz As Object, ByVal rok As Int16, ByRef typOrganizace As UcetniJednotka.ETypOrg) As Boolean


        Dim OK As Boolean
        Dim IcoOrganizace As Decimal = 0

        DejTypOrganizaceImportovanehoVykazu = False
        Try
            ' Val keeps only the leading numeric part, so a missing, blank or non-numeric IČO
            ' leaves 0 and skips the lookup; for example "00012345" becomes 12345.
            If objVykaz.VykazHlavicka IsNot Nothing AndAlso objVykaz.VykazHlavicka.SubjektIco IsNot Nothing Then IcoOrganizace = CDec(Val(objVykaz.VykazHlavicka.SubjektIco.Value))
            If IcoOrganizace > 0 Then
                Dim objTestTyp As New UcetniJednotka(IcoOrganizace)
                ' An empty name is taken to mean no unit exists for this IČO.
                If Not String.IsNullOrEmpty(objTestTyp.Nazev) Then
                    typOrganizace = objTestTyp.DejTypOrganizace(rok)
                    OK = True
                End If
            End If
            ' A single log line covers both a zero IČO and an unknown unit.
            If Not OK Then
                FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Neznámé IČO organizace.", True)
            End If

        Catch ex As Exception
            ' OK stays False here because nothing after OK = True can throw.
            Call FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Neznámé IČO organizace. " & ex.Message, True)
        End Try

        Return OK
    End Function

    ''' <summary>
    ''' Returns False for an unknown organisation, an unsupported report type or a failing fill
    ''' routine. Otherwise it returns the routine's own result.
    ''' </summary>
    Public Shared Function NahratVykazDoDb(ByVal ObjVykazu As Object, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Int16, ByVal Obdobi As Int16, ByVal JmenoSouboruLogu As String) As Boolean

        Dim OK As Boolean
        ' Must come first; every helper and fill routine below logs to this shared path.
        _JmenoSouboruLogu = JmenoSouboruLogu
        NahratVykazDoDb = True ' z duvodu zpetne kompatibility  musi zde byt true az false se blikne
        If ObjVykazu Is Nothing Then
            NahratVykazDoDb = False ' vykaz je neplatny
        End If

        Dim TypOrganizace As UcetniJednotka.ETypOrg = UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu
        ' TypOrganizace starts as OrganizacniSlozkaStatu only so the ByRef argument has a value.
        ' Since this returns False, no fill routine runs for an unresolved organisation. A Nothing
        ' report also ends here, because the header read throws and is caught.
        OK = DejTypOrganizaceImportovanehoVykazu(ObjVykazu, Rok, TypOrganizace)
        If Not OK Then Return False


        If TypeOf ObjVykazu Is Inbox54.Rozvaha Then
            ' This branch and the income-statement branch pass a fixed OrganizacniSlozkaStatu
            ' rather than the resolved TypOrganizace.
            OK = RozvahaNaplnit_Balicek54(DirectCast(ObjVykazu, Inbox54.Rozvaha), TypHodnoty, UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox39.UcetniZaverkaPriloha Then
            OK = PrilohaNaplnit_Balicek39(DirectCast(ObjVykazu, Inbox39.UcetniZaverkaPriloha), TypHodnoty, TypOrganizace, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox39.ProjektyPartnerstvi Then
            OK = PAR_Naplnit_Balicek39(DirectCast(ObjVykazu, Inbox39.ProjektyPartnerstvi), TypHodnoty, TypOrganizace, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox39.GarancePoskytnute Then
            OK = GAR_Naplnit_Balicek39(DirectCast(ObjVykazu, Inbox39.GarancePoskytnute), TypHodnoty, TypOrganizace, Rok, Obdobi)



        ElseIf TypeOf ObjVykazu Is Inbox51.VykazFin212M Then
            ' Both FIN 2-12 M variants are always filled as UzemniSamospravnyCelek, whatever the
            ' resolved type.
            OK = Fin212MNaplnit(DirectCast(ObjVykazu, Inbox51.VykazFin212M), TypHodnoty, UcetniJednotka.ETypOrg.UzemniSamospravnyCelek, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is VykazFin212M2026 Then
            OK = Fin212M2026_Naplnit(DirectCast(ObjVykazu, VykazFin212M2026), TypHodnoty, UcetniJednotka.ETypOrg.UzemniSamospravnyCelek, Rok, Obdobi)


        ElseIf TypeOf ObjVykazu Is Inbox54.VykazZiskuAztrat Then
            OK = VysledovkaNaplnit_Balicek54(DirectCast(ObjVykazu, Inbox54.VykazZiskuAztrat), TypHodnoty, UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox54.PenezniTokyVlastniKapital Then
            OK = PenezniTokyVlastniKapitalNaplnit_Balicek54(DirectCast(ObjVykazu, Inbox54.PenezniTokyVlastniKapital), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox36.PenezniPrijmyVydaje Then
            OK = PenezniPrijmyVydajeNaplnit(DirectCast(ObjVykazu, Inbox36.PenezniPrijmyVydaje), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox50.VykazPAPSouhrn Then
            OK = PapSouhrNaplnit_Balicek50(DirectCast(ObjVykazu, Inbox50.VykazPAPSouhrn), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP10 Then
            OK = Pap10Naplnit_Balicek46(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP10), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP11 Then
            OK = Pap11Naplnit_Balicek46(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP11), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP12 Then
            OK = Pap12Naplnit_Balicek46(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP12), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP13 Then
            OK = Pap13Naplnit_Balicek46(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP13), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP14 Then
            ' PAP14 od příspěvkových organizací nechceme
            If TypOrganizace = UcetniJednotka.ETypOrg.PrispevkoveCentralni Or TypOrganizace = UcetniJednotka.ETypOrg.PrispevkoveMistni Then
                ' The skipped report counts as success, because NezpracovavanyVykaz returns True,
                ' so the import is not marked failed.
                OK = NezpracovavanyVykaz(ObjVykazu, TypOrganizace)
            Else
                OK = Pap14Naplnit(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP14), TypHodnoty, Rok, Obdobi)
            End If

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP15 Then
            OK = Pap15Naplnit(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP15), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP16 Then
            OK = Pap16Naplnit(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP16), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox46.VykazPAPDetailP17 Then
            OK = Pap17Naplnit(DirectCast(ObjVykazu, Inbox46.VykazPAPDetailP17), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox40.SchvalovaniUZ Then
            OK = SchvalovaniUZNaplnit(DirectCast(ObjVykazu, Inbox40.SchvalovaniUZ), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox54.SeznamUJDKCS Then
            OK = SEZKNaplnit_Balicek54(DirectCast(ObjVykazu, Inbox54.SeznamUJDKCS), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKPCast1 Then
            OK = PKP1Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKPCast1), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKPCast2 Then
            OK = PKP2Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKPCast2), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKPCast3 Then
            OK = PKP3Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKPCast3), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKPCast4 Then
            OK = PKP4Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKPCast4), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKPCast5 Then
            OK = PKP5Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKPCast5), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKPCast6 Then
            OK = PKP6Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKPCast6), TypHodnoty, Rok, Obdobi)

        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPrehledUveru Then
            OK = PUZV_Naplnit_Balicek52(DirectCast(ObjVykazu, Inbox52.VykazPrehledUveru), TypHodnoty, Rok, Obdobi)
        ElseIf TypeOf ObjVykazu Is Inbox50.VykazTransferyPoskytnute Then
            'Výkaz poskytnutých transferů (Balíček 50)
            OK = PTR_Naplnit_Balicek50(DirectCast(ObjVykazu, Inbox50.VykazTransferyPoskytnute), TypHodnoty, Rok, Obdobi)
        ElseIf TypeOf ObjVykazu Is Inbox50.VykazVysvetleniSkutecnosti Then
            OK = VVS_Naplnit_Balicek50(DirectCast(ObjVykazu, Inbox50.VykazVysvetleniSkutecnosti), TypHodnoty, Rok, Obdobi)
            'Výkaz pohledávek a závazků (Balíček 52)
        ElseIf TypeOf ObjVykazu Is Inbox52.VykazPKZ Then
            ' This routine receives only the report itself, without value type, year or period.
            OK = PKZ_Vykaz_Naplnit(DirectCast(ObjVykazu, Inbox52.VykazPKZ))
        Else
            ' Any report type not matched above is logged as unsupported and the import fails.
            OK = NeimplementovanyVykaz(ObjVykazu)
        End If

        ' Overrides both the earlier True and the Nothing-report False with the dispatched
        ' routine's result.
        NahratVykazDoDb = OK


    End Function

    ''' <summary>
    ''' Checks a late-bound field object exposing .Value. It fails when the object or its Value is
    ''' Nothing. With RequiredValue, the Value must also be a non-empty String, so a numeric Value
    ''' of 5 fails. Without RequiredValue, any non-Nothing Value passes, including "".
    ''' </summary>
    Private Shared Function TestInboxStringObjectValue(ByRef StringObject As Object, Optional RequiredValue As Boolean = True) As Boolean

        TestInboxStringObjectValue = False

        If StringObject Is Nothing Then Exit Function
        If StringObject.Value Is Nothing Then Exit Function
        If RequiredValue Then
            If TypeOf StringObject.Value Is String Then
                If CStr(StringObject.Value) = "" Then
                    Exit Function
                End If
            Else
                Exit Function

            End If

        End If
        TestInboxStringObjectValue = True

    End Function


    ''' <summary>
    ''' Logs the runtime type name so the unsupported report can be identified, then reports
    ''' failure.
    ''' </summary>
    Private Shared Function NeimplementovanyVykaz(ByVal ObjVykazu As Object) As Boolean
        FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Nepodporovaný typ pro načítání XML: " & ObjVykazu.GetType.ToString, True)
        Return False
    End Function

    ''' <summary>
    ''' Logs that this organisation type does not submit the report, then returns True so the skip
    ''' is not treated as an error.
    ''' </summary>
    Private Shared Function NezpracovavanyVykaz(ByVal ObjVykazu As Object, typOrganizace As UcetniJednotka.ETypOrg) As Boolean
        Dim nazevTypuOrganizace As String
        nazevTypuOrganizace = UcetniJednotka.DejNazevTypuOrganizace(typOrganizace)
        FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & ObjVykazu.GetType.ToString & " nebyl načten - organizace typu """ & nazevTypuOrganizace & """ uvedený typ výkazu nepředává.", True)
        Return True
    End Function

    ''' <summary>
    ''' Validates the contact person in the header and logs the reason on failure. bOsobaRozpocet
    ''' switches to the budget contact-person check and adds " pro rozpočet" to the message.
    ''' </summary>
    Private Shared Function KontrolaKontaktniOsobaVykazuImport(ByVal hlavicka As IVykazHlavickaOsobaKontaktni, ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal Ico As Decimal, ByVal RokVykazu As Int16, ByVal ObdobiVykazu As Int16, Optional ByVal bOsobaRozpocet As Boolean = False) As Boolean

        Dim vysledekKontroly As KontrolaVykazu.EVysledekKontrolyVykazu
        Dim prefix As String

        If bOsobaRozpocet Then
            vysledekKontroly = KontrolaVykazu.KontrolaOsobaKontaktniRozpocetVykazu(hlavicka)
            prefix = " pro rozpočet"
        Else
            vysledekKontroly = KontrolaVykazu.KontrolaKontaktniOsobaVykazu(hlavicka)
            prefix = ""
        End If

        ' And binds tighter than Or, so this reads: (required And not OK) Or (not empty And not
        ' OK). A required person fails on any result except VseVPoradku. An optional one passes
        ' only when it is VseVPoradku or PrazdnaKontaktniOsoba. For example, an optional person
        ' with SpatnyFormatEmailu still fails. Both operands are always evaluated, so the
        ' requirement lookup runs even when the check passed.
        If (KontrolaVykazu.JeKontaktniOsobaVyzadovana(InterniCisloTypu, RokVykazu) And (Not vysledekKontroly = KontrolaVykazu.EVysledekKontrolyVykazu.VseVPoradku)) Or (Not vysledekKontroly = KontrolaVykazu.EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba) And (Not vysledekKontroly = KontrolaVykazu.EVysledekKontrolyVykazu.VseVPoradku) Then
            Dim obdobiRok As String

            ' These three report types get no period in the message. Others get one; for example,
            ' Obdobi 3 appends " a pro období 3/" followed by the year.
            Select Case InterniCisloTypu
                Case TypVykazu.EOznaceniTypu.PKZ,
                     TypVykazu.EOznaceniTypu.NEF_PKR7,
                     TypVykazu.EOznaceniTypu.NEF_PKR8
                    obdobiRok = ""
                Case Else
                    obdobiRok = " a pro období " & ObdobiVykazu.ToString & "/" & RokVykazu.ToString()
            End Select

            ' Each failing result maps to one log line. Results with no specific case fall to the
            ' generic message.
            Select Case vysledekKontroly
                Case KontrolaVykazu.EVysledekKontrolyVykazu.NekompletniKontaktniOsoba
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " nemá uvedeny kompletní údaje o kontaktní osobě" & prefix & ".", True)
                Case KontrolaVykazu.EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " nemá uvedeny povinné údaje o kontaktní osobě" & prefix & ".", True)
                Case KontrolaVykazu.EVysledekKontrolyVykazu.SpatnyFormatEmailu
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " má špatný formát emailové adresy v údajích o kontaktní osobě" & prefix & ".", True)
                Case KontrolaVykazu.EVysledekKontrolyVykazu.SpatnyFormatTelefonu
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " má špatný formát telefonu v údajích o kontaktní osobě" & prefix & ".", True)
                Case Else
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " - kontrola údajů kontaktní osoby" & prefix & " neproběhla dobře.", True)
            End Select

            ' Only one message is logged for each failure, so a caller checking several persons
            ' sees each failing person separately.
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Applies the shared responsible-person rule to the filling person. Whether that person is
    ''' required depends only on the report type, with no year, unlike the contact person.
    ''' </summary>
    Private Shared Function KontrolaVyplnujiciOsobaVykazuImport(ByVal hlavicka As IVykazHlavickaOsobaOdpovedna, ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal Ico As Decimal, ByVal RokVykazu As Int16, ByVal ObdobiVykazu As Int16) As Boolean

        Dim vysledekKontroly As KontrolaVykazu.EVysledekKontrolyVykazu
        Dim vyzadovat As Boolean

        vysledekKontroly = KontrolaVykazu.KontrolaOsobaVyplnujiciVykazu(hlavicka)
        vyzadovat = KontrolaVykazu.JeOsobaVyplnujiciVyzadovana(InterniCisloTypu)

        Return KontrolaOdpovednaOsobaVykazuImport(vysledekKontroly, vyzadovat, InterniCisloTypu, Ico, RokVykazu, ObdobiVykazu, "vyplňující")

    End Function

    ''' <summary>
    ''' Same as the filling-person check, but for the checking person, with its own check and
    ''' requirement lookup.
    ''' </summary>
    Private Shared Function KontrolaKontrolujiciOsobaVykazuImport(ByVal hlavicka As IVykazHlavickaOsobaOdpovedna, ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal Ico As Decimal, ByVal RokVykazu As Int16, ByVal ObdobiVykazu As Int16) As Boolean

        Dim vysledekKontroly As KontrolaVykazu.EVysledekKontrolyVykazu
        Dim vyzadovat As Boolean

        vysledekKontroly = KontrolaVykazu.KontrolaOsobaKontrolujiciVykazu(hlavicka)
        vyzadovat = KontrolaVykazu.JeOsobaKontrolujiciVyzadovana(InterniCisloTypu)

        Return KontrolaOdpovednaOsobaVykazuImport(vysledekKontroly, vyzadovat, InterniCisloTypu, Ico, RokVykazu, ObdobiVykazu, "kontrolující")

    End Function

    ''' <summary>
    ''' Common pass/fail rule and logging for responsible persons. The condition matches the
    ''' contact-person rule: an empty person passes unless required. NazevOdpovenneOsoby is inserted
    ''' into the message to say which role failed.
    ''' </summary>
    Private Shared Function KontrolaOdpovednaOsobaVykazuImport(ByVal vysledekKontroly As KontrolaVykazu.EVysledekKontrolyVykazu, ByVal vyzadovat As Boolean, ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal Ico As Decimal, ByVal RokVykazu As Int16, ByVal ObdobiVykazu As Int16, ByVal NazevOdpovenneOsoby As String) As Boolean

        ' Evaluates as (vyzadovat And not OK) Or (not empty And not OK). For example, vyzadovat
        ' False with PrazdnaKontaktniOsoba passes, while vyzadovat True with the same result
        ' fails.
        If (vyzadovat And (Not vysledekKontroly = KontrolaVykazu.EVysledekKontrolyVykazu.VseVPoradku)) Or (Not vysledekKontroly = KontrolaVykazu.EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba) And (Not vysledekKontroly = KontrolaVykazu.EVysledekKontrolyVykazu.VseVPoradku) Then
            Dim obdobiRok As String

            ' Same period rule as the contact-person check: PKZ, NEF_PKR7 and NEF_PKR8 omit the
            ' "období/rok" suffix.
            Select Case InterniCisloTypu
                Case TypVykazu.EOznaceniTypu.PKZ,
                     TypVykazu.EOznaceniTypu.NEF_PKR7,
                     TypVykazu.EOznaceniTypu.NEF_PKR8
                    obdobiRok = ""
                Case Else
                    obdobiRok = " a pro období " & ObdobiVykazu.ToString & "/" & RokVykazu.ToString()
            End Select

            Select Case vysledekKontroly
                Case KontrolaVykazu.EVysledekKontrolyVykazu.NekompletniKontaktniOsoba
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " nemá uvedeny kompletní údaje o osobě " & NazevOdpovenneOsoby & ".", True)
                Case KontrolaVykazu.EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " nemá uvedeny povinné údaje o osobě " & NazevOdpovenneOsoby & ".", True)
                Case KontrolaVykazu.EVysledekKontrolyVykazu.SpatnyFormatEmailu
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " má špatný formát emailové adresy v údajích o osobě " & NazevOdpovenneOsoby & ".", True)
                Case KontrolaVykazu.EVysledekKontrolyVykazu.SpatnyFormatTelefonu
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " má špatný formát telefonu v údajích o osobě " & NazevOdpovenneOsoby & ".", True)
                Case Else
                    FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & InterniCisloTypu & " pro IČO " & Ico & obdobiRok & " - kontrola údajů osoby " & NazevOdpovenneOsoby & " neproběhla dobře.", True)
            End Select

            ' False tells the caller the header failed validation; the reason is already in the
            ' log.
            Return False
        End If

        Return True

    End Function

End Class
