' Builds the typed XML objects for three report packages from one UcetniVykaz: a list of
' consolidated units, co-owners and association members (package 54), fund balances and grant
' claims (package 38), and cash receipts and expenditures (package 36). Each builder creates its
' root object, fills the shared header through NastavHlavickuVykazu_Ifc, and then copies values
' into generated element types. Values are read by part number, row, column, change type and
' partner keys. Most values are set through a cast to a base type such as CenaType,
' NumerickaHodnotaType or IdentifikatorType. The functions have no return type, so callers receive
' the filled root as Object.
Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region " Sestaveni vykazu balicky 54, 17.4.2012 - balicek upraven 24.11.2012 "

    Private Function SestavitVykazSEZK_Balicek54(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim Xml As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SeznamUJDKCS
        Dim Polozka As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.JednotkyUcetniPrehledRadekType
        Dim PolozkaSpol As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.SpoluvlastnikType
        Dim PolozkaDSOC As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.DobrovolnySvazekObciClenType
        Dim ZmenaRadek As Integer
        Dim Partneri As List(Of RadekPartner)
        Dim RadkySPartnery As List(Of RadekPartner)
        ' Holds the text identifier read from the report just before it is passed to
        ' DejPartneraIdentifikace_Inbox54. In part II it is overwritten for the co-owner.
        Dim Partner As String = ""

        Xml.VykazHlavicka = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.VykazKonsolidacniHlavickaType()

        ' Hlavicka
        '''''''''''
        NastavHlavickuVykazu_Ifc(Xml.VykazHlavicka, Vykaz, TypOrganizace)

        ' Jednotky pro ucetni prehled (Cast I.)
        ''''''''''''''''''''''''''''''''''''''''
        Xml.JednotkyUcetniPrehled = New Csuis.Inbox54.JednotkyUcetniPrehledType

        'prvky specificke pro cast I.
        Dim hod As Decimal = Val(Vykaz.DejHodnotuVykazu(101, 1, 2, 0, "", "", ""))
        ' Val turns the returned value into a number, so a zero or non-numeric value leaves the
        ' part-level receivables level as Nothing instead of an element holding 0.
        If hod = 0 Then
            Xml.JednotkyUcetniPrehled.PohledavkyVyznamnostHladina = Nothing
        Else
            Xml.JednotkyUcetniPrehled.PohledavkyVyznamnostHladina = New Csuis.Inbox54.FinancniCastkaType
            ' The new FinancniCastkaType is filled through a CenaType cast. The same pattern
            ' recurs for every amount below.
            CType(Xml.JednotkyUcetniPrehled.PohledavkyVyznamnostHladina, Csuis.Inbox54.CenaType).Value = hod
        End If

        hod = Val(Vykaz.DejHodnotuVykazu(101, 1, 3, 0, "", "", ""))
        If hod = 0 Then
            Xml.JednotkyUcetniPrehled.ZavazkyVyznamnostHladina = Nothing
        Else
            Xml.JednotkyUcetniPrehled.ZavazkyVyznamnostHladina = New Csuis.Inbox54.FinancniCastkaType
            CType(Xml.JednotkyUcetniPrehled.ZavazkyVyznamnostHladina, Csuis.Inbox54.CenaType).Value = hod
        End If

        RadkySPartnery = Vykaz.DejRadkyAPartneryProCast(102, EVykazPap.Zadny, 0, 0, False)

        ' Radky casti promennych XVZ (tabulky 102 aj.)
        ReDim Xml.JednotkyUcetniPrehled.JednotkyUcetni(RadkySPartnery.Count - 1)
        For i As Integer = 0 To RadkySPartnery.Count - 1
            Xml.JednotkyUcetniPrehled.JednotkyUcetni(i) = New Csuis.Inbox54.JednotkyUcetniPrehledRadekType
            ' The change type of the entry is passed to every lookup of this row. Two entries for
            ' the same partner with different change types therefore produce two separate output
            ' rows.
            ZmenaRadek = RadkySPartnery(i).TypZmeny
            With Xml.JednotkyUcetniPrehled.JednotkyUcetni(i)
                ' The identification lookup and the amounts below all read row 1, filtered by
                ' change type and partner.
                .PartnerIdentifikace = DejPartneraIdentifikace_Inbox54(RadkySPartnery(i).PartnerAP, Vykaz.DejJinouHodnotuVykazu(102, 1, 1, ZmenaRadek, RadkySPartnery(i).PartnerAP, " "))
                .VlivProcentni = New Csuis.Inbox54.PodilProcentoType()
                CType(.VlivProcentni, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 2, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .VlivProcentniNeprimy = New Csuis.Inbox54.PodilProcentoType()
                ' Columns are not read in element order. The indirect influence is column 12 and
                ' the indirect capital share is column 13, while columns 10 and 11 hold the
                ' per-row levels further down.
                CType(.VlivProcentniNeprimy, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 12, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .VlivKod = New Csuis.Inbox54.VlivKodType1
                CType(.VlivKod, Csuis.Inbox54.IdentifikatorType).Value = Vykaz.DejJinouHodnotuVykazu(102, 1, 3, ZmenaRadek, RadkySPartnery(i).PartnerAP, " ")
                .AktivaNetto = New Csuis.Inbox54.FinancniCastkaType()
                CType(.AktivaNetto, Csuis.Inbox54.CenaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 4, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .ZdrojeCizi = New Csuis.Inbox54.FinancniCastkaType()
                CType(.ZdrojeCizi, Csuis.Inbox54.CenaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 5, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .NakladyCelkove = New Csuis.Inbox54.FinancniCastkaType()
                CType(.NakladyCelkove, Csuis.Inbox54.CenaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 6, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .VynosyCelkove = New Csuis.Inbox54.FinancniCastkaType()
                CType(.VynosyCelkove, Csuis.Inbox54.CenaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 7, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                ' Column 8 is text reduced to a flag by Val: "1" or "2" gives True, while "0" or
                ' text not starting with a digit gives False.
                .ZaverkaUcetniKonsolidovana = New Csuis.Inbox54.IndikatorXmlType() With {.Value = IIf(Val(Vykaz.DejJinouHodnotuVykazu(102, 1, 8, ZmenaRadek, RadkySPartnery(i).PartnerAP, " ")) = 0, False, True)}
                .KapitalZakladniPodil = New Csuis.Inbox54.PodilProcentoType()
                CType(.KapitalZakladniPodil, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 9, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .KapitalZakladniPodilNeprimy = New Csuis.Inbox54.PodilProcentoType()
                CType(.KapitalZakladniPodilNeprimy, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 13, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                ' Unlike the part-level values above, the per-row levels are always created, even
                ' when the amount is zero.
                .PohledavkyVyznamnostHladina = New Csuis.Inbox54.FinancniCastkaType()
                CType(.PohledavkyVyznamnostHladina, Csuis.Inbox54.CenaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 10, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
                .ZavazkyVyznamnostHladina = New Csuis.Inbox54.FinancniCastkaType()
                CType(.ZavazkyVyznamnostHladina, Csuis.Inbox54.CenaType).Value = Vykaz.DejHodnotuVykazu(102, 1, 11, ZmenaRadek, RadkySPartnery(i).PartnerAP, "", "")
            End With
        Next

        ' Spoluvlastnici (Cast II.)
        '''''''''''''''''''''''''''
        Partneri = Vykaz.DejPartneryProCast(200)

        ' Radky casti promennych XZ (tabulka 200)
        ReDim Xml.SpoluvlastniciPrehled(Partneri.Count - 1)
        ' Each co-owner entry carries two keys: PartnerAP identifies the unit and PartnerTransakce
        ' identifies the co-owner. Both keys filter every lookup of the row.
        If Partneri.Count > 0 Then
            For i As Integer = 0 To Partneri.Count - 1
                ZmenaRadek = Partneri(i).TypZmeny
                Xml.SpoluvlastniciPrehled(i) = New Csuis.Inbox54.SpoluvlastnikType
                With Xml.SpoluvlastniciPrehled(i)
                    ' Column 1 gives the text used for the unit identification and column 2 the
                    ' text used for the co-owner identification. Each text is paired with the
                    ' matching key.
                    Partner = Vykaz.DejJinouHodnotuVykazu(200, 1, 1, ZmenaRadek, Partneri(i).PartnerAP, Partneri(i).PartnerTransakce)
                    .PartnerIdentifikace = DejPartneraIdentifikace_Inbox54(Partneri(i).PartnerAP, Partner)
                    Partner = Vykaz.DejJinouHodnotuVykazu(200, 1, 2, ZmenaRadek, Partneri(i).PartnerAP, Partneri(i).PartnerTransakce)
                    .SpoluvlastnikIdentifikace = DejPartneraIdentifikace_Inbox54(Partneri(i).PartnerTransakce, Partner)
                    .VlivProcentni = New Csuis.Inbox54.PodilProcentoType()
                    CType(.VlivProcentni, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(200, 1, 3, ZmenaRadek, Partneri(i).PartnerAP, Partneri(i).PartnerTransakce, "")
                    .KapitalZakladniPodil = New Csuis.Inbox54.PodilProcentoType()
                    CType(.KapitalZakladniPodil, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(200, 1, 4, ZmenaRadek, Partneri(i).PartnerAP, Partneri(i).PartnerTransakce, "")
                End With
            Next
        Else
            Xml.SpoluvlastniciPrehled = Nothing
        End If

        ' Clenove DSOC (Cast III.)
        ''''''''''''''''''''''''''
        RadkySPartnery = Vykaz.DejRadkyAPartneryProCast(300, EVykazPap.Zadny, 0, 0, False)

        ' Each association member becomes one entry holding its identification number and its
        ' share. ReDim runs before the emptiness test, just as in part II.
        ReDim Xml.DobrovolnySvazekObciClenovePrehled(RadkySPartnery.Count - 1)
        If RadkySPartnery.Count > 0 Then
            For i As Integer = 0 To RadkySPartnery.Count - 1
                Xml.DobrovolnySvazekObciClenovePrehled(i) = New Csuis.Inbox54.DobrovolnySvazekObciClenType
                With Xml.DobrovolnySvazekObciClenovePrehled(i)
                    .ClenIC = New Csuis.Inbox54.SubjektICOType()
                    ' The member identification is the partner code formatted by F8, not text read
                    ' from the report.
                    CType(.ClenIC, Csuis.Inbox54.IdentifikatorType).Value = F8(RadkySPartnery(i).PartnerAP)
                    .ClenPodil = New Csuis.Inbox54.PodilProcentoType()
                    CType(.ClenPodil, Csuis.Inbox54.NumerickaHodnotaType).Value = Vykaz.DejHodnotuVykazu(300, 1, 1, 0, RadkySPartnery(i).PartnerAP, "", "")
                End With
            Next
        Else
            Xml.DobrovolnySvazekObciClenovePrehled = Nothing
        End If

        Return Xml
    End Function

#End Region

#Region " Sestaveni vykazu balicky 38 - 4.1 (statni donace, regionalni fondy), 4.6.2011 "

    Private Function SestavitVykazREF_Balicek38(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim Xml As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.VykazFin104OSS
        Dim CislaCastiII() As Integer
        Dim CastiPozadavky As List(Of UkazatelVykazu)

        ' Upper bound 7 gives eight elements, one per row 1501 to 1508. The loop stores row i at
        ' index i - 1501, so row 1503 lands at index 2.
        Xml.CastI = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.VykazRadekCastIType(7) {}
        Xml.VykazHlavicka = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.VykazHlavickaType()

        ' Hlavicka
        NastavHlavickuVykazu_Ifc(Xml.VykazHlavicka, Vykaz, TypOrganizace)

        ' Prostredky prevedene do rozpoctu (zapojene, nespotrebovane...)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        For i As Integer = 1501 To 1508
            ' Each row reads table 100, row i, columns 151 to 157 into its seven amounts.
            ' RadekCislo carries the report row number itself.
            Xml.CastI(i - 1501) = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.VykazRadekCastIType() With { _
                .RadekCislo = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.PolozkaFinType() With {.Value = i}, _
                .StavPocatecni = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 151, 0, "", "", "")}, _
                .PrijmyRF = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 152, 0, "", "", "")}, _
                .PrijmyZapojeno = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 153, 0, "", "", "")}, _
                .Pouzito = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 154, 0, "", "", "")}, _
                .SnizeniDuvodyJine = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 155, 0, "", "", "")}, _
                .PrevodProstredkyNecerpane = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 156, 0, "", "", "")}, _
                .Zustatek = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazu(100, i, 157, 0, "", "", "")} _
                }
        Next

        ' Pozadavky a navratky statni dotace, navratky prostredky narodniho fondu 
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        CislaCastiII = {201, 202}
        ' The indicators of both parts are merged into one list, and the output keeps the order in
        ' which they are returned.
        CastiPozadavky = Vykaz.DejSeznamUkazateluVykazu(CislaCastiII, 161, 0, "cast_vykazu, radek, radek_doplnek, radek_doplnek2")

        If CastiPozadavky.Count > 0 Then
            ReDim Xml.CastII(CastiPozadavky.Count - 1)

            ' For Each gives no index, so i is advanced by hand to place each indicator into
            ' CastII.
            Dim i As Integer = 0
            For Each Ukazatel In CastiPozadavky
                Xml.CastII(i) = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.VykazRadekCastIIType()
                Xml.CastII(i).Paragraf = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.ParagrafRozpoctovaSkladbaType()
                ' Radek becomes the paragraph code and Doplnek the item code, both formatted by
                ' F4. Doplnek2 is copied unchanged as the source code.
                CType(Xml.CastII(i).Paragraf, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.IdentifikatorType).Value = F4(Ukazatel.Radek)

                Xml.CastII(i).Polozka = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.PolozkaRozpoctovaSkladbaType()
                CType(Xml.CastII(i).Polozka, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.IdentifikatorType).Value = F4(Ukazatel.Doplnek)

                Xml.CastII(i).Zdroj = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.ZdrojType()
                CType(Xml.CastII(i).Zdroj, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.IdentifikatorType).Value = Ukazatel.Doplnek2

                Xml.CastII(i).Skutecnost = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.FinancniCastkaType()
                ' The year of the report decides whether the amount is taken in crowns or in
                ' thousands. IIf evaluates both values and returns Object, so CDec converts the
                ' chosen one.
                CType(Xml.CastII(i).Skutecnost, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38.CenaType).Value = CDec(IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Vykaz.Rok), Ukazatel.HodnotaKc, Ukazatel.HodnotaTis))

                i += 1
            Next
        Else
            ' With no indicators, CastII still gets a single element, which is left Nothing,
            ' rather than becoming an empty array or Nothing.
            ReDim Xml.CastII(0)
        End If

        Return Xml
    End Function

#End Region


    ''' <summary>
    ''' Emits one row per labelled report row. Each amount is found by matching the row label
    ''' against the indicators of type PRI_CastXY, and a row with no match gets zero.
    ''' </summary>
    Private Function SestavitVykazPPV_Balicek36(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)
        Dim Xml As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36.PenezniPrijmyVydaje
        Dim RadkySPoolozkami As List(Of RadekSOznacenim)

        Dim TmpOznaceni As String = ""
        Dim UkazatelProm As UkazatelVykazuSOznacenimRadku
        Dim Ukazatele As List(Of UkazatelVykazuSOznacenimRadku)

        Xml.VykazHlavicka = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36.VykazUcetniHlavickaType()

        ' Hlavicka
        '''''''''''
        NastavHlavickuVykazu_Ifc(Xml.VykazHlavicka, Vykaz, TypOrganizace)


        ' Radky promennych casti
        ''''''''''''''''''''''''
        Ukazatele = Vykaz.DejSeznamUkazateluVykazuSOznacenimRadku(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, 0, 1, 0)
        UkazatelProm = Nothing

        ' The row list drives the output. Ukazatele is loaded once and searched for every row, so
        ' the work grows with rows times indicators.
        RadkySPoolozkami = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.Vse, TypOrganizace, 0)

        ' Every labelled row produces an output element, whether or not an indicator matches it.
        ReDim Xml.Radek(RadkySPoolozkami.Count - 1)
        For i As Integer = 0 To RadkySPoolozkami.Count - 1

            TmpOznaceni = RadkySPoolozkami(i).Oznaceni
            ' The lambda captures TmpOznaceni and returns the first indicator whose RadekText
            ' equals the label. If several indicators share a label, only the first one is used.
            UkazatelProm = Ukazatele.Find(Function(x) x.RadekText = TmpOznaceni)

            Xml.Radek(i) = New Csuis.Inbox36.PenezniPrijmyVydajeRadekType()
            Xml.Radek(i).PolozkaCislo = New Csuis.Inbox36.PolozkaVykazUcetniType()
            Xml.Radek(i).Skutecnost = New Csuis.Inbox36.FinancniCastkaType

            CType(Xml.Radek(i).PolozkaCislo, Csuis.Inbox36.IdentifikatorType).Value = RadkySPoolozkami(i).Oznaceni
            If UkazatelProm Is Nothing Then
                ' This Decimal is zero with scale 2, i.e. 0.00, so an unmatched row keeps two
                ' decimal places when written as text.
                CType(Xml.Radek(i).Skutecnost, Csuis.Inbox36.CenaType).Value = New Decimal(0, 0, 0, False, 2)
            Else
                ' Chooses between crowns and thousands by report year, as in package 38.
                CType(Xml.Radek(i).Skutecnost, Csuis.Inbox36.CenaType).Value = CDec(IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Vykaz.Rok), UkazatelProm.HodnotaKc, UkazatelProm.HodnotaTis))
            End If
        Next

        Return Xml
    End Function

End Class
