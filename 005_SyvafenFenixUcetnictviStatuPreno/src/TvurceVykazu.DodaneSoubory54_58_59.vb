' Converts an internal UcetniVykaz into the object trees of the Inbox54, Inbox38 and Inbox39
' packages, with one builder per package. Each builder creates the statement object and its
' header, fills the header through NastavHlavickuVykazu_Ifc, and then fills the body from the
' statement's row lists and values. The income-statement builder copies three row groups cell by
' cell. The two attachment builders hand each item to a Naplnit_ helper and drop any section whose
' items all came back Nothing. The package 39 builder also takes separate partnership and
' guarantee statements, either of which may be absent, and every builder returns its tree typed as
' Object.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region "VYS"

    ''' <summary>
    ''' Builds the package 54 income statement: the header first, then the costs, revenues and
    ''' result groups in that order, each read with DejSeznamRadkuSTextem for the given organisation
    ''' type and period argument 0.
    ''' </summary>
    Private Function SestavitVykazVYS_Balicek54(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        Dim oVykaz As New Inbox54.VykazZiskuAztrat
        oVykaz.VykazHlavicka = New Inbox54.VykazUcetniHlavickaType
        ' The header object created on the previous line is passed in and filled in place, so it
        ' must exist before this call.
        NastavHlavickuVykazu_Ifc(oVykaz.VykazHlavicka, Vykaz, TypOrganizace)

        Dim SeznamRadku As List(Of RadekSOznacenim)
        'naklady
        SeznamRadku = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.VYS_Naklady, TypOrganizace, 0)
        ' Without this guard an empty group would get a zero-length array; with it the Naklady
        ' array stays Nothing when the statement has no cost rows.
        If SeznamRadku.Count > 0 Then
            ' ReDim takes the upper bound, so Count - 1 gives one slot per row: 5 rows give bound
            ' 4, which means slots 0 to 4.
            ReDim oVykaz.Naklady(SeznamRadku.Count - 1)
            ' For Each supplies no index, so i tracks the target slot and is advanced at the end
            ' of each pass, keeping array order equal to list order.
            Dim i As Integer = 0

            For Each Radek As RadekSOznacenim In SeznamRadku
                oVykaz.Naklady(i) = New Inbox54.RadekType
                With oVykaz.Naklady(i)
                    .PolozkaCislo = New Inbox54.PolozkaVykazUcetniType
                    .PolozkaCislo.Value = Radek.Oznaceni
                    .ObdobiBezneCinnostHlavni = New Inbox54.FinancniCastkaType
                    ' Columns 1 to 4 of the same source row fill the four amount fields: current
                    ' period main and economic activity, then prior period main and economic
                    ' activity, in the order the field names give. The remaining arguments are
                    ' always 0 or empty strings.
                    .ObdobiBezneCinnostHlavni.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 1, 0, "", "", "")
                    .ObdobiBezneCinnostHospodarska = New Inbox54.FinancniCastkaType
                    .ObdobiBezneCinnostHospodarska.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 2, 0, "", "", "")
                    .ObdobiMinuleCinnostHlavni = New Inbox54.FinancniCastkaType
                    .ObdobiMinuleCinnostHlavni.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 3, 0, "", "", "")
                    .ObdobiMinuleCinnostHospodarska = New Inbox54.FinancniCastkaType
                    .ObdobiMinuleCinnostHospodarska.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 4, 0, "", "", "")
                End With
                i = i + 1
            Next
        End If

        'výnosy
        SeznamRadku = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.VYS_Vynosy, TypOrganizace, 0)
        ' Revenues follow exactly the same pattern as costs, with the same empty-group rule and
        ' the same four columns, written into the Vynosy array.
        If SeznamRadku.Count > 0 Then
            ReDim oVykaz.Vynosy(SeznamRadku.Count - 1)
            Dim i As Integer = 0

            For Each Radek As RadekSOznacenim In SeznamRadku
                oVykaz.Vynosy(i) = New Inbox54.RadekType
                With oVykaz.Vynosy(i)
                    .PolozkaCislo = New Inbox54.PolozkaVykazUcetniType
                    .PolozkaCislo.Value = Radek.Oznaceni
                    .ObdobiBezneCinnostHlavni = New Inbox54.FinancniCastkaType
                    .ObdobiBezneCinnostHlavni.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 1, 0, "", "", "")
                    .ObdobiBezneCinnostHospodarska = New Inbox54.FinancniCastkaType
                    .ObdobiBezneCinnostHospodarska.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 2, 0, "", "", "")
                    .ObdobiMinuleCinnostHlavni = New Inbox54.FinancniCastkaType
                    .ObdobiMinuleCinnostHlavni.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 3, 0, "", "", "")
                    .ObdobiMinuleCinnostHospodarska = New Inbox54.FinancniCastkaType
                    .ObdobiMinuleCinnostHospodarska.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 4, 0, "", "", "")
                End With
                i = i + 1
            Next
        End If

        'hospodareni
        SeznamRadku = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.VYS_Hospodareni, TypOrganizace, 0)
        ' Result rows again use columns 1 to 4 and are stored in VysledekHospodareni, which stays
        ' Nothing when the group is empty.
        If SeznamRadku.Count > 0 Then
            ReDim oVykaz.VysledekHospodareni(SeznamRadku.Count - 1)
            Dim i As Integer = 0

            For Each Radek As RadekSOznacenim In SeznamRadku
                oVykaz.VysledekHospodareni(i) = New Inbox54.RadekType
                With oVykaz.VysledekHospodareni(i)
                    .PolozkaCislo = New Inbox54.PolozkaVykazUcetniType
                    .PolozkaCislo.Value = Radek.Oznaceni
                    .ObdobiBezneCinnostHlavni = New Inbox54.FinancniCastkaType
                    .ObdobiBezneCinnostHlavni.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 1, 0, "", "", "")
                    .ObdobiBezneCinnostHospodarska = New Inbox54.FinancniCastkaType
                    .ObdobiBezneCinnostHospodarska.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 2, 0, "", "", "")
                    .ObdobiMinuleCinnostHlavni = New Inbox54.FinancniCastkaType
                    .ObdobiMinuleCinnostHlavni.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 3, 0, "", "", "")
                    .ObdobiMinuleCinnostHospodarska = New Inbox54.FinancniCastkaType
                    .ObdobiMinuleCinnostHospodarska.Value = Vykaz.DejHodnotuVykazu(0, Radek.Radek, 4, 0, "", "", "")
                End With
                i = i + 1
            Next
        End If
        'Vracím objekt
        Return oVykaz
    End Function
#End Region

#Region "PRI38"

    ''' <summary>
    ''' Builds the package 38 attachment from one statement. Parts A, B, D and E are built as
    ''' objects whose items come from Naplnit_Inbox38_ helpers, each given the statement and a
    ''' numeric code. The codes step by hundreds with the part order: A uses 101 to 106, B uses 201
    ''' to 203, and so on up to J at 1000. Parts C and F to J are set from a single helper call
    ''' each.
    ''' </summary>
    Private Function SestavitVykazPRI_Balicek38(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        Dim oVykaz As New Inbox38.UcetniZaverkaPriloha
        oVykaz.VykazHlavicka = New Inbox38.VykazUcetniHlavickaType
        NastavHlavickuVykazu_Ifc(oVykaz.VykazHlavicka, Vykaz, TypOrganizace)

        With oVykaz
            'A)
            .CastA = New Inbox38.UcetniZaverkaPrilohaCastA
            ' The With block takes the CastA reference once, so the item assignments still reach
            ' that object even though the check at the end may clear oVykaz.CastA.
            With .CastA
                .PolozkaA1 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 101)
                .PolozkaA2 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 102)
                .PolozkaA3 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 103)
                ' A4 is the only item in part A whose helper also receives the organisation type;
                ' the others receive only the statement and a code.
                .PolozkaA4 = Naplnit_Inbox38_PolozkaObdobiBezneMinuleRadekType(Vykaz, TypOrganizace, 104)
                .PolozkaA5 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 105)
                .PolozkaA6 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 106)

                ' If every item came back Nothing, part A is removed from the output entirely
                ' rather than sent empty. The non-short-circuit And evaluates all six tests, which
                ' costs nothing here because each is only a null check.
                If .PolozkaA1 Is Nothing And .PolozkaA2 Is Nothing And
                                     .PolozkaA3 Is Nothing And .PolozkaA4 Is Nothing And
                                     .PolozkaA5 Is Nothing And .PolozkaA6 Is Nothing Then oVykaz.CastA = Nothing
            End With

            'B)
            .CastB = New Inbox38.UcetniZaverkaPrilohaCastB
            With .CastB
                .PolozkaB1 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 201)
                .PolozkaB2 = Naplnit_Inbox38_PolozkaTextType(Vykaz, 202)
                ' B3 uses the value-plus-text helper, while B1 and B2 use the text-only one.
                .PolozkaB3 = Naplnit_Inbox38_PolozkaHodnotaTextType(Vykaz, 203)

                ' Part B is dropped under the same rule as A when all three items are Nothing.
                If .PolozkaB1 Is Nothing And .PolozkaB2 Is Nothing And .PolozkaB3 Is Nothing Then oVykaz.CastB = Nothing

            End With
            'C)
            .CastC = Naplnit_Inbox38_PolozkaObdobiBezneMinuleRadekType(Vykaz, TypOrganizace, 300)

            'D)
            .CastD = New Inbox38.UcetniZaverkaPrilohaCastD
            With .CastD
                .PolozkaD1 = Naplnit_Inbox38_PolozkaHodnotaTextType(Vykaz, 401)
                ' D2 to D6 share the D value helper, while D1 and D7 use the value-plus-text
                ' helper, so changing one helper affects several items of part D.
                .PolozkaD2 = Naplnit_Inbox38_PolozkaDHodnotaType(Vykaz, 402)
                .PolozkaD3 = Naplnit_Inbox38_PolozkaDHodnotaType(Vykaz, 403)
                .PolozkaD4 = Naplnit_Inbox38_PolozkaDHodnotaType(Vykaz, 404)
                .PolozkaD5 = Naplnit_Inbox38_PolozkaDHodnotaType(Vykaz, 405)
                .PolozkaD6 = Naplnit_Inbox38_PolozkaDHodnotaType(Vykaz, 406)
                .PolozkaD7 = Naplnit_Inbox38_PolozkaHodnotaTextType(Vykaz, 407)

                If .PolozkaD1 Is Nothing And .PolozkaD2 Is Nothing And .PolozkaD3 Is Nothing And
                   .PolozkaD4 Is Nothing And .PolozkaD5 Is Nothing And .PolozkaD6 Is Nothing And
                   .PolozkaD7 Is Nothing Then _
                   oVykaz.CastD = Nothing
            End With
            'E)
            .CastE = New Inbox38.UcetniZaverkaPrilohaCastE
            With .CastE
                .PolozkaE1 = Naplnit_Inbox38_PolozkaETypeRadek(Vykaz, 501)
                .PolozkaE2 = Naplnit_Inbox38_PolozkaETypeRadek(Vykaz, 502)
                .PolozkaE3 = Naplnit_Inbox38_PolozkaETypeRadek(Vykaz, 503)
                .PolozkaE4 = Naplnit_Inbox38_PolozkaETypeRadek(Vykaz, 504)

                ' Part E is removed under the same all-Nothing rule, which applies to its four
                ' codes 501 to 504.
                If .PolozkaE1 Is Nothing And .PolozkaE2 Is Nothing And .PolozkaE3 Is Nothing And .PolozkaE4 Is Nothing Then _
                    oVykaz.CastE = Nothing
            End With
            'F)
            .CastF = Naplnit_Inbox38_PolozkaFRadekType(Vykaz, TypOrganizace, 601, 607)
            'G)
            .CastG = Naplnit_Inbox38_UcetniZaverkaPrilohaRadek(Vykaz, TypOrganizace, 700)
            'H)
            .CastH = Naplnit_Inbox38_UcetniZaverkaPrilohaRadek1(Vykaz, TypOrganizace, 800)
            'I)
            .CastI = Naplnit_Inbox38_PolozkaObdobiBezneMinuleRadekType(Vykaz, TypOrganizace, 900)
            'J)
            .CastJ = Naplnit_Inbox38_PolozkaObdobiBezneMinuleRadekType(Vykaz, TypOrganizace, 1000)

        End With

        ' Parts C and F to J get no emptiness check here and keep whatever their helpers returned.
        ' Part F receives the code range 601 to 607 instead of a single code.
        Return oVykaz
    End Function
