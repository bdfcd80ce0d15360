' Validates the header of an imported report and creates the report record. The subject's IČO must
' be registered for the report year. The report's year and month are then checked against, or
' moved onto, the filter period according to the general report type, and the contact persons in
' the header are checked. Every rejection and every created report appends a line to the file
' named by _JmenoSouboruLogu, and rejections return -1. The helper functions normalise account
' numbers and public contract numbers, pull the IČO, non-resident code and name out of several
' schema variants of partner identification, and build delimited contact text from state closing
' headers.
Imports Syvafen.Fenix.File2Db
Imports Syvafen.Fenix.SpolecneKlient.ModulDB.Transakce

Partial Public Class NahravacVykazu

    ''' <summary>
    ''' Returns the ID of the new report, or -1 when the header is rejected. TypHodnoty is set
    ''' before any check, so the caller gets the value unit even on rejection.
    ''' </summary>
    Private Shared Function UlozNovouHlavickuVykazu(ByVal Hlavicka As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka, ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal FiltrRok As Short, ByVal FiltrObdobi As Short, ByRef TypHodnoty As UcetniVykaz.EHodnotaUkazatele) As Integer

        ' A FinancniCastkaRadValue of exactly "1000" means amounts are in thousands. Any other
        ' value, including Nothing, means crowns.
        TypHodnoty = CInt(IIf(Hlavicka.FinancniCastkaRadValue = "1000", UcetniVykaz.EHodnotaUkazatele.vTisicich, UcetniVykaz.EHodnotaUkazatele.vKorunach))

        ' spocitat datum vykazu - Rok
        Dim DatumRok As Short = 0
        Dim DatumObdobi As Short = 0
        ' Set by the type-specific branches below and evaluated once after the Select. This lets
        ' every period mismatch share a single log message.
        Dim HeadValidationInvalid As Boolean = False
        ' The report's own year and month are the starting period. The branches below may
        ' overwrite both with the filter period before the report is stored.
        DatumRok = CShort(Hlavicka.DatumVykazValue.Year)
        DatumObdobi = CShort(Hlavicka.DatumVykazValue.Month)

        Dim InterniCisloTypuDoKt As TypVykazu.EOznaceniTypu

        ' IC z Hlavicky
        Dim ico_z_hlavicky As Decimal = 0
        ' A missing IČO stays 0, so the registration check below runs for IČO 0. A non-numeric
        ' value makes CDec throw.
        If Hlavicka.SubjektICOValue IsNot Nothing Then
            ico_z_hlavicky = CDec(Hlavicka.SubjektICOValue)
        End If

        ' navrat
        Dim RetId As Integer

        ' kontrola zda v dany rok uz existuje ucetni jednotka s timto ICO ... jinak se importovany vykaz dale nezaklada
        If UcetniJednotkaList.JePlatneIcoProRok(ico_z_hlavicky, DatumRok) = False Then

            ' The report is not created at all when the IČO has no accounting unit for the
            ' report's year.
            SpolecneKlient.FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & CInt(InterniCisloTypu) & " pro IČO " & ico_z_hlavicky & " a pro období " & DatumObdobi.ToString & "/" & DatumRok.ToString & " nemá aktuálně zavedené IČO v databázi", True)
            RetId = -1

        Else

            ' kontrola na to, zda podminky importu vykazu sedi s definicemi
            InterniCisloTypuDoKt = TypVykazu.DejObecnyTypVykazu(InterniCisloTypu)
            ' Branching uses the general type from DejObecnyTypVykazu. The original
            ' InterniCisloTypu is still what gets logged and passed to record creation.
            Select Case InterniCisloTypuDoKt

                Case TypVykazu.EOznaceniTypu.SUZ
                    Select Case DatumRok
                        ' For a filter year Y, a report dated Y or Y-1 is accepted. With
                        ' ImportSuzDoAktObdobi on, it is moved to the filter period. Otherwise a
                        ' report dated Y goes to Y period 2, and one dated Y-1 goes to Y period 1.
                        Case FiltrRok, FiltrRok - 1
                            ' import statniho uctu pro filtr rok a pro filtr rok - 1
                            If Nastaveni.Globalni.ImportSuzDoAktObdobi Then
                                DatumRok = FiltrRok
                                DatumObdobi = FiltrObdobi
                            Else
                                If DatumRok = FiltrRok Then
                                    DatumObdobi = 2
                                ElseIf DatumRok = FiltrRok - 1 Then
                                    DatumRok += 1
                                    DatumObdobi = 1
                                End If
                            End If
                        ' Reached only when the year is neither the filter year nor the one before
                        ' it. The comparison is against the current system year. This branch logs
                        ' and returns straight away, skipping the shared rejection log.
                        Case Is > Now.Year
                            ' rok vykazu je vyssi nez aktualni rok
                            SpolecneKlient.FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & CInt(InterniCisloTypu) & " pro IČO " & ico_z_hlavicky & " a pro období " & DatumObdobi.ToString & "/" & DatumRok.ToString & " má hodnotu 'Rok' vyšší než je aktuální rok -> nelze přijmout", True)

                            RetId = -1
                            Return RetId

                        ' Any other year is rejected, for example two or more years before the
                        ' filter year.
                        Case Else
                            HeadValidationInvalid = True
                    End Select

                ' A report dated in the filter year is stored as period 12. One dated the year
                ' before becomes period 1 of the filter year. Any other year is kept unchanged and
                ' is not flagged, so such a report is still created with its own date.
                Case TypVykazu.EOznaceniTypu.SEZK
                    If DatumRok = FiltrRok Then
                        DatumObdobi = 12
                    ElseIf DatumRok = FiltrRok - 1 Then
                        DatumObdobi = 1
                        DatumRok = FiltrRok
                    End If

                Case TypVykazu.EOznaceniTypu.PKP
                    ' kontrola na to, jakeho datumu je zaverkovy vykaz
                    If DatumRok <> FiltrRok Or DatumObdobi <> FiltrObdobi Then
                        ' A year-end report dated 31 December of the previous year is accepted for
                        ' filter periods 1 to 7 and restamped with the filter period. Example:
                        ' filter Y/3 and report date 31.12. of Y-1 gives a stored period of Y/3.
                        If DatumRok = FiltrRok - 1 And FiltrObdobi >= 1 And FiltrObdobi <= 7 And DatumObdobi = 12 And Hlavicka.DatumVykazValue.Day = 31 Then
                            DatumRok = FiltrRok
                            DatumObdobi = FiltrObdobi
                        Else
                            HeadValidationInvalid = True
                        End If
                    End If

                Case TypVykazu.EOznaceniTypu.PUZV, TypVykazu.EOznaceniTypu.PTR, TypVykazu.EOznaceniTypu.VVS
                    ' kontrola na to, jakeho datumu je zaverkovy vykaz
                    If DatumRok <> FiltrRok Or DatumObdobi <> FiltrObdobi Then
                        ' Same year-end rule, but only for filter periods 1 and 2. The outer
                        ' condition already guarantees DatumRok = FiltrRok - 1, so the ElseIf
                        ' branch is the one that runs. The report is stored as filter year period
                        ' 1 even when the filter period is 2.
                        If DatumRok = FiltrRok - 1 And FiltrObdobi >= 1 And FiltrObdobi <= 2 And DatumObdobi = 12 And Hlavicka.DatumVykazValue.Day = 31 Then
                            If DatumRok = FiltrRok Then
                                DatumObdobi = 12
                            ElseIf DatumRok = FiltrRok - 1 Then
                                DatumObdobi = 1
                                DatumRok = FiltrRok
                            End If
                        Else
                            HeadValidationInvalid = True
                        End If
                    End If

                ' All other types need an exact match of year and month with the filter.
                Case Else
                    ' porovnani roku a obdobi s filtrem
                    HeadValidationInvalid = (DatumRok <> FiltrRok Or DatumObdobi <> FiltrObdobi)

            End Select

            ' The log line shows the period after any remapping above, not necessarily the date
            ' printed in the header.
            If HeadValidationInvalid Then

                ' vykaz neni urcen do vybraneho obdobi
                SpolecneKlient.FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & CInt(InterniCisloTypu) & " pro IČO " & ico_z_hlavicky & " a pro období " & DatumObdobi.ToString & "/" & DatumRok.ToString & " není určen do vybraného období", True)

                RetId = -1

            Else

                Dim ERRmsgInvalidOsobyKontaktni As Boolean = False

                ' For state closing report headers, the filling person is checked first. The
                ' checking person is checked only if that passes, so only the first failure
                ' counts.
                If TypVykazu.TypHlavicky_VykazUcetStatniZaverecnyHlavickaType(InterniCisloTypu) Then

                    If KontrolaVyplnujiciOsobaVykazuImport(Hlavicka, InterniCisloTypu, ico_z_hlavicky, DatumRok, DatumObdobi) = False Then

                        ERRmsgInvalidOsobyKontaktni = True

                    Else

                        If KontrolaKontrolujiciOsobaVykazuImport(Hlavicka, InterniCisloTypu, ico_z_hlavicky, DatumRok, DatumObdobi) = False Then

                            ERRmsgInvalidOsobyKontaktni = True

                        End If

                    End If

                Else

                    ' ostatni vykazy
                    If KontrolaKontaktniOsobaVykazuImport(Hlavicka, InterniCisloTypu, ico_z_hlavicky, DatumRok, DatumObdobi, False) = False Then

                        ERRmsgInvalidOsobyKontaktni = True

                    Else

                        ' For this header type, the contact person check is repeated with its last
                        ' argument set to True. Both calls must succeed.
                        If TypVykazu.TypHlavicky_VykazFin212M2026HlavickaType(InterniCisloTypu) Then

                            If KontrolaKontaktniOsobaVykazuImport(Hlavicka, InterniCisloTypu, ico_z_hlavicky, DatumRok, DatumObdobi, True) = False Then
                                ERRmsgInvalidOsobyKontaktni = True
                            End If

                        End If

                    End If

                End If

                If ERRmsgInvalidOsobyKontaktni = False Then

                    ' zalozeni noveho vykazu
                    Dim RetIdIfc As Integer
                    ' The record is created with the possibly remapped year and period. Only a
                    ' positive ID is logged. Any other value is returned unchanged, without a log
                    ' line.
                    RetIdIfc = UcetniVykazList.ZalozNovyVykazDejId_Ifc(DatumRok, DatumObdobi, ico_z_hlavicky, InterniCisloTypu, Hlavicka)
                    If RetIdIfc > 0 Then
                        SpolecneKlient.FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Založen nový výkaz ID = " & RetIdIfc & " typu " & CInt(InterniCisloTypu) & " pro IČO " & ico_z_hlavicky & " a pro období " & DatumObdobi.ToString & "/" & DatumRok.ToString, True)
                    End If

                    ' navratova hodnota je id vytvoreneho vykazu
                    RetId = RetIdIfc

                Else

                    RetId = -1

                End If

            End If

        End If

        Return RetId

    End Function

    ''' <summary>
    ''' Account strings shorter than four characters are scaled by ten to the power of
    ''' pocetMistAnalytiky. Example: "31" with 2 places gives 3100, while "3110" stays 3110. Val
    ''' reads leading digits only, so empty text gives 0. A result beyond the Integer range makes
    ''' CInt throw.
    ''' </summary>
    Private Shared Function FmtUcet(ByVal ucet As String, ByVal pocetMistAnalytiky As Short) As Integer

        If Len(ucet) < 4 Then
            FmtUcet = CInt(Val(ucet) * 10 ^ pocetMistAnalytiky)
        Else
            FmtUcet = CInt(Val(ucet))
        End If

    End Function

    ''' <summary>
    ''' Inserts slashes into a 15-character contract number that does not already have them at
    ''' positions 5 and 8. Example: "AAAABBCCCCCCCCC" becomes "AAAA/BB/CCCCCCCCC". Only the
    ''' reformatted result is trimmed. Every other input is returned exactly as passed, surrounding
    ''' spaces included.
    ''' </summary>
    Private Shared Function FormatVerejnaZakazkaEtrzisteNEN(ByVal cvz As String) As String

        FormatVerejnaZakazkaEtrzisteNEN = cvz

        cvz = Trim(cvz)
        If Len(cvz) = 15 AndAlso Not (Mid(cvz, 5, 1) = "/" And Mid(cvz, 8, 1) = "/") Then

            FormatVerejnaZakazkaEtrzisteNEN = Left(cvz, 4) & "/" & Mid(cvz, 5, 2) & "/" & Mid(cvz, 7)

        End If

    End Function

    ''' <summary>
    ''' Late-bound variant that accepts any schema's partner identification object and dispatches on
    ''' the item's runtime type name. It returns an empty string when the object or its Items is
    ''' missing, and "000" when no IČO or non-resident item carries a value. A subject IČO
    ''' overwrites whatever was found before it. A non-resident code is taken only while the result
    ''' is still "000". The last TextType value goes to retPartnerNazev.
    ''' </summary>
    Private Shared Function dejPartneryIdentifikace(ByVal PartneriIdentifikace As Object, Optional ByRef retPartnerNazev As String = "") As String

        Try

            ' jestli je kolekce s identifikacemi partnera platna
            Dim IsCollectionValid As Boolean = True
            If PartneriIdentifikace Is Nothing = True Then

                IsCollectionValid = False

            ElseIf PartneriIdentifikace.Items Is Nothing = True Then

                IsCollectionValid = False

            End If

            Dim retPartneriIC As String = "000"

            If IsCollectionValid Then

                For Each itm As Object In PartneriIdentifikace.Items

                    ' Only the short type name is compared, so same-named types from any namespace
                    ' match here.
                    Dim typ As String = itm.GetType.Name
                    Select Case (typ)

                        Case "SubjektICOType"

                            If itm.Value Is Nothing = False Then
                                retPartneriIC = itm.Value
                            End If

                        Case "PartnerNerezidentVycetType"

                            If itm.Value Is Nothing = False Then
                                If retPartneriIC = "000" Then
                                    retPartneriIC = itm.Value
                                End If
                            End If

                        Case "TextType"

                            If itm.Value Is Nothing = False Then
                                ' nazev partnera
                                retPartnerNazev = itm.Value
                            End If

                        ' This exception is caught by the Catch below and rewrapped. Callers
                        ' therefore see the generic message, with this one as the InnerException.
                        Case Else
                            ' neznamy typ
                            Throw New Exception("Neplatný typ. Pro typ ""PartnerIdentifikaceType"" nalezen prvek neočekávaného typu """ & typ & """" & Chr(160) & " !")
                    End Select

                Next
            Else

                retPartneriIC = String.Empty

            End If


            Return retPartneriIC

        Catch ex As Exception

            ' Every failure inside the loop, including late-binding errors on Items or Value,
            ' surfaces as this one exception type with the cause attached.
            Throw New Exception("Neplatný typ. Při zpracování hodnoty typu ""PartnerIdentifikaceType"" došlo k neočekávané chybě.", ex)

        End Try

    End Function

    ''' <summary>
    ''' Strongly typed equivalent for the Inbox46 schema with the same priority rules. Unlike the
    ''' late-bound version, unknown item types are skipped rather than thrown, and Nothing values
    ''' are assigned as they stand.
    ''' </summary>
    Private Shared Function dejPartneryIdentifikace_Inbox46(ByRef PartneriIdentifikace As Csuis.Inbox46.PartnerIdentifikaceType, Optional ByRef retPartnerNazev As String = "") As String

        ' jestli je kolekce s identifikacemi partnera platna
        Dim IsCollectionValid As Boolean = True

        If PartneriIdentifikace Is Nothing = True Then

            IsCollectionValid = False

        ElseIf PartneriIdentifikace.Items Is Nothing = True Then

            IsCollectionValid = False

        End If

        Dim retPartneriIC As String = "000"

        If IsCollectionValid Then

            For Each itm As Object In PartneriIdentifikace.Items

                If TypeOf (itm) Is Csuis.Inbox46.SubjektICOType Then

                    ' The IČO value overwrites any earlier result, including a non-resident code,
                    ' so an IČO wins whatever the item order. If Value is Nothing, the result
                    ' becomes Nothing.
                    retPartneriIC = DirectCast(itm, Csuis.Inbox46.SubjektICOType).Value

                ElseIf TypeOf (itm) Is Csuis.Inbox46.PartnerNerezidentVycetType Then

                    If retPartneriIC = "000" Then

                        retPartneriIC = DirectCast(itm, Csuis.Inbox46.PartnerNerezidentVycetType).Value

                    End If

                ElseIf TypeOf (itm) Is Csuis.Inbox46.TextType Then

                    ' nazev partnera
                    retPartnerNazev = DirectCast(itm, Csuis.Inbox46.TextType).Value

                End If

            Next
        Else

            retPartneriIC = String.Empty

        End If


        Return retPartneriIC

    End Function

    ''' <summary>
    ''' Same logic as the Inbox46 variant, applied to the Inbox52 schema types.
    ''' </summary>
    Private Shared Function dejPartneryIdentifikace_Inbox52(ByRef PartneriIdentifikace As Csuis.Inbox52.PartnerIdentifikaceType, Optional ByRef retPartnerNazev As String = "") As String

        ' jestli je kolekce s identifikacemi partnera platna
        Dim IsCollectionValid As Boolean = True

        If PartneriIdentifikace Is Nothing = True Then

            IsCollectionValid = False

        ElseIf PartneriIdentifikace.Items Is Nothing = True Then

            IsCollectionValid = False

        End If

        Dim retPartneriIC As String = "000"

        If IsCollectionValid Then

            For Each itm As Object In PartneriIdentifikace.Items

                If TypeOf (itm) Is Csuis.Inbox52.SubjektICOType Then

                    retPartneriIC = DirectCast(itm, Csuis.Inbox52.SubjektICOType).Value

                ElseIf TypeOf (itm) Is Csuis.Inbox52.PartnerNerezidentVycetType Then

                    If retPartneriIC = "000" Then

                        retPartneriIC = DirectCast(itm, Csuis.Inbox52.PartnerNerezidentVycetType).Value

                    End If

                ElseIf TypeOf (itm) Is Csuis.Inbox52.TextType Then

                    ' nazev partnera
                    retPartnerNazev = DirectCast(itm, Csuis.Inbox52.TextType).Value

                End If

            Next
        Else

            retPartneriIC = String.Empty

        End If


        Return retPartneriIC

    End Function

    ''' <summary>
    ''' Collects the IČO, country, personal name and organisation name into one
    ''' PartnerSubjektOsobaIdentifikaceImport. A missing collection yields an object with its fields
    ''' untouched. A repeated item type overwrites the earlier value.
    ''' </summary>
    Private Shared Function dejPartnerySubjektOsobaIdentifikace_Inbox50(ByVal PartneriSubjektOsobaIdentifikace As Csuis.Inbox50.PartnerSubjektOsobaIdentifikaceType) As PartnerSubjektOsobaIdentifikaceImport

        ' jestli je kolekce s identifikacemi partnera platna
        Dim IsCollectionValid As Boolean = True

        If PartneriSubjektOsobaIdentifikace Is Nothing = True Then

            IsCollectionValid = False

        ElseIf PartneriSubjektOsobaIdentifikace.Items Is Nothing = True Then

            IsCollectionValid = False

        End If

        Dim PartnerSubjektOsobaIdentifikaceTmp As New NahravacVykazu.PartnerSubjektOsobaIdentifikaceImport

        If IsCollectionValid Then

            For Each itm As Object In PartneriSubjektOsobaIdentifikace.Items

                If TypeOf (itm) Is Csuis.Inbox50.SubjektICOType Then

                    ' The IČO is padded with leading zeros to eight characters, keeping the
                    ' rightmost eight. Example: "12345" gives "00012345". A Nothing value makes
                    ' ToString throw.
                    PartnerSubjektOsobaIdentifikaceTmp.IC = Right("00000000" & Trim(DirectCast(itm, Csuis.Inbox50.SubjektICOType).Value.ToString), 8)

                ElseIf TypeOf (itm) Is Csuis.Inbox50.PartnerNerezidentVycetType Then

                    PartnerSubjektOsobaIdentifikaceTmp.Zeme = DirectCast(itm, Csuis.Inbox50.PartnerNerezidentVycetType).Value

                ElseIf TypeOf (itm) Is Csuis.Inbox50.OsobaFyzickaJmenoType Then

                    PartnerSubjektOsobaIdentifikaceTmp.OsobaJmeno = DirectCast(itm, Csuis.Inbox50.OsobaFyzickaJmenoType).Value

                ElseIf TypeOf (itm) Is Csuis.Inbox50.TextType Then

                    ' nazev partnera
                    PartnerSubjektOsobaIdentifikaceTmp.Nazev = DirectCast(itm, Csuis.Inbox50.TextType).Value

                End If

            Next

        End If

        Return PartnerSubjektOsobaIdentifikaceTmp

    End Function

    ''' <summary>
    ''' Same extraction as the Inbox50 variant, for Inbox52 types.
    ''' </summary>
    Private Shared Function dejPartnerySubjektOsobaIdentifikace_Inbox52(ByVal PartneriSubjektOsobaIdentifikace As Csuis.Inbox52.PartnerSubjektOsobaIdentifikaceType) As PartnerSubjektOsobaIdentifikaceImport

        ' jestli je kolekce s identifikacemi partnera platna
        Dim IsCollectionValid As Boolean = True

        If PartneriSubjektOsobaIdentifikace Is Nothing = True Then

            IsCollectionValid = False

        ElseIf PartneriSubjektOsobaIdentifikace.Items Is Nothing = True Then

            IsCollectionValid = False

        End If

        Dim PartnerSubjektOsobaIdentifikaceTmp As New NahravacVykazu.PartnerSubjektOsobaIdentifikaceImport

        If IsCollectionValid Then


            For Each itm As Object In PartneriSubjektOsobaIdentifikace.Items

                If TypeOf (itm) Is Csuis.Inbox52.SubjektICOType Then

                    PartnerSubjektOsobaIdentifikaceTmp.IC = Right("00000000" & Trim(DirectCast(itm, Csuis.Inbox52.SubjektICOType).Value.ToString), 8)

                ElseIf TypeOf (itm) Is Csuis.Inbox52.PartnerNerezidentVycetType Then

                    PartnerSubjektOsobaIdentifikaceTmp.Zeme = DirectCast(itm, Csuis.Inbox52.PartnerNerezidentVycetType).Value

                ElseIf TypeOf (itm) Is Csuis.Inbox52.OsobaFyzickaJmenoType Then

                    PartnerSubjektOsobaIdentifikaceTmp.OsobaJmeno = DirectCast(itm, Csuis.Inbox52.OsobaFyzickaJmenoType).Value

                ElseIf TypeOf (itm) Is Csuis.Inbox52.TextType Then

                    ' nazev partnera
                    PartnerSubjektOsobaIdentifikaceTmp.Nazev = DirectCast(itm, Csuis.Inbox52.TextType).Value

                End If

            Next

        End If

        Return PartnerSubjektOsobaIdentifikaceTmp

    End Function

    ''' <summary>
    ''' Builds names, emails and phones as semicolon pairs joined by pipes, filling person first. On
    ''' success errMsg is empty. On failure errMsg holds the reason and the result is empty. The
    ''' passed header is modified: persons without a name are set to Nothing.
    ''' </summary>
    Private Shared Function get_VykazHlavickaOsobyParamText_Balicek50(ByVal vykazHlavicka As Csuis.Inbox50.VykazUcetStatniZaverecnyHlavickaType, ByRef errMsg As String) As String

        ' jmeno_vyplnujici;jmeno_kontrolujici|email_vyplnujici;email_kontrolujici|telefon_vyplnujici;telefon_kontrolujici
        Dim partneriIdentifikace As String = String.Empty

        errMsg = String.Empty

        With vykazHlavicka

            ' prazdne jmeno osoby = osoba chybi
            If .OsobaVyplnujici IsNot Nothing Then

                ' A person whose name element or value is missing is removed from the header
                ' itself. Later checks on the same object therefore treat that person as absent.
                If .OsobaVyplnujici.OsobaKontaktniJmeno Is Nothing Then

                    ' kvuli pozdejsi kontrole
                    .OsobaVyplnujici = Nothing

                ElseIf String.IsNullOrEmpty(.OsobaVyplnujici.OsobaKontaktniJmeno.Value) Then

                    ' kvuli pozdejsi kontrole
                    .OsobaVyplnujici = Nothing

                End If

            End If

            If .OsobaKontrolujici IsNot Nothing Then

                If .OsobaKontrolujici.OsobaKontaktniJmeno Is Nothing Then

                    ' kvuli pozdejsi kontrole
                    .OsobaKontrolujici = Nothing

                ElseIf String.IsNullOrEmpty(.OsobaKontrolujici.OsobaKontaktniJmeno.Value) Then

                    ' kvuli pozdejsi kontrole
                    .OsobaKontrolujici = Nothing

                End If

            End If

            If .OsobaVyplnujici IsNot Nothing Then

                If .OsobaKontrolujici IsNot Nothing Then

                    ' Example result when the checking person has no email: "N1;N2|E1;|T1;T2". An
                    ' email may be empty, but both phones are mandatory.
                    partneriIdentifikace = .OsobaVyplnujici.OsobaKontaktniJmeno.Value & ";"
                    partneriIdentifikace += .OsobaKontrolujici.OsobaKontaktniJmeno.Value & "|"

                    Dim strTmp As String = String.Empty

                    ' email vyplnujici osoby
                    If .OsobaVyplnujici.OsobaKontaktniEmail IsNot Nothing Then
                        If String.IsNullOrWhiteSpace(.OsobaVyplnujici.OsobaKontaktniEmail.Value) = False Then
                            strTmp = .OsobaVyplnujici.OsobaKontaktniEmail.Value
                        End If
                    End If

                    partneriIdentifikace += strTmp & ";"

                    strTmp = String.Empty

                    ' email kontrolujici osoby
                    If .OsobaKontrolujici.OsobaKontaktniEmail IsNot Nothing Then
                        If String.IsNullOrWhiteSpace(.OsobaKontrolujici.OsobaKontaktniEmail.Value) = False Then
                            strTmp = .OsobaKontrolujici.OsobaKontaktniEmail.Value
                        End If
                    End If

                    partneriIdentifikace += strTmp & "|"

                    ' telefon vyplnujici osoby
                    Dim telNum As String = String.Empty

                    If .OsobaVyplnujici.OsobaKontaktniTelefon IsNot Nothing Then
                        If String.IsNullOrWhiteSpace(.OsobaVyplnujici.OsobaKontaktniTelefon.Value) = False Then
                            telNum = .OsobaVyplnujici.OsobaKontaktniTelefon.Value
                        End If
                    End If

                    ' A missing or blank phone aborts immediately, discarding the text built so
                    ' far.
                    If telNum = String.Empty Then
                        errMsg = "Prvek ""OsobaVyplnujici"" v hlavičce výkazu neobsahuje povinný údaj ""OsobaKontaktniTelefon"""
                        Return String.Empty
                    End If

                    partneriIdentifikace += telNum & ";"

                    ' telefon kontrolujici osoby
                    telNum = String.Empty

                    If .OsobaKontrolujici.OsobaKontaktniTelefon IsNot Nothing Then
                        If String.IsNullOrWhiteSpace(.OsobaKontrolujici.OsobaKontaktniTelefon.Value) = False Then
                            telNum = .OsobaKontrolujici.OsobaKontaktniTelefon.Value
                        End If
                    End If

                    If telNum = String.Empty Then
                        errMsg = "Prvek ""OsobaKontrolujici"" v hlavičce výkazu neobsahuje povinný údaj ""OsobaKontaktniTelefon"""
                        Return String.Empty
                    End If

                    partneriIdentifikace += telNum

                Else

                    ' Only errMsg is set here. partneriIdentifikace is still empty, so the caller
                    ' gets an empty string together with the message.
                    errMsg = "Hlavička výkazu neobsahuje element ""OsobaKontrolujici"""

                End If

            Else

                errMsg = "Hlavička výkazu neobsahuje element ""OsobaVyplnujici"""

            End If

        End With

        ' The full text is returned only when both persons and both phones are present. Otherwise
        ' the result is empty and errMsg explains why.
        Return partneriIdentifikace

    End Function

End Class
