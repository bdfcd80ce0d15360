' Builds two objects for the CSUIS transfer schema from an UcetniVykaz: the PKP part 6 report and
' the partnership projects package 39. Each function first creates the schema root object and
' passes its header, the report and the organization type to NastavHlavickuVykazu_Ifc. It then
' copies the report's row data into typed schema elements and returns the root as Object. The PKP6
' builder merges indicators that share a row label into one output row, while the package 39
' builder makes one output row per row number and reads fixed columns 1 to 29. When there are no
' source rows, both set a one-element row array whose only slot is Nothing.
#Region "Imports"

Imports System.Collections.Generic
Imports CSUIS = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

#End Region

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region "Tvrobce XML dokumentu za vykazy"

#Region "Sestavy XML dokumentu k odeslani na server Finreport"

#Region "Vykaz PKP - cast 6"

    ''' <summary>
    ''' Output rows are keyed by the trimmed row label and found by a linear scan of the rows built
    ''' so far, so the work grows with the square of the number of distinct labels.
    ''' </summary>
    Private Function SestavitVykazPKP6(ByVal Vykaz As UcetniVykaz _
                                              , ByVal TypOrganizace As UcetniJednotka.ETypOrg _
                                            ) _
                     As Object

        ' Pouziva: NastavHlavickuVykazu_Ifc()
        ' Use Case:  -

        Dim vykazAIS As New CSUIS.Inbox52.VykazPKPCast6
        Dim hodnota As String = ""
        Dim hodnotaRadky As List(Of UkazatelVykazuSOznacenimRadku)

        ' ***** VYKAZ HLAVICKA *****
        vykazAIS.VykazHlavicka = New CSUIS.Inbox52.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(vykazAIS.VykazHlavicka, Vykaz, TypOrganizace)

        ' ***** VYKAZ DATA *****
        ' kod: su-pri-iod-002-hlavni_B
        Dim ix As Integer
        ' Index of the last filled element of Cast6, with -1 meaning none yet. For the first label
        ' the search loop runs From 0 To -1 and so runs zero times.
        Dim pocetRadku As Integer = -1
        ' Index of the output row that the current indicator writes into. It is either the
        ' matching existing row or the row just appended.
        Dim aktualniRadek As Integer = 0
        Dim textOznaceni As String = ""
        ' Reset for each indicator. It tells whether the label was found, which decides whether a
        ' new row is appended.
        Dim maProcedura As Boolean = False

        ' Each returned item carries a row label, a column number and a value. Several items can
        ' share one label, one per column. The arguments 600 and the two Nothing values are passed
        ' as given.
        hodnotaRadky = Vykaz.DejSeznamUkazateluVykazuSOznacenimRadku(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, 600, Nothing, Nothing)

        If hodnotaRadky.Count > 0 Then

            For Each ukazatel As UkazatelVykazuSOznacenimRadku In hodnotaRadky

                ' Items with an empty label are skipped. If every item is empty, no row is created
                ' and the Else branch below does not run either.
                hodnota = ukazatel.RadekText

                If hodnota <> "" Then

                    textOznaceni = Trim(hodnota)
                    maProcedura = False

                    ' Example: the labels "1", "2", "1" create row 0 and then row 1, and the third
                    ' item finds "1" at ix = 0 and writes into row 0.
                    For ix = 0 To pocetRadku
                        If vykazAIS.Cast6(ix).PolozkaCislo.Value = textOznaceni Then
                            maProcedura = True
                            aktualniRadek = ix
                            Exit For
                        End If
                    Next

                    If maProcedura = False Then

                        pocetRadku = pocetRadku + 1
                        aktualniRadek = pocetRadku
                        ' Preserve keeps the rows already built. The new last slot is Nothing
                        ' until the next line fills it.
                        ReDim Preserve vykazAIS.Cast6(pocetRadku)

                        vykazAIS.Cast6(pocetRadku) = New CSUIS.Inbox52.Cast6RadekType1
                        vykazAIS.Cast6(pocetRadku).PolozkaCislo = New CSUIS.Inbox52.PolozkaPKPCast6Type
                        vykazAIS.Cast6(pocetRadku).PolozkaCislo.Value = textOznaceni
                        ' Both amount elements are created up front so the Select below can set
                        ' either column without a Nothing check. A row that only gets column 1
                        ' still carries an unset previous-period element.
                        vykazAIS.Cast6(pocetRadku).ObdobiBezne = New CSUIS.Inbox52.FinancniCastkaType
                        vykazAIS.Cast6(pocetRadku).ObdobiMinule = New CSUIS.Inbox52.FinancniCastkaType

                    End If

                    With vykazAIS.Cast6(aktualniRadek)

                        ' Columns other than 1 and 2 are ignored. A later item with the same label
                        ' and column overwrites the earlier value.
                        Select Case ukazatel.Sloupec
                            Case 1
                                ' The conversion receives the report year, so the same indicator
                                ' can yield different values for different report years.
                                .ObdobiBezne.Value = ukazatel.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                            Case 2
                                .ObdobiMinule.Value = ukazatel.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        End Select

                    End With ' With vykazAIS.Cast6(aktualniRadek)

                End If

            Next

        Else

            ' vsechny radky prazdne
            ReDim vykazAIS.Cast6(0)

        End If

        Return vykazAIS

    End Function

