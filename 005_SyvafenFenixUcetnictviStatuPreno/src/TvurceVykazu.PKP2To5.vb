' Builds parts 2 to 5 of the PKP report as Inbox52 objects from the indicator values of a
' UcetniVykaz, with one private function per part, each reading indicators of its own part number
' (200, 300, 400, 500). Each function first fills the consolidation header through
' NastavHlavickuVykazu_Ifc. It then walks the indicator list in the order returned and grows the
' part's row array with ReDim Preserve, mapping each indicator's column number to a field of the
' current element. Parts 2, 3 and 5 open a new element whenever the row key changes between
' consecutive indicators, and hold partner name and identification in locals until that element is
' closed, while part 4 merges entries by report code and item number wherever they occur. An empty
' indicator list yields a one-element array whose element is Nothing.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region "Vystavění vlastních reportů - 001"

#Region "PKP 51 - Část 2 dle HW ID 201"
    ''' <summary>
    ''' Groups indicators by u.Radek: each run of consecutive indicators with the same row number
    ''' becomes one Cast2 element, so a row number that reappears after a different one produces a
    ''' second element instead of updating the first. iRadek holds the row being filled and
    ''' iRadekPartner the index of its element; both start at -1 so the first indicator always opens
    ''' element 0.
    ''' </summary>
    Private Function SestavitVykazPKP2(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim VykazPKP = New Inbox52.VykazPKPCast2
        'hlavička
        Dim sCast As String
        Dim iRadek As Integer = -1
        Dim iRadekPartner As Integer = -1
        Dim sPartnerNazev As String = ""
        Dim sPartnerIdentifikace As String = ""
        VykazPKP.VykazHlavicka = New Inbox52.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(VykazPKP.VykazHlavicka, Vykaz, TypOrganizace)
        With VykazPKP
            'posbírat do XML záznamy
            Dim seznam As List(Of UkazatelVykazu)
            seznam = Vykaz.DejSeznamUkazateluVykazuProCast(200)
            If seznam.Count > 0 Then
                For Each u In seznam
                    ' A changed row number closes the current element and opens the next one.
                    If u.Radek <> iRadek Then
                        ' Closes the previous element by building its Partner from the collected
                        ' name and identification. The string test also keeps this from running on
                        ' the first indicator, while iRadekPartner is still -1 and both strings
                        ' are empty; if both stay empty, the element keeps the blank
                        ' PartnerIdentifikaceType created below.
                        If sPartnerNazev <> "" Or sPartnerIdentifikace <> "" Then
                            .Cast2(iRadekPartner).Partner = DejPartneraIdentifikace_Inbox52(sPartnerNazev, sPartnerIdentifikace)
                        End If
                        iRadekPartner += 1
                        ' Grows the array by one while keeping earlier elements; the new slot is
                        ' Nothing until the next line fills it.
                        ReDim Preserve .Cast2(iRadekPartner)
                        .Cast2(iRadekPartner) = New Inbox52.Cast2RadekType1
                        iRadek = u.Radek
                        sPartnerNazev = ""
                        sPartnerIdentifikace = ""
                        ' Every sub-object is created up front so the column cases below can cast
                        ' and set Value without null checks; fields without a matching indicator
                        ' stay present but empty.
                        .Cast2(iRadekPartner).Partner = New Inbox52.PartnerIdentifikaceType
                        .Cast2(iRadekPartner).KapitalZakladniPodil = New Inbox52.PodilProcentoType
                        .Cast2(iRadekPartner).KapitalZakladniPodilPoZmene = New Inbox52.PodilProcentoType
                        .Cast2(iRadekPartner).KapitalVlastni = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).KapitalZakladni = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).FondyKapitalove = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).FondyOstatni = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).VysledekHospodareniLetaMinula = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).VysledekHospodareniObdobiBezne = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).PodilCenaPorizovaci = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).PodilCenaProdejni = New Inbox52.FinancniCastkaType
                        .Cast2(iRadekPartner).UcastMajetkovaZmenaDatum = New Inbox52.DatumXMLType
                        .Cast2(iRadekPartner).VlivProcentni = New Inbox52.PodilProcentoType
                        .Cast2(iRadekPartner).VlivKod = New Inbox52.VlivKodType
                    End If
                    ' Columns 1 and 2 only collect partner text, which becomes the Partner object
                    ' when the row closes; columns 3 to 15 write straight into the current
                    ' element, and any other column number is ignored.
                    Select Case u.Sloupec
                        Case 1 'nazev partnera
                            sPartnerNazev = u.HodnotaJina
                        Case 2 'identifikace partnera
                            sPartnerIdentifikace = u.HodnotaJina
                        Case 3 'kapitál základní podíl
                            ' The casts rely on the objects created above being of the cast target
                            ' types; each numeric column takes the indicator value for the report
                            ' year.
                            CType(.Cast2(iRadekPartner).KapitalZakladniPodil, Inbox52.NumerickaHodnotaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 4 'kapitál základní podíl po změnách
                            CType(.Cast2(iRadekPartner).KapitalZakladniPodilPoZmene, Inbox52.NumerickaHodnotaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 5 'kapitál vlastní celkem
                            CType(.Cast2(iRadekPartner).KapitalVlastni, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 6 'kapitál základní
                            CType(.Cast2(iRadekPartner).KapitalZakladni, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 7 'fondy kapitálové
                            CType(.Cast2(iRadekPartner).FondyKapitalove, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 8 'fondy ostatní
                            CType(.Cast2(iRadekPartner).FondyOstatni, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 9 'výsledek z minulých let
                            CType(.Cast2(iRadekPartner).VysledekHospodareniLetaMinula, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 10
                            CType(.Cast2(iRadekPartner).VysledekHospodareniObdobiBezne, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 11
                            CType(.Cast2(iRadekPartner).PodilCenaPorizovaci, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 12
                            CType(.Cast2(iRadekPartner).PodilCenaProdejni, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 13
                            ' A column 13 text that IsDate rejects leaves the date object empty
                            ' instead of raising an error.
                            If IsDate(u.HodnotaJina) Then
                                CType(.Cast2(iRadekPartner).UcastMajetkovaZmenaDatum, Inbox52.DatumType).Value = CDate(u.HodnotaJina)
                            End If
                        Case 14
                            CType(.Cast2(iRadekPartner).VlivProcentni, Inbox52.NumerickaHodnotaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                        Case 15
                            CType(.Cast2(iRadekPartner).VlivKod, Inbox52.IdentifikatorType).Value = u.HodnotaJina
                    End Select
                Next
                ' The last element has no following row change, so its partner is closed here.
                If sPartnerNazev <> "" Or sPartnerIdentifikace <> "" Then
                    .Cast2(iRadekPartner).Partner = DejPartneraIdentifikace_Inbox52(sPartnerNazev, sPartnerIdentifikace)
                End If
            Else
                ' With no indicators the array still gets one slot, holding Nothing.
                ReDim .Cast2(0)
            End If
        End With
        Return VykazPKP
    End Function
#End Region


#Region "PKP 51 - Část 3 dle HW ID 201"
    ''' <summary>
    ''' Builds part 3 from part 300 rows, keyed by row number and partner, with the report code and
    ''' item number read from the row text instead of from the columns.
    ''' </summary>
    Private Function SestavitVykazPKP3(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim VykazPKP = New Inbox52.VykazPKPCast3
        'hlavička
        Dim sCast As String = ""
        Dim iRadek As Integer = -1
        Dim iRadekPartner As Integer = -1
        Dim sKodVykazu As String = ""
        Dim sPolozkaCislo As String = ""
        Dim iPoz As Integer = 0
        Dim sPartnerNazev As String = ""
        Dim sPartnerIdentifikace As String = ""
        Dim sSoucasnyKlic As String = ""
        VykazPKP.VykazHlavicka = New Inbox52.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(VykazPKP.VykazHlavicka, Vykaz, TypOrganizace)
        With VykazPKP
            'posbírat do XML záznamy
            Dim seznam As List(Of UkazatelVykazuSOznacenimRadku)
            seznam = Vykaz.DejSeznamUkazateluVykazuSOznacenimRadku(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, 300, Nothing, Nothing)
            If seznam.Count > 0 Then
                For Each u In seznam
                    ' RadekText carries the code and item number split at the first space: for
                    ' "ABC 12", InStr gives 4, Mid(sCast, 1, 3) yields "ABC" and Mid(sCast, 5)
                    ' yields "12". Further spaces stay inside the item number, since Trim only
                    ' cuts the ends.
                    sCast = u.RadekText
                    If sCast <> "" Then
                        iPoz = InStr(sCast, " ")
                        sKodVykazu = ""
                        sPolozkaCislo = ""
                        If iPoz > 0 Then
                            sKodVykazu = Trim(Mid(sCast, 1, iPoz - 1))
                            sPolozkaCislo = Trim(Mid(sCast, iPoz + 1))
                        End If
                        ' Text without a space, or with either part empty, drops the indicator
                        ' entirely, including its values.
                        If sKodVykazu <> "" And sPolozkaCislo <> "" Then
                            ' The key joins row number and PartnerAP with an underscore, e.g. row
                            ' 7 with partner "P" gives "7_P", so one row split by partner yields
                            ' one element per partner, as long as each partner's indicators arrive
                            ' together.
                            If sSoucasnyKlic <> (u.Radek & "_" & u.PartnerAP) Then
                                If sPartnerNazev <> "" Or sPartnerIdentifikace <> "" Then
                                    ' Closes the previous element's partner; skipped on the first
                                    ' element because both strings start empty.
                                    .Cast3(iRadekPartner).Partner = DejPartneraIdentifikace_Inbox52(sPartnerNazev, sPartnerIdentifikace)
                                End If
                                iRadekPartner += 1
                                ReDim Preserve .Cast3(iRadekPartner)
                                ' Code and item number come from the indicator that opened the
                                ' element; later indicators with the same key keep them even if
                                ' their own text differs.
                                VykazPKP.Cast3(iRadekPartner) = New Inbox52.Cast3RadekType1
                                VykazPKP.Cast3(iRadekPartner).KodVykazu = New Inbox52.KodVykazuPKPType
                                CType(VykazPKP.Cast3(iRadekPartner).KodVykazu, Inbox52.IdentifikatorType).Value = sKodVykazu
                                VykazPKP.Cast3(iRadekPartner).PolozkaCislo = New Inbox52.PolozkaPKPType
                                CType(VykazPKP.Cast3(iRadekPartner).PolozkaCislo, Inbox52.IdentifikatorType).Value = sPolozkaCislo
                                ' The partner name is taken from PartnerAP of the opening
                                ' indicator and the identification from column 1; unlike part 2,
                                ' Partner is not pre-created, so it stays Nothing when both are
                                ' empty.
                                sPartnerNazev = u.PartnerAP
                                sPartnerIdentifikace = ""
                                sSoucasnyKlic = u.Radek & "_" & u.PartnerAP
                                VykazPKP.Cast3(iRadekPartner).CastkaBrutto = New Inbox52.FinancniCastkaType
                                VykazPKP.Cast3(iRadekPartner).PolozkyOpravneObdobiBezne = New Inbox52.FinancniCastkaType
                                VykazPKP.Cast3(iRadekPartner).PolozkyOpravneObdobiPredchazejici = New Inbox52.FinancniCastkaType
                            End If
                            With VykazPKP.Cast3(iRadekPartner)
                                ' Column 1 is stored as the partner identification and columns 2
                                ' to 4 as amounts for the report year; other columns are ignored.
                                Select Case u.Sloupec
                                    Case 1 'nazev partnera
                                        sPartnerIdentifikace = u.HodnotaJina
                                    Case 2
                                        CType(.CastkaBrutto, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                    Case 3
                                        CType(.PolozkyOpravneObdobiBezne, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                    Case 4
                                        CType(.PolozkyOpravneObdobiPredchazejici, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                End Select
                            End With
                        End If
                    End If
                Next
                ' Closes the partner of the last element, which no key change follows.
                If sPartnerNazev <> "" Or sPartnerIdentifikace <> "" Then
                    .Cast3(iRadekPartner).Partner = DejPartneraIdentifikace_Inbox52(sPartnerNazev, sPartnerIdentifikace)
                End If
            Else
                ' With no indicators the array still gets one slot, holding Nothing.
                ReDim .Cast3(0)
            End If
        End With
        Return VykazPKP
    End Function
#End Region

#Region "PKP 51 - Část 4 dle HW ID 201"
    ''' <summary>
    ''' Builds part 4 from part 400 rows with no partner data; entries sharing the same code and
    ''' item number are merged into one element wherever they appear in the list, not only when
    ''' consecutive.
    ''' </summary>
    Private Function SestavitVykazPKP4(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim VykazPKP = New Inbox52.VykazPKPCast4
        'hlavička
        Dim sCast As String = ""
        Dim iRadek As Integer = -1
        Dim iPoz As Integer = 0
        Dim sKodVykazu As String = ""
        Dim sPolozkaCislo As String = ""
        Dim bJit As Boolean = False
        Dim iCil As Integer = -1
        VykazPKP.VykazHlavicka = New Inbox52.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(VykazPKP.VykazHlavicka, Vykaz, TypOrganizace)

        With VykazPKP
            'posbírat do XML záznamy
            Dim seznam As List(Of UkazatelVykazuSOznacenimRadku)
            seznam = Vykaz.DejSeznamUkazateluVykazuSOznacenimRadku(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, 400, Nothing, Nothing)
            If seznam.Count > 0 Then
                For Each u In seznam
                    sCast = u.RadekText
                    If sCast <> "" Then
                        iPoz = InStr(sCast, " ")
                        sKodVykazu = ""
                        sPolozkaCislo = ""
                        If iPoz > 0 Then
                            sKodVykazu = Trim(Mid(sCast, 1, iPoz - 1))
                            sPolozkaCislo = Trim(Mid(sCast, iPoz + 1))
                        End If
                        ' As in part 3, text not splitting into two non-empty parts at the first
                        ' space drops the indicator.
                        If sKodVykazu <> "" And sPolozkaCislo <> "" Then
                            'Pokud je více deklarovaných hodnot (OBDOBIBEZNE / OBDOBIMINULE) tak vypíše zvlášť.
                            'Pokud u jedné pol. nejsou deklarované hodnoty u sloupce OBDOBIMINULE, tak vypíše pouze pol. kterou má vyplněnou. To samé u sloupce OBDOBIBEZNE.
                            bJit = False
                            ' Linear search over the elements built so far; on the first indicator
                            ' iRadek is -1 so the loop does not run. Example: "A 1" column 1, "A
                            ' 2" column 1, then "A 1" column 2 gives two elements, and the third
                            ' indicator lands in element 0's ObdobiMinule.
                            For i As Integer = 0 To iRadek
                                If CType(.Cast4(i).KodVykazu, Inbox52.IdentifikatorType).Value = sKodVykazu And CType(.Cast4(i).PolozkaCislo, Inbox52.IdentifikatorType).Value = sPolozkaCislo Then
                                    bJit = True
                                    iCil = i
                                    Exit For
                                End If
                            Next

                            ' No match found, so a new element is appended and becomes the target.
                            If Not bJit Then
                                iRadek += 1
                                ReDim Preserve .Cast4(iRadek)
                                iCil = iRadek
                                .Cast4(iRadek) = New Inbox52.Cast4RadekType1
                                .Cast4(iRadek).KodVykazu = New Inbox52.KodVykazuPKPType
                                CType(.Cast4(iRadek).KodVykazu, Inbox52.IdentifikatorType).Value = sKodVykazu
                                .Cast4(iRadek).PolozkaCislo = New Inbox52.PolozkaPKPType
                                CType(.Cast4(iRadek).PolozkaCislo, Inbox52.IdentifikatorType).Value = sPolozkaCislo
                                .Cast4(iRadek).ObdobiBezne = New Inbox52.FinancniCastkaType
                                .Cast4(iRadek).ObdobiMinule = New Inbox52.FinancniCastkaType
                            End If

                            ' iCil points either at the matched element or at the one just added.
                            With .Cast4(iCil)
                                ' Column 1 fills the current period and column 2 the previous one;
                                ' a later indicator with the same item and column overwrites the
                                ' earlier value.
                                Select Case u.Sloupec
                                    Case 1
                                        CType(.ObdobiBezne, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                    Case 2
                                        CType(.ObdobiMinule, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                End Select
                            End With
                        End If
                    End If
                Next
            Else
                ReDim .Cast4(0)
            End If
        End With
        Return VykazPKP
    End Function
#End Region

#Region "PKP 53 - dle HW ID 201"
    ''' <summary>
    ''' Builds part 5 from part 500 rows: one element per consecutive run of the same key, each with
    ''' an amount, an explanation text and an optional partner.
    ''' </summary>
    Private Function SestavitVykazPKP5(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim VykazPKP = New Inbox52.VykazPKPCast5
        'hlavička
        Dim sCast As String = ""
        Dim iRadek As Integer = -1
        Dim iPoz As Integer = 0
        Dim sKodVykazu As String = ""
        Dim sPolozkaCislo As String = ""
        Dim sPartnerNazev As String = ""
        Dim sPartnerIdentifikace As String = ""
        Dim sKlic As String = ""
        Dim sSoucasnyKlic As String = ""
        VykazPKP.VykazHlavicka = New Inbox52.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(VykazPKP.VykazHlavicka, Vykaz, TypOrganizace)
        With VykazPKP
            'posbírat do XML záznamy
            Dim seznam As List(Of UkazatelVykazuSOznacenimRadku)
            seznam = Vykaz.DejSeznamUkazateluVykazuSOznacenimRadku(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, 500, Nothing, Nothing)
            If seznam.Count > 0 Then
                For Each u In seznam
                    sCast = u.RadekText
                    If sCast <> "" Then
                        iPoz = InStr(sCast, " ")
                        sKodVykazu = ""
                        sPolozkaCislo = ""
                        If iPoz > 0 Then
                            sKodVykazu = Trim(Mid(sCast, 1, iPoz - 1))
                            sPolozkaCislo = Trim(Mid(sCast, iPoz + 1))
                        End If
                        If sKodVykazu <> "" And sPolozkaCislo <> "" Then
                            ' Doplnek takes part in the key only when the global setting is on;
                            ' otherwise consecutive indicators differing only in Doplnek fall into
                            ' the same element.
                            If Nastaveni.Globalni.pouzitDoplnekProPKP5 Then
                                sKlic = complexId(u.Radek, u.PartnerAP, u.Doplnek, "", "")
                            Else
                                sKlic = complexId(u.Radek, u.PartnerAP, "", "", "")
                            End If
                            ' A key change closes the current element's partner and opens a new
                            ' element with code and item number from this indicator.
                            If sSoucasnyKlic <> sKlic Then
                                If sPartnerNazev <> "" Or sPartnerIdentifikace <> "" Then
                                    .Cast5(iRadek).Partner = DejPartneraIdentifikace_Inbox52(sPartnerNazev, sPartnerIdentifikace)
                                End If
                                iRadek += 1
                                ReDim Preserve .Cast5(iRadek)
                                .Cast5(iRadek) = New Inbox52.Cast5RadekType1
                                .Cast5(iRadek).KodVykazu = New Inbox52.KodVykazuPKPType
                                CType(.Cast5(iRadek).KodVykazu, Inbox52.IdentifikatorType).Value = sKodVykazu
                                .Cast5(iRadek).PolozkaCislo = New Inbox52.PolozkaPKPType
                                CType(.Cast5(iRadek).PolozkaCislo, Inbox52.IdentifikatorType).Value = sPolozkaCislo
                                ' The partner name comes from PartnerAP of the opening indicator;
                                ' Partner stays Nothing when name and identification both end up
                                ' empty.
                                sPartnerNazev = u.PartnerAP
                                sPartnerIdentifikace = ""
                                sSoucasnyKlic = sKlic
                                .Cast5(iRadek).CastkaVysvetlovana = New Inbox52.FinancniCastkaType
                                .Cast5(iRadek).Vysvetleni = New Inbox52.TextType
                            End If
                            ' Column 1 gives the partner identification, column 2 the explained
                            ' amount for the report year and column 3 the explanation text; other
                            ' columns are ignored.
                            Select Case u.Sloupec
                                Case 1 'nazev partnera
                                    sPartnerIdentifikace = u.HodnotaJina
                                Case 2
                                    CType(.Cast5(iRadek).CastkaVysvetlovana, Inbox52.CenaType).Value = u.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                Case 3
                                    .Cast5(iRadek).Vysvetleni.Value = u.HodnotaJina
                            End Select
                        End If
                    End If
                Next
                ' Closes the partner of the last element, which no key change follows.
                If sPartnerNazev <> "" Or sPartnerIdentifikace <> "" Then
                    .Cast5(iRadek).Partner = DejPartneraIdentifikace_Inbox52(sPartnerNazev, sPartnerIdentifikace)
                End If
            Else
                ' With no indicators the array still gets one slot, holding Nothing.
                ReDim .Cast5(0)
            End If
        End With
        Return VykazPKP
    End Function
#End Region

#End Region

End Class
