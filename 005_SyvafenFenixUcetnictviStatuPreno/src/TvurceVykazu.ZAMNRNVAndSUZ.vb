' Builds report objects for three CSUIS packages (39, 40 and 56) from an accounting statement held
' in UcetniVykaz. Each builder first creates the package's report object and fills its header
' through NastavHlavickuVykazu_Ifc. It then copies values into the report, either as table cells
' looked up by row and column or as attachment entries looked up by group and index. The package
' 40 builder also loads stored documents through one FileStore and converts them with
' VykazSUZ_Balicek40_NaplnPrilohu, returning Nothing as soon as a conversion reports failure.
' Every builder returns its result typed as Object.
Imports Syvafen.Fenix.File2Db
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base
Imports Syvafen.Fenix.SpolecneKlient

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu


#Region " Výkazy pro balíček 39 "

    ''' <summary>
    ''' Fills the header first, then maps each report property to a fixed statement row. The first
    ''' four blocks run in steps of 5 from 10, 40, 70 and 100, with five rows each. The last block
    ''' has only three rows, 130, 140 and 150, and they step by 10.
    ''' </summary>
    Private Function SestavitVykazZAM_Balicek39(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object 'Csuis.Inbox39.VykazZAM104

        Dim vys As New Csuis.Inbox39.VykazZAM104()

        vys.VykazHlavicka = New Csuis.Inbox39.VykazHlavickaType
        NastavHlavickuVykazu_Ifc(vys.VykazHlavicka, Vykaz, TypOrganizace)

        vys.OrganStatniSpravyUstredni = NastavRadekZamestnanosti_Balicek39(Vykaz, 10, TypOrganizace)
        vys.OrganStatniSpravyUstredniZamestnanciPomerPracovni = NastavRadekZamestnanosti_Balicek39(Vykaz, 15, TypOrganizace)
        vys.OrganStatniSpravyUstredniPrislusniciVojaci = NastavRadekZamestnanosti_Balicek39(Vykaz, 20, TypOrganizace)
        vys.OrganStatniSpravyUstredniUredniciStatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 25, TypOrganizace)
        vys.OrganStatniSpravyUstredniOdmenovaniOdvozene = NastavRadekZamestnanosti_Balicek39(Vykaz, 30, TypOrganizace)

        vys.OSSJednotliveStatniSprava = NastavRadekZamestnanosti_Balicek39(Vykaz, 40, TypOrganizace)
        vys.OSSJednotliveStatniSpravaZamestnanciPomerPracovni = NastavRadekZamestnanosti_Balicek39(Vykaz, 45, TypOrganizace)
        vys.OSSJednotliveStatniSpravaPrislusniciVojaci = NastavRadekZamestnanosti_Balicek39(Vykaz, 50, TypOrganizace)
        vys.OSSJednotliveStatniSpravaUredniciStatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 55, TypOrganizace)
        vys.OSSJednotliveStatniSpravaOdmenovaniOdvozene = NastavRadekZamestnanosti_Balicek39(Vykaz, 60, TypOrganizace)

        vys.SOBCPO = NastavRadekZamestnanosti_Balicek39(Vykaz, 70, TypOrganizace)
        vys.SOBCPOZamestnanciPomerPracovni = NastavRadekZamestnanosti_Balicek39(Vykaz, 75, TypOrganizace)
        vys.SOBCPOPrislusniciVojaci = NastavRadekZamestnanosti_Balicek39(Vykaz, 80, TypOrganizace)
        vys.SOBCPOUredniciStatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 85, TypOrganizace)
        vys.SOBCPOOdmenovaniOdvozene = NastavRadekZamestnanosti_Balicek39(Vykaz, 90, TypOrganizace)

        vys.OSSOstatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 100, TypOrganizace)
        vys.OSSOstatniZamestnanciPomerPracovni = NastavRadekZamestnanosti_Balicek39(Vykaz, 105, TypOrganizace)
        vys.OSSOstatniPrislusniciVojaci = NastavRadekZamestnanosti_Balicek39(Vykaz, 110, TypOrganizace)
        vys.OSSOstatniUredniciStatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 115, TypOrganizace)
        vys.OSSOstatniOdmenovaniOdvozene = NastavRadekZamestnanosti_Balicek39(Vykaz, 120, TypOrganizace)

        vys.OrganizacePrispevkoveStatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 130, TypOrganizace)
        vys.OrganizacePrispevkoveStatniPomerPracovni = NastavRadekZamestnanosti_Balicek39(Vykaz, 140, TypOrganizace)
        vys.OrganizacePrispevkoveStatniUredniciStatni = NastavRadekZamestnanosti_Balicek39(Vykaz, 150, TypOrganizace)

        Return vys

    End Function

    ''' <summary>
    ''' Copies columns 2 through 14 of one row, each read with first argument 0. For example, Radek
    ''' 45 reads cells (0,45,2) to (0,45,14). The values go in as DejHodnotuVykazuBezDoplnku returns
    ''' them, with no conversion here.
    ''' </summary>
    Private Function NastavRadekZamestnanosti_Balicek39(Vykaz As UcetniVykaz, ByVal Radek As Short, ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Csuis.Inbox39.VykazRadekType
        Return New Csuis.Inbox39.VykazRadekType() With {
            .PocetZamestnancuRozpocetSchvaleny = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 2),
            .PocetZamestnancuRozpocetSchvalenyEUFM = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 3),
            .PocetZamestnancuRozpocetPoZmenachPrumer = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 4),
            .PocetZamestnancuRozpocetPoZmenachEUFM = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 5),
            .PocetZamestnancuSkutecnostPrumer = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 6),
            .PocetZamestnancuSkutecnostLimitRegulaceEUFM = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 7),
            .PocetZamestnancuSkutecnostLimitRegulaceOstatni = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 8),
            .PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFM = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 9),
            .PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatni = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 10),
            .PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFM = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 11),
            .PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatni = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 12),
            .PocetZamestancuSkutecnostUvazkyPocet = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 13),
            .PocetZamestancuSkutecnostUvazkyPocetEUFM = Vykaz.DejHodnotuVykazuBezDoplnku(0, Radek, 14)}

    End Function


