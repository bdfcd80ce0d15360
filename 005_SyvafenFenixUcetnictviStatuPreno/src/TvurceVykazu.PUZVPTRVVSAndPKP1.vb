' Builds four report objects from one UcetniVykaz: a loan overview, provided transfers,
' explanations of actual amounts, and part one of the PKP consolidation report. Each builder first
' fills its header through a shared helper. It then asks DejRadkyProCast for the row numbers of a
' section and fills one typed row per number. Text columns are read through DejJinouHodnotuVykazu
' and amounts through DejHodnotuVykazu. SestavitVykazPKP1 works differently: it walks a flat list
' of indicators and merges those that share a code and item pair into one row, and every builder
' returns its result typed as Object.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

''' <summary> Třída obsahující pomocné algoritmy pro vytváření výkazů pro státní závěrečný účet v2014 </summary>
Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

    ''' <summary>
    ''' Makes one Radek entry per row number of section 0. Columns 1 and 2 give the partner, 3 to 5
    ''' and 10 to 13 are text, and 6 to 9 are amounts. Text reads pass " " as the fallback arguments
    ''' and amount reads pass "".
    ''' </summary>
    Private Function SestavitVykazPUZV_Balicek52(ByVal Vykaz As UcetniVykaz,
                                                 ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        ' Scratch holder that is reused for every text column in turn, not only for the item
        ' number.
        Dim rdkPolCislo As String = ""
        Dim rdkRadica As Integer
        Dim rdkNazev, rdkIC As String
        Dim rdk As Integer
        Dim rdky As List(Of Integer)

        '//Cast I
        Dim vykPUZ As New Inbox52.VykazPrehledUveru
        vykPUZ.VykazHlavicka = New Inbox52.VykazUcetStatniZaverecnyHlavickaType
        ' The header is filled before any rows are added. The same header helper also serves the
        ' PTR and VVS builders below.
        NastavUcetStatniZaverecnyHlavickaVykazu_Ifc(vykPUZ.VykazHlavicka, Vykaz, TypOrganizace)

        ' Returns report row numbers, not positions. With rows {3, 7}, Radek(0) is read from row 3
        ' and Radek(1) from row 7, so rdk indexes the output and rdkRadica the report.
        rdky = Vykaz.DejRadkyProCast(0, "", 0, 0)
        ' When section 0 has no rows, Radek stays Nothing. The VVS builder instead forces a
        ' one-element array.
        If rdky.Count > 0 Then
            ReDim vykPUZ.Radek(0 To rdky.Count - 1)
            For rdk = 0 To rdky.Count - 1
                vykPUZ.Radek(rdk) = New Inbox52.Cast1RadekType2

                rdkRadica = rdky.Item(rdk)

                rdkNazev = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 1, 0, " ", " ")
                rdkIC = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 2, 0, " ", " ")

                ' The partner identity is built from two text columns: the name in column 1 and
                ' the identifier in column 2.
                vykPUZ.Radek(rdk).Partner = DejPartnerSubjektOsobaIdentifikace_Inbox52(rdkNazev, rdkIC)

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 3, 0, " ", " ")
                vykPUZ.Radek(rdk).UverZapujckaNFV = New Inbox52.UverZapujckaNFVVycetType
                vykPUZ.Radek(rdk).UverZapujckaNFV.Value = rdkPolCislo

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 4, 0, " ", " ")
                vykPUZ.Radek(rdk).UcelPopis = New Inbox52.PopisTextType1
                vykPUZ.Radek(rdk).UcelPopis.Value = rdkPolCislo

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 5, 0, " ", " ")
                vykPUZ.Radek(rdk).MenaKod = New Inbox52.MenaKodVycetType
                vykPUZ.Radek(rdk).MenaKod.Value = rdkPolCislo

                vykPUZ.Radek(rdk).UverZapujckaHodnota = New Inbox52.FinancniCastkaType
                ' Columns 6 to 9 are read as amounts through DejHodnotuVykazu, unlike the
                ' surrounding text columns.
                vykPUZ.Radek(rdk).UverZapujckaHodnota.Value = Vykaz.DejHodnotuVykazu(0, rdkRadica, 6, 0, "", "", "")
                vykPUZ.Radek(rdk).UverZapujckaCerpaniHodnota = New Inbox52.FinancniCastkaType
                vykPUZ.Radek(rdk).UverZapujckaCerpaniHodnota.Value = Vykaz.DejHodnotuVykazu(0, rdkRadica, 7, 0, "", "", "")
                vykPUZ.Radek(rdk).UverZapujckaJistinaSplacena = New Inbox52.FinancniCastkaType
                vykPUZ.Radek(rdk).UverZapujckaJistinaSplacena.Value = Vykaz.DejHodnotuVykazu(0, rdkRadica, 8, 0, "", "", "")
                vykPUZ.Radek(rdk).UverZapujckaUrokyZaplacene = New Inbox52.FinancniCastkaType
                vykPUZ.Radek(rdk).UverZapujckaUrokyZaplacene.Value = Vykaz.DejHodnotuVykazu(0, rdkRadica, 9, 0, "", "", "")

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 10, 0, " ", " ")
                vykPUZ.Radek(rdk).UrokSazba = New Inbox52.UrokSazbaType
                vykPUZ.Radek(rdk).UrokSazba.Value = rdkPolCislo

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 11, 0, " ", " ")
                vykPUZ.Radek(rdk).SmlouvaDatum = New Inbox52.DatumType
                ' The DatumType object is always created, but Value is set only when the text
                ' passes IsDate. Text that does not parse under the current culture leaves the
                ' default date.
                If (IsDate(rdkPolCislo)) Then vykPUZ.Radek(rdk).SmlouvaDatum.Value = CDate(rdkPolCislo)

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 12, 0, " ", " ")
                vykPUZ.Radek(rdk).SplatnostDatum = New Inbox52.DatumType
                If (IsDate(rdkPolCislo)) Then vykPUZ.Radek(rdk).SplatnostDatum.Value = CDate(rdkPolCislo)

                rdkPolCislo = Vykaz.DejJinouHodnotuVykazu(0, rdkRadica, 13, 0, " ", " ")
                vykPUZ.Radek(rdk).RuceniZpusob = New Inbox52.RuceniZpusobVycetType
                vykPUZ.Radek(rdk).RuceniZpusob.Value = rdkPolCislo
            Next rdk
        End If
        Return vykPUZ
    End Function

    ''' <summary>
    ''' Fills four sections with the same three-column layout: title in column 1, approved amount in
    ''' 2, actual amount in 3. The hundreds digit picks the group: 1xx is TransferyNeinvesticni and
    ''' 2xx is TransferyInvesticni. The last digit picks the array: 1 is Obec and 2 is
    ''' DobrovolnySvazekObci.
    ''' </summary>
    Private Function SestavitVykazPTR_Balicek50(ByVal Vykaz As UcetniVykaz,
                                                ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        ' One section number and one row variable are reused across all four blocks. Each block
        ' resets cast before it fetches rows.
        Dim cast As Int16 = 0
        Dim rdkHledej As Integer = 0
        Dim rdky As List(Of Integer)

        Dim vykPTR As New Inbox50.VykazTransferyPoskytnute
        vykPTR.VykazHlavicka = New Inbox50.VykazUcetStatniZaverecnyHlavickaType
        NastavUcetStatniZaverecnyHlavickaVykazu_Ifc(vykPTR.VykazHlavicka, Vykaz, TypOrganizace)

        '//Cast Transfery neinvesticni
        vykPTR.TransferyNeinvesticni = New Inbox50.VykazTransferyPoskytnuteTransferyNeinvesticni

        ' Section 101 feeds the Obec array of the non-investment group. If it has no rows, the
        ' array stays Nothing while its parent object still exists.
        cast = 101
        rdky = Vykaz.DejRadkyProCast(cast, "", 0, 0)
        If rdky.Count > 0 Then
            ReDim vykPTR.TransferyNeinvesticni.Obec(0 To rdky.Count - 1)
            For rdk As Integer = 0 To rdky.Count - 1
                ' rdk is the position in the output array, while rdkHledej is the report row
                ' number passed to every column read.
                rdkHledej = rdky.Item(rdk)
                vykPTR.TransferyNeinvesticni.Obec(rdk) = New Inbox50.RadekType2

                '// Nazev transferu
                vykPTR.TransferyNeinvesticni.Obec(rdk).TitulDotacni = New Inbox50.PopisTextType
                vykPTR.TransferyNeinvesticni.Obec(rdk).TitulDotacni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 1, 0, " ", " ")

                '// Schvalena castka
                vykPTR.TransferyNeinvesticni.Obec(rdk).TransferySchvaleneHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyNeinvesticni.Obec(rdk).TransferySchvaleneHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 2, 0, "", "", "")

                '// Skutecnost
                vykPTR.TransferyNeinvesticni.Obec(rdk).TransferySkutecnostHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyNeinvesticni.Obec(rdk).TransferySkutecnostHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 3, 0, "", "", "")
            Next
        End If

        ' Section 102 fills DobrovolnySvazekObci in the same non-investment container, using the
        ' same three-column mapping.
        cast = 102
        rdky = Vykaz.DejRadkyProCast(cast, "", 0, 0)
        If rdky.Count > 0 Then
            ReDim vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(0 To rdky.Count - 1)
            For rdk As Integer = 0 To rdky.Count - 1
                rdkHledej = rdky.Item(rdk)
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk) = New Inbox50.RadekType2

                '// Nazev transferu
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk).TitulDotacni = New Inbox50.PopisTextType
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk).TitulDotacni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 1, 0, " ", " ")

                '// Schvalena castka
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk).TransferySchvaleneHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk).TransferySchvaleneHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 2, 0, "", "", "")

                '// Skutecnost
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk).TransferySkutecnostHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyNeinvesticni.DobrovolnySvazekObci(rdk).TransferySkutecnostHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 3, 0, "", "", "")
            Next
        End If

        '//Cast Transfery investicni
        vykPTR.TransferyInvesticni = New Inbox50.VykazTransferyPoskytnuteTransferyInvesticni

        ' Section 201 starts the investment group, which is created just above whether or not any
        ' of its sections has rows.
        cast = 201
        rdky = Vykaz.DejRadkyProCast(cast, "", 0, 0)
        If rdky.Count > 0 Then
            ReDim vykPTR.TransferyInvesticni.Obec(0 To rdky.Count - 1)
            For rdk As Integer = 0 To rdky.Count - 1
                rdkHledej = rdky.Item(rdk)
                vykPTR.TransferyInvesticni.Obec(rdk) = New Inbox50.RadekType2

                '// Nazev transferu
                vykPTR.TransferyInvesticni.Obec(rdk).TitulDotacni = New Inbox50.PopisTextType
                vykPTR.TransferyInvesticni.Obec(rdk).TitulDotacni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 1, 0, " ", " ")

                '// Schvalena castka
                vykPTR.TransferyInvesticni.Obec(rdk).TransferySchvaleneHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyInvesticni.Obec(rdk).TransferySchvaleneHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 2, 0, "", "", "")

                '// Skutecnost
                vykPTR.TransferyInvesticni.Obec(rdk).TransferySkutecnostHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyInvesticni.Obec(rdk).TransferySkutecnostHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 3, 0, "", "", "")
            Next
        End If

        ' Section 202 is the last transfer section, and the object is returned right after it.
        cast = 202
        rdky = Vykaz.DejRadkyProCast(cast, "", 0, 0)
        If rdky.Count > 0 Then
            ReDim vykPTR.TransferyInvesticni.DobrovolnySvazekObci(0 To rdky.Count - 1)
            For rdk As Integer = 0 To rdky.Count - 1
                rdkHledej = rdky.Item(rdk)
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk) = New Inbox50.RadekType2

                '// Nazev transferu
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk).TitulDotacni = New Inbox50.PopisTextType
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk).TitulDotacni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 1, 0, " ", " ")

                '// Schvalena castka
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk).TransferySchvaleneHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk).TransferySchvaleneHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 2, 0, "", "", "")

                '// Skutecnost
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk).TransferySkutecnostHodnota = New Inbox50.FinancniCastkaType
                vykPTR.TransferyInvesticni.DobrovolnySvazekObci(rdk).TransferySkutecnostHodnota.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 3, 0, "", "", "")
            Next
        End If

        Return vykPTR
    End Function

    ''' <summary>
    ''' Sections 100 and 200 share one row layout: budget item in column 1, explained amount in 2,
    ''' explanation text in 3. Section 300 is not read as rows but as a single attachment text.
    ''' </summary>
    Private Function SestavitVykazVVS_Balicek50(ByVal Vykaz As UcetniVykaz,
                                                ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        Dim cast As Int16 = 0
        Dim rdkHledej As Integer = 0
        Dim rdky As List(Of Integer)

        Dim vykVVS As New Inbox50.VykazVysvetleniSkutecnosti
        vykVVS.VykazHlavicka = New Inbox50.VykazUcetStatniZaverecnyHlavickaType
        NastavUcetStatniZaverecnyHlavickaVykazu_Ifc(vykVVS.VykazHlavicka, Vykaz, TypOrganizace)

        '//Cast I
        cast = 100
        rdky = Vykaz.DejRadkyProCast(cast, "", 0, 0)
        If rdky.Count > 0 Then
            ' The array is sized exactly to the row count, and rdky_idx is the output position.
            ' rdkHledej carries the report row number.
            ReDim vykVVS.CastI(0 To rdky.Count - 1)
            For rdky_idx As Integer = 0 To rdky.Count - 1
                rdkHledej = rdky.Item(rdky_idx)
                vykVVS.CastI(rdky_idx) = New Inbox50.RadekType3

                '1 PoloskaPodSeskupeni
                vykVVS.CastI(rdky_idx).PolozkaPodseskupeni = New Inbox50.SkladbaRozpoctovaPodseskupeniType
                vykVVS.CastI(rdky_idx).PolozkaPodseskupeni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 1, 0, " ", " ")
                '2 CastkaVysvetlovana
                vykVVS.CastI(rdky_idx).CastkaVysvetlovana = New Inbox50.FinancniCastkaType
                vykVVS.CastI(rdky_idx).CastkaVysvetlovana.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 2, 0, "", "", "")
                '3 Vysvetleni
                vykVVS.CastI(rdky_idx).Vysvetleni = New Inbox50.PopisTextType1
                vykVVS.CastI(rdky_idx).Vysvetleni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 3, 0, " ", " ")
            Next
        Else
            ' An empty section still produces a one-element array whose only element is Nothing,
            ' so CastI is never Nothing.
            ReDim vykVVS.CastI(0 To 0)
        End If

        '//Cast II
        cast = 200
        rdky = Vykaz.DejRadkyProCast(cast, "", 0, 0)
        If rdky.Count > 0 Then
            ReDim vykVVS.CastII(0 To rdky.Count - 1)
            For rdky_idx As Integer = 0 To rdky.Count - 1
                rdkHledej = rdky.Item(rdky_idx)
                vykVVS.CastII(rdky_idx) = New Inbox50.RadekType3

                '1 PoloskaPodSeskupeni
                vykVVS.CastII(rdky_idx).PolozkaPodseskupeni = New Inbox50.SkladbaRozpoctovaPodseskupeniType
                vykVVS.CastII(rdky_idx).PolozkaPodseskupeni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 1, 0, " ", " ")
                '2 CastkaVysvetlovana
                vykVVS.CastII(rdky_idx).CastkaVysvetlovana = New Inbox50.FinancniCastkaType
                vykVVS.CastII(rdky_idx).CastkaVysvetlovana.Value = Vykaz.DejHodnotuVykazu(cast, rdkHledej, 2, 0, "", "", "")
                '3 Vysvetleni
                vykVVS.CastII(rdky_idx).Vysvetleni = New Inbox50.PopisTextType1
                vykVVS.CastII(rdky_idx).Vysvetleni.Value = Vykaz.DejJinouHodnotuVykazu(cast, rdkHledej, 3, 0, " ", " ")
            Next
        Else
            ' Section II follows the same empty-section rule, giving a one-element array with a
            ' Nothing element.
            ReDim vykVVS.CastII(0 To 0)
        End If

        '//Cast III
        Dim pri As PrilohaVykazu
        cast = 300
        ' CastIII is always created, even when no comment text follows.
        vykVVS.CastIII = New Inbox50.CastIIIType

        ' The attachment of section 300 under key "0" supplies the free-text comment for part III.
        pri = Vykaz.DejPrilohuVykazu(cast, "0")
        ' Komentar is set only for text that is not empty or whitespace; otherwise it stays
        ' Nothing.
        If (Not String.IsNullOrWhiteSpace(pri.TextPrilohy)) Then
            vykVVS.CastIII.Komentar = New Inbox50.PopisTextType1() With {.Value = pri.TextPrilohy}
        End If

        Return vykVVS
    End Function

    ''' <summary> Funkce na sestavení PKP na vnitřní struktuře </summary>
    Private Function SestavitVykazPKP1(ByVal Vykaz As UcetniVykaz,
                                        ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object
        ' Reads two scalar values from section 101, then turns the indicators of section 102 into
        ' Cast1 rows keyed by the code and item number in each indicator's row text. Columns 1 to
        ' 4 of the same key land in the same row.
        Dim pkp As New Inbox52.VykazPKPCast1
        Dim textRadku As String = ""

        pkp.VykazHlavicka = New Inbox52.VykazKonsolidacniHlavickaType
        ' This report uses the consolidation header type and its own helper, not the one the other
        ' three builders use.
        NastavHlavickuVykazu_Ifc(pkp.VykazHlavicka, Vykaz, TypOrganizace)

        pkp.ZaverkaUcetniKonsolidovana = New Inbox52.IndikatorXmlType
        ' Only the exact text "A" gives True. The " " fallback, an empty value or any other letter
        ' gives False.
        pkp.ZaverkaUcetniKonsolidovana.Value = IIf(Vykaz.DejJinouHodnotuVykazu(101, 1, 1, 0, " ", " ") = "A",
                                                   True, False)

        pkp.PocetZamestnancu = New Inbox52.NumerickaHodnotaType
        ' Val parses leading digits and stops at the first non-numeric character. "12 osob" gives
        ' 12, and the " " fallback gives 0.
        pkp.PocetZamestnancu.Value = Val(Vykaz.DejJinouHodnotuVykazu(101, 1, 2, 0, " ", " "))


        ' The indicators of section 102 are each tagged with their row text and column, and are
        ' not yet grouped by row.
        Dim ukNes = Vykaz.DejSeznamUkazateluVykazuSOznacenimRadku(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, 102)
        ' n is the index of the last Cast1 element filled, so -1 means no rows yet. radekIdx is
        ' the element that the current indicator updates.
        Dim n As Integer = -1
        Dim i As Integer = 0
        Dim kodvykazu As String = ""
        Dim polozkacislo As String = ""
        Dim nasel As Boolean = False
        Dim radekIdx As Integer = -1
        If ukNes.Count > 0 Then
            For Each uk In ukNes
                textRadku = uk.RadekText
                If textRadku <> "" Then
                    ' The row text is split at its first space. "ABC 123 4" gives code "ABC" and
                    ' item "123 4". Text without a space leaves both empty, and the indicator is
                    ' skipped.
                    i = InStr(textRadku, " ")
                    kodvykazu = ""
                    polozkacislo = ""
                    If (i > 0) Then
                        kodvykazu = Trim(Mid(textRadku, 1, i - 1))
                        polozkacislo = Trim(Mid(textRadku, i + 1))
                    End If

                    If (kodvykazu <> "" And polozkacislo <> "") Then
                        nasel = False
                        ' A linear search for an existing row with the same code and item lets the
                        ' four columns of one report row merge. With n = -1 the loop body does not
                        ' run.
                        For zz = 0 To n
                            If (pkp.Cast1(zz).KodVykazu.Value = kodvykazu And
                                pkp.Cast1(zz).PolozkaCislo.Value = polozkacislo) Then
                                nasel = True
                                radekIdx = zz
                                Exit For
                            End If
                        Next
                        If (Not nasel) Then
                            n = n + 1
                            radekIdx = n
                            ' ReDim Preserve grows the array by one and keeps the rows already
                            ' built.
                            ReDim Preserve pkp.Cast1(0 To n)
                            pkp.Cast1(n) = New Inbox52.Cast1RadekType1
                            pkp.Cast1(n).KodVykazu = New Inbox52.KodVykazuPKPType : pkp.Cast1(n).KodVykazu.Value = kodvykazu
                            pkp.Cast1(n).PolozkaCislo = New Inbox52.PolozkaPKPType : pkp.Cast1(n).PolozkaCislo.Value = polozkacislo

                            ' All four amount holders are created up front, so the column switch
                            ' below can always assign Value. Columns that never appear keep the
                            ' default amount.
                            pkp.Cast1(n).ObdobiBezneBrutto = New Inbox52.FinancniCastkaType
                            pkp.Cast1(n).ObdobiBezneKorekce = New Inbox52.FinancniCastkaType
                            pkp.Cast1(n).ObdobiBezneNetto = New Inbox52.FinancniCastkaType
                            pkp.Cast1(n).ObdobiMinule = New Inbox52.FinancniCastkaType
                        End If

                        With pkp.Cast1(radekIdx)
                            ' Columns outside 1 to 4 are ignored. Every amount is converted
                            ' through HodnotaUkazateleVTisNeboKc2 using the report year.
                            Select Case uk.Sloupec
                                Case 1
                                    .ObdobiBezneBrutto.Value = uk.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                Case 2
                                    .ObdobiBezneKorekce.Value = uk.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                Case 3
                                    .ObdobiBezneNetto.Value = uk.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                                Case 4
                                    .ObdobiMinule.Value = uk.HodnotaUkazateleVTisNeboKc2(Vykaz.Rok)
                            End Select
                        End With
                    End If
                End If
            Next
        Else
            ' With no indicators, Cast1 becomes a one-element array holding Nothing. If indicators
            ' exist but none yields a code and item pair, Cast1 stays Nothing.
            ReDim pkp.Cast1(0 To 0)
        End If

        Return pkp
    End Function

End Class
