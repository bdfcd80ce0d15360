' Loads the five parts of a PKP statement from Inbox52 input objects into statement storage. Each
' PKPxNaplnit function saves a new header through UlozNovouHlavickuVykazu, wraps the returned ID
' in a UcetniVykaz, and writes its part into fixed sections (101 and 102, 200, 300, 400, 500).
' Numbers go through ZapisHodnotuVykazu and texts, dates and codes through
' ZapisJinouHodnotuVykazu. Most parts find the target row by looking up the text "KodVykazu
' PolozkaCislo" with DejCisloRadkuDleTextu, while part 2 numbers rows by input position. Parts 2,
' 3 and 5 check the partner and throw on bad data, which stops the load; a negative header ID
' makes a function return False.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Data
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Logika
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Model
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Model.TypVykazu

Partial Public Class NahravacVykazu


#Region "PKP"
    ''' <param name="ObjVykazu">hodnota dat vstupního výkazu</param>
    ''' <returns>True - pokud nedojde k chybě, False v případě chyby</returns>
    Private Shared Function PKP1Naplnit(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.VykazPKPCast1, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
        ' bolRetVal is never changed, so the function returns True whenever the header is saved
        ' and no exception escapes.
        Dim bolRetVal As Boolean = True

        With ObjVykazu
            Dim intVykazID As Integer
            Dim objVykaz As UcetniVykaz
            ' Defaults to "N" and becomes "A" only when the consolidation flag is present and
            ' true; when the flag is absent nothing is written to section 101, row 1, column 1.
            Dim strKonsolidace As String = "N"

            ' souhrny nemaji hlavicku
            intVykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PKP1, Rok, Obdobi, TypHodnoty)

            ' A negative ID means the header was not stored, so the function leaves before any
            ' value is written against a statement that does not exist.
            If intVykazID < 0 Then
                Return False
            End If

            ' Every later write in this function goes through this one object, so all values land
            ' under the header ID just created.
            objVykaz = New UcetniVykaz(intVykazID)

            ' Example: a flag of True writes "A" and a flag of False writes "N", both to section
            ' 101, row 1, column 1 with the default value type.
            If Not IsNothing(.ZaverkaUcetniKonsolidovana) Then
                If .ZaverkaUcetniKonsolidovana.Value Then
                    strKonsolidace = "A"
                End If
                objVykaz.ZapisJinouHodnotuVykazu(strKonsolidace, 101, 1, 1, TypHodnoty)
            End If

            ' The "0" default is never written, because the write happens only inside the If when
            ' PocetZamestnancu is present; the count goes to row 1, column 2 typed as Finance.
            Dim strpocet As String = "0"
            If Not IsNothing(.PocetZamestnancu) Then
                strpocet = CStr(.PocetZamestnancu.Value)
                objVykaz.ZapisJinouHodnotuVykazu(strpocet, 101, 1, 2, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
            End If

            ' Each input row is matched to a row of section 102 by its text, so the order of rows
            ' in the input does not matter here.
            If Not IsNothing(.Cast1) Then
                Dim pNazevAktivity As String = ""
                Dim pCisloRadkuAktivity As Integer = 0

                For Each obj As Inbox52.Cast1RadekType1 In .Cast1
                    ' Example: a KodVykazu of "A" and a PolozkaCislo of "1" give the lookup text
                    ' "A 1".
                    pNazevAktivity = CType(obj.KodVykazu, Inbox52.IdentifikatorType).Value & " " & CType(obj.PolozkaCislo, Inbox52.IdentifikatorType).Value
                    pCisloRadkuAktivity = objVykaz.DejCisloRadkuDleTextu(pNazevAktivity, 102)

                    ' Rows whose text is not found in section 102 are skipped silently, without
                    ' the exception used for bad rows in other parts.
                    If pCisloRadkuAktivity > 0 Then
                        ' Columns 1 to 4 take the gross, correction, net and previous-period
                        ' amounts. A zero amount is not written, so a zero and a missing value
                        ' look the same once stored. The last argument, 0, is the slot that PKP5
                        ' fills with its row counter.
                        If Not IsNothing(obj.ObdobiBezneBrutto) Then
                            If CType(obj.ObdobiBezneBrutto, Inbox52.CenaType).Value <> 0 Then
                                objVykaz.ZapisHodnotuVykazu(CType(obj.ObdobiBezneBrutto, Inbox52.CenaType).Value, TypHodnoty, 102, pCisloRadkuAktivity, 1, 0)
                            End If
                        End If
                        If Not IsNothing(obj.ObdobiBezneKorekce) Then
                            If CType(obj.ObdobiBezneKorekce, Inbox52.CenaType).Value <> 0 Then
                                objVykaz.ZapisHodnotuVykazu(CType(obj.ObdobiBezneKorekce, Inbox52.CenaType).Value, TypHodnoty, 102, pCisloRadkuAktivity, 2, 0)
                            End If
                        End If
                        If Not IsNothing(obj.ObdobiBezneNetto) Then
                            If CType(obj.ObdobiBezneNetto, Inbox52.CenaType).Value <> 0 Then
                                objVykaz.ZapisHodnotuVykazu(CType(obj.ObdobiBezneNetto, Inbox52.CenaType).Value, TypHodnoty, 102, pCisloRadkuAktivity, 3, 0)
                            End If
                        End If
                        If Not IsNothing(obj.ObdobiMinule) Then
                            If CType(obj.ObdobiMinule, Inbox52.CenaType).Value <> 0 Then
                                objVykaz.ZapisHodnotuVykazu(CType(obj.ObdobiMinule, Inbox52.CenaType).Value, TypHodnoty, 102, pCisloRadkuAktivity, 4, 0)
                            End If
                        End If
                    End If
                Next
            End If

        End With

        ' Reached only after every row has been processed, so True here means the header was saved
        ' and the loop finished.
        Return bolRetVal
    End Function

    ''' <param name="ObjVykazu">hodnota dat vstupního výkazu</param>
    ''' <returns>True - pokud nedojde k chybě, False v případě chyby</returns>
    Private Shared Function PKP2Naplnit(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.VykazPKPCast2, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
        ' As in PKP1, the result is False only when the header cannot be saved; data problems in
        ' the rows raise exceptions instead.
        Dim bolRetVal As Boolean = True

        With ObjVykazu
            Dim intVykazID As Integer
            Dim objVykaz As UcetniVykaz

            ' souhrny nemaji hlavicku
            intVykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PKP2, Rok, Obdobi, TypHodnoty)

            ' The check comes before the UcetniVykaz is built, so a failed header leaves nothing
            ' written for part 2.
            If intVykazID < 0 Then
                Return False
            End If

            objVykaz = New UcetniVykaz(intVykazID)

            ' Section 200 rows are numbered by input position (i + 1), not by text lookup, so the
            ' first element goes to row 1 and the order of the input decides the rows.
            If Not IsNothing(.Cast2) Then
                Dim pVetaChyba As String ' použito pro zformátování věty o chybě
                Dim pPartnerICO As String = "000" ' resp. není vyplněno
                Dim pPartnerPopis As String = ""


                For i As Integer = 0 To .Cast2.Length - 1
                    With .Cast2(i)
                        ' The error prefix is built for every row, even when no error follows. It
                        ' needs the header's SubjektICO and DatumSestaveni through the casts
                        ' shown, and it quotes the 1-based input position, for example "v řádku 3
                        ' " for i = 2.
                        pVetaChyba = "Ve výkazu PKP2 pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).SubjektICO, Inbox52.IdentifikatorType).Value & " sestaveném " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).DatumSestaveni, Inbox52.DatumType).Value & " v řádku " & (i + 1).ToString & " "
                        ' Reset before each partner lookup, because the description is tested
                        ' after the call and written to column 2 only when it is not empty.
                        pPartnerPopis = ""

                        ' An empty ICO from the helper leads to the "není zadána hodnota partnera"
                        ' exception further down.
                        pPartnerICO = dejPartneryIdentifikace_Inbox52(.Partner, pPartnerPopis)
                        If pPartnerICO <> "" Then
                            ' The third argument is False here, while PKP3 and PKP5 pass True for
                            ' the same check.
                            If objVykaz.JePripustnaHodnotaPartnera(Rok, pPartnerICO, False) Then

                                ' VlivKod is required: a row without it throws before any of its
                                ' values are written. Column order for a valid row is 1 ICO, 2
                                ' description, 3 to 14 values and date, and 15 VlivKod.
                                If TestInboxStringObjectValue(.VlivKod, True) Then
                                    objVykaz.ZapisJinouHodnotuVykazu(pPartnerICO, 200, i + 1, 1, TypHodnoty)
                                    If pPartnerPopis <> "" Then
                                        objVykaz.ZapisJinouHodnotuVykazu(pPartnerPopis, 200, i + 1, 2, TypHodnoty)
                                    End If

                                    ' The share columns 3, 4 and 14 are read as
                                    ' NumerickaHodnotaType, while the money columns 5 to 12 are
                                    ' read as CenaType; each cast has to match the type of its
                                    ' input field.
                                    If Not IsNothing(.KapitalZakladniPodil) Then
                                        If CType(.KapitalZakladniPodil, Inbox52.NumerickaHodnotaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.KapitalZakladniPodil, Inbox52.NumerickaHodnotaType).Value, TypHodnoty, 200, i + 1, 3, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.KapitalZakladniPodilPoZmene) Then
                                        If CType(.KapitalZakladniPodilPoZmene, Inbox52.NumerickaHodnotaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.KapitalZakladniPodilPoZmene, Inbox52.NumerickaHodnotaType).Value, TypHodnoty, 200, i + 1, 4, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.KapitalVlastni) Then
                                        If CType(.KapitalVlastni, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.KapitalVlastni, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 5, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.KapitalZakladni) Then
                                        If CType(.KapitalZakladni, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.KapitalZakladni, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 6, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.FondyKapitalove) Then
                                        If CType(.FondyKapitalove, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.FondyKapitalove, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 7, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.FondyOstatni) Then
                                        If CType(.FondyOstatni, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.FondyOstatni, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 8, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.VysledekHospodareniLetaMinula) Then
                                        If CType(.VysledekHospodareniLetaMinula, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.VysledekHospodareniLetaMinula, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 9, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.VysledekHospodareniObdobiBezne) Then
                                        If CType(.VysledekHospodareniObdobiBezne, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.VysledekHospodareniObdobiBezne, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 10, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.PodilCenaPorizovaci) Then
                                        If CType(.PodilCenaPorizovaci, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.PodilCenaPorizovaci, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 11, 0)
                                        End If
                                    End If
                                    If Not IsNothing(.PodilCenaProdejni) Then
                                        If CType(.PodilCenaProdejni, Inbox52.CenaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.PodilCenaProdejni, Inbox52.CenaType).Value, TypHodnoty, 200, i + 1, 12, 0)
                                        End If
                                    End If
                                    ' The change date has no zero test; when present it is always
                                    ' written to column 13, typed as Datum.
                                    If Not IsNothing(.UcastMajetkovaZmenaDatum) Then
                                        objVykaz.ZapisJinouHodnotuVykazu(CType(.UcastMajetkovaZmenaDatum, Inbox52.DatumType).Value, 200, i + 1, 13, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum)
                                    End If
                                    If Not IsNothing(.VlivProcentni) Then
                                        If CType(.VlivProcentni, Inbox52.NumerickaHodnotaType).Value <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(CType(.VlivProcentni, Inbox52.NumerickaHodnotaType).Value, TypHodnoty, 200, i + 1, 14, 0)
                                        End If
                                    End If
                                    ' Reaching this line means the VlivKod test passed, so the
                                    ' code is written unconditionally as the last column, 15.
                                    objVykaz.ZapisJinouHodnotuVykazu(CType(.VlivKod, Inbox52.IdentifikatorType).Value, 200, i + 1, 15, TypHodnoty)

                                Else
                                    ' The exception carries the prefix with the ICO, date and row,
                                    ' and it leaves through the caller instead of returning False.
                                    Throw New Exception(pVetaChyba & "není zadán povinný údaj ""VlivKod"" - nahrávání výkazu je přerušeno!")
                                End If

                            Else
                                ' The rejected partner ICO is added to the message so the bad
                                ' value can be found in the input.
                                Throw New Exception(pVetaChyba & "je zadána nepřípustná hodnota partnera " & pPartnerICO & " - nahrávání výkazu je přerušeno!")
                            End If ' JePripustnaHodnotaPartnera(Rok, pPartnerICO) 
                        Else
                            Throw New Exception(pVetaChyba & "není zadána hodnota partnera - nahrávání výkazu je přerušeno!")
                        End If ' <> ""
                    End With
                Next 'For i
            End If 'Not IsNothing(.Cast2)

        End With

        ' Returns True only after every row of part 2 has passed its partner and VlivKod checks.
        Return bolRetVal
    End Function


    ''' <param name="ObjVykazu">hodnota dat vstupního výkazu</param>
    ''' <returns>True - pokud nedojde k chybě, False v případě chyby</returns>
    ''' <remarks>1.0 - Cast3RadekType2 se neřešil - druhý podřádek požadován, ale nenaplněn požadovanými daty.
    ''' Postup jako u ZR2 - přiřadí se uhrabaný údaj - Škoda, že zůstal neřešený požadavek. </remarks>
    Private Shared Function PKP3Naplnit(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.VykazPKPCast3, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
        ' As in the other parts, only a failed header gives False; row errors are thrown.
        Dim bolRetVal As Boolean = True

        With ObjVykazu
            Dim intVykazID As Integer
            Dim objVykaz As UcetniVykaz

            ' souhrny nemaji hlavicku
            intVykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PKP3, Rok, Obdobi, TypHodnoty)

            If intVykazID < 0 Then
                Return False
            End If

            objVykaz = New UcetniVykaz(intVykazID)

            ' Section 300 rows are found by text lookup. Each row can carry a gross amount and two
            ' correcting amounts tied to a partner.
            If Not IsNothing(.Cast3) Then
                Dim pRadekPopis As String = "" ' použito pro zformátování názvu vstupního řádku
                Dim pVetaChyba As String ' použito pro zformátování věty o chybě
                Dim pIndexVykazRadku As Integer ' index vlastního vstupního řádku
                Dim pPartnerICO As String = "000" ' resp. není vyplněno
                Dim pPartnerPopis As String = ""
                ' All three amounts are reset to 0 at the start of each matched row, so a value
                ' from the previous row cannot carry over into a row that lacks it.
                Dim pFinancovaciPrameny As Decimal = 0
                Dim pFinancovaciPrameny2 As Decimal = 0
                Dim pFinancovaciPrameny3 As Decimal = 0

                For i As Integer = 0 To .Cast3.Length - 1
                    With .Cast3(i)
                        ' test na všechny položky, protože bude vstup VZ, PF, příp. investice jen ve vazbě na OP
                        pRadekPopis = CType(.KodVykazu, Inbox52.IdentifikatorType).Value & " " & CType(.PolozkaCislo, Inbox52.IdentifikatorType).Value
                        ' zjistím si index řádku
                        pIndexVykazRadku = objVykaz.DejCisloRadkuDleTextu(pRadekPopis, 300)
                        ' Rows whose text is not in section 300 are skipped even if they carry
                        ' amounts or a partner, so no partner check is made for them.
                        If pIndexVykazRadku > 0 Then
                            ' řádek existuje
                            pFinancovaciPrameny = 0
                            If Not IsNothing(.CastkaBrutto) Then
                                pFinancovaciPrameny = CType(.CastkaBrutto, Inbox52.CenaType).Value
                            End If
                            pFinancovaciPrameny2 = 0
                            If Not IsNothing(.PolozkyOpravneObdobiBezne) Then
                                pFinancovaciPrameny2 = CType(.PolozkyOpravneObdobiBezne, Inbox52.CenaType).Value
                            End If
                            pFinancovaciPrameny3 = 0
                            If Not IsNothing(.PolozkyOpravneObdobiPredchazejici) Then
                                pFinancovaciPrameny3 = CType(.PolozkyOpravneObdobiPredchazejici, Inbox52.CenaType).Value
                            End If
                            ' pokud je aspoň jedna část týkající se financovacího zdroje naplňěná, tak ji řeším - jinak dojde k zápisu 0 = k nesmyslnému záznamu
                            If pFinancovaciPrameny <> 0 Or pFinancovaciPrameny2 <> 0 Or pFinancovaciPrameny3 <> 0 Then
                                'test na povinnost partnera na položce Cast3RadekType
                                pVetaChyba = "Ve výkazu PKP3 pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).SubjektICO, Inbox52.IdentifikatorType).Value & " sestaveném " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).DatumSestaveni, Inbox52.DatumType).Value & " v řádku " & pIndexVykazRadku.ToString & " "
                                ' Unlike PKP2, the error message built just above quotes the
                                ' statement row index found by the lookup, not the position in the
                                ' input.
                                pPartnerPopis = ""

                                pPartnerICO = dejPartneryIdentifikace_Inbox52(.Partner, pPartnerPopis)
                                ' The partner is required only for rows that carry an amount; an
                                ' empty ICO throws.
                                If pPartnerICO <> "" Then
                                    ' The check uses True as its third argument here, as PKP5
                                    ' does, while PKP2 uses False.
                                    If objVykaz.JePripustnaHodnotaPartnera(Rok, pPartnerICO, True) Then
                                        'nejdrive ulozim OP a az pote OZ - podle hodnot modelovych dat
                                        If pPartnerPopis <> "" Then
                                            ' Every value on this row is written with pPartnerICO
                                            ' as an extra argument, which ties the description and
                                            ' the amounts to that partner. The description goes
                                            ' into column 1 as JinyText and is skipped when empty.
                                            objVykaz.ZapisJinouHodnotuVykazu(pPartnerPopis, 300, pIndexVykazRadku, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", pPartnerICO)
                                        End If

                                        ' Columns 2, 3 and 4 get the gross and the two correction
                                        ' amounts, each only when it is not zero.
                                        If pFinancovaciPrameny <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(pFinancovaciPrameny, TypHodnoty, 300, pIndexVykazRadku, 2, 0, pPartnerICO)
                                        End If
                                        If pFinancovaciPrameny2 <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(pFinancovaciPrameny2, TypHodnoty, 300, pIndexVykazRadku, 3, 0, pPartnerICO)
                                        End If
                                        If pFinancovaciPrameny3 <> 0 Then
                                            objVykaz.ZapisHodnotuVykazu(pFinancovaciPrameny3, TypHodnoty, 300, pIndexVykazRadku, 4, 0, pPartnerICO)
                                        End If

                                    Else
                                        ' Throwing stops the load at the first bad row, with the
                                        ' statement row index and the rejected ICO in the message.
                                        Throw New Exception(pVetaChyba & "je zadána nepřípustná hodnota partnera " & pPartnerICO & " - nahrávání výkazu je přerušeno!")
                                    End If 'JePripustnaHodnotaPartnera(.Partner) = True
                                Else
                                    Throw New Exception(pVetaChyba & "není zadána hodnota partnera - nahrávání výkazu je přerušeno!")
                                End If 'pPartnerICO <> ""
                            End If ' pokud je vyplněná hodnota - a nebo platí 'a ZDROJE.COUNT<>0
                        End If  'pIndexVykazRadku > 0 then
                    End With
                Next
            End If
        End With

        ' Returns True only after every row of part 3 has been processed without an exception.
        Return bolRetVal
    End Function

    ''' <param name="ObjVykazu">hodnota dat vstupního výkazu</param>
    ''' <returns>True - pokud nedojde k chybě, False v případě chyby</returns>
    Private Shared Function PKP4Naplnit(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.VykazPKPCast4, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
        ' Part 4 has no partner and no validation exceptions, so the only failure path is the
        ' header check.
        Dim bolRetVal As Boolean = True

        With ObjVykazu
            Dim intVykazID As Integer
            Dim objVykaz As UcetniVykaz

            ' souhrny nemaji hlavicku
            intVykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PKP4, Rok, Obdobi, TypHodnoty)

            If intVykazID < 0 Then
                Return False
            End If

            objVykaz = New UcetniVykaz(intVykazID)

            ' Section 400 rows are found by text lookup, and rows that are not found are skipped
            ' silently.
            If Not IsNothing(.Cast4) Then
                Dim pRadekPopis As String = "" ' použito pro zformátování názvu vstupního řádku
                Dim pIndexVykazRadku As Integer ' index vlastního vstupního řádku

                For Each obj As Inbox52.Cast4RadekType1 In .Cast4
                    pRadekPopis = CType(obj.KodVykazu, Inbox52.IdentifikatorType).Value & " " & CType(obj.PolozkaCislo, Inbox52.IdentifikatorType).Value
                    ' zjistím si index řádku
                    pIndexVykazRadku = objVykaz.DejCisloRadkuDleTextu(pRadekPopis, 400)
                    If pIndexVykazRadku > 0 Then
                        ' řádek existuje

                        If Not IsNothing(obj.ObdobiBezne) Then
                            ' Column 1 takes the current period and column 2 the previous period,
                            ' each only when it is not zero.
                            If CType(obj.ObdobiBezne, Inbox52.CenaType).Value <> 0 Then
                                objVykaz.ZapisHodnotuVykazu(CType(obj.ObdobiBezne, Inbox52.CenaType).Value, TypHodnoty, 400, pIndexVykazRadku, 1, 0)
                            End If
                        End If
                        If Not IsNothing(obj.ObdobiMinule) Then
                            If CType(obj.ObdobiMinule, Inbox52.CenaType).Value <> 0 Then
                                objVykaz.ZapisHodnotuVykazu(CType(obj.ObdobiMinule, Inbox52.CenaType).Value, TypHodnoty, 400, pIndexVykazRadku, 2, 0)
                            End If
                        End If
                    End If
                Next
            End If
        End With
        ' True here means only that the header was saved, because part 4 skips bad rows instead of
        ' rejecting them.
        Return bolRetVal
    End Function

    ''' <summary>
    ''' Writes part 5 into section 500: per row a partner description, an explained amount and an
    ''' explanation text. It can also number the rows with a running counter when the global setting
    ''' is on.
    ''' </summary>
    Private Shared Function PKP5Naplnit(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.VykazPKPCast5, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
        Dim bolRetVal As Boolean = True
        ' jedná se o možný doplněk v analytice a naplnění stejných hodnot v analytických řádcích
        Dim pRadekDoplnek As Integer = 0

        With ObjVykazu
            Dim intVykazID As Integer
            Dim objVykaz As UcetniVykaz

            ' souhrny nemaji hlavicku
            intVykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PKP5, Rok, Obdobi, TypHodnoty)

            If intVykazID < 0 Then
                Return False
            End If

            objVykaz = New UcetniVykaz(intVykazID)

            If Not IsNothing(.Cast5) Then
                Dim pRadekPopis As String = "" ' použito pro zformátování názvu vstupního řádku
                Dim pVetaChyba As String ' použito pro zformátování věty o chybě
                Dim pIndexVykazRadku As Integer ' index vlastního vstupního řádku
                Dim pPartnerICO As String = "000" ' resp. není vyplněno
                Dim pPartnerPopis As String = ""
                Dim pCastkaVysvetlovana As Decimal = 0
                Dim pVysvetleni As String = ""

                For Each obj As Inbox52.Cast5RadekType1 In .Cast5
                    ' The counter goes up for every input element before the row lookup, so
                    ' skipped rows still use up a number. Example: with the setting on and the
                    ' second of three rows not found, the rows written get 1 and 3. With the
                    ' setting off it stays 0 for every write.
                    If Nastaveni.Globalni.pouzitDoplnekProPKP5 Then
                        pRadekDoplnek += 1
                    End If

                    ' načítám celkové řádky uložené s POPISem
                    pRadekPopis = CType(obj.KodVykazu, Inbox52.IdentifikatorType).Value & " " & CType(obj.PolozkaCislo, Inbox52.IdentifikatorType).Value
                    ' zjistím si index řádku
                    pIndexVykazRadku = objVykaz.DejCisloRadkuDleTextu(pRadekPopis, 500)
                    ' Rows whose text is not in section 500 are skipped; they add nothing except a
                    ' step of the counter.
                    If pIndexVykazRadku > 0 Then
                        ' řádek existuje

                        pCastkaVysvetlovana = 0 ' musí být přičteno pro celý vstup - vždy
                        ' Both the amount and the explanation are reset for each matched row, so
                        ' values from the previous row cannot leak into this one.
                        If Not IsNothing(obj.CastkaVysvetlovana) Then
                            pCastkaVysvetlovana = CType(obj.CastkaVysvetlovana, Inbox52.CenaType).Value
                        End If

                        pVysvetleni = ""
                        ' Vysvetleni is read through .Value directly, with no cast like the other
                        ' fields. A row is processed when it has a non-zero amount or a non-empty
                        ' explanation.
                        If Not IsNothing(obj.Vysvetleni) Then
                            pVysvetleni = obj.Vysvetleni.Value
                        End If

                        ' pokud je aspoň jedna část týkající se financovacího zdroje naplňěná, tak ji řeším - jinak dojde k zápisu 0 = k nesmyslnému záznamu
                        If pCastkaVysvetlovana <> 0 Or pVysvetleni <> "" Then
                            'test na povinnost partnera na položce Cast5RadekType
                            pVetaChyba = "Ve výkazu PKP5 pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).SubjektICO, Inbox52.IdentifikatorType).Value & " sestaveném " & CType(CType(ObjVykazu.VykazHlavicka, Inbox52.VykazHlavickaType).DatumSestaveni, Inbox52.DatumType).Value & " v řádku " & pIndexVykazRadku.ToString & " "
                            ' The error message built just above quotes the statement row index;
                            ' the partner description is reset before the lookup fills it.
                            pPartnerPopis = ""

                            pPartnerICO = dejPartneryIdentifikace_Inbox52(obj.Partner, pPartnerPopis)
                            ' The partner is required only for rows that carry an amount or an
                            ' explanation; an empty ICO throws.
                            If pPartnerICO <> "" Then
                                If objVykaz.JePripustnaHodnotaPartnera(Rok, pPartnerICO, True) Then
                                    ' přímo naplním

                                    If pPartnerPopis <> "" Then
                                        ' Texts pass the partner ICO, a single space and the
                                        ' counter. Columns are 1 description, 2 amount and 3
                                        ' explanation, and each is written only when it has a
                                        ' value.
                                        objVykaz.ZapisJinouHodnotuVykazu(pPartnerPopis, 500, pIndexVykazRadku, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", pPartnerICO, " ", pRadekDoplnek)
                                    End If
                                    If pCastkaVysvetlovana <> 0 Then
                                        ' For numbers the counter takes the slot where the other
                                        ' parts pass 0, with the partner ICO as the last argument.
                                        objVykaz.ZapisHodnotuVykazu(pCastkaVysvetlovana, TypHodnoty, 500, pIndexVykazRadku, 2, pRadekDoplnek, pPartnerICO)
                                    End If
                                    If pVysvetleni <> "" Then
                                        objVykaz.ZapisJinouHodnotuVykazu(pVysvetleni, 500, pIndexVykazRadku, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", pPartnerICO, " ", pRadekDoplnek)
                                    End If

                                Else
                                    ' Throwing stops the load at the first inadmissible partner,
                                    ' with the statement row index and the rejected ICO in the
                                    ' message.
                                    Throw New Exception(pVetaChyba & "je zadána nepřípustná hodnota partnera " & pPartnerICO & " - nahrávání výkazu je přerušeno!")
                                End If 'JePripustnaHodnotaPartnera(.Partner) = True
                            Else
                                Throw New Exception(pVetaChyba & "není zadána hodnota partnera - nahrávání výkazu je přerušeno!")
                            End If 'pPartnerICO <> ""
                        End If ' pokud je vyplněná hodnota - a nebo platí 'a ZDROJE.COUNT<>0
                    End If
                Next
            End If
        End With
        ' Returns True only after every row of part 5 has passed its partner checks.
        Return bolRetVal
    End Function
#End Region

End Class
