' Turns two reports held as UcetniVykaz objects into sections of the Inbox39 accounting-statement
' attachment: projects come from the PAR report and provided guarantees from the GAR report. Both
' builders follow one path. DejRadkyProCast lists the row numbers of a report part, then each row
' is read cell by cell, with DejJinouHodnotuVykazu giving text and DejHodnotuVykazu giving
' amounts, and each value is wrapped in its Inbox39 element type. Text, year, identifier and date
' cells are checked before they are used, while amount cells are always filled. Nothing is shared
' between calls, and the string Retez is overwritten for each cell.
Imports Syvafen.Fenix.SpolecneKlient.Kernel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis


Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

    ''' <summary>
    ''' Builds one ProjektRadekType per row of part 0 of the PAR report from cells 1 to 29 of that
    ''' row. Cell 1 feeds both the project name and the gazette number, so from hodnota3 onward the
    ''' hodnota numbers in the list below run one ahead of the cell numbers; for example, hodnota3
    ''' is cell 2 and hodnota30 is cell 29.
    ''' </summary>
    Private Function Naplnit_Inbox39_Priloha_ProjektyPartnerstvi(ByVal VykazPAR As UcetniVykaz) As Inbox39.ProjektRadekType()
        '         * hodnota1 ProjektNazev
        '         * hodnota2 VerejnaZakazkaCisloEvidencniVestnik
        '         * hodnota3 ProjektDruh
        '         * hodnota4 SmlouvaDatum
        '         * hodnota5 DodavatelNazev
        '         * hodnota6 DodavatelIC
        '         * hodnota7 RokZahajeni
        '         * hodnota8 RokUkonceni
        '         * hodnota9 MajetekPorizovanyOceneniSmlouva
        '         * hodnota10 VydajePorizeniRokMinus_4 
        '         * hodnota11 VydajePorizeniRokMinus_3 
        '         * hodnota12 VydajePorizeniRokMinus_2 
        '         * hodnota13 VydajePorizeniRokMinus_1 
        '         * hodnota14 VydajePorizeniCelkem 
        '         * hodnota15 PlatbaDostupnostPocatek
        '         * hodnota16 PlatbaDostupnostKonec
        '         * hodnota17 PlatbaDostupnostRokMinus_4
        '         * hodnota18 PlatbaDostupnostPorizeniMajetkuRokMinus_4
        '         * hodnota19 PlatbaDostupnostRokMinus_3
        '         * hodnota20 PlatbaDostupnostPorizeniMajetkuRokMinus_3
        '         * hodnota21 PlatbaDostupnostRokMinus_2
        '         * hodnota22 PlatbaDostupnostPorizeniMajetkuRokMinus_2
        '         * hodnota23 PlatbaDostupnostRokMinus_1
        '         * hodnota24 PlatbaDostupnostPorizeniMajetkuRokMinus_1
        '         * hodnota25 PlatbaDostupnostPorizeniMajetkuCelkem
        '         * hodnota26 PlatbyDalsiRokMinus_4
        '         * hodnota27 PlatbyDalsiRokMinus_3
        '         * hodnota28 PlatbyDalsiRokMinus_2
        '         * hodnota29 PlatbyDalsiRokMinus_1
        '         * hodnota30 PlatbyDalsiCelkem

        Dim Retez As String = ""
        ' Holds the parts of the combined contract cell. A new instance is built for every row, so
        ' no value carries over from the previous project.
        Dim Zakazka As VerejnaZakazkaEvidencniUdaje
        '
        ' Získání všech (jediných) řádků Projektů Partnerství
        '
        Dim radkyProjektu = VykazPAR.DejRadkyProCast(0, "", 0, 0)
        ' With no rows the result is still a one-element array whose only element is Nothing,
        ' because New ProjektRadekType(0) {} has upper bound 0. Callers therefore never get an
        ' empty array from this method.
        If radkyProjektu.Count > 0 Then
            '
            ' Vyplnit počet položek pro Projekty Partnerství
            '
            Dim radky = New Inbox39.ProjektRadekType(radkyProjektu.Count - 1) {}
            ' The array is assigned to the function result before it is filled. Because arrays are
            ' reference types, the rows written through radky below end up in the returned array.
            Naplnit_Inbox39_Priloha_ProjektyPartnerstvi = radky
            '
            ' Vyplňovat jednotlivé položky Projektů Partnerství
            '
            For i = 0 To Naplnit_Inbox39_Priloha_ProjektyPartnerstvi.Length - 1
                ' The array was declared with upper bound radkyProjektu.Count - 1, so Length equals
                ' radkyProjektu.Count. With 3 rows, New ProjektRadekType(2) {} gives indexes 0 to 2, and
                ' row i of radkyProjektu maps to element i.
                radky(i) = New Inbox39.ProjektRadekType()
                ' Text, year, identifier and date elements are set to Nothing when their cell
                ' gives no usable value, whereas every amount element further down is created
                ' unconditionally.
                With radky(i)
                    '
                    ' Název   Typ(300)
                    '

                    ' Definice uložení
                    ' Do textového řetězce 
                    ' a) Číslo smlouvy, Název, Číslo smlouvy evid. věstníku
                    ' jsou uvedeny v jedné společné hodnotě uložené v tabulce vykazu 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 1, 0, " ", " ")
                    ' Name and gazette number both come from this one object built from cell 1. An
                    ' empty Nazev or Vestnik leaves only that element Nothing, and the other can
                    ' still be filled.
                    Zakazka = New VerejnaZakazkaEvidencniUdaje(Retez)

                    If Zakazka.Nazev <> String.Empty Then
                        .ProjektNazev = New Inbox39.TextType()
                        .ProjektNazev.Value = Zakazka.Nazev
                    Else
                        .ProjektNazev = Nothing
                    End If


                    If Zakazka.Vestnik <> String.Empty Then
                        .VerejnaZakazkaCisloEvidencniVestnik = New Inbox39.VerejnaZakazkaCisloEvidencniVestnikType()
                        .VerejnaZakazkaCisloEvidencniVestnik.Value = Zakazka.Vestnik
                    Else
                        .VerejnaZakazkaCisloEvidencniVestnik = Nothing
                    End If

                    ''' b) 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 2, 0, " ", " ")

                    ' Cell 2 text is passed through as read into ProjektDruhType; the only check
                    ' made here is for an empty string.
                    If Retez <> String.Empty Then
                        .ProjektDruh = New Inbox39.ProjektDruhType()
                        .ProjektDruh.Value = Retez
                    Else
                        .ProjektDruh = Nothing
                    End If

                    ''' c)  Datum
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 3, 0, " ", " ")
                    ' IsDate and CDate both read the text using the current culture. A cell that
                    ' is not a date, such as an empty one, leaves SmlouvaDatum as Nothing, so
                    ' CDate is never reached with text it would reject.
                    If IsDate(Retez) = True Then
                        .SmlouvaDatum = New Inbox39.DatumType()
                        .SmlouvaDatum.Value = CDate(Retez)
                    Else
                        .SmlouvaDatum = Nothing
                    End If

                    ''' d) 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 4, 0, " ", " ")
                    If Retez <> String.Empty Then
                        .DodavatelNazev = New Inbox39.TextType()
                        .DodavatelNazev.Value = Retez
                    Else
                        .DodavatelNazev = Nothing
                    End If

                    ''' e) 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 5, 0, " ", " ")
                    If Retez <> String.Empty Then
                        .DodavatelIC = New Inbox39.SubjektICOType()
                        ' Val skips blanks and stops at the first character it cannot read, so "12
                        ' 34x" gives 1234 before ICO_FORMAT shapes it. Text starting with a letter
                        ' gives 0, which is still formatted rather than left empty.
                        .DodavatelIC.Value = Format(Val(Retez), ICO_FORMAT)
                    Else
                        .DodavatelIC = Nothing
                    End If

                    ''' f) 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 6, 0, " ", " ")
                    If Retez <> String.Empty Then
                        .RokZahajeni = New Inbox39.RokType()
                        ' The year is passed on as the raw cell text. Unlike the contract date, it
                        ' is not checked for format.
                        .RokZahajeni.Value = Retez
                    Else
                        .RokZahajeni = Nothing
                    End If

                    ''' g)
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 7, 0, " ", " ")
                    If Retez <> String.Empty Then
                        .RokUkonceni = New Inbox39.RokType()
                        .RokUkonceni.Value = Retez
                    Else
                        .RokUkonceni = Nothing
                    End If


                    ''' h) 
                    .MajetekPorizovanyOceneniSmlouva = New Inbox39.FinancniCastkaType()
                    ' Amount cells are read with DejHodnotuVykazu and wrapped even when the cell
                    ' holds nothing, so whatever that method returns for an empty cell is sent as
                    ' the value.
                    .MajetekPorizovanyOceneniSmlouva.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 8, 0, "", "", "")

                    ''' i) 
                    .VydajePorizeniRokMinus4 = New Inbox39.FinancniCastkaType()
                    .VydajePorizeniRokMinus4.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 9, 0, "", "", "")

                    ''' j) 
                    .VydajePorizeniRokMinus3 = New Inbox39.FinancniCastkaType()
                    .VydajePorizeniRokMinus3.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 10, 0, "", "", "")

                    ''' k) 
                    .VydajePorizeniRokMinus2 = New Inbox39.FinancniCastkaType()
                    .VydajePorizeniRokMinus2.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 11, 0, "", "", "")

                    ''' l)  
                    .VydajePorizeniRokMinus1 = New Inbox39.FinancniCastkaType()
                    .VydajePorizeniRokMinus1.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 12, 0, "", "", "")

                    ''' m) 
                    .VydajePorizeniCelkem = New Inbox39.FinancniCastkaType()
                    ' The total is read from its own cell 13 and is not summed from cells 9 to 12
                    ' here. Any agreement between the total and the yearly amounts therefore
                    ' depends on the report data.
                    .VydajePorizeniCelkem.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 13, 0, "", "", "")

                    ''' n) 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 14, 0, " ", " ")
                    If Retez <> String.Empty Then
                        .PlatbaDostupnostPocatek = New Inbox39.RokType()
                        .PlatbaDostupnostPocatek.Value = Retez
                    Else
                        .PlatbaDostupnostPocatek = Nothing
                    End If

                    ''' o) 
                    Retez = VykazPAR.DejJinouHodnotuVykazu(0, radkyProjektu.Item(i), 15, 0, " ", " ")
                    If Retez <> String.Empty Then
                        .PlatbaDostupnostKonec = New Inbox39.RokType()
                        .PlatbaDostupnostKonec.Value = Retez
                    Else
                        .PlatbaDostupnostKonec = Nothing
                    End If


                    ''' p) 
                    .PlatbaDostupnostRokMinus4 = New Inbox39.FinancniCastkaType()
                    ' Cells 16 to 23 alternate for years -4 to -1. Even cells give the yearly
                    ' availability payment and odd cells give the asset-acquisition part of it;
                    ' for example, cell 18 is year -3 and cell 19 is its acquisition part.
                    .PlatbaDostupnostRokMinus4.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 16, 0, "", "", "")

                    ''' q) 
                    .PlatbaDostupnostPorizeniMajetkuRokMinus4 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostPorizeniMajetkuRokMinus4.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 17, 0, "", "", "")

                    ' r) 
                    .PlatbaDostupnostRokMinus3 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostRokMinus3.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 18, 0, "", "", "")


                    '' s) 
                    .PlatbaDostupnostPorizeniMajetkuRokMinus3 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostPorizeniMajetkuRokMinus3.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 19, 0, "", "", "")

                    ' t) 
                    .PlatbaDostupnostRokMinus2 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostRokMinus2.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 20, 0, "", "", "")

                    '' u) 
                    .PlatbaDostupnostPorizeniMajetkuRokMinus2 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostPorizeniMajetkuRokMinus2.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 21, 0, "", "", "")

                    ' v) 
                    .PlatbaDostupnostRokMinus1 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostRokMinus1.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 22, 0, "", "", "")

                    '' w) 
                    .PlatbaDostupnostPorizeniMajetkuRokMinus1 = New Inbox39.FinancniCastkaType()
                    .PlatbaDostupnostPorizeniMajetkuRokMinus1.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 23, 0, "", "", "")

                    ' x) 
                    .PlatbaDostupnostPorizeniMajetkuCelkem = New Inbox39.FinancniCastkaType()
                    ' Cell 24 is the total of the asset-acquisition part only. No cell is read for
                    ' a total of the plain yearly availability payments.
                    .PlatbaDostupnostPorizeniMajetkuCelkem.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 24, 0, "", "", "")

                    ' y) 
                    .PlatbyDalsiRokMinus4 = New Inbox39.FinancniCastkaType()
                    .PlatbyDalsiRokMinus4.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 25, 0, "", "", "")


                    ' z) 
                    .PlatbyDalsiRokMinus3 = New Inbox39.FinancniCastkaType()
                    .PlatbyDalsiRokMinus3.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 26, 0, "", "", "")

                    ' aa) 
                    .PlatbyDalsiRokMinus2 = New Inbox39.FinancniCastkaType()
                    .PlatbyDalsiRokMinus2.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 27, 0, "", "", "")

                    ' ab) 
                    .PlatbyDalsiRokMinus1 = New Inbox39.FinancniCastkaType()
                    .PlatbyDalsiRokMinus1.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 28, 0, "", "", "")

                    ' ac) 
                    .PlatbyDalsiCelkem = New Inbox39.FinancniCastkaType()
                    ' Cell 29 is the last cell read and matches hodnota30 in the list above; cells
                    ' 25 to 28 give years -4 to -1.
                    .PlatbyDalsiCelkem.Value = VykazPAR.DejHodnotuVykazu(0, radkyProjektu.Item(i), 29, 0, "", "", "")


                End With
            Next i

        Else
            '
            ' Nevyplňovat žádné položky
            '
            Naplnit_Inbox39_Priloha_ProjektyPartnerstvi = New Inbox39.ProjektRadekType(0) {}
        End If
    End Function

    ''' <summary>
    ''' Builds the guarantees section from the GAR report. It fills GaranceJednorazove from part 100
    ''' and GaranceOstatni from part 200, using the same per-row mapping of cells 10 to 110 listed
    ''' below; cell 0 is not read.
    ''' </summary>
    Private Function Naplnit_Inbox39_Priloha_GarancePoskytnute(ByVal VykazGAR As UcetniVykaz) As Inbox39.UcetniZaverkaPrilohaGarancePoskytnute

        '        * sloupec 0 Číslo řádku (vyplňuje se na úrovni klienta)
        '        * sloupec 10 Věřitel IČ  - identifikační číslo (povinný údaj)
        '        * sloupec 20 – Věřitel - název (povinný údaj)
        '        * sloupec 30 - Dlužník IČ – identifikační číslo
        '        * sloupec 40 – Dlužník - název
        '        * sloupec 50 – Garance - datum 
        '        * sloupec 60 – Pohledávka - hodnota - celkem
        '        * sloupec 61 – Pohledávka - hodnota – jistina
        '        * sloupec 62 – Pohledávka - hodnota – úrok
        '        * sloupec 70 – Plnění z bankovní záruky - datum
        '        * sloupec 80 – Plnění z bankovní záruky - hodnota - celkem
        '        * sloupec 81 – Plnění z bankovní záruky - hodnota – jistina
        '        * sloupec 82 – Plnění z bankovní záruky - hodnota – úrok
        '        * sloupec 90 – Plnění z bankovní záruky - od poskytnutí - hodnota
        '        * sloupec 100 – Nástroj dluhový – název (povinný údaj)
        '        * sloupec 110 – Ručený předmět (povinný údaj)
        Naplnit_Inbox39_Priloha_GarancePoskytnute = New Inbox39.UcetniZaverkaPrilohaGarancePoskytnute()

        '
        ' Naplnit hodnoty
        '
        Dim radkyGaranci As List(Of Integer)
        ' Retez is inferred as String from its initializer and is reused for every text cell of
        ' every row in both passes.
        Dim Retez = ""
        ' Selects the report part: 100 on the first pass and 200 on the second.
        Dim cisloBunky As Short


        ' Two passes, one per report part. Everything inside the loop runs once for part 100 and
        ' once for part 200.
        For r = (1) To (2)
            ' IIf evaluates both branches and returns Object. Here both branches are constants, so
            ' the only effect is a late conversion of the chosen value back to Short.
            cisloBunky = IIf(r = 1, 100S, 200S)
            '
            ' Získání řádků Garancí
            '
            radkyGaranci = VykazGAR.DejRadkyProCast(cisloBunky, "", 0, 0)
            ' As in the projects method, a part with no rows yields a one-element array holding
            ' Nothing rather than an empty array.
            If radkyGaranci.Count > 0 Then
                '
                ' Vyplnit počet položek pro Garance
                '
                Dim pomGarance(radkyGaranci.Count - 1) As Inbox39.GaranceRadekType

                '
                ' Vyplňovat jednotlivé položky 
                '
                For i = 0 To pomGarance.Length - 1
                    ' pomGarance is declared inside the If, so the second pass gets a fresh array
                    ' instead of overwriting the one already stored for the first section.
                    pomGarance(i) = New Inbox39.GaranceRadekType
                    With pomGarance(i)
                        ' a)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 10, 0, " ", " ")
                        ' Unlike in the projects method, the creditor and debtor identifiers and
                        ' names, the guarantee date, the debt instrument and the guaranteed
                        ' subject are always created. For an empty cell only their Value stays
                        ' unset; the cell list marks several of these as required.
                        .VeritelIC = New Inbox39.SubjektICOType
                        If Retez <> String.Empty Then
                            .VeritelIC.Value = Format(Val(Retez), ICO_FORMAT)
                        End If

                        '
                        ' b)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 20, 0, " ", " ")
                        .VeritelNazev = New Inbox39.TextType
                        If Retez <> String.Empty Then
                            .VeritelNazev.Value = Retez
                        End If

                        '
                        ' c)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 30, 0, " ", " ")
                        .DluznikIC = New Inbox39.SubjektICOType
                        If Retez <> String.Empty Then
                            .DluznikIC.Value = Format(Val(Retez), ICO_FORMAT)
                        End If

                        '
                        ' d)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 40, 0, " ", " ")
                        .DluznikNazev = New Inbox39.TextType
                        If Retez <> String.Empty Then
                            .DluznikNazev.Value = Retez
                        End If

                        '
                        ' e)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 50, 0, " ", " ")
                        ' An empty GaranceDatum element is kept when the cell is not a date, in
                        ' contrast with PlneniDatum below.
                        .GaranceDatum = New Inbox39.DatumType
                        If IsDate(Retez) Then
                            .GaranceDatum.Value = CDate(Retez)
                        End If

                        '
                        ' f)
                        .PohledavkaHodnotaCelkem = New Inbox39.FinancniCastkaType()
                        .PohledavkaHodnotaCelkem.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 60, 0, "", "", "")

                        '
                        ' g)
                        .PohledavkaHodnotaJistina = New Inbox39.FinancniCastkaType()
                        ' Cells 60, 61 and 62 are the claim total, principal and interest. The
                        ' total is read from its own cell and is not computed from 61 and 62.
                        .PohledavkaHodnotaJistina.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 61, 0, "", "", "")

                        '
                        ' h)
                        .PohledavkaHodnotaUrok = New Inbox39.FinancniCastkaType()
                        .PohledavkaHodnotaUrok.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 62, 0, "", "", "")


                        '
                        ' i)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 70, 0, " ", " ")
                        ' The fulfilment date is the only element in a guarantee row that is set
                        ' to Nothing when its cell is not a date. A row can therefore carry
                        ' fulfilment amounts with no fulfilment date.
                        If IsDate(Retez) Then
                            .PlneniDatum = New Inbox39.DatumType
                            .PlneniDatum.Value = CDate(Retez)
                        Else
                            .PlneniDatum = Nothing
                        End If

                        '
                        ' j)
                        .PlneniHodnotaCelkem = New Inbox39.FinancniCastkaType()
                        ' Cells 80, 81 and 82 are the fulfilment total, principal and interest. As
                        ' with the claim, each is read directly, with no summing.
                        .PlneniHodnotaCelkem.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 80, 0, "", "", "")

                        '
                        ' k)
                        .PlneniHodnotaJistina = New Inbox39.FinancniCastkaType()
                        .PlneniHodnotaJistina.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 81, 0, "", "", "")

                        '
                        ' l)
                        .PlneniHodnotaUrok = New Inbox39.FinancniCastkaType()
                        .PlneniHodnotaUrok.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 82, 0, "", "", "")

                        '
                        ' m)
                        .PlneniHodnotaCelkemOdPoskytnuti = New Inbox39.FinancniCastkaType()
                        ' Cell 90 is read separately from cell 80, so the two fulfilment totals
                        ' are not derived from each other.
                        .PlneniHodnotaCelkemOdPoskytnuti.Value = VykazGAR.DejHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 90, 0, "", "", "")

                        '
                        ' n)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 100, 0, " ", " ")
                        ' Cell 100 text goes into NastrojDluhovyType1 as read; no check is made
                        ' here on what values are allowed.
                        .NastrojDluhovy = New Inbox39.NastrojDluhovyType1
                        If Retez <> String.Empty Then
                            .NastrojDluhovy.Value = Retez
                        End If


                        '
                        ' o)
                        Retez = VykazGAR.DejJinouHodnotuVykazu(cisloBunky, radkyGaranci.Item(i), 110, 0, " ", " ")
                        .RuceniPredmet = New Inbox39.TextType
                        If Retez <> String.Empty Then
                            .RuceniPredmet.Value = Retez
                        End If

                    End With
                Next


                ' Pass 1 writes GaranceJednorazove and pass 2 writes GaranceOstatni. Swapping the
                ' constants in the IIf above would swap which report part lands in which section.
                If r = 1 Then
                    Naplnit_Inbox39_Priloha_GarancePoskytnute.GaranceJednorazove = pomGarance
                Else
                    Naplnit_Inbox39_Priloha_GarancePoskytnute.GaranceOstatni = pomGarance
                End If
            Else
                ' Nevyplňovat žádné položky
                If r = 1 Then
                    Naplnit_Inbox39_Priloha_GarancePoskytnute.GaranceJednorazove = New Inbox39.GaranceRadekType(0) {}
                Else
                    Naplnit_Inbox39_Priloha_GarancePoskytnute.GaranceOstatni = New Inbox39.GaranceRadekType(0) {}
                End If

            End If
        Next

    End Function

    ''' <summary>
    ''' Returns a single space for empty input, so callers always get a non-empty string. Because VB
    ''' string comparison treats Nothing as equal to "", a Nothing input also yields " ".
    ''' </summary>
    Private Function GetNoEmptyString(ByVal InputTextValue As String) As String
        If InputTextValue = "" Then
            GetNoEmptyString = " "
        Else
            GetNoEmptyString = InputTextValue
        End If
    End Function

End Class