#End Region

#End Region

#Region "Balicek Projektu partnerstvi 39"

#Region "Vykaz PAR"

    ''' <summary>
    '''     PKN: bal-par-iod-039
    '''  </summary>
    Private Function SestavitVykazPAR_Balicek39(ByVal Vykaz As UcetniVykaz _
                                                 , ByVal TypOrganizace As UcetniJednotka.ETypOrg _
                                              ) _
                  As Object

        ' Pouziva: NastavHlavickuVykazu_Ifc()
        ' Pouziva: DejRadkyProCast()
        ' Pouziva: DejHodnotuVykazu()
        ' Pouziva: VerejnaZakazkaEvidencniUdaje
        ' Pouziva: ICO_FORMAT
        'Use Case:
        '	SU_PAR_IOD_039 - Projektuy partnerstvi vc. sunanci smlouvy

        Dim balicekAIS As New CSUIS.Inbox39.ProjektyPartnerstvi
        ' Row numbers of part 0. Position ix in this list matches position ix in the output array,
        ' and each row number is passed to every column lookup for that output row.
        Dim radky As List(Of Integer)
        Dim ix As Integer
        Dim hodnota As String = ""
        Dim vn As VerejnaZakazkaEvidencniUdaje
        ' Built locally and attached to balicekAIS only after every row is filled.
        Dim radek() As CSUIS.Inbox39.ProjektRadekType1
        Dim radekAIS As CSUIS.Inbox39.ProjektRadekType1

        ' ***** VYKAZ HLAVICKA *****
        balicekAIS.VykazHlavicka = New CSUIS.Inbox39.VykazUcetniHlavickaType
        NastavHlavickuVykazu_Ifc(balicekAIS.VykazHlavicka, Vykaz, TypOrganizace)

        ' ***** VYKAZ DATA *****
        radky = Vykaz.DejRadkyProCast(0, "", 0, 0)

        If radky.Count > 0 Then

            ' Exactly one slot per source row number.
            ReDim radek(radky.Count - 1)

            For ix = 0 To (radek.Length - 1)

                radek(ix) = New CSUIS.Inbox39.ProjektRadekType1
                ' Alias of the array element, so every assignment below lands in the array.
                radekAIS = radek(ix)

                ' V_Nazev_verejne_zakazky; TEXT; Y
                ' Vestnik_EC_verejne_zakazky; RETEZEC; N
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 1, 0, " ", " ")
                ' The column 1 text is split by VerejnaZakazkaEvidencniUdaje into Nazev and
                ' Vestnik. Each of the two elements is created only when its part is non-empty.
                vn = New VerejnaZakazkaEvidencniUdaje(hodnota)
                If vn.Nazev <> String.Empty Then
                    radekAIS.ProjektNazev = New CSUIS.Inbox39.TextType
                    radekAIS.ProjektNazev.Value = vn.Nazev
                Else
                    ' Optional text elements are set to Nothing when the source is empty, so no
                    ' element with an empty value is produced.
                    radekAIS.ProjektNazev = Nothing
                End If
                If vn.Vestnik <> String.Empty Then
                    radekAIS.VerejnaZakazkaCisloEvidencniVestnik = New CSUIS.Inbox39.VerejnaZakazkaCisloEvidencniVestnikType
                    radekAIS.VerejnaZakazkaCisloEvidencniVestnik.Value = vn.Vestnik
                Else
                    radekAIS.VerejnaZakazkaCisloEvidencniVestnik = Nothing
                End If

                ' -> SSP 
                ' P_Druh_vydaje_projektu;  Text; Y
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 2, 0, " ", " ")
                ' Column 2 follows the same rule as every text column here: create the element
                ' only for non-empty text, otherwise Nothing.
                If hodnota <> String.Empty Then
                    radekAIS.ProjektDruh = New CSUIS.Inbox39.ProjektDruhType1
                    radekAIS.ProjektDruh.Value = hodnota
                Else
                    radekAIS.ProjektDruh = Nothing
                End If

                '   P_Datum_uzavreni_Smlouvy; DATUM; Y
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 3, 0, " ", " ")
                ' The date column tests whether the text parses as a date, not whether it is
                ' empty. Both IsDate and CDate use the current culture, and any unparsable text
                ' leaves SmlouvaDatum as Nothing.
                If IsDate(hodnota) Then
                    radekAIS.SmlouvaDatum = New CSUIS.Inbox39.DatumType
                    radekAIS.SmlouvaDatum.Value = CDate(hodnota)
                Else
                    radekAIS.SmlouvaDatum = Nothing
                End If

                ' P_Nazev_dodavatele_stavebnich_praci; TEXT; N
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 4, 0, " ", " ")
                If hodnota <> String.Empty Then
                    radekAIS.DodavatelNazev = New CSUIS.Inbox39.TextType
                    radekAIS.DodavatelNazev.Value = hodnota
                Else
                    radekAIS.DodavatelNazev = Nothing
                End If

                ' P_ICO_dodavatele_stavebnich_praci; Retezec; N
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 5, 0, " ", " ")
                If hodnota <> String.Empty Then
                    radekAIS.DodavatelIC = New CSUIS.Inbox39.SubjektICOType
                    ' Val reads the leading number and stops at the first character that is not
                    ' part of a number. Text like "abc" gives 0, which is then formatted with
                    ' ICO_FORMAT rather than omitted.
                    radekAIS.DodavatelIC.Value = Format(Val(hodnota), ICO_FORMAT)
                Else
                    radekAIS.DodavatelIC = Nothing
                End If

                ' P_Rok_zahajeni; ROK; Y
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 6, 0, " ", " ")
                If hodnota <> String.Empty Then
                    radekAIS.RokZahajeni = New CSUIS.Inbox39.RokType
                    ' The year is stored as the returned text with no numeric check. Columns 7, 14
                    ' and 15 follow the same pattern.
                    radekAIS.RokZahajeni.Value = hodnota
                Else
                    radekAIS.RokZahajeni = Nothing
                End If

                ' P_Rok_ukonceni; ROK; N
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 7, 0, " ", " ")
                If hodnota <> String.Empty Then
                    radekAIS.RokUkonceni = New CSUIS.Inbox39.RokType
                    radekAIS.RokUkonceni.Value = hodnota
                Else
                    radekAIS.RokUkonceni = Nothing
                End If

                ' 1.radek
                ' 	P_Oceneni_majetku_dle_Smlouvy; ANO NE; Y
                ' 	P_EE_EUR_celkem_ukasatel_M1; KC; Y
                ' 	P_EE_EUR_on_Rok_minus_4_ukasatel_M2; KC; Y
                ' 	P_EE_EUR_on_Rok_minus_3_ukasatel_M3; KC; Y
                ' 	P_EE_EUR_on_Rok_minus_2_ukasatel_M4; KC; Y
                ' 	P_EE_EUR_on_Rok_minus_1_ukasatel_M5; KC; Y
                ' 	P_EE_EUR_on_Rok_kontrola; KC; Y
                radekAIS.MajetekPorizovanyOceneniSmlouva = New CSUIS.Inbox39.FinancniCastkaType
                ' Amount columns are always created, whatever DejHodnotuVykazu returns. Column 8
                ' fills MajetekPorizovanyOceneniSmlouva, columns 9 to 12 fill years minus 4 to
                ' minus 1, and column 13 fills VydajePorizeniCelkem.
                radekAIS.MajetekPorizovanyOceneniSmlouva.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 8, 0, "", "", "")
                radekAIS.VydajePorizeniRokMinus4 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.VydajePorizeniRokMinus4.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 9, 0, "", "", "")
                radekAIS.VydajePorizeniRokMinus3 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.VydajePorizeniRokMinus3.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 10, 0, "", "", "")
                radekAIS.VydajePorizeniRokMinus2 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.VydajePorizeniRokMinus2.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 11, 0, "", "", "")
                radekAIS.VydajePorizeniRokMinus1 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.VydajePorizeniRokMinus1.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 12, 0, "", "", "")
                radekAIS.VydajePorizeniCelkem = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.VydajePorizeniCelkem.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 13, 0, "", "", "")

                ' 2. radek
                '   P_dostupnost_P_Platba:_Datum_poc; ROK; Y
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 14, 0, " ", " ")
                ' Columns 14 and 15 give the start and end year of the availability payment. Each
                ' is omitted when empty.
                If hodnota <> String.Empty Then
                    radekAIS.PlatbaDostupnostPocatek = New CSUIS.Inbox39.RokType
                    radekAIS.PlatbaDostupnostPocatek.Value = hodnota
                Else
                    radekAIS.PlatbaDostupnostPocatek = Nothing
                End If

                '   P_dostupnost_P_Platba:_Datum_kon; ROK; Y
                hodnota = Vykaz.DejJinouHodnotuVykazu(0, radky(ix), 15, 0, " ", " ")
                If hodnota <> String.Empty Then
                    radekAIS.PlatbaDostupnostKonec = New CSUIS.Inbox39.RokType
                    radekAIS.PlatbaDostupnostKonec.Value = hodnota
                Else
                    radekAIS.PlatbaDostupnostKonec = Nothing
                End If

                ' 	RE_dostupnost_P_EE_EUR_on_Rok_minus_4_ukasatel_R1; KC; Y
                radekAIS.PlatbaDostupnostRokMinus4 = New CSUIS.Inbox39.FinancniCastkaType
                ' Columns 16 to 23 alternate per year, from minus 4 to minus 1, between the
                ' availability payment and the asset acquisition part of it. Column 24 is the
                ' acquisition total.
                radekAIS.PlatbaDostupnostRokMinus4.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 16, 0, "", "", "")
                ' 	RE_dostupnost_P_Porizeni_majetku_EUR_on_Rok_minus_4_ukasatel_R2; KC; Y
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus4 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus4.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 17, 0, "", "", "")
                ' 	RE_dostupnost_P_EE_EUR_on_Rok_minus_3_ukasatel_R3; KC; Y
                radekAIS.PlatbaDostupnostRokMinus3 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostRokMinus3.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 18, 0, "", "", "")
                ' 	RE_dostupnost_P_Porizeni_majetku_EUR_on_Rok_minus_3_ukasatel_R4; KC; Y
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus3 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus3.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 19, 0, "", "", "")
                ' 	RE_dostupnost_P_EE_EUR_on_Rok_minus_2_ukasatel_R5; KC; Y
                radekAIS.PlatbaDostupnostRokMinus2 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostRokMinus2.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 20, 0, "", "", "")
                ' 	RE_dostupnost_P_Porizeni_majetku_EUR_on_Rok_minus_2_ukasatel_R6; KC; Y
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus2 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus2.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 21, 0, "", "", "")
                ' 	RE_dostupnost_P_EE_EUR_on_Rok_minus_1_ukasatel_R7; KC; Y
                radekAIS.PlatbaDostupnostRokMinus1 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostRokMinus1.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 22, 0, "", "", "")
                ' 	RE_dostupnost_P_Porizeni_majetku_EUR_on_Rok_minus_1_ukasatel_R8; KC; Y
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus1 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostPorizeniMajetkuRokMinus1.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 23, 0, "", "", "")
                ' 	RE_dostupnost_P_Porizeni_majetku_EUR_on_Rok_celkem_ukasatel_R9; KC; Y
                radekAIS.PlatbaDostupnostPorizeniMajetkuCelkem = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbaDostupnostPorizeniMajetkuCelkem.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 24, 0, "", "", "")

                '3.radek
                ' 	RE_P_Dalsi_platby_po_uplynuti_doby_dostupn_EE_EUR_on_Rok_minus_4_ukasatel_S1; KC; N
                radekAIS.PlatbyDalsiRokMinus4 = New CSUIS.Inbox39.FinancniCastkaType
                ' Columns 25 to 28 are further payments for years minus 4 to minus 1 and column 29
                ' is their total. Like the other amounts, they are always created.
                radekAIS.PlatbyDalsiRokMinus4.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 25, 0, "", "", "")
                ' 	RE_P_Dalsi_platby_po_uplynuti_doby_dostupn_EE_EUR_on_Rok_minus_3_ukasatel_S2; KC; N
                radekAIS.PlatbyDalsiRokMinus3 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbyDalsiRokMinus3.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 26, 0, "", "", "")
                ' 	RE_P_Dalsi_platby_po_uplynuti_doby_dostupn_EE_EUR_on_Rok_minus_2_ukasatel_S3; KC; N
                radekAIS.PlatbyDalsiRokMinus2 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbyDalsiRokMinus2.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 27, 0, "", "", "")
                ' 	RE_P_Dalsi_platby_po_uplynuti_doby_dostupn_EE_EUR_on_Rok_minus_1_ukasatel_S4; KC; N
                radekAIS.PlatbyDalsiRokMinus1 = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbyDalsiRokMinus1.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 28, 0, "", "", "")
                ' 	RE_P_Dalsi_platby_po_uplynuti_doby_dostupn_EE_EUR_on_Rok_celkem_ukasatel_S5; KC; N
                radekAIS.PlatbyDalsiCelkem = New CSUIS.Inbox39.FinancniCastkaType
                radekAIS.PlatbyDalsiCelkem.Value = Vykaz.DejHodnotuVykazu(0, radky(ix), 29, 0, "", "", "")

            Next

            ' Attaching the array only here means balicekAIS.Radek holds either all rows or, in
            ' the Else branch, a single Nothing slot.
            balicekAIS.Radek = radek

        Else

            ' nema data
            ReDim balicekAIS.Radek(0)

        End If

        ' Returned as Object, so callers must know the concrete schema type to use it.
        Return balicekAIS

    End Function

#End Region

#End Region

#End Region

End Class
