' Copies rows of parsed Inbox39 data into an UcetniVykaz, one field at a time, by calling
' ZapisJinouHodnotuVykazu. Each call takes the value, a numeric section argument, a 1-based row
' number, a fixed cell number, the caller's TypHodnoty and, for most fields, a value-kind flag.
' Partnership project rows go to section 0, cells 1 to 29. Guarantee rows go to section 100 or
' 200, depending on their group, and to cells 10 to 110. The guarantee routine also writes the
' shared field _JmenoCastiVykazuProLog before each group, so whatever reads that field sees the
' name of the group being loaded.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39

Partial Public Class NahravacVykazu

    ''' <summary>
    ''' Writes each project element as one report row in section 0. The row number is the element's
    ''' position plus one. A Nothing array writes nothing. A missing field is skipped, so its cell
    ''' is not written at all. The exception is cell 1, which gets a value for every element.
    ''' </summary>
    Private Shared Sub Nahrat_Inbox39_ProjektyPartnerstvi(ByVal ProjektyPartnerstvi As ProjektRadekType(), ByVal Vykaz As UcetniVykaz, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele)

        ' These locals are declared once outside the loop and cleared again at the top of every
        ' iteration.
        Dim Text As String = String.Empty
        Dim JmenoProjektu As String = String.Empty
        Dim CisloVZ As String = String.Empty

        If Not ProjektyPartnerstvi Is Nothing Then
            ' Radek counts from 1 so it can be passed directly as the row number. The element
            ' itself is read at Radek - 1. For example, the third array element (index 2) is
            ' written to row 3.
            For Radek As Integer = 1 To ProjektyPartnerstvi.Length
                Dim ProjektyPartnerstviRadek As ProjektRadekType = ProjektyPartnerstvi(Radek - 1)

                ' Clearing the values per row is required. Without it, a row whose name or number
                ' is missing would reuse the previous row's value in cell 1.
                Text = String.Empty
                JmenoProjektu = String.Empty
                CisloVZ = String.Empty

                ' Only the project name is trimmed. The identifier read on the next line is used
                ' exactly as it arrives.
                If Not ProjektyPartnerstviRadek.ProjektNazev Is Nothing AndAlso Not ProjektyPartnerstviRadek.ProjektNazev.Value Is Nothing Then JmenoProjektu = Trim(ProjektyPartnerstviRadek.ProjektNazev.Value)
                If Not ProjektyPartnerstviRadek.VerejnaZakazkaCisloEvidencniVestnik Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.VerejnaZakazkaCisloEvidencniVestnik, IdentifikatorType).Value Is Nothing Then CisloVZ = CType(ProjektyPartnerstviRadek.VerejnaZakazkaCisloEvidencniVestnik, IdentifikatorType).Value
                ' Cell 1 combines the identifier and the name, with one space between them only
                ' when both are present. For example, "A1" and "Most" give "A1 Most". Only "Most"
                ' gives "Most", and only "A1" gives "A1".
                If Not CisloVZ = String.Empty Then Text = CisloVZ
                If Not JmenoProjektu = String.Empty Then
                    If Not Text = String.Empty Then Text = Text & Space(1)
                    Text = Text & JmenoProjektu
                End If
                ' When both parts are empty, a single space is written instead, so cell 1 is still
                ' filled for that row.
                If Text = String.Empty Then Text = Space(1)
                Vykaz.ZapisJinouHodnotuVykazu(Text, 0, Radek, 1, TypHodnoty)

                ' Identifier and text fields are written only when both the wrapper object and its
                ' Value are non-Nothing. For dates and amounts, only the wrapper is checked.
                If Not ProjektyPartnerstviRadek.ProjektDruh Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.ProjektDruh, IdentifikatorType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.ProjektDruh, IdentifikatorType).Value, 0, Radek, 2, TypHodnoty)
                ' The date is passed with the Datum kind. The text fields in this method pass no
                ' kind argument at all.
                If Not ProjektyPartnerstviRadek.SmlouvaDatum Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(ProjektyPartnerstviRadek.SmlouvaDatum.Value, 0, Radek, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum)
                If Not ProjektyPartnerstviRadek.DodavatelNazev Is Nothing AndAlso Not ProjektyPartnerstviRadek.DodavatelNazev.Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(ProjektyPartnerstviRadek.DodavatelNazev.Value, 0, Radek, 4, TypHodnoty)
                If Not ProjektyPartnerstviRadek.DodavatelIC Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.DodavatelIC, IdentifikatorType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.DodavatelIC, IdentifikatorType).Value, 0, Radek, 5, TypHodnoty)
                If Not ProjektyPartnerstviRadek.RokZahajeni Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.RokZahajeni, TextType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.RokZahajeni, TextType).Value, 0, Radek, 6, TypHodnoty)
                If Not ProjektyPartnerstviRadek.RokUkonceni Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.RokUkonceni, TextType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.RokUkonceni, TextType).Value, 0, Radek, 7, TypHodnoty)
                ' Cells 8 to 13 hold CenaType amounts, written with the Finance kind: the contract
                ' valuation, then four yearly amounts from RokMinus4 to RokMinus1, then their
                ' total. The code only copies these values and does not check that the total
                ' matches the yearly sum.
                If Not ProjektyPartnerstviRadek.MajetekPorizovanyOceneniSmlouva Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.MajetekPorizovanyOceneniSmlouva, CenaType).Value, 0, Radek, 8, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.VydajePorizeniRokMinus4 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.VydajePorizeniRokMinus4, CenaType).Value, 0, Radek, 9, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.VydajePorizeniRokMinus3 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.VydajePorizeniRokMinus3, CenaType).Value, 0, Radek, 10, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.VydajePorizeniRokMinus2 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.VydajePorizeniRokMinus2, CenaType).Value, 0, Radek, 11, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.VydajePorizeniRokMinus1 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.VydajePorizeniRokMinus1, CenaType).Value, 0, Radek, 12, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.VydajePorizeniCelkem Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.VydajePorizeniCelkem, CenaType).Value, 0, Radek, 13, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                ' Cells 14 and 15 are text values and take the same double Nothing check as the
                ' other text fields.
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostPocatek Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.PlatbaDostupnostPocatek, TextType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostPocatek, TextType).Value, 0, Radek, 14, TypHodnoty)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostKonec Is Nothing AndAlso Not CType(ProjektyPartnerstviRadek.PlatbaDostupnostKonec, TextType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostKonec, TextType).Value, 0, Radek, 15, TypHodnoty)
                ' Cells 16 to 23 alternate in pairs by year, from RokMinus4 down to RokMinus1.
                ' Each pair is the PlatbaDostupnost amount followed by its PorizeniMajetku
                ' counterpart. For example, RokMinus3 uses cells 18 and 19.
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus4 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus4, CenaType).Value, 0, Radek, 16, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus4 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus4, CenaType).Value, 0, Radek, 17, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus3 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus3, CenaType).Value, 0, Radek, 18, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus3 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus3, CenaType).Value, 0, Radek, 19, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus2 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus2, CenaType).Value, 0, Radek, 20, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus2 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus2, CenaType).Value, 0, Radek, 21, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus1 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostRokMinus1, CenaType).Value, 0, Radek, 22, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus1 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuRokMinus1, CenaType).Value, 0, Radek, 23, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                ' Cell 24 holds only the PorizeniMajetku total. There is no matching overall
                ' PlatbaDostupnost total cell.
                If Not ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuCelkem Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbaDostupnostPorizeniMajetkuCelkem, CenaType).Value, 0, Radek, 24, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                ' Cells 25 to 29 hold the four yearly PlatbyDalsi amounts followed by their total.
                If Not ProjektyPartnerstviRadek.PlatbyDalsiRokMinus4 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbyDalsiRokMinus4, CenaType).Value, 0, Radek, 25, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbyDalsiRokMinus3 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbyDalsiRokMinus3, CenaType).Value, 0, Radek, 26, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbyDalsiRokMinus2 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbyDalsiRokMinus2, CenaType).Value, 0, Radek, 27, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbyDalsiRokMinus1 Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbyDalsiRokMinus1, CenaType).Value, 0, Radek, 28, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                If Not ProjektyPartnerstviRadek.PlatbyDalsiCelkem Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(ProjektyPartnerstviRadek.PlatbyDalsiCelkem, CenaType).Value, 0, Radek, 29, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)

                ProjektyPartnerstviRadek = Nothing
            Next
        End If
    End Sub

    ''' <summary>
    ''' GarancePoskytnute must not be Nothing, because its members are read without a check and the
    ''' call would throw a NullReferenceException. Each of its two arrays may be Nothing, however.
    ''' </summary>
    Private Shared Sub Nahrat_Inbox39_GarancePoskytnute(ByVal GarancePoskytnute As UcetniZaverkaPrilohaGarancePoskytnute, ByVal Vykaz As UcetniVykaz, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele)
        Dim GaranceRadky As GaranceRadekType()
        Dim Sloupec As Short
        Dim Druh As Integer

        ' The method makes two passes. Pass 1 writes GaranceJednorazove to section 100, and pass 2
        ' writes GaranceOstatni to section 200. Row numbers restart at 1 in each pass, so only the
        ' section argument keeps the two groups' rows apart.
        For Druh = 1 To 2
            If Druh = 1 Then
                GaranceRadky = GarancePoskytnute.GaranceJednorazove
                Sloupec = 100
                ' _JmenoCastiVykazuProLog is written from a Shared method, so it is shared by
                ' every caller. After this method returns, it holds the second group's name even
                ' if that group's array was Nothing.
                _JmenoCastiVykazuProLog = "Garance jednorázové"
            Else
                GaranceRadky = GarancePoskytnute.GaranceOstatni
                Sloupec = 200
                _JmenoCastiVykazuProLog = "Garance ostatní"
            End If

            ' A Nothing group is skipped without writing anything, and the other group is still
            ' processed.
            If Not GaranceRadky Is Nothing Then
                ' As in the project method, Radek is 1-based and doubles as the row number.
                For Radek As Integer = 1 To GaranceRadky.Length
                    ' Every member access inside the With block refers to the current guarantee
                    ' element.
                    With GaranceRadky(Radek - 1)
                        ' Unlike the project method, text values here are written with the
                        ' explicit JinyText kind. Identifiers and names need both the wrapper and
                        ' its Value to be non-Nothing.
                        If Not .VeritelIC Is Nothing AndAlso Not CType(.VeritelIC, IdentifikatorType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.VeritelIC, IdentifikatorType).Value, Sloupec, Radek, 10, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                        If Not .VeritelNazev Is Nothing AndAlso Not .VeritelNazev.Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(.VeritelNazev.Value, Sloupec, Radek, 20, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                        If Not .DluznikIC Is Nothing AndAlso Not CType(.DluznikIC, IdentifikatorType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.DluznikIC, IdentifikatorType).Value, Sloupec, Radek, 30, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                        If Not .DluznikNazev Is Nothing AndAlso Not .DluznikNazev.Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(.DluznikNazev.Value, Sloupec, Radek, 40, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                        ' The guarantee date uses cell 50, and the fulfilment date on a later line
                        ' uses cell 70, both with the Datum kind.
                        If Not .GaranceDatum Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(.GaranceDatum.Value, Sloupec, Radek, 50, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum)
                        ' Amount cells are grouped by tens: 60 to 62 are total, principal and
                        ' interest of the claim, and 80 to 82 are the same split for fulfilment.
                        ' Each amount is written only when its CenaType wrapper is non-Nothing.
                        If Not .PohledavkaHodnotaCelkem Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PohledavkaHodnotaCelkem, CenaType).Value, Sloupec, Radek, 60, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        If Not .PohledavkaHodnotaJistina Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PohledavkaHodnotaJistina, CenaType).Value, Sloupec, Radek, 61, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        If Not .PohledavkaHodnotaUrok Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PohledavkaHodnotaUrok, CenaType).Value, Sloupec, Radek, 62, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        If Not .PlneniDatum Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(.PlneniDatum.Value, Sloupec, Radek, 70, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum)
                        If Not .PlneniHodnotaCelkem Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PlneniHodnotaCelkem, CenaType).Value, Sloupec, Radek, 80, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        If Not .PlneniHodnotaJistina Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PlneniHodnotaJistina, CenaType).Value, Sloupec, Radek, 81, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        If Not .PlneniHodnotaUrok Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PlneniHodnotaUrok, CenaType).Value, Sloupec, Radek, 82, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        ' Cell 90 holds a single fulfilment total with no principal or interest
                        ' split. It uses cell 90, one step above the 80 to 82 group.
                        If Not .PlneniHodnotaCelkemOdPoskytnuti Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.PlneniHodnotaCelkemOdPoskytnuti, CenaType).Value, Sloupec, Radek, 90, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Finance)
                        ' The last two cells, 100 and 110, are text values, using the same double
                        ' Nothing check as cells 10 to 40.
                        If Not .NastrojDluhovy Is Nothing AndAlso Not CType(.NastrojDluhovy, IdentifikatorType).Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(CType(.NastrojDluhovy, IdentifikatorType).Value, Sloupec, Radek, 100, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                        If Not .RuceniPredmet Is Nothing AndAlso Not .RuceniPredmet.Value Is Nothing Then Vykaz.ZapisJinouHodnotuVykazu(.RuceniPredmet.Value, Sloupec, Radek, 110, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                    End With
                Next
            End If
        Next
    End Sub
End Class