#End Region

#Region " Výkazy pro balíček 56 "

    Private Function SestavitVykazNRNV_Balicek56(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object 'Csuis.Inbox56.VykazFinSPORIS

        Dim vys As New Csuis.Inbox56.VykazFinSPORIS()

        vys.VykazHlavicka = New Csuis.Inbox56.VykazHlavickaType()
        NastavHlavickuVykazu_Ifc(vys.VykazHlavicka, Vykaz, TypOrganizace)

        'Projdu CastI 
        Dim limit As Integer = 73
        ' A VB array declaration gives the upper bound, so pole(73) has 74 elements, indices 0 to
        ' 73.
        Dim pole(limit) As Csuis.Inbox56.VykazFinSPORISVykazRadek
        For i As Integer = 0 To limit
            pole(i) = New Csuis.Inbox56.VykazFinSPORISVykazRadek()
            With pole(i)
                ' The item number is the row number as text: i = 0 gives "1" and i = 73 gives
                ' "74".
                .PolozkaCislo = New Csuis.Inbox56.PolozkaFinType() With {.Value = (i + 1).ToString}
                ' Columns 1 to 5 of the same row feed the five amount properties in order.
                .RozpocetSkutecnost = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 1, (1))}
                .RozpocetSchvaleny = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 1, (2))}
                .RozpocetNavrh = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 1, (3))}
                .RozpocetNavrhVyhledRokN1 = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 1, (4))}
                .RozpocetNavrhVyhledRokN2 = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 1, (5))}
            End With
        Next

        vys.CastI = pole

        'Projdu CastII
        Dim limitCastII As Integer = 30
        Dim poleCastII(limitCastII) As Csuis.Inbox56.VykazFinSPORISVykazRadek1
        For i As Integer = 0 To limitCastII
            poleCastII(i) = New Csuis.Inbox56.VykazFinSPORISVykazRadek1()
            With poleCastII(i)
                .PolozkaCislo = New Csuis.Inbox56.PolozkaFinType() With {.Value = (i + 75).ToString}
                .RozpocetSkutecnost = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 75, (1))}
                .RozpocetSchvaleny = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 75, (2))}
                .RozpocetNavrh = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 75, (3))}
                .RozpocetNavrhVyhledRokN1 = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 75, (4))}
                .RozpocetNavrhVyhledRokN2 = New Csuis.Inbox56.FinancniCastkaType() With {.Value = Vykaz.DejHodnotuVykazuBezDoplnku(0, i + 75, (5))}
            End With
        Next

        vys.CastII = poleCastII

        Return vys

    End Function


#End Region

