' Loads a parsed Fin 2-12 M message into report storage, after first saving a new report header
' and binding a UcetniVykaz to the header id it returns. It then walks each optional section array
' of the message in order (I–XII). For each entry it builds a numeric row number and, in sections
' IX–XII, a packed indicator code, then passes each amount to ZapisHodnotuVykazu with a
' section-specific table code (100 to 1200) and a column code. Rows in sections III, IV–VI and
' VIII are checked against fixed allow-lists, and a row outside its list raises an exception that
' stops the load. The function returns False only when the header cannot be saved; otherwise it
' returns True or propagates an exception.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy

''' <summary>
''' Nahravač zpráv jsoucí v režimu Read Only z XML souboru do datového světa PS.
''' </summary>
''' <remarks>Stanovuje "
''' <list type="bullet">
''' <item>pravidla validace semantiky zprávy,</item>
''' <item>pravidla čitatelnosti zprávy,</item>
''' <item>naplnění datového světa PS daty obsaženými ve zprávě a dle pravidel stanovených XSD schématem.""</item>
''' </list>
''' </remarks>
Partial Public Class NahravacVykazu

    ''' <summary>
    ''' Funkce zajistí naplnění dat výkazu Fin 2-12 M z načtené zprávy.
    ''' </summary>
    ''' <param name="ObjVykazu"></param>
    ''' <param name="TypHodnoty"></param>
    ''' <param name="TypOrganizace"></param>
    ''' <remarks>Částka ve výkazech je v celých Kč a je to skutečnost za období</remarks>
    Private Shared Function Fin212MNaplnit(
                                            ByVal ObjVykazu As Csuis.Inbox51.VykazFin212M,
                                            ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele,
                                            ByVal TypOrganizace As UcetniJednotka.ETypOrg,
                                            ByVal Rok As Short, ByVal Obdobi As Short
                                          ) As Boolean

        ' The return value defaults to True, so any path that reaches the end without an exception
        ' reports success; the only explicit False is the header failure below.
        Fin212MNaplnit = True
        With ObjVykazu
            'Vytvoření nové hlavičky výkazu. Záporná hodnota znamená chybnou hlavičku.
            Dim IdHlavickyVykazu As Integer = -1

            ' The header is saved before any value, because the returned id is what the
            ' UcetniVykaz below is constructed with, so every later write is attached to this one
            ' header.
            IdHlavickyVykazu = UlozNovouHlavickuVykazu(
                                                        ObjVykazu.VykazHlavicka,
                                                        TypVykazu.EOznaceniTypu.FIN,
                                                        Rok, Obdobi, TypHodnoty
                                                      )

            ' Returning here happens before objFin212M exists, so a rejected header means no value
            ' of the message is passed on at all.
            If IdHlavickyVykazu < 0 Then
                Return False  '- chybná hlavička
            Else
                Dim objFin212M As New UcetniVykaz(IdHlavickyVykazu)
                ' These scratch variables are shared by all sections and are overwritten per
                ' entry. Sections I–VIII pass a literal 0 as the indicator, and only IX–XII assign
                ' Ukazatel before using it.
                Dim b As Boolean
                Dim Ukazatel As Integer
                Dim CisloRadku As Integer
                Dim Tbl As Integer

                ' I.
                If .PrijmyRozpoctove IsNot Nothing Then
                    ' An empty array gives an upper bound of -1, so the loop body never runs. The
                    ' bound is converted to Short, so an array with more than 32768 entries raises
                    ' an OverflowException before any entry is read.
                    For j As Short = 0 To CType(.PrijmyRozpoctove.Length - 1, Short)
                        ' The row number packs the paragraph above the four-digit item. For
                        ' example, Paragraf 6171 and Polozka 5011 give 6171 × 10000 + 5011 =
                        ' 61715011, which fits in Integer even for 9999/9999. A non-numeric Value
                        ' makes CDbl throw.
                        With .PrijmyRozpoctove(j)

                            '  Ukazatel (PPP PPPP)
                            CisloRadku = CInt(CDbl(.Paragraf.Value) * 10000 + CDbl(.Polozka.Value))
                            objFin212M.ZapisHodnotuVykazu(
                                                            .RozpocetSchvaleny.Value,
                                                            TypHodnoty, 100, CisloRadku, 1, 0, " ", " ", " ",
                                                            UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (1) schválený rozpočet
                            objFin212M.ZapisHodnotuVykazu(
                                                            .RozpocetPoZmenach.Value,
                                                            TypHodnoty, 100, CisloRadku, 2, 0, " ", " ", " ",
                                                            UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (2) rozpočet po změnách
                            objFin212M.ZapisHodnotuVykazu(
                                                            .Vysledek.Value,
                                                            TypHodnoty, 100, CisloRadku, 3, 0, " ", " ", " ",
                                                            UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (3) skutečnost

                        End With
                    Next
                End If

                ' 	 II.
                If .VydajeRozpoctove IsNot Nothing Then
                    ' Section II uses the same paragraph/item row packing as section I, under
                    ' table code 200.
                    For j As Short = 0 To CType(.VydajeRozpoctove.Length - 1, Short)
                        With .VydajeRozpoctove(j)

                            '  Ukazatel (PPP PPPP)
                            CisloRadku = CInt(CDbl(.Paragraf.Value) * 10000 + CDbl(.Polozka.Value))
                            objFin212M.ZapisHodnotuVykazu(
                                                            .RozpocetSchvaleny.Value,
                                                            TypHodnoty, 200, CisloRadku, 1, 0, " ", " ", " ",
                                                            UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (1) schválený rozpočet
                            objFin212M.ZapisHodnotuVykazu(
                                                            .RozpocetPoZmenach.Value,
                                                            TypHodnoty, 200, CisloRadku, 2, 0, " ", " ", " ",
                                                            UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (2) rozpočet po změnách
                            objFin212M.ZapisHodnotuVykazu(
                                                            .Vysledek.Value,
                                                            TypHodnoty, 200, CisloRadku, 3, 0, " ", " ", " ",
                                                            UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (3) skutečnost

                        End With
                    Next
                End If

                ' III.
                If .Financovani IsNot Nothing Then
                    ' These are the only row numbers accepted in section III. The list is built
                    ' only when the section is present.
                    Dim m As Short() = New Short() {
                                                        8111, 8112, 8113, 8114, 8115, 8117, 8118, 8121, 8122, 8123, 8124, 8125, 8127, 8128,
                                                        8211, 8212, 8213, 8214, 8215, 8217, 8218, 8221, 8222, 8223, 8224, 8225, 8227, 8228,
                                                        8901, 8902, 8905, 8000
                                                    }
                    For j As Short = 0 To CType(.Financovani.Length - 1, Short)
                        With .Financovani(j)

                            ' RadekCislo is taken as the row number directly, with no packing.
                            CisloRadku = CInt(.RadekCislo.Value)
                            b = False
                            ' This is a linear membership search, for example 8115 sets b to True
                            ' while 8116 does not. CShort(CisloRadku) throws an OverflowException
                            ' for rows above 32767, before the descriptive message below can be
                            ' raised.
                            For o As Short = 0 To CType(m.Length - 1, Short)
                                If m(o) = CShort(CisloRadku) Then
                                    b = True
                                    Exit For
                                End If
                            Next
                            If Not b Then
                                ' Throwing aborts the remaining sections, but values already
                                ' passed to ZapisHodnotuVykazu for earlier sections are not undone
                                ' here.
                                Throw New System.Exception("Část III Financování: je zadána nepřípustná hodnota čísla řádku """ & CInt(CisloRadku) & """ !")
                            End If

                            ' Section III writes under table 300, columns 1–3, using the validated
                            ' row number.
                            objFin212M.ZapisHodnotuVykazu(
                                                        .RozpocetSchvaleny.Value,
                                                        TypHodnoty, 300, CisloRadku, 1, 0, " ", " ", " ",
                                                        UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (1) schválený rozpočet
                            objFin212M.ZapisHodnotuVykazu(
                                                        .RozpocetPoZmenach.Value,
                                                        TypHodnoty, 300, CisloRadku, 2, 0, " ", " ", " ",
                                                        UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (2) rozpočet po změnách
                            objFin212M.ZapisHodnotuVykazu(
                                                        .Vysledek.Value,
                                                        TypHodnoty, 300, CisloRadku, 3, 0, " ", " ", " ",
                                                        UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                         )  'Sloupec (3) skutečnost

                        End With
                    Next
                End If

                ' 	IV.- VI.
                Dim q As Short() = New Short() {
                                                4010, 4020, 4030, 4040, 4050, 4060, 4061, 4062, 4070, 4080, 4090, 4100, 4110, 4120,
                                                4130, 4140, 4145, 4146, 4150, 4170, 4180, 4182, 4190, 4191, 4192, 4193, 4194, 4200,
                                                4210, 4220, 4240, 4250, 4260, 4270, 4280, 4281, 4290, 4300, 4305, 4306, 4310, 4321,
                                                4322, 4330, 4340, 4350, 4360, 4370, 4380, 4381, 4400, 4410, 4420, 4421, 4422, 4423,
                                                4424, 4430, 4440, 4450, 4460, 4470
                                           }

                ' The allow-list q is built unconditionally and covers rows 4010–4470. Every entry
                ' of this section is written under table 400.
                If .RekapitulacePrijmyVydaje IsNot Nothing Then
                    For j As Short = 0 To CType(.RekapitulacePrijmyVydaje.Length - 1, Short)
                        With .RekapitulacePrijmyVydaje(j)

                            ' Row numbers come straight from RadekCislo and are then checked
                            ' against q, in the same way as in section III.
                            CisloRadku = CInt(.RadekCislo.Value)
                            b = False
                            For o As Short = 0 To CType(q.Length - 1, Short)
                                If q(o) = CShort(CisloRadku) Then
                                    b = True
                                    Exit For
                                End If
                            Next
                            If Not b Then
                                Throw New System.Exception("Část IV Rekapitulace: je zadána nepřípustná hodnota čísla řádku """ & CInt(CisloRadku) & """ !")
                            End If

                            ' In this section the column codes are 41, 42 and 43, not 1–3. The
                            ' later table-based sections 600 and 700 follow the same pattern of
                            ' prefixing the column with the section digit.
                            objFin212M.ZapisHodnotuVykazu(.RozpocetSchvaleny.Value, TypHodnoty, 400, CInt(CisloRadku), 41, 0,
                                                            " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (1)
                            objFin212M.ZapisHodnotuVykazu(.RozpocetPoZmenach.Value, TypHodnoty, 400, CInt(CisloRadku), 42, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (2)
                            objFin212M.ZapisHodnotuVykazu(.Vysledek.Value, TypHodnoty, 400, CInt(CisloRadku), 43, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (3)

                        End With
                    Next
                End If

                ' 	VII.
                If .UctyBankovniStavyAObraty IsNot Nothing Then
                    ' Section VII has no allow-list, so any RadekCislo is written. Its three
                    ' amounts are the opening balance, the closing balance and the change, in
                    ' columns 61–63 under table 600.
                    For j As Short = 0 To CType(.UctyBankovniStavyAObraty.Length - 1, Short)
                        With .UctyBankovniStavyAObraty(j)

                            CisloRadku = CInt(.RadekCislo.Value)

                            objFin212M.ZapisHodnotuVykazu(.StavPocatecni.Value, TypHodnoty, 600, CInt(CisloRadku), 61, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (1)
                            objFin212M.ZapisHodnotuVykazu(.StavKonecObdobi.Value, TypHodnoty, 600, CInt(CisloRadku), 62, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (2)
                            objFin212M.ZapisHodnotuVykazu(.ZmenaStavu.Value, TypHodnoty, 600, CInt(CisloRadku), 63, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (3)

                        End With
                    Next
                End If

                ' VIII.
                Dim pole As Short() = New Short() {
                                                    7090, 7092, 7100, 7110, 7120, 7130, 7140, 7150, 7160, 7170, 7180,
                                                    7190, 7192, 7200, 7210, 7220, 7230, 7240, 7250, 7260, 7290, 7291,
                                                    7292, 7300, 7310, 7320, 7330, 7340, 7350, 7360, 7370, 7380, 7390,
                                                    7400, 7410, 7420, 7430, 7431, 7432, 7440, 7450, 7460, 7470, 7480,
                                                    7490, 7500, 7510, 7520, 7530
                                                  }

                ' Rows here must appear in pole (7090–7530). Entries are written under table 700
                ' in columns 71–73.
                If .JednotkyZaznamoveVybrane IsNot Nothing Then
                    For j As Short = 0 To CType(.JednotkyZaznamoveVybrane.Length - 1, Short)
                        With .JednotkyZaznamoveVybrane(j)

                            ' The membership check below uses the same linear search and the same
                            ' CShort conversion as the other allow-lists.
                            CisloRadku = CInt(.RadekCislo.Value)
                            b = False
                            For o As Short = 0 To CType(pole.Length - 1, Short)
                                If pole(o) = CShort(CisloRadku) Then
                                    b = True
                                    Exit For
                                End If
                            Next
                            If Not b Then
                                Throw New System.Exception("Část VII Vybrané záznamové jednotky: je zadána nepřípustná hodnota čísla řádku """ & CInt(CisloRadku) & """ !")
                            End If

                            objFin212M.ZapisHodnotuVykazu(.RozpocetSchvaleny.Value, TypHodnoty, 700, CInt(CisloRadku), 71, 0,
                                                            " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (1)
                            objFin212M.ZapisHodnotuVykazu(.RozpocetPoZmenach.Value, TypHodnoty, 700, CInt(CisloRadku), 72, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (2)
                            objFin212M.ZapisHodnotuVykazu(.Vysledek.Value, TypHodnoty, 700, CInt(CisloRadku), 73, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (3)

                        End With
                    Next
                End If

                ' 	IX.
                If .TransferyPujckyPrijate IsNot Nothing Then
                    ' In section IX the row number is the parsed ZnakUcelovy rather than a
                    ' paragraph/item pair. Each entry then expands into its Detail array, where
                    ' every element can produce one revenue write (column 93) and one expenditure
                    ' write (column 94).
                    For j As Short = 0 To CType(.TransferyPujckyPrijate.Length - 1, Short)
                        With .TransferyPujckyPrijate(j)

                            CisloRadku = Integer.Parse(.ZnakUcelovy.Value)
                            For d As Short = 0 To CType(.Detail.Length - 1, Short)
                                With .Detail(d)

                                    ' When PrijmyPolozka is absent, a zero result is tolerated by
                                    ' setting the placeholder "4111", which the check below then
                                    ' skips. A nonzero result without an item throws instead.
                                    Dim Polozka As String = "0000"
                                    If .PrijmyPolozka Is Nothing Then
                                        If CType(.PrijmyVysledek.Value, Decimal) = 0 Then
                                            Polozka = "4111"
                                        Else
                                            Throw New System.Exception("Část IX Vybrané záznamové jednotky: neplatná struktura souboru - chybějící údaj ""PrijmyPolozka"" při nenulové hodnotě údaje ""PrijmyVysledek"".
                                                             ""ZnakUcelovy"": " & CInt(CisloRadku) & " !")
                                        End If
                                    Else
                                        ' The indicator for the revenue write is the item itself.
                                        ' The string form is left-padded to four characters:
                                        ' "4116" becomes "00004116" and then "4116", while "12"
                                        ' becomes "0012".
                                        Ukazatel = Integer.Parse(.PrijmyPolozka.Value)
                                        Polozka = Polozka & .PrijmyPolozka.Value.Trim  'čítač
                                        Polozka = Right(Polozka, 4)
                                    End If

                                    ' A revenue value is skipped only when the item is 4111 and
                                    ' the result is zero. This covers both the missing-item
                                    ' placeholder and an explicit 4111 with nothing reported, and
                                    ' it also keeps a stale Ukazatel from a previous entry from
                                    ' being written.
                                    If Not (Polozka = "4111" And CType(.PrijmyVysledek.Value, Decimal) = 0) Then
                                        objFin212M.ZapisHodnotuVykazu(
                                                                        .PrijmyVysledek.Value, TypHodnoty, 900, CisloRadku, 93, Ukazatel,
                                                                        " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                                     )  'Sloupec (3)
                                    End If

                                    ' Missing paragraph or item fields stay "0000". Longer values
                                    ' keep only their last four characters because of Right.
                                    Dim Paragraf As String = "0000"
                                    If .VydajeParagraf IsNot Nothing Then
                                        Paragraf = Paragraf & .VydajeParagraf.Value.Trim  'jmenovatel
                                        Paragraf = Right(Paragraf, 4)
                                    End If
                                    Dim Polozka2 As String = "0000"
                                    If .VydajePolozka IsNot Nothing Then
                                        Polozka2 = Polozka2 & .VydajePolozka.Value.Trim  'čítač
                                        Polozka2 = Right(Polozka2, 4)
                                    End If
                                    If CType(.VydajeVysledek.Value, Decimal) <> 0 Then
                                        Ukazatel = Integer.Parse(Polozka2 & Paragraf)
                                        objFin212M.ZapisHodnotuVykazu(
                                                                        .VydajeVysledek.Value, TypHodnoty, 900, CisloRadku, 94,
                                                                        Ukazatel, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, ""
                                                                     )  'Sloupec (4)
                                    End If

                                End With
                            Next

                        End With
                    Next
                End If

                '  X. - XI.
                ' 	X.
                If .PrijmyVydajeUdalostiMimoradne IsNot Nothing Then
                    ' One loop body serves two tables. Pass 0 reads Prijmy under table 1010, then
                    ' the end of the body switches to Vydaje and table 1020 for pass 1. The
                    ' reassignment after pass 1 has no further effect.
                    Dim Tabulky As Csuis.Inbox51.UdalostMimoradnaRadekType()
                    Tabulky = .PrijmyVydajeUdalostiMimoradne.Prijmy
                    Tbl = 1010
                    For Pruchod As Integer = 0 To 1
                        ' Prijmy and Vydaje are checked separately, so either one may be missing
                        ' while the other is still loaded.
                        If Tabulky IsNot Nothing Then
                            For j As Short = 0 To CType(Tabulky.Length - 1, Short)
                                With Tabulky(j)

                                    ' Each optional field is left-padded with zeros to a fixed
                                    ' width, and an absent field stays all zeros. Over-long input
                                    ' keeps only its rightmost characters, for example
                                    ' JednotkaProstorova "12" becomes "2".
                                    Dim UdalostMimoradnaSimple As String = "00"
                                    If .UdalostMimoradna IsNot Nothing Then
                                        UdalostMimoradnaSimple = UdalostMimoradnaSimple & .UdalostMimoradna.Value.Trim  'čítač
                                        UdalostMimoradnaSimple = Right(UdalostMimoradnaSimple, 2)
                                    End If

                                    Dim Paragraf As String = "0000"
                                    If .Paragraf IsNot Nothing Then
                                        Paragraf = Paragraf & .Paragraf.Value.Trim  'jmenovatel
                                        Paragraf = Right(Paragraf, 4)
                                    End If
                                    Dim Polozka As String = "0000"
                                    If .Polozka IsNot Nothing Then
                                        Polozka = Polozka & .Polozka.Value.Trim  'čítač
                                        Polozka = Right(Polozka, 4)
                                    End If
                                    Dim Zdroj As String = "000"
                                    If .Nastroj IsNot Nothing Then
                                        Zdroj = Zdroj & .Nastroj.Value.Trim  'čítač
                                        Zdroj = Right(Zdroj, 3)
                                    End If
                                    Dim RayonSimple As String = "0"
                                    If .JednotkaProstorova IsNot Nothing Then
                                        RayonSimple = RayonSimple & .JednotkaProstorova.Value.Trim  'čítač
                                        RayonSimple = Right(RayonSimple, 1)
                                    End If

                                    ' The row is the two-digit event followed by the four-digit
                                    ' item: "07" and "5169" give "075169", which parses to 75169
                                    ' with the leading zero lost.
                                    CisloRadku = Integer.Parse(UdalostMimoradnaSimple & Polozka)
                                    ' The indicator is four paragraph digits, three source digits
                                    ' and one unit digit: "6171", "001" and "1" give 61710011,
                                    ' which always fits in Integer since at most eight digits are
                                    ' used.
                                    Ukazatel = Integer.Parse(Paragraf & Zdroj & RayonSimple)

                                    ' Only the result (column 3) is recorded for these tables. No
                                    ' budget columns are written.
                                    objFin212M.ZapisHodnotuVykazu(.Vysledek.Value, TypHodnoty, CType(Tbl, Short), CisloRadku, 3, Ukazatel,
                                                                    " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (3)

                                End With
                            Next
                        End If
                        Tabulky = .PrijmyVydajeUdalostiMimoradne.Vydaje
                        Tbl = 1020
                    Next  'Tabulky
                End If

                '   XI.
                If .PrijmyZdrojeZahranicni IsNot Nothing Then
                    For j As Short = 0 To CType(.PrijmyZdrojeZahranicni.Length - 1, Short)
                        With .PrijmyZdrojeZahranicni(j)

                            CisloRadku = CInt(CDbl(.Paragraf.Value) * 10000 + CDbl(.Polozka.Value))
                            Ukazatel = CInt(CDbl(.Nastroj.Value) * 10 + CDbl(.JednotkaProstorova.Value))
                            ' The three amounts go to table 1100, columns 1–3, all sharing the
                            ' same indicator, so entries with equal paragraph/item but different
                            ' source or unit stay separate.
                            objFin212M.ZapisHodnotuVykazu(.RozpocetSchvaleny.Value, TypHodnoty, 1100, CInt(CisloRadku), 1, Ukazatel,
                                                            " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (1)
                            objFin212M.ZapisHodnotuVykazu(.RozpocetPoZmenach.Value, TypHodnoty, 1100, CInt(CisloRadku), 2, Ukazatel, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (2)
                            objFin212M.ZapisHodnotuVykazu(.Vysledek.Value, TypHodnoty, 1100, CInt(CisloRadku), 3, Ukazatel, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (3)

                        End With
                    Next
                End If

                '	XII.
                If .VydajeZdrojeZahranicni IsNot Nothing Then
                    ' Section XII mirrors section XI under table 1200, with the same row and
                    ' indicator packing.
                    For j As Short = 0 To CType(.VydajeZdrojeZahranicni.Length - 1, Short)
                        With .VydajeZdrojeZahranicni(j)

                            CisloRadku = CInt(CDbl(.Paragraf.Value) * 10000 + CDbl(.Polozka.Value))
                            Ukazatel = CInt(CDbl(.Nastroj.Value) * 10 + CDbl(.JednotkaProstorova.Value))
                            ' As in section XI, every column write carries the indicator, and this
                            ' is the last section processed before the function falls through and
                            ' returns True.
                            objFin212M.ZapisHodnotuVykazu(.RozpocetSchvaleny.Value, TypHodnoty, 1200, CInt(CisloRadku), 1, Ukazatel,
                                                            " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (1)
                            objFin212M.ZapisHodnotuVykazu(.RozpocetPoZmenach.Value, TypHodnoty, 1200, CInt(CisloRadku), 2, Ukazatel, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (2)
                            objFin212M.ZapisHodnotuVykazu(.Vysledek.Value, TypHodnoty, 1200, CInt(CisloRadku), 3, Ukazatel, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")  'Sloupec (3)

                        End With
                    Next
                End If

            End If

        End With

    End Function

End Class 'NahravacVykazu
