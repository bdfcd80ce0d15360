Option Explicit On


Imports Syvafen.Fenix.File2Db.DataModel
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Linq

Partial Public Class TvurceVykazu
  Inherits PredekTvurceVykazu

#Region "Třída pro běh (částečné SQL definiuje potřebná metoda v UcetniVykaz)"

  ''' <summary>
  ''' Výkaz plnění rozpočtu fin 2-12 M, část IX
  ''' </summary>
  Private Function SestavitVykazFin_2_12_M_Cast_IX(ByVal Vykaz As UcetniVykaz) As Inbox51.VykazFin212MVykazRadek6()

    ' Each row number of part 900 becomes one output row, and its text is used as ZnakUcelovy.
    Dim SeznamRadekVykazu As List(Of Integer) = Vykaz.DejRadkyProCast(900, "", 0, 0)
    ' If part 900 has no rows, the upper bound is -1, so the result is an empty array and the loop
    ' below does not run.
    Dim VratVykaz(SeznamRadekVykazu.Count - 1) As Inbox51.VykazFin212MVykazRadek6
    '
    'Naplnění dat
    '
    For PCV = 0 To SeznamRadekVykazu.Count - 1

      VratVykaz(PCV) = New Inbox51.VykazFin212MVykazRadek6
      VratVykaz(PCV).ZnakUcelovy = New Inbox51.znakUcelovyType0
      With VratVykaz(PCV).ZnakUcelovy
        .Value = SeznamRadekVykazu(PCV).ToString
      End With
      'jednotlivé položky výkazu, překlad
      Dim SeznamPrijmy As List(Of RadekDoplnekHodnota) = Vykaz.DejSeznamRadekDoplnekHodnota(900, SeznamRadekVykazu(PCV), 93)
      ' Column 93 holds the income items and column 94 the expense items of the same row, and the
      ' two lists are paired by position.
      Dim SeznamVydaje As List(Of RadekDoplnekHodnota) = Vykaz.DejSeznamRadekDoplnekHodnota(900, SeznamRadekVykazu(PCV), 94)
      Dim Velikost As Integer = 0
      ' The detail array is as long as the longer list, so for example 3 income and 1 expense
      ' items give bounds 0..2, and details 1 and 2 carry only income. If both lists are empty the
      ' bound is -1 and the row gets no details and zero totals.
      If SeznamPrijmy.Count > SeznamVydaje.Count Then Velikost = SeznamPrijmy.Count - 1 Else Velikost = SeznamVydaje.Count - 1
      ReDim VratVykaz(PCV).Detail(Velikost)
      '
      'Správné id
      '
      Dim TypPrijem As Boolean = False
      Dim TypVydaj As Boolean = False
      Dim PrijSuma As Decimal = 0
      Dim VydSuma As Decimal = 0

      For Vytvoreni = 0 To Velikost
        ' True only while the index is still inside the list, so the shorter list yields empty
        ' sides in the later details.
        TypPrijem = SeznamPrijmy.Count > 0 And Vytvoreni <= (SeznamPrijmy.Count - 1)
        TypVydaj = SeznamVydaje.Count > 0 And Vytvoreni <= (SeznamVydaje.Count - 1)

        VratVykaz(PCV).Detail(Vytvoreni) = New Inbox51.ZnakUcelovyDetailType

        VratVykaz(PCV).Detail(Vytvoreni).PrijmyVysledek = New Inbox51.FinancniCastkaType
        If TypPrijem = True Then
          VratVykaz(PCV).Detail(Vytvoreni).PrijmyPolozka = New Inbox51.PolozkaRozpoctovaSkladbaType
          With VratVykaz(PCV).Detail(Vytvoreni)
            .PrijmyPolozka.Value = SeznamPrijmy.Item(Vytvoreni).Doplnek
            .PrijmyVysledek.Value = SeznamPrijmy.Item(Vytvoreni).Hodnota
          End With
          PrijSuma += SeznamPrijmy.Item(Vytvoreni).Hodnota
        Else
          'žádné příjmové položky, sem natáhnu první a nastavím nulovou hodnotu
          With VratVykaz(PCV).Detail(Vytvoreni)
            ' A missing income item still gets a result object holding zero, but no item code.
            .PrijmyPolozka = Nothing
            .PrijmyVysledek.Value = 0
          End With

        End If

        VratVykaz(PCV).Detail(Vytvoreni).VydajeVysledek = New Inbox51.FinancniCastkaType

        If TypVydaj = True Then
          VratVykaz(PCV).Detail(Vytvoreni).VydajeParagraf = New Inbox51.ParagrafRozpoctovaSkladbaType
          VratVykaz(PCV).Detail(Vytvoreni).VydajePolozka = New Inbox51.PolozkaRozpoctovaSkladbaType
          With VratVykaz(PCV).Detail(Vytvoreni)
            ' The expense supplement, formatted with ICO_FORMAT, packs two codes: characters 0–3
            ' are the item and 4–7 the paragraph. The formatted text must be at least 8 characters
            ' long or Substring throws.
            Dim strVydaje As String = SeznamVydaje.Item(Vytvoreni).Doplnek.ToString(ICO_FORMAT)
            .VydajeParagraf.Value = strVydaje.Substring(4, 4)
            .VydajePolozka.Value = strVydaje.Substring(0, 4)
            .VydajeVysledek.Value = SeznamVydaje.Item(Vytvoreni).Hodnota
          End With
          VydSuma += SeznamVydaje.Item(Vytvoreni).Hodnota
        Else
          'žádné položky, sem natáhnu první a nastavím nulovou hodnotu
          With VratVykaz(PCV).Detail(Vytvoreni)
            .VydajeParagraf = Nothing
            .VydajePolozka = Nothing
            .VydajeVysledek.Value = 0
          End With
        End If
      Next
      '
      'Celkaq
      '
      With VratVykaz(PCV)
        ' The totals add only the items that were actually written, and Rozdil is income minus
        ' expense, for example 500 − 320 = 180.
        .Celkem = New Inbox51.VykazFin212MVykazRadekCelkem With _
        {.PrijmyVysledek = New Inbox51.FinancniCastkaType() With {.Value = PrijSuma}, _
        .VydajeVysledek = New Inbox51.FinancniCastkaType() With {.Value = VydSuma}, _
        .Rozdil = New Inbox51.FinancniCastkaType() With {.Value = PrijSuma - VydSuma}}
      End With
    Next
    Return VratVykaz

  End Function

  ''' <summary>
  ''' Výkaz plnění rozpočtu fin 2-12 M, část X
  ''' </summary>
  Private Function SestavitVykazFin_2_12_M_Cast_X(ByVal Vykaz As UcetniVykaz) As Inbox51.VykazFin212MPrijmyVydajeUdalostiMimoradne

    ' Part 1010 supplies the income rows and part 1020 the expense rows, both built the same way.
    Dim RadekX As New Inbox51.VykazFin212MPrijmyVydajeUdalostiMimoradne With _
     {.Prijmy = SestavitVykazFin_2_12_M_Cast_X_a_b(Vykaz, 1010), _
     .Vydaje = SestavitVykazFin_2_12_M_Cast_X_a_b(Vykaz, 1020)}

    Return RadekX
  End Function

  Private Function SestavitVykazFin_2_12_M_Cast_X_a_b(ByVal Vykaz As UcetniVykaz, ByVal CastVykazu As Integer) As Inbox51.UdalostMimoradnaRadekType()
    ' Row 0 and column 3 give every entry of the part, with its code and amount.
    Dim SeznamRadekVykazuS As List(Of RadekDoplnekHodnota) = Vykaz.DejSeznamRadekDoplnekHodnota(CShort(CastVykazu), 0, 3)

    Dim VratVykaz(SeznamRadekVykazuS.Count - 1) As Inbox51.UdalostMimoradnaRadekType

    For PCV = 0 To SeznamRadekVykazuS.Count - 1

      ' The row number is padded to six digits: the first two are the extraordinary-event code and
      ' the last four the item. For example, row 12345 becomes "012345", which gives event "01"
      ' and item "2345".
      Dim sUdalost As String = SeznamRadekVykazuS(PCV).Radek.ToString("000000")
      Dim sProstredky As String = SeznamRadekVykazuS(PCV).Doplnek.ToString(ICO_FORMAT)
      Dim UdalostMimoradna As String = sUdalost.Substring(0, 2)
      ' The formatted supplement holds the paragraph in characters 0–3, the three-digit instrument
      ' in 4–6 and the one-digit source in 7.
      Dim Paragraf As String = sProstredky.Substring(0, 4)
      Dim Polozka As String = sUdalost.Substring(2, 4)
      Dim NastrojPoradi As String = sProstredky.Substring(4, 3)
      Dim ZdrojPoradi As String = sProstredky.Substring(7, 1)

      VratVykaz(PCV) = New Inbox51.UdalostMimoradnaRadekType()
      VratVykaz(PCV).UdalostMimoradna = New Inbox51.UdalostMimoradnaType With {.Value = UdalostMimoradna}
      VratVykaz(PCV).Paragraf = New Inbox51.ParagrafRozpoctovaSkladbaType With {.Value = Paragraf}
      VratVykaz(PCV).Polozka = New Inbox51.PolozkaRozpoctovaSkladbaType With {.Value = Polozka}
      'Nastroj
      Dim NastrojPoradiInt As Integer = 0
      ' A zero or unparsable instrument or source leaves the optional element unassigned instead
      ' of sending zeros.
      If Integer.TryParse(NastrojPoradi, NastrojPoradiInt) = False Then NastrojPoradiInt = 0
      If NastrojPoradiInt > 0 Then
        VratVykaz(PCV).Nastroj = New Inbox51.FinancovaniNastrojType With {.Value = NastrojPoradi}
      End If
      'Zdroj
      Dim ZdrojPoradiInt As Integer = 0
      If Integer.TryParse(ZdrojPoradi, ZdrojPoradiInt) = False Then ZdrojPoradiInt = 0
      If ZdrojPoradiInt > 0 Then
        VratVykaz(PCV).JednotkaProstorova = New Inbox51.FinancovaniZdrojType With {.Value = ZdrojPoradi}
      End If
      VratVykaz(PCV).Vysledek = New Inbox51.FinancniCastkaType With {.Value = SeznamRadekVykazuS(PCV).Hodnota}
    Next

    Return VratVykaz
  End Function

  ''' <summary>
  ''' Výkaz plnění rozpočtu fin 2-12 M pro 2026 
  ''' </summary>
  Private Function SestavitVykazFin_2_12_M2026_Balicek56(ByVal Vykaz As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)


    Dim VratVykaz As New Inbox56.VykazFin212M2026
    VratVykaz.VykazHlavicka = New Inbox56.VykazFin212M2026HlavickaType()
    NastavHlavickuVykazu_OsobaKontaktniRozpocet_Ifc(VratVykaz.VykazHlavicka, Vykaz, TypOrganizace)


    ' Each entry combines a row with its supplement, its two partner codes and Doplnek2. This full
    ' key is passed back unchanged to DejHodnotuVykazu below, so entries that share a row number
    ' keep separate amounts.
    Dim seznamVykazovychRadkuCastI As List(Of RadekPartner) = Vykaz.DejRadkyAPartneryProCast(100, EVykazPap.Zadny, 0, 0, True)


    Dim polePolozek(seznamVykazovychRadkuCastI.Count - 1) As Inbox56.CastIRadekType
    Dim i As Integer

    ' All elements are created first; the For Each then fills them, using index as a counter that
    ' matches its position in the list.
    For i = 0 To seznamVykazovychRadkuCastI.Count - 1
      polePolozek(i) = New Inbox56.CastIRadekType
    Next
    Dim index As Integer = -1
    For Each radek In seznamVykazovychRadkuCastI
      index += 1
      With polePolozek(index)

        ' The row number packs the paragraph above the last four digits and the item in them. For
        ' example, 21125169 gives paragraph 2112 and item 5169, and each part is passed through
        ' F4.
        .Paragraf = New Inbox56.ParagrafRozpoctovaSkladbaType With {.Value = F4(Fix(radek.Radek / 10000).ToString())}
        .Polozka = New Inbox56.PolozkaRozpoctovaSkladbaType With {.Value = F4((radek.Radek Mod 10000).ToString())}
        If radek.Doplnek = 0 Then
          .ZnakUcelovy = Nothing
        Else
          .ZnakUcelovy = New Inbox56.ZnakUcelovyType0 With {.Value = F5(radek.Doplnek.ToString())}
        End If

        If String.IsNullOrWhiteSpace(radek.PartnerAP) Then
          .JednotkaProstorova = Nothing
          .Nastroj = Nothing
        Else
          ' PartnerAP is read as a number: the thousands give the source and the remainder the
          ' instrument. For example, "5123" gives source "5" and instrument 123 through F3, and a
          ' zero part leaves its element unassigned.
          Dim kombinovanyKodPartnera As Integer = CInt(Val(radek.PartnerAP))
          Dim stav As String = Fix(kombinovanyKodPartnera / 1000).ToString()

          If stav = "0" Then
            .JednotkaProstorova = Nothing
          Else
            .JednotkaProstorova = New Inbox56.FinancovaniZdrojType With {.Value = stav}
          End If
          stav = F3((kombinovanyKodPartnera Mod 1000).ToString)
          If stav = "000" Then
            .Nastroj = Nothing
          Else
            .Nastroj = New Inbox56.FinancovaniNastrojType With {.Value = stav}
          End If
        End If

        If String.IsNullOrWhiteSpace(radek.PartnerTransakce) Then
          .UdalostMimoradna = Nothing
        Else
          ' PartnerTransakce carries the extraordinary-event code, and "00" after F2 means no
          ' event.
          Dim kodPartneraSoucet As Integer = CInt(Val(radek.PartnerTransakce))
          Dim stav As String = F2(kodPartneraSoucet.ToString())
          If stav = "00" Then
            .UdalostMimoradna = Nothing
          Else
            .UdalostMimoradna = New Inbox56.UdalostMimoradnaType With {.Value = stav}
          End If
        End If
        'Pokud je poloze prázdná , tak je to prázdný element
        If Trim(radek.Doplnek2) = "" Then
          .Partner = Nothing
        Else
          .Partner = DejPartneraIdentifikace_Inbox56(radek.Doplnek2, " ")
        End If
        ' Columns 1, 2 and 3 of part 100 hold the approved budget, the budget after changes and
        ' the result.
        .RozpocetSchvaleny = New Inbox56.FinancniCastkaType With {.Value = Vykaz.DejHodnotuVykazu(100, radek.Radek, 1, radek.Doplnek, radek.PartnerAP, radek.PartnerTransakce, radek.Doplnek2)}
        .RozpocetPoZmenach = New Inbox56.FinancniCastkaType With {.Value = Vykaz.DejHodnotuVykazu(100, radek.Radek, 2, radek.Doplnek, radek.PartnerAP, radek.PartnerTransakce, radek.Doplnek2)}
        .Vysledek = New Inbox56.FinancniCastkaType With {.Value = Vykaz.DejHodnotuVykazu(100, radek.Radek, 3, radek.Doplnek, radek.PartnerAP, radek.PartnerTransakce, radek.Doplnek2)}

      End With

    Next

    VratVykaz.CastI = polePolozek


    'CAST II
    Dim SeznamIIRadekVykazu As List(Of Integer) = Vykaz.DejRadkyProCast(200, "", 0, 0)
    ' Part II always sends exactly eight rows, numbered 1 to 8, whether or not the statement
    ' defines them.
    Dim VratPraveTrideV(7) As Inbox56.CastIIRadekType
    For i = 0 To 7
      VratPraveTrideV(i) = New Inbox56.CastIIRadekType
    Next
    For i = 1 To 8
      With VratPraveTrideV(i - 1)
        .RadekCislo = New Inbox56.RadekCisloCastIIType With {.Value = i}
        .StavPocatecni = New Inbox56.FinancniCastkaType
        .StavKonecObdobi = New Inbox56.FinancniCastkaType
        .ZmenaStavu = New Inbox56.FinancniCastkaType

        ' Find returns the matching number, or 0 if none matches, and that value is converted to
        ' Boolean. Because i is never 0, a match gives True. Rows that are absent keep amount
        ' objects with no assigned values.
        If SeznamIIRadekVykazu.Find(Function(polozka) polozka = i) Then
          .StavPocatecni.Value = Vykaz.DejHodnotuVykazu(200, i, 21, 0, "", "", "")
          .StavKonecObdobi.Value = Vykaz.DejHodnotuVykazu(200, i, 22, 0, "", "", "")
          ' Columns 21, 22 and 23 hold the opening balance, the closing balance and the change.
          .ZmenaStavu.Value = Vykaz.DejHodnotuVykazu(200, i, 23, 0, "", "", "")

        End If
      End With
    Next
    VratVykaz.CastII = VratPraveTrideV

    '
    Return VratVykaz
    '
  End Function

#End Region

#Region "Vykaz CASH FLOW + KAP. Balíček 54"

  ''' <summary>
  ''' Volá se pro Výkaz Peněžní toky + změny vlastního kapitálu.
  ''' </summary>
  Private Function SestavitVykazCASH_KAP_Balicek54(ByVal VykazCash As UcetniVykaz, ByVal VykazKap As UcetniVykaz, ByVal TypOrganizace As UcetniJednotka.ETypOrg)

    '
    'Nastaení hlavičky a 
    '
    Dim Vratit As New Inbox54.PenezniTokyVlastniKapital
    Vratit.VykazHlavicka = New Inbox54.VykazUcetniHlavickaType()
    With Vratit
      ' The header is filled from the cash-flow statement only; the equity statement supplies rows
      ' but no header data.
      NastavHlavickuVykazu_Ifc(.VykazHlavicka, VykazCash, TypOrganizace)
    End With

    Dim Polozky As List(Of RadekSOznacenim)
    Dim ParPoznamka As Integer
    '
    ' Peněžní toky
    '
    Polozky = VykazCash.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.Vse, TypOrganizace, 0)
    ParPoznamka = 0
    ' With no rows, the array is never allocated and stays as the new object left it.
    If Polozky.Count > 0 Then
      ReDim Vratit.PenezniToky(Polozky.Count - 1)

      For Each Radek In Polozky
        Vratit.PenezniToky(ParPoznamka) = New Inbox54.PenezniTokyRadekType()
        With Vratit.PenezniToky(ParPoznamka)
          .PolozkaCislo = New Inbox54.PolozkaVykazUcetniType With {.Value = (Radek.Oznaceni)}
          .ObdobiBezne = New Inbox54.FinancniCastkaType With {.Value = VykazCash.DejHodnotuVykazu(0, Radek.Radek, 1, 0, "", "", "")}
        End With
        ParPoznamka += 1
      Next
    End If

    '
    ' Vlastní kapitálu
    '
    Polozky = VykazKap.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.Vse, TypOrganizace, 0)
    ' ParPoznamka is reset because it serves as the write index for both arrays in turn.
    ParPoznamka = 0
    If Polozky.Count > 0 Then
      ReDim Vratit.ZmenyVlastnihoKapitalu(Polozky.Count - 1)

      For Each Radek In Polozky
        Vratit.ZmenyVlastnihoKapitalu(ParPoznamka) = New Inbox54.KapitalVlastniRadekType()
        With Vratit.ZmenyVlastnihoKapitalu(ParPoznamka)
          .PolozkaCislo = New Inbox54.PolozkaVykazUcetniType With {.Value = (Radek.Oznaceni)}
          ' Columns 1 to 4 of the equity statement map, in order, to the prior period, the
          ' increase, the decrease and the current period.
          .ObdobiMinule = New Inbox54.FinancniCastkaType With {.Value = VykazKap.DejHodnotuVykazu(0, Radek.Radek, 1, 0, "", "", "")}
          .StavZvyseni = New Inbox54.FinancniCastkaType With {.Value = VykazKap.DejHodnotuVykazu(0, Radek.Radek, 2, 0, "", "", "")}
          .StavSnizeni = New Inbox54.FinancniCastkaType With {.Value = VykazKap.DejHodnotuVykazu(0, Radek.Radek, 3, 0, "", "", "")}
          .ObdobiBezne = New Inbox54.FinancniCastkaType With {.Value = VykazKap.DejHodnotuVykazu(0, Radek.Radek, 4, 0, "", "", "")}
        End With
        ParPoznamka += 1
      Next
    End If


    Return Vratit
  End Function

#End Region


End Class
