' Converts an accounting report (UcetniVykaz) into the data objects of two Csuis inbox packages:
' the package 39 list of provided guarantees and the package 50 PAP summary. Each builder first
' fills the report header through NastavHlavickuVykazu_Ifc. It then reads the report's values part
' by part, where a part is addressed by a code such as 100 or 200 and a single value by part, row
' and column. The guarantee builder reads fixed columns of every row. The PAP part builders turn
' the report's indicator list for one part into row objects, either grouped by row number or one
' per indicator. The methods read only the report passed in and keep no state of their own.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.UcetniJednotka
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Interfaces
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Extensions
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

    ''' <summary>
    ''' Rows of part 100 end up in GaranceJednorazove and rows of part 200 in GaranceOstatni. Each
    ''' report row becomes one GaranceRadekType1 whose fields are taken from report columns 10
    ''' through 110.
    ''' </summary>
    Private Function SestavitVykazGAR_Balicek39(Vykaz As UcetniVykaz, TypOrganizace As ETypOrg)
        Dim Data As New Csuis.Inbox39.GarancePoskytnute
        Dim Radky As Csuis.Inbox39.GaranceRadekType1()
        Dim CislaRadku As List(Of Integer)
        Dim Cast As Short
        Dim Hodnota As String = ""

        Data.VykazHlavicka = New Csuis.Inbox39.VykazUcetniHlavickaType
        NastavHlavickuVykazu_Ifc(Data.VykazHlavicka, Vykaz, TypOrganizace)

        ' Pass 1 handles part 100 and pass 2 handles part 200; the same i is checked again below
        ' to pick the target array.
        For i As Integer = 1 To 2
            Cast = IIf(i = 1, 100, 200)
            CislaRadku = Vykaz.DejRadkyProCast(Cast)
            If CislaRadku.Count > 0 Then
                ' The array is sized exactly to the row list, so Radky(j) and CislaRadku(j) describe
                ' the same report row.
                ReDim Radky(CislaRadku.Count - 1)
                For j As Integer = 0 To Radky.Length - 1
                    Radky(j) = New Csuis.Inbox39.GaranceRadekType1

                    ' Text columns come from DejJinouHodnotuVykazu, numeric ones from
                    ' DejHodnotuVykazu. Each field object is created even when the text is empty,
                    ' so the element still exists but carries no Value.
                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 10, 0, " ", " ")
                    Radky(j).VeritelIC = New Csuis.Inbox39.SubjektICOType
                    If Hodnota <> String.Empty Then
                        ' Val parses the leading number and skips blanks, so "12 345" becomes
                        ' 12345 before ICO_FORMAT lays it out. Text with no leading digits gives
                        ' 0, which is then formatted like any other number.
                        Radky(j).VeritelIC.Value = Format(Val(Hodnota), ICO_FORMAT)
                    End If

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 20, 0, " ", " ")
                    Radky(j).VeritelNazev = New Csuis.Inbox39.TextType
                    If Hodnota <> String.Empty Then
                        Radky(j).VeritelNazev.Value = Hodnota
                    End If

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 30, 0, " ", " ")
                    Radky(j).DluznikIC = New Csuis.Inbox39.SubjektICOType
                    If Hodnota <> String.Empty Then
                        Radky(j).DluznikIC.Value = Format(Val(Hodnota), ICO_FORMAT)
                    End If

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 40, 0, " ", " ")
                    Radky(j).DluznikNazev = New Csuis.Inbox39.TextType
                    If Hodnota <> String.Empty Then
                        Radky(j).DluznikNazev.Value = Hodnota
                    End If

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 50, 0, " ", " ")
                    Radky(j).GaranceDatum = New Csuis.Inbox39.DatumType
                    ' GaranceDatum always gets an object, but it receives a Value only when the
                    ' text parses as a date; unparseable text leaves it empty.
                    If IsDate(Hodnota) Then
                        Radky(j).GaranceDatum.Value = CDate(Hodnota)
                    End If

                    Radky(j).PohledavkaHodnotaCelkem = New Csuis.Inbox39.FinancniCastkaType
                    ' Columns 60, 61 and 62 give the receivable total, principal and interest
                    ' amounts, taken as numbers with no emptiness check.
                    Radky(j).PohledavkaHodnotaCelkem.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 60, 0)

                    Radky(j).PohledavkaHodnotaJistina = New Csuis.Inbox39.FinancniCastkaType
                    Radky(j).PohledavkaHodnotaJistina.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 61, 0)

                    Radky(j).PohledavkaHodnotaUrok = New Csuis.Inbox39.FinancniCastkaType
                    Radky(j).PohledavkaHodnotaUrok.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 62, 0)

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 70, 0, " ", " ")
                    ' Unlike GaranceDatum, PlneniDatum is set to Nothing when column 70 holds no
                    ' valid date, so the element is left out instead of being sent empty.
                    If IsDate(Hodnota) Then
                        Radky(j).PlneniDatum = New Csuis.Inbox39.DatumType
                        Radky(j).PlneniDatum.Value = CDate(Hodnota)
                    Else
                        Radky(j).PlneniDatum = Nothing
                    End If

                    Radky(j).PlneniHodnotaCelkem = New Csuis.Inbox39.FinancniCastkaType
                    ' Columns 80, 81 and 82 hold the performed total, principal and interest
                    ' amounts. Column 90 holds the total performed since the guarantee was
                    ' provided.
                    Radky(j).PlneniHodnotaCelkem.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 80, 0)

                    Radky(j).PlneniHodnotaJistina = New Csuis.Inbox39.FinancniCastkaType
                    Radky(j).PlneniHodnotaJistina.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 81, 0)

                    Radky(j).PlneniHodnotaUrok = New Csuis.Inbox39.FinancniCastkaType
                    Radky(j).PlneniHodnotaUrok.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 82, 0)

                    Radky(j).PlneniHodnotaCelkemOdPoskytnuti = New Csuis.Inbox39.FinancniCastkaType
                    Radky(j).PlneniHodnotaCelkemOdPoskytnuti.Value = Vykaz.DejHodnotuVykazu(Cast, CislaRadku(j), 90, 0)

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 100, 0, " ", " ")
                    Radky(j).NastrojDluhovy = New Csuis.Inbox39.NastrojDluhovyType
                    If Hodnota <> String.Empty Then
                        Radky(j).NastrojDluhovy.Value = Hodnota
                    End If

                    Hodnota = Vykaz.DejJinouHodnotuVykazu(Cast, CislaRadku(j), 110, 0, " ", " ")
                    Radky(j).RuceniPredmet = New Csuis.Inbox39.TextType
                    If Hodnota <> String.Empty Then
                        Radky(j).RuceniPredmet.Value = Hodnota
                    End If
                Next
                ' ReDim allocates a new array on each pass, so reusing Radky for part 200 leaves
                ' the array already stored for part 100 untouched.
                If i = 1 Then
                    Data.GaranceJednorazove = Radky
                Else
                    Data.GaranceOstatni = Radky
                End If
            Else
                ' A part with no rows still gets a one-element array, and its only entry is
                ' Nothing.
                If i = 1 Then
                    ReDim Data.GaranceJednorazove(0)
                Else
                    ReDim Data.GaranceOstatni(0)
                End If
            End If
        Next

        Return Data
    End Function

    ''' <summary>
    ''' The header is of the consolidation type. The eight parts are filled from their own builders,
    ''' each reading its own part code from the same report.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Balicek50(Vykaz As UcetniVykaz, TypOrganizace As ETypOrg)
        Dim Data As New Csuis.Inbox50.VykazPAPSouhrn

        Data.VykazHlavicka = New Csuis.Inbox50.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(Data.VykazHlavicka, Vykaz, TypOrganizace)

        ' The comment text is built from the report's IČO, so every summary carries the
        ' identification of its organisation.
        Data.Komentar = New Csuis.Inbox50.TextType With {.Value = $"Souhrn PAP pro IČO {Vykaz.Ico}"}

        Data.Cast1 = SestavitVykazPapSouhrn_Cast1_Balicek50(Vykaz)
        Data.Cast2 = SestavitVykazPapSouhrn_Cast2_Balicek50(Vykaz)
        Data.Cast3 = SestavitVykazPapSouhrn_Cast3_Balicek50(Vykaz)
        Data.Cast4 = SestavitVykazPapSouhrn_Cast4_Balicek50(Vykaz)
        Data.Cast5 = SestavitVykazPapSouhrn_Cast5_Balicek50(Vykaz)
        Data.Cast6 = SestavitVykazPapSouhrn_Cast6_Balicek50(Vykaz)
        Data.Cast7 = SestavitVykazPapSouhrn_Cast7_Balicek50(Vykaz)
        Data.Cast8 = SestavitVykazPapSouhrn_Cast8_Balicek50(Vykaz)

        Return Data
    End Function

    ''' <summary>
    ''' Groups the indicators of part 100 by row number and spreads their values over columns 1 to 4
    ''' of one Cast1RadekType per row.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast1_Balicek50(vykaz As UcetniVykaz) As Csuis.Inbox50.Cast1RadekType()
        Dim data As Csuis.Inbox50.Cast1RadekType() = New Csuis.Inbox50.Cast1RadekType() {}
        Dim ukazatele As List(Of UkazatelVykazu)
        Dim radky As New SortedDictionary(Of Integer, Csuis.Inbox50.Cast1RadekType)
        Dim radekData As Csuis.Inbox50.Cast1RadekType
        Dim i As Integer

        ukazatele = vykaz.DejSeznamUkazateluVykazuProCast(100)

        If ukazatele.Count > 0 Then
            For Each u In ukazatele
                ' Several indicators share a row, one per column, so the row object is created
                ' only for the first of them and looked up for the rest.
                If radky.ContainsKey(u.Radek) Then
                    radekData = radky.Item(u.Radek)
                Else
                    ' PolozkaCislo comes from the first indicator seen for that row. All four
                    ' amount holders are created at once, so any column without an indicator stays
                    ' an empty element.
                    radekData = New Csuis.Inbox50.Cast1RadekType With {
                        .PolozkaCislo = New Csuis.Inbox50.PolozkaPAPType With {
                            .Value = u.GetPolozkaCislo()
                        },
                        .Sloupec01 = New Csuis.Inbox50.FinancniCastkaType,
                        .Sloupec02 = New Csuis.Inbox50.FinancniCastkaType,
                        .Sloupec03 = New Csuis.Inbox50.FinancniCastkaType,
                        .Sloupec04 = New Csuis.Inbox50.FinancniCastkaType
                    }

                    radky.Add(u.Radek, radekData)
                End If

                ' Indicators with a column outside 1 to 4 are ignored. Two indicators for the same
                ' row and column overwrite each other, and the later one in the list wins.
                If u.Sloupec = 1 Then
                    radekData.Sloupec01.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                ElseIf u.Sloupec = 2 Then
                    radekData.Sloupec02.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                ElseIf u.Sloupec = 3 Then
                    radekData.Sloupec03.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                ElseIf u.Sloupec = 4 Then
                    radekData.Sloupec04.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                End If
            Next

            ' SortedDictionary enumerates its keys in ascending order, so rows come out sorted by
            ' row number. For example, indicators (row 3, column 2), (row 1, column 1) and (row 3,
            ' column 4) give data(0) for row 1 with Sloupec01 set, and data(1) for row 3 with
            ' Sloupec02 and Sloupec04 set.
            ReDim data(radky.Count - 1)
            i = 0
            For Each radek As KeyValuePair(Of Integer, Csuis.Inbox50.Cast1RadekType) In radky
                data(i) = radek.Value

                i += 1
            Next
        End If

        ' When the part has no indicators, the result is the zero-length array from the
        ' declaration rather than Nothing, unlike the one-element fallback of the guarantee
        ' builder.
        SestavitVykazPapSouhrn_Cast1_Balicek50 = data
    End Function

    ''' <summary>
    ''' Same grouping as part 1, applied to part 200, with only columns 5 and 6 kept.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast2_Balicek50(vykaz As UcetniVykaz) As Csuis.Inbox50.Cast2RadekType()
        Dim data As Csuis.Inbox50.Cast2RadekType() = New Csuis.Inbox50.Cast2RadekType() {}
        Dim ukazatele As List(Of UkazatelVykazu)
        Dim radky As New SortedDictionary(Of Integer, Csuis.Inbox50.Cast2RadekType)
        Dim radekData As Csuis.Inbox50.Cast2RadekType
        Dim i As Integer

        ukazatele = vykaz.DejSeznamUkazateluVykazuProCast(200)

        If ukazatele.Count > 0 Then
            For Each u In ukazatele
                If radky.ContainsKey(u.Radek) Then
                    radekData = radky.Item(u.Radek)
                Else
                    radekData = New Csuis.Inbox50.Cast2RadekType
                    With radekData
                        .PolozkaCislo = New Csuis.Inbox50.PolozkaPAPType With {
                            .Value = u.GetPolozkaCislo()
                        }

                        .Sloupec05 = New Csuis.Inbox50.FinancniCastkaType
                        .Sloupec06 = New Csuis.Inbox50.FinancniCastkaType
                    End With
                    radky.Add(u.Radek, radekData)
                End If

                ' Values in any other column are dropped, and the row still carries both amount
                ' elements, empty where no indicator supplied them.
                If u.Sloupec = 5 Then
                    radekData.Sloupec05.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                ElseIf u.Sloupec = 6 Then
                    radekData.Sloupec06.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                End If
            Next

            ReDim data(radky.Count - 1)
            i = 0
            For Each radek As KeyValuePair(Of Integer, Csuis.Inbox50.Cast2RadekType) In radky
                data(i) = radek.Value

                i += 1
            Next
        End If

        SestavitVykazPapSouhrn_Cast2_Balicek50 = data
    End Function

    ''' <summary>
    ''' Same as part 2 but reads part 300; its rows also use columns 5 and 6.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast3_Balicek50(vykaz As UcetniVykaz) As Csuis.Inbox50.Cast3RadekType()
        Dim data As Csuis.Inbox50.Cast3RadekType() = New Csuis.Inbox50.Cast3RadekType() {}
        Dim ukazatele As List(Of UkazatelVykazu)
        Dim radky As New SortedDictionary(Of Integer, Csuis.Inbox50.Cast3RadekType)
        Dim radekData As Csuis.Inbox50.Cast3RadekType
        Dim i As Integer

        ukazatele = vykaz.DejSeznamUkazateluVykazuProCast(300)

        If ukazatele.Count > 0 Then
            For Each u In ukazatele
                If radky.ContainsKey(u.Radek) Then
                    radekData = radky.Item(u.Radek)
                Else
                    radekData = New Csuis.Inbox50.Cast3RadekType
                    With radekData
                        .PolozkaCislo = New Csuis.Inbox50.PolozkaPAPType With {
                            .Value = u.GetPolozkaCislo()
                        }

                        .Sloupec05 = New Csuis.Inbox50.FinancniCastkaType
                        .Sloupec06 = New Csuis.Inbox50.FinancniCastkaType
                    End With
                    radky.Add(u.Radek, radekData)
                End If

                ' As in part 2, a later indicator for the same row and column replaces the earlier
                ' value.
                If u.Sloupec = 5 Then
                    radekData.Sloupec05.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                ElseIf u.Sloupec = 6 Then
                    radekData.Sloupec06.Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                End If
            Next

            ReDim data(radky.Count - 1)
            i = 0
            For Each radek As KeyValuePair(Of Integer, Csuis.Inbox50.Cast3RadekType) In radky
                data(i) = radek.Value

                i += 1
            Next
        End If

        SestavitVykazPapSouhrn_Cast3_Balicek50 = data
    End Function

    ''' <summary>
    ''' Part 400 is not grouped: each indicator becomes its own row, kept in list order. Several
    ''' output rows may therefore share one PolozkaCislo.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast4_Balicek50(vykaz As UcetniVykaz) As Csuis.Inbox50.Cast4RadekType()
        Dim data As Csuis.Inbox50.Cast4RadekType() = New Csuis.Inbox50.Cast4RadekType() {}
        Dim ukazatele As List(Of UkazatelVykazu) = vykaz.DejSeznamUkazateluVykazuProCast(400)
        Dim i As Integer

        If ukazatele.Count > 0 Then
            ' The array is sized to the indicator count, and i keeps pace with the For Each, so
            ' data(i) is the row for the current indicator.
            ReDim data(ukazatele.Count - 1)
            i = 0
            For Each u In ukazatele
                data(i) = New Csuis.Inbox50.Cast4RadekType
                With data(i)
                    .PolozkaCislo = New Csuis.Inbox50.PolozkaPAPType With {
                        .Value = u.GetPolozkaCislo()
                    }
                    ' The indicator's column number is sent as the change type in text form. For
                    ' example, Sloupec 3 becomes "3", paired with that indicator's amount in
                    ' Castka.
                    .ZmenaTyp = New Csuis.Inbox50.ZmenaTypType1 With {
                        .Value = u.Sloupec.ToString
                    }
                    .Castka = New Csuis.Inbox50.FinancniCastkaType With {
                        .Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                    }
                End With

                i += 1
            Next
        End If

        SestavitVykazPapSouhrn_Cast4_Balicek50 = data
    End Function

    ''' <summary>
    ''' Same as part 4, applied to the indicators of part 500, with one row per indicator in list
    ''' order.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast5_Balicek50(vykaz As UcetniVykaz) As Csuis.Inbox50.Cast5RadekType()
        Dim data As Csuis.Inbox50.Cast5RadekType() = New Csuis.Inbox50.Cast5RadekType() {}
        Dim ukazatele As List(Of UkazatelVykazu) = vykaz.DejSeznamUkazateluVykazuProCast(500)
        Dim i As Integer

        If ukazatele.Count > 0 Then
            ReDim data(ukazatele.Count - 1)
            i = 0
            For Each u In ukazatele
                data(i) = New Csuis.Inbox50.Cast5RadekType
                With data(i)
                    .PolozkaCislo = New Csuis.Inbox50.PolozkaPAPType With {
                        .Value = u.GetPolozkaCislo()
                    }
                    ' As in part 4, the column number of the indicator becomes the text of
                    ' ZmenaTyp.
                    .ZmenaTyp = New Csuis.Inbox50.ZmenaTypType1 With {
                        .Value = u.Sloupec.ToString
                    }
                    .Castka = New Csuis.Inbox50.FinancniCastkaType With {
                        .Value = u.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                    }
                End With

                i += 1
            Next
        End If

        ' An empty part 500 yields a zero-length array.
        SestavitVykazPapSouhrn_Cast5_Balicek50 = data
    End Function

End Class
