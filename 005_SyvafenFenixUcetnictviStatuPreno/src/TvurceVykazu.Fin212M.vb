' Builds a Csuis.Inbox51.VykazFin212M object from a UcetniVykaz by filling the header and then
' each section in turn. Every amount is read through Vykaz.DejHodnotuVykazu, given a section
' number, a row code and a column number. Sections 100, 200, 1100 and 1200 take their rows from
' lists the source statement returns, so those arrays are as long as the lists. Sections 300, 400,
' 600 and 700 use row codes fixed in this method, and sections IX and X are built by separate
' methods. In each section, a first loop allocates the row objects and a second loop fills them by
' a running index.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastroje
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Outbox0.Base


Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

    ''' <summary>
    ''' Returns the filled report object. Sections are assigned in a fixed order, and each array is
    ''' replaced by ReDim, so nothing from a previous object carries over.
    ''' </summary>
    Private Function SestavitVykazFin_2_12_M(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg)
        Dim NewVykaz As Csuis.Inbox51.VykazFin212M = New Csuis.Inbox51.VykazFin212M()

        'Hlavicka
        NewVykaz.VykazHlavicka = New Csuis.Inbox51.VykazHlavickaType
        ' The header object is created first and then passed to the shared helper, which fills it
        ' from the statement and the organisation type.
        NastavHlavickuVykazu_Ifc(NewVykaz.VykazHlavicka, Vykaz, TypOrganizace)


        ' Returns the row codes of section 100. An empty list gives ReDim an upper bound of -1,
        ' which produces an empty array, and both loops then skip.
        Dim radkyProCast = Vykaz.DejRadkyProCast(100, "", 0, 0)

        ' The array length equals the row count, so the running index p in the next loop never
        ' goes past the last slot, provided the list yields exactly Count items.
        ReDim NewVykaz.PrijmyRozpoctove(radkyProCast.Count - 1)
        For i As Integer = 0 To radkyProCast.Count - 1
            NewVykaz.PrijmyRozpoctove(i) = New Csuis.Inbox51.VykazFin212MVykazRadek()
        Next

        ' p starts at -1 and is incremented before use, so the first row written is index 0.
        Dim p As Integer = -1
        For Each z As Integer In radkyProCast
            p += 1
            With NewVykaz.PrijmyRozpoctove(p)
                .Paragraf = New Csuis.Inbox51.ParagrafRozpoctovaSkladbaType
                ' Each row code packs the paragraph and item together as paragraph times 10000
                ' plus item. For example, z = 12345678 gives Fix(1234.5678) = 1234 for the
                ' paragraph and 5678 for the item, and both are passed through F4.
                .Paragraf.Value = F4(Fix(z / 10000).ToString())
                .Polozka = New Csuis.Inbox51.PolozkaRozpoctovaSkladbaType
                .Polozka.Value = F4((z Mod 10000).ToString())
                .RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType
                ' Columns 1, 2 and 3 fill the approved budget, the budget after changes and the
                ' result. The fourth argument is 0 because these rows have no supplementary key.
                .RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(100, z, 1, 0, "", "", "")
                .RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType
                .RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(100, z, 2, 0, "", "", "")
                .Vysledek = New Csuis.Inbox51.FinancniCastkaType
                .Vysledek.Value = Vykaz.DejHodnotuVykazu(100, z, 3, 0, "", "", "")
            End With
        Next

        'Vydanie vykazu
        radkyProCast = Vykaz.DejRadkyProCast(200, "", 0, 0)
        ' Section 200 is built the same way as section 100, into a different row type, and its
        ' array length is again taken from the returned row list.
        ReDim NewVykaz.VydajeRozpoctove(radkyProCast.Count - 1)
        For i As Integer = 0 To radkyProCast.Count - 1
            NewVykaz.VydajeRozpoctove(i) = New Csuis.Inbox51.VykazFin212MVykazRadek1()
        Next

        p = -1
        Dim radekVykazu As Csuis.Inbox51.VykazFin212MVykazRadek1
        For Each z As Integer In radkyProCast
            p += 1
            radekVykazu = NewVykaz.VydajeRozpoctove(p)

            ' Each sub-object is created only when the row still lacks it, and then its value is
            ' overwritten. The row code is split into paragraph and item exactly as in section
            ' 100.
            If radekVykazu.Paragraf Is Nothing Then radekVykazu.Paragraf = New Csuis.Inbox51.ParagrafRozpoctovaSkladbaType
            radekVykazu.Paragraf.Value = F4(Fix(z / 10000).ToString())

            If radekVykazu.Polozka Is Nothing Then radekVykazu.Polozka = New Csuis.Inbox51.PolozkaRozpoctovaSkladbaType
            radekVykazu.Polozka.Value = F4((z Mod 10000).ToString())

            If radekVykazu.RozpocetSchvaleny Is Nothing Then radekVykazu.RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType
            radekVykazu.RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(200, z, 1, 0, "", "", "")

            If radekVykazu.RozpocetPoZmenach Is Nothing Then radekVykazu.RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType
            radekVykazu.RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(200, z, 2, 0, "", "", "")

            If radekVykazu.Vysledek Is Nothing Then radekVykazu.Vysledek = New Csuis.Inbox51.FinancniCastkaType
            radekVykazu.Vysledek.Value = Vykaz.DejHodnotuVykazu(200, z, 3, 0, "", "", "")
            ' Clearing the local variable only drops this reference; the row object stays stored
            ' in the array.
            radekVykazu = Nothing
        Next

        'part-III
        ' Financovani
        Dim Financovani() As Short = {8111, 8112, 8113, 8114, 8115, 8117, 8118, 8121, 8122, 8123, 8124, 8125, 8127, 8128, 8211, 8212, 8213, 8214, 8215, 8217, 8218, 8221, 8222, 8223, 8224, 8225, 8227, 8228, 8901, 8902, 8905, 8000}
        ' The upper bound 31 gives 32 slots and matches the 32 codes in the Financovani literal.
        ' Adding or removing a code requires changing both this bound and the loop limit.
        ReDim NewVykaz.Financovani(31)
        For i1 As Short = 0 To 31
            NewVykaz.Financovani(i1) = New Csuis.Inbox51.VykazFin212MVykazRadek2()
            With NewVykaz.Financovani(i1)
                .RadekCislo = New Csuis.Inbox51.radekCisloCastIIIType()
                .RadekCislo.Value = Financovani(i1)
                .RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType()
                ' The fixed row code is written both to RadekCislo and used as the lookup key,
                ' with columns 1 to 3 as in the earlier sections.
                .RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(300, Financovani(i1), 1, 0, "", "", "")

                .RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType()
                .RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(300, Financovani(i1), 2, 0, "", "", "")

                .Vysledek = New Csuis.Inbox51.FinancniCastkaType()
                .Vysledek.Value = Vykaz.DejHodnotuVykazu(300, Financovani(i1), 3, 0, "", "", "")

                .Nazev = Nothing
            End With
        Next


        'part-IV
        Dim Rekapitulace(61) As Short
        Rekapitulace(0) = 4010
        Rekapitulace(1) = 4020
        Rekapitulace(2) = 4030
        Rekapitulace(3) = 4040
        Rekapitulace(4) = 4050
        Rekapitulace(5) = 4060
        Rekapitulace(6) = 4061
        Rekapitulace(7) = 4062
        Rekapitulace(8) = 4070
        Rekapitulace(9) = 4080
        Rekapitulace(10) = 4090
        Rekapitulace(11) = 4100
        Rekapitulace(12) = 4110
        Rekapitulace(13) = 4120
        Rekapitulace(14) = 4130
        Rekapitulace(15) = 4140
        Rekapitulace(16) = 4145
        Rekapitulace(17) = 4146
        Rekapitulace(18) = 4150
        Rekapitulace(19) = 4170
        Rekapitulace(20) = 4180
        Rekapitulace(21) = 4182

        Rekapitulace(22) = 4190
        Rekapitulace(23) = 4191
        Rekapitulace(24) = 4192
        Rekapitulace(25) = 4193
        Rekapitulace(26) = 4194

        Rekapitulace(27) = 4200
        Rekapitulace(28) = 4210
        Rekapitulace(29) = 4220
        Rekapitulace(30) = 4240
        Rekapitulace(31) = 4250
        Rekapitulace(32) = 4260
        Rekapitulace(33) = 4270
        Rekapitulace(34) = 4280
        Rekapitulace(35) = 4281

        Rekapitulace(36) = 4290
        Rekapitulace(37) = 4300
        Rekapitulace(38) = 4305
        Rekapitulace(39) = 4306
        Rekapitulace(40) = 4310
        Rekapitulace(41) = 4321
        Rekapitulace(42) = 4322
        Rekapitulace(43) = 4330
        Rekapitulace(44) = 4340
        Rekapitulace(45) = 4350
        Rekapitulace(46) = 4360
        Rekapitulace(47) = 4370
        Rekapitulace(48) = 4380
        Rekapitulace(49) = 4381

        Rekapitulace(50) = 4400
        Rekapitulace(51) = 4410
        Rekapitulace(52) = 4420
        Rekapitulace(53) = 4421
        Rekapitulace(54) = 4422
        Rekapitulace(55) = 4423
        Rekapitulace(56) = 4424
        Rekapitulace(57) = 4430
        Rekapitulace(58) = 4440
        Rekapitulace(59) = 4450
        Rekapitulace(60) = 4460
        Rekapitulace(61) = 4470

        ' The bound 61 matches the 62 entries assigned to Rekapitulace above. The loop reads
        ' Rekapitulace(i1) directly, so the table and this bound must stay the same size.
        ReDim NewVykaz.RekapitulacePrijmyVydaje(61)
        For i1 As Short = 0 To 61
            NewVykaz.RekapitulacePrijmyVydaje(i1) = New Csuis.Inbox51.VykazFin212MVykazRadek3()
            With NewVykaz.RekapitulacePrijmyVydaje(i1)
                .RadekCislo = New Csuis.Inbox51.radekCisloCastIVType()
                .RadekCislo.Value = Rekapitulace(i1)
                .RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType()
                ' Section 400 stores its values under columns 41, 42 and 43 rather than 1, 2 and
                ' 3.
                .RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(400, Rekapitulace(i1), 41, 0, "", "", "")
                .RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType()
                .RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(400, Rekapitulace(i1), 42, 0, "", "", "")
                .Vysledek = New Csuis.Inbox51.FinancniCastkaType()
                .Vysledek.Value = Vykaz.DejHodnotuVykazu(400, Rekapitulace(i1), 43, 0, "", "", "")
                .Nazev = Nothing
            End With
        Next

        'part-V
        'empty

        'part-VI
        ReDim NewVykaz.UctyBankovniStavyAObraty(3)
        Dim cisloRadku As Short = 0
        ' Four bank-account rows are generated rather than listed, so the array bound 3 and the
        ' loop limit must change together.
        For iu As Short = 0 To 3
            NewVykaz.UctyBankovniStavyAObraty(iu) = New Csuis.Inbox51.VykazFin212MVykazRadek4()
            With NewVykaz.UctyBankovniStavyAObraty(iu)
                ' The row codes step by 10: iu = 0 gives 6010 and iu = 3 gives 6040. Section 600
                ' values use columns 61, 62 and 63 for the opening balance, the closing balance
                ' and the change.
                cisloRadku = 6010 + 10 * iu
                .RadekCislo = New Csuis.Inbox51.radekCisloCastVIType()
                .RadekCislo.Value = cisloRadku.ToString
                .StavPocatecni = New Csuis.Inbox51.FinancniCastkaType()
                .StavPocatecni.Value = Vykaz.DejHodnotuVykazu(600, cisloRadku, 61, 0, "", "", "")
                .StavKonecObdobi = New Csuis.Inbox51.FinancniCastkaType()
                .StavKonecObdobi.Value = Vykaz.DejHodnotuVykazu(600, cisloRadku, 62, 0, "", "", "")
                .ZmenaStavu = New Csuis.Inbox51.FinancniCastkaType()
                .ZmenaStavu.Value = Vykaz.DejHodnotuVykazu(600, cisloRadku, 63, 0, "", "", "")
                .UcetNazev = Nothing
            End With
        Next

        'part-VII
        Dim UctyJednotekZaznamovych() As Short = {7090, 7092, 7100, 7110, 7120, 7130, 7140, 7150, 7160, 7170, 7180, 7190,
                                                    7192,
                                                    7200, 7210, 7220, 7230, 7240, 7250, 7260,
                                                    7290, 7291, 7292,
                                                    7300, 7310, 7320, 7330, 7340, 7350, 7360, 7370, 7380, 7390,
                                                    7400, 7410, 7420, 7430, 7431, 7432, 7440, 7450, 7460, 7470, 7480, 7490,
                                                    7500, 7510, 7520, 7530}
        ' The bound 48 gives 49 slots and matches the 49 codes in UctyJednotekZaznamovych. Values
        ' for these rows use columns 71, 72 and 73.
        ReDim NewVykaz.JednotkyZaznamoveVybrane(48)
        For i1 As Short = 0 To 48
            NewVykaz.JednotkyZaznamoveVybrane(i1) = New Csuis.Inbox51.VykazFin212MVykazRadek5()
            With NewVykaz.JednotkyZaznamoveVybrane(i1)
                .RadekCislo = New Csuis.Inbox51.radekCisloCastVIIType()
                .RadekCislo.Value = UctyJednotekZaznamovych(i1)
                .RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType()
                .RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(700, UctyJednotekZaznamovych(i1), 71, 0, "", "", "")
                .RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType()
                .RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(700, UctyJednotekZaznamovych(i1), 72, 0, "", "", "")
                .Vysledek = New Csuis.Inbox51.FinancniCastkaType()
                .Vysledek.Value = Vykaz.DejHodnotuVykazu(700, UctyJednotekZaznamovych(i1), 73, 0, "", "", "")
                .Nazev = Nothing
            End With
        Next


        ' Sections IX and X are produced by separate builder methods from the same statement, and
        ' their results are assigned as returned.
        NewVykaz.TransferyPujckyPrijate = SestavitVykazFin_2_12_M_Cast_IX(Vykaz)

        NewVykaz.PrijmyVydajeUdalostiMimoradne = SestavitVykazFin_2_12_M_Cast_X(Vykaz)

        ' Section 1100 rows carry both a row code and a supplementary number, Doplnek. Each
        ' distinct pair becomes its own output row, so the same paragraph and item can appear more
        ' than once.
        Dim radky = Vykaz.DejSeznamRadekDoplnek(1100)
        ReDim NewVykaz.PrijmyZdrojeZahranicni(0 To radky.Count - 1)

        For i1 As Integer = 0 To radky.Count - 1
            NewVykaz.PrijmyZdrojeZahranicni(i1) = New Csuis.Inbox51.VykazFin212MVykazRadek7()
        Next

        p = -1
        For Each rd In radky
            p += 1
            With NewVykaz.PrijmyZdrojeZahranicni(p)
                .Paragraf = New Csuis.Inbox51.ParagrafRozpoctovaSkladbaType
                ' The paragraph and item are split from rd.Radek in the same way as in section
                ' 100.
                .Paragraf.Value = F4(Fix(rd.Radek / 10000))

                .Polozka = New Csuis.Inbox51.PolozkaRozpoctovaSkladbaType
                .Polozka.Value = F4(rd.Radek Mod 10000)

                .Nastroj = New Csuis.Inbox51.FinancovaniNastrojType
                ' Doplnek packs two values: the instrument is Doplnek divided by 10 and truncated,
                ' passed through F2, and the last digit becomes JednotkaProstorova. For example,
                ' Doplnek = 253 gives 25 and 3.
                .Nastroj.Value = F2(Fix(rd.Doplnek / 10))

                .JednotkaProstorova = New Csuis.Inbox51.FinancovaniZdrojType
                .JednotkaProstorova.Value = rd.Doplnek Mod 10

                .RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType
                ' Unlike the earlier sections, Doplnek is passed as the fourth argument. This way,
                ' each amount is looked up for its own row-and-supplement pair.
                .RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(1100, rd.Radek, 1, rd.Doplnek, "", "", "")

                .RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType
                .RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(1100, rd.Radek, 2, rd.Doplnek, "", "", "")

                .Vysledek = New Csuis.Inbox51.FinancniCastkaType
                .Vysledek.Value = Vykaz.DejHodnotuVykazu(1100, rd.Radek, 3, rd.Doplnek, "", "", "")

            End With
        Next

        radky = Vykaz.DejSeznamRadekDoplnek(1200)
        ' Section 1200 mirrors section 1100, with its own row list and row type. An empty list
        ' again yields an empty array.
        ReDim NewVykaz.VydajeZdrojeZahranicni(0 To radky.Count - 1)

        For i1 As Integer = 0 To radky.Count - 1
            NewVykaz.VydajeZdrojeZahranicni(i1) = New Csuis.Inbox51.VykazFin212MVykazRadek8()
        Next

        p = -1
        For Each rd In radky
            p += 1
            With NewVykaz.VydajeZdrojeZahranicni(p)
                .Paragraf = New Csuis.Inbox51.ParagrafRozpoctovaSkladbaType
                .Paragraf.Value = F4(Fix(rd.Radek / 10000))

                .Polozka = New Csuis.Inbox51.PolozkaRozpoctovaSkladbaType
                .Polozka.Value = F4(rd.Radek Mod 10000)

                .Nastroj = New Csuis.Inbox51.FinancovaniNastrojType
                .Nastroj.Value = F2(Fix(rd.Doplnek / 10))

                .JednotkaProstorova = New Csuis.Inbox51.FinancovaniZdrojType
                .JednotkaProstorova.Value = rd.Doplnek Mod 10

                .RozpocetSchvaleny = New Csuis.Inbox51.FinancniCastkaType
                .RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(1200, rd.Radek, 1, rd.Doplnek, "", "", "")

                .RozpocetPoZmenach = New Csuis.Inbox51.FinancniCastkaType
                .RozpocetPoZmenach.Value = Vykaz.DejHodnotuVykazu(1200, rd.Radek, 2, rd.Doplnek, "", "", "")

                .Vysledek = New Csuis.Inbox51.FinancniCastkaType
                .Vysledek.Value = Vykaz.DejHodnotuVykazu(1200, rd.Radek, 3, rd.Doplnek, "", "", "")

            End With
        Next

        ' Every section array has been allocated by this point, either empty or fully filled,
        ' except those that the IX and X builders return as they are.
        Return NewVykaz

    End Function

End Class