#End Region

#Region "PRI39"

    ''' <summary>
    ''' Builds the package 39 attachment. Parts A to J mirror the package 38 builder but use Inbox39
    ''' types and read only VykazPRI through the Naplnit_Inbox39_ helpers. VykazPAR and VykazGAR are
    ''' optional: when either is Nothing, its section is never assigned and keeps the default of the
    ''' new object.
    ''' </summary>
    Private Function SestavitVykazPRI_Balicek39(ByVal VykazPRI As UcetniVykaz, ByVal VykazPAR As UcetniVykaz,
                                                ByVal VykazGAR As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        Dim oVykaz As New Inbox39.UcetniZaverkaPriloha
        oVykaz.VykazHlavicka = New Inbox39.VykazUcetniHlavickaType
        ' The header is taken from VykazPRI alone; the partnership and guarantee statements add
        ' body sections but no header data.
        NastavHlavickuVykazu_Ifc(oVykaz.VykazHlavicka, VykazPRI, TypOrganizace)

        With oVykaz
            'A)
            .CastA = New Inbox39.UcetniZaverkaPrilohaCastA
            ' As in package 38, the With target is fixed when the block starts, so clearing
            ' oVykaz.CastA at its end does not disturb the item writes.
            With .CastA
                .PolozkaA1 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 101)
                .PolozkaA2 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 102)
                .PolozkaA3 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 103)
                .PolozkaA4 = Naplnit_Inbox39_PolozkaObdobiBezneMinuleRadekType(VykazPRI, TypOrganizace, 104)
                .PolozkaA5 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 105)
                .PolozkaA6 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 106)

                If .PolozkaA1 Is Nothing And .PolozkaA2 Is Nothing And
                                     .PolozkaA3 Is Nothing And .PolozkaA4 Is Nothing And
                                     .PolozkaA5 Is Nothing And .PolozkaA6 Is Nothing Then oVykaz.CastA = Nothing
            End With

            'B)
            .CastB = New Inbox39.UcetniZaverkaPrilohaCastB
            With .CastB
                .PolozkaB1 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 201)
                .PolozkaB2 = Naplnit_Inbox39_PolozkaTextType(VykazPRI, 202)
                .PolozkaB3 = Naplnit_Inbox39_PolozkaHodnotaTextType(VykazPRI, 203)

                If .PolozkaB1 Is Nothing And .PolozkaB2 Is Nothing And .PolozkaB3 Is Nothing Then oVykaz.CastB = Nothing

            End With
            'C)
            .CastC = Naplnit_Inbox39_PolozkaObdobiBezneMinuleRadekType(VykazPRI, TypOrganizace, 300)

            'D)
            .CastD = New Inbox39.UcetniZaverkaPrilohaCastD
            With .CastD
                .PolozkaD1 = Naplnit_Inbox39_PolozkaHodnotaTextType(VykazPRI, 401)
                .PolozkaD2 = Naplnit_Inbox39_PolozkaDHodnotaType(VykazPRI, 402)
                .PolozkaD3 = Naplnit_Inbox39_PolozkaDHodnotaType(VykazPRI, 403)
                .PolozkaD4 = Naplnit_Inbox39_PolozkaDHodnotaType(VykazPRI, 404)
                .PolozkaD5 = Naplnit_Inbox39_PolozkaDHodnotaType(VykazPRI, 405)
                .PolozkaD6 = Naplnit_Inbox39_PolozkaDHodnotaType(VykazPRI, 406)
                .PolozkaD7 = Naplnit_Inbox39_PolozkaHodnotaTextType(VykazPRI, 407)

                If .PolozkaD1 Is Nothing And .PolozkaD2 Is Nothing And .PolozkaD3 Is Nothing And
                   .PolozkaD4 Is Nothing And .PolozkaD5 Is Nothing And .PolozkaD6 Is Nothing And
                   .PolozkaD7 Is Nothing Then _
                   oVykaz.CastD = Nothing
            End With
            'E)
            .CastE = New Inbox39.UcetniZaverkaPrilohaCastE
            With .CastE
                .PolozkaE1 = Naplnit_Inbox39_PolozkaETypeRadek(VykazPRI, 501)
                .PolozkaE2 = Naplnit_Inbox39_PolozkaETypeRadek(VykazPRI, 502)
                .PolozkaE3 = Naplnit_Inbox39_PolozkaETypeRadek(VykazPRI, 503)
                .PolozkaE4 = Naplnit_Inbox39_PolozkaETypeRadek(VykazPRI, 504)

                If .PolozkaE1 Is Nothing And .PolozkaE2 Is Nothing And .PolozkaE3 Is Nothing And .PolozkaE4 Is Nothing Then _
                    oVykaz.CastE = Nothing
            End With
            'F)
            .CastF = Naplnit_Inbox39_PolozkaFRadekType(VykazPRI, TypOrganizace, 601, 607)
            'G)
            .CastG = Naplnit_Inbox39_UcetniZaverkaPrilohaRadek(VykazPRI, TypOrganizace, 700)
            'H)
            .CastH = Naplnit_Inbox39_UcetniZaverkaPrilohaRadek1(VykazPRI, TypOrganizace, 800)
            'I)
            .CastI = Naplnit_Inbox39_PolozkaObdobiBezneMinuleRadekType(VykazPRI, TypOrganizace, 900)
            'J)
            .CastJ = Naplnit_Inbox39_PolozkaObdobiBezneMinuleRadekType(VykazPRI, TypOrganizace, 1000)

            'K,Z)
            If Not VykazPAR Is Nothing Then
                ' Partnership projects are filled from VykazPAR alone; unlike the other parts,
                ' neither the organisation type nor a code is passed.
                .ProjektyPartnerstvi = Naplnit_Inbox39_Priloha_ProjektyPartnerstvi(VykazPAR)
            End If
            'L)
            If Not VykazGAR Is Nothing Then
                ' Guarantees likewise depend only on VykazGAR, so a null guarantee statement just
                ' leaves this section unset without affecting the other parts.
                .GarancePoskytnute = Naplnit_Inbox39_Priloha_GarancePoskytnute(VykazGAR)
            End If

        End With

        ' The caller gets an Object and has to cast it to Inbox39.UcetniZaverkaPriloha to reach
        ' the parts.
        Return oVykaz
    End Function

#End Region

End Class