#Region " Výkazy pro balíček 40 "

    Private Function SestavitVykazSUZ_Balicek40(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object 'Csuis.Inbox40.SchvalovaniUZ
        ' prilSoub is passed to each VykazSUZ_Balicek40_NaplnPrilohu call below and read right
        ' after it, so what gets stored depends on the latest call.
        Dim vys As New Csuis.Inbox40.SchvalovaniUZ()
        Dim prilSoub As Csuis.Inbox40.PrilohaSouborType = Nothing

        vys.VykazHlavicka = New Csuis.Inbox40.VykazUcetniHlavickaType()
        NastavHlavickuVykazu_Ifc(vys.VykazHlavicka, Vykaz, TypOrganizace)

        ' Hodnota holds the code text for each Select Case below and is reused for the decision
        ' and approver codes.
        Dim Hodnota As String = ""

        'datum vykaz
        CType(vys.VykazHlavicka, Csuis.Inbox40.VykazHlavickaType).DatumVykaz.Value = Vykaz.DejPrilohuVykazu(100, 0).OznaceniUkazatele

        'vykaz
        vys.Vykaz = New Csuis.Inbox40.SchvalovaniUZVykaz
        With vys.Vykaz

            'ZaverkaUcetniMimoradna
            .ZaverkaUcetniMimoradna = New Csuis.Inbox40.ZaverkaUcetniMimoradnaType()
            ' IIf yields True only when the text is exactly "1". Any other text, empty included,
            ' gives False.
            .ZaverkaUcetniMimoradna.Value = IIf(Vykaz.DejPrilohuVykazu(100, 1).OznaceniUkazatele = "1", True, False)

            'RozhodnutiDatum
            .RozhodnutiDatum = New Csuis.Inbox40.DatumType
            ' The decision date is copied as text from attachment group 100, index 2, without
            ' parsing.
            .RozhodnutiDatum.Value = Vykaz.DejPrilohuVykazu(100, 2).OznaceniUkazatele

            'RozhodnutiKod
            Hodnota = Vykaz.DejPrilohuVykazu(100, 3).OznaceniUkazatele
            .Rozhodnuti = New Csuis.Inbox40.RozhodnutiType
            ' Codes "0" to "3" map to the decision names. Any other code, an empty one included,
            ' leaves Rozhodnuti as Nothing instead of an object without a value.
            Select Case Hodnota
                Case "0"
                    .Rozhodnuti.Value = "Schvaleno"
                Case "1"
                    .Rozhodnuti.Value = "NeschvalenoVecneDuvody"
                Case "2"
                    .Rozhodnuti.Value = "NeschvalenoFormalniDuvody"
                Case "3"
                    .Rozhodnuti.Value = "NeschvalenoUplynutiCasu"
                Case Else
                    .Rozhodnuti = Nothing
            End Select

            'schvalovatel 
            Hodnota = Vykaz.DejPrilohuVykazu(200, 0).OznaceniUkazatele
            .Schvalovatel = New Csuis.Inbox40.SchvalovaniUZVykazSchvalovatel
            ' Jmeno starts as an empty array, so it is non-null even when group 200 lists no
            ' names.
            .Schvalovatel.Jmeno = {}
            .Schvalovatel.SchvalovatelOrgan = New Csuis.Inbox40.SchvalovatelOrganType
            ' Codes "0" to "6" select the approving body. Any other code sets SchvalovatelOrgan
            ' back to Nothing.
            Select Case Hodnota
                Case "0"
                    .Schvalovatel.SchvalovatelOrgan.Value = "PovereneOsoby"
                Case "1"
                    .Schvalovatel.SchvalovatelOrgan.Value = "ZrizovatelSPO"
                Case "2"
                    .Schvalovatel.SchvalovatelOrgan.Value = "ZastupitelstvoObce"
                Case "3"
                    .Schvalovatel.SchvalovatelOrgan.Value = "RadaObce"
                Case "4"
                    .Schvalovatel.SchvalovatelOrgan.Value = "OrganDSO"
                Case "5"
                    .Schvalovatel.SchvalovatelOrgan.Value = "ZastupitelstvoKraje"
                Case "6"
                    .Schvalovatel.SchvalovatelOrgan.Value = "RadaKraje"
                Case Else
                    .Schvalovatel.SchvalovatelOrgan = Nothing
            End Select

            'jméno schvalovatele
            Dim poleTextu As List(Of String) = Vykaz.DejSeznamOznaceniUkazatelePrilohy(200, True)
            ' The array is resized only when names exist. Three names give indices 0 to 2, each
            ' wrapped in its own SchvalovatelJmenoType.
            If poleTextu.Count > 0 Then
                ReDim .Schvalovatel.Jmeno(poleTextu.Count - 1)
                For i As Integer = 0 To poleTextu.Count - 1
                    .Schvalovatel.Jmeno(i) = New Csuis.Inbox40.SchvalovatelJmenoType()
                    .Schvalovatel.Jmeno(i).Value = poleTextu(i)
                Next
            End If

            'NeschvaleniZapis
            Dim FileStore As New FileStore(ConnectionKeeper.ConnString, My.Application.Info.ProductName, PrihlasenaOsobaUSP.UzivatelFx.Login)

            ' FileStore is built from the connection string, the application product name and the
            ' logged-in user's login. Every Document loaded below shares it.
            Dim DocCislo As Int32
            Dim DocSouvisejici As Document


            ' Val reads leading digits and converts the Double to Int32: "12abc" gives 12, and
            ' text that does not start with a number gives 0.
            DocCislo = Val(Vykaz.DejPrilohuVykazu(300, 1).OznaceniUkazatele)
            DocSouvisejici = New Document(DocCislo, FileStore)

            ' Loads the document named in group 300, index 1, and converts it into prilSoub.
            Dim jeOK As Boolean = VykazSUZ_Balicek40_NaplnPrilohu(DocSouvisejici, prilSoub)
            If jeOK = False Then
                ' Assigning Nothing to the function name and then leaving makes the whole report
                ' Nothing. Any partly filled parts are discarded.
                SestavitVykazSUZ_Balicek40 = Nothing
                Exit Function
            Else
                .NeschvaleniZapis = prilSoub

                'zaverka
                .ZaznamyUcetni = New Csuis.Inbox40.SchvalovaniUZVykazZaznamyUcetni
                .ZaznamyUcetni.Identifikace = New Csuis.Inbox40.TextType()
                ' Starts as an empty array so ZaznamUcetni stays non-null when group 400 lists no
                ' documents.
                .ZaznamyUcetni.ZaznamUcetni = {}

                ' The identification uses TextPrilohy of group 400, index 0, not OznaceniUkazatele
                ' as the other lookups do.
                .ZaznamyUcetni.Identifikace.Value = Vykaz.DejPrilohuVykazu(400, 0).TextPrilohy

                ' Each entry is a document number text. Each one is parsed with Val and loaded
                ' through the same FileStore.
                Dim poleZaverky As List(Of String) = Vykaz.DejSeznamOznaceniUkazatelePrilohy(400, True)
                If poleZaverky.Count > 0 Then
                    ' The array gets one slot per listed document, for example indices 0 to 1 for
                    ' two numbers.
                    ReDim .ZaznamyUcetni.ZaznamUcetni(poleZaverky.Count - 1)
                    For i As Integer = 0 To poleZaverky.Count - 1

                        DocCislo = Val(poleZaverky(i))
                        DocSouvisejici = New Document(DocCislo, FileStore)

                        jeOK = VykazSUZ_Balicek40_NaplnPrilohu(DocSouvisejici, prilSoub)

                        ' One failed conversion makes the whole report Nothing, even if earlier
                        ' entries already succeeded.
                        If jeOK = False Then
                            SestavitVykazSUZ_Balicek40 = Nothing
                            Exit Function
                        Else
                            ' A successful call that leaves prilSoub as Nothing still fills the
                            ' slot with an empty PrilohaSouborType, so the array holds no Nothing
                            ' entries.
                            If prilSoub Is Nothing Then
                                .ZaznamyUcetni.ZaznamUcetni(i) = New Csuis.Inbox40.PrilohaSouborType()
                            Else
                                .ZaznamyUcetni.ZaznamUcetni(i) = prilSoub
                            End If

                        End If
                    Next i
                End If

                'JednotkaUcetniVyjadreni
                .JednotkaUcetniVyjadreni = New Csuis.Inbox40.SchvalovaniUZVykazJednotkaUcetniVyjadreni()
                .JednotkaUcetniVyjadreni.Popis = New Csuis.Inbox40.TextType()

                ' The statement text comes from TextPrilohy of group 500, index 0.
                .JednotkaUcetniVyjadreni.Popis.Value = Vykaz.DejPrilohuVykazu(500, 0).TextPrilohy

                'ucetni

                DocCislo = Val(Vykaz.DejPrilohuVykazu(500, 1).OznaceniUkazatele)
                ' The accountant's document number is read from group 500, index 1, and follows
                ' the same Val parsing as the earlier numbers.
                DocSouvisejici = New Document(DocCislo, FileStore)

                jeOK = VykazSUZ_Balicek40_NaplnPrilohu(DocSouvisejici, prilSoub)

                ' This is the last conversion. Its failure also discards the report.
                If jeOK = False Then
                    SestavitVykazSUZ_Balicek40 = Nothing
                    Exit Function
                Else
                    ' Unlike the array entries, prilSoub is assigned here as is, so Dokument can
                    ' end up Nothing.
                    .JednotkaUcetniVyjadreni.Dokument = prilSoub
                End If

            End If

        End With

        ' This is reached only when all three conversion steps reported success.
        Return vys
    End Function


#End Region

End Class
