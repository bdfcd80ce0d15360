' Loads statements parsed from inbound XML packages into the accounting statement store. Each
' loader first saves a new statement header with UlozNovouHlavickuVykazu and returns False at once
' if the id is negative. Otherwise it wraps the id in a UcetniVykaz and writes each cell through
' ZapisHodnotuVykazu, addressed by section, row and column. FIN-2-12 M computes row numbers
' arithmetically from paragraph and item codes. The balance sheet, profit-and-loss,
' cash-flow/equity and receipts loaders turn textual item codes into row numbers with
' DejCisloRadkuDleTextu and skip any code that maps to zero or less.
Imports System
Imports System.Xml.Serialization
Imports Syvafen.Fenix.SpolecneObjekty.Base

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56
Imports Microsoft.VisualBasic

Partial Public Class NahravacVykazu

  '********************************************************** PRIVATE *******************************************************************************************
#Region "PRIVATE"


  ' #### BALÍČEK 5.6 #### 
#Region "BALÍČEK 5.6"

#Region "^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ FIN-2-12 M"

  Private Shared Function Fin212M2026_Naplnit(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56.VykazFin212M2026, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
    Dim RetBool As Boolean = True
    Dim RazitkoInput As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56.VykazFin212M2026 = ObjVykazu
    Dim IdVykaz As Integer = -1
    ' Hlavička 
    IdVykaz = UlozNovouHlavickuVykazu(ObjVykazu.VykazHlavicka, TypVykazu.EOznaceniTypu.FIN, Rok, Obdobi, TypHodnoty)
    ' A negative id means the header was not stored, so no values are written for this statement.
    If IdVykaz < 0 Then
      Return False
    End If
    Dim MujVykaz As New UcetniVykaz(IdVykaz)
    Dim CisloRadku As Integer
    ' --------------- sekce: I. Peněžní toky
    If Not RazitkoInput.CastI Is Nothing Then
      For X1 As Short = 0 To RazitkoInput.CastI.Length - 1

        Dim Radek As Inbox56.CastIRadekType = RazitkoInput.CastI(X1)

        ' Packs paragraph and item into one row number: paragraph 5512 with item 5169 gives 5512 *
        ' 10000 + 5169 = 55125169. Both codes are parsed through Double and then CInt, so the
        ' result must stay within Integer range.
        CisloRadku = CInt(CDbl(CType(Radek.Paragraf, Inbox56.IdentifikatorType).Value) * 10000 + CDbl(CType(Radek.Polozka, Inbox56.IdentifikatorType).Value))

        ' The purpose mark defaults to 0 when the row carries none.
        Dim Rozdeleni As Integer = 0
        If Not Radek.ZnakUcelovy Is Nothing Then
          Rozdeleni = CInt(CType(Radek.ZnakUcelovy, Inbox56.IdentifikatorType).Value)
        End If

        ' The region code is left-padded with "0" and cut to its last character. An absent or
        ' blank value gives "0", "7" stays "7", and "12" becomes "2", so only one digit ever
        ' survives.
        Dim StredisekRegion As String = "0"
        If Not Radek.JednotkaProstorova Is Nothing Then
          StredisekRegion = StredisekRegion & CType(Radek.JednotkaProstorova, Inbox56.TextType).Value.Trim
          StredisekRegion = Right(StredisekRegion, 1)
        End If
        ' The tool code is padded to exactly three characters the same way. For example, "5"
        ' becomes "005" and "1234" becomes "234".
        Dim StredisekNastroj As String = "000"
        If Not Radek.Nastroj Is Nothing Then
          StredisekNastroj = StredisekNastroj & CType(Radek.Nastroj, Inbox56.TextType).Value.Trim
          StredisekNastroj = Right(StredisekNastroj, 3)
        End If
        ' The centre is always four characters, region then tool. For example, region "3" and tool
        ' "15" give "3015".
        Dim Stredisko As String = StredisekRegion & StredisekNastroj

        ' The extraordinary-event code is padded to two characters, so "4" becomes "04" and an
        ' absent value stays "00".
        Dim UkazatelUdalost As String = "00"
        If Not Radek.UdalostMimoradna Is Nothing Then
          UkazatelUdalost = UkazatelUdalost & CType(Radek.UdalostMimoradna, Inbox56.TextType).Value.Trim
          UkazatelUdalost = Right(UkazatelUdalost, 2)
        End If
        Dim Udalost As String = UkazatelUdalost

        ' The partner stays an empty string unless dejPartneryIdentifikace builds an
        ' identification from the row's partner data.
        Dim Partner As String = String.Empty
        If Not Radek.Partner Is Nothing Then
          Partner = dejPartneryIdentifikace(Radek.Partner, "")
        End If

        ' Approved budget, budget after changes and result go to columns 1, 2 and 3 of section
        ' 100. Only absent fields are skipped; zero amounts are still written, unlike in Part II.
        If Not Radek.RozpocetSchvaleny Is Nothing Then
          MujVykaz.ZapisHodnotuVykazu(CType(Radek.RozpocetSchvaleny, Inbox56.CenaType).Value, TypHodnoty, 100, CisloRadku, 1, Rozdeleni, Stredisko, Udalost, Partner, UcetniVykaz.ETypJineHodnoty.Finance, "")
        End If
        If Not Radek.RozpocetPoZmenach Is Nothing Then
          MujVykaz.ZapisHodnotuVykazu(CType(Radek.RozpocetPoZmenach, Inbox56.CenaType).Value, TypHodnoty, 100, CisloRadku, 2, Rozdeleni, Stredisko, Udalost, Partner, UcetniVykaz.ETypJineHodnoty.Finance, "")
        End If
        If Not Radek.Vysledek Is Nothing Then
          MujVykaz.ZapisHodnotuVykazu(CType(Radek.Vysledek, Inbox56.CenaType).Value, TypHodnoty, 100, CisloRadku, 3, Rozdeleni, Stredisko, Udalost, Partner, UcetniVykaz.ETypJineHodnoty.Finance, "")
        End If
      Next X1
    End If

    ' --------------- sekce: II. Přehled o zadluženosti
    If Not RazitkoInput.CastII Is Nothing Then
      ' Whitelist of the only row numbers Part II accepts.
      Dim VsechnaCislaRadku() As Short = New Short() {1, 2, 3, 4, 5, 6, 7, 8}
      For X1 As Short = 0 To RazitkoInput.CastII.Length - 1
        Dim Radek As Inbox56.CastIIRadekType = RazitkoInput.CastII(X1)
        CisloRadku = CInt(CType(Radek.RadekCislo, Inbox56.IdentifikatorType).Value)

        ' kontrola přípustného čísla řádku
        Dim PripustneCislo As Boolean = False
        For X2 As Short = 0 To VsechnaCislaRadku.Length - 1
          ' CShort raises an OverflowException for row numbers outside the Short range before the
          ' whitelist comparison can reject them.
          If VsechnaCislaRadku(X2) = CShort(CisloRadku) Then PripustneCislo = True : Exit For
        Next X2
        If PripustneCislo = False Then
          Throw New System.Exception("Část II: je zadána nepřípustná hodnota čísla řádku """ & CisloRadku & """ !")
        End If
        ' Načtení jednotlivých hodnot
        If Not Radek.StavPocatecni Is Nothing AndAlso CType(Radek.StavPocatecni, Inbox56.CenaType).Value <> New Decimal() Then
          ' Opening balance, closing balance and change go to columns 21, 22 and 23 of section 200
          ' with blank dimensions. Amounts equal to zero are not stored.
          MujVykaz.ZapisHodnotuVykazu(CType(Radek.StavPocatecni, Inbox56.CenaType).Value, TypHodnoty, 200, CisloRadku, 21, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
        End If
        If Not Radek.StavKonecObdobi Is Nothing AndAlso CType(Radek.StavKonecObdobi, Inbox56.CenaType).Value <> New Decimal() Then
          MujVykaz.ZapisHodnotuVykazu(CType(Radek.StavKonecObdobi, Inbox56.CenaType).Value, TypHodnoty, 200, CisloRadku, 22, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
        End If
        If Not Radek.ZmenaStavu Is Nothing AndAlso CType(Radek.ZmenaStavu, Inbox56.CenaType).Value <> New Decimal() Then
          MujVykaz.ZapisHodnotuVykazu(CType(Radek.ZmenaStavu, Inbox56.CenaType).Value, TypHodnoty, 200, CisloRadku, 23, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
        End If
      Next X1
    End If

    ' Reaching this point always yields True, since every failure path either returns early or
    ' throws.
    Return RetBool
  End Function

#End Region ' ^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ FIN-2-12 M


#Region "^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - ROZVAHA"

  ''' <summary>
  ''' Fills a balance sheet. Asset rows supply four columns and liability rows supply two, all in
  ''' section 0. Rows whose item code has no row mapping are ignored without error.
  ''' </summary>
  Private Shared Function RozvahaNaplnit_Balicek54(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.Rozvaha, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
    Dim RetBool As Boolean = True
    Dim RozvahaInput As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.Rozvaha = ObjVykazu
    ' Hlavička 
    Dim IdVykaz As Integer = UlozNovouHlavickuVykazu(RozvahaInput.VykazHlavicka, TypVykazu.EOznaceniTypu.ROZ, Rok, Obdobi, TypHodnoty)
    If IdVykaz < 0 Then
      Return False
    End If
    Dim MujVykaz As New UcetniVykaz(IdVykaz)
    Dim CisloRadku As Integer = 0
    ' --------------- AKTIVA
    If Not RozvahaInput.Aktiva Is Nothing AndAlso RozvahaInput.Aktiva.Length > 0 Then
      For X As Integer = 0 To RozvahaInput.Aktiva.Length - 1
        Dim Radek As Inbox54.RadekAktivaType = RozvahaInput.Aktiva(X)
        ' Maps the textual item code to the statement's row number. A result of zero or less means
        ' the code is unknown and the row is skipped.
        CisloRadku = MujVykaz.DejCisloRadkuDleTextu(CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
        If CisloRadku > 0 Then
          ' Columns 1 to 4 receive gross, correction and net for the current period, then the
          ' prior period. Each field passes 0D as the fallback to getSafeDecimal, and all four
          ' writes happen regardless of value.
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneBrutto, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneKorekce, 0D), TypHodnoty, 0, CisloRadku, 2, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneNetto, 0D), TypHodnoty, 0, CisloRadku, 3, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinule, 0D), TypHodnoty, 0, CisloRadku, 4, 0, " ", " ", " ", Nothing, Nothing)
        End If
      Next X
    End If

    ' --------------- PASIVA
    If Not RozvahaInput.Pasiva Is Nothing AndAlso RozvahaInput.Pasiva.Length > 0 Then
      For X As Integer = 0 To RozvahaInput.Pasiva.Length - 1
        Dim Radek As Inbox54.RadekPasivaType = RozvahaInput.Pasiva(X)
        CisloRadku = MujVykaz.DejCisloRadkuDleTextu(CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
        If CisloRadku > 0 Then
          ' Liabilities use only column 1 for the current period and column 2 for the prior
          ' period.
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezne, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinule, 0D), TypHodnoty, 0, CisloRadku, 2, 0, " ", " ", " ", Nothing, Nothing)
        End If
      Next X
    End If

    Return RetBool
  End Function

#End Region ' ^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - ROZVAHA

#Region "^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - VÝSLEDOVKA"

  ''' <summary>
  ''' Fills a profit-and-loss statement. Expense, revenue and result rows share one layout and go to
  ''' section 0 after the text-to-row lookup.
  ''' </summary>
  Private Shared Function VysledovkaNaplnit_Balicek54(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.VykazZiskuAztrat, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
    Dim RetBool As Boolean = True
    Dim Vysledovka As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.VykazZiskuAztrat = ObjVykazu
    ' Hlavička 
    Dim IdVykaz As Integer = UlozNovouHlavickuVykazu(Vysledovka.VykazHlavicka, TypVykazu.EOznaceniTypu.VYS, Rok, Obdobi, TypHodnoty)
    If IdVykaz < 0 Then
      Return False
    End If
    Dim MujVykaz As New UcetniVykaz(IdVykaz)
    Dim CisloRadku As Integer = 0
    ' --------------- NÁKLADY
    If Not Vysledovka.Naklady Is Nothing AndAlso Vysledovka.Naklady.Length > 0 Then
      For X As Integer = 0 To Vysledovka.Naklady.Length - 1
        Dim Radek As Inbox54.RadekType = Vysledovka.Naklady(X)
        CisloRadku = MujVykaz.DejCisloRadkuDleTextu(CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
        If CisloRadku > 0 Then
          ' Columns 1 and 2 hold the current period's main and economic activity; columns 3 and 4
          ' hold the prior period's.
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneCinnostHlavni, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneCinnostHospodarska, 0D), TypHodnoty, 0, CisloRadku, 2, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinuleCinnostHlavni, 0D), TypHodnoty, 0, CisloRadku, 3, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinuleCinnostHospodarska, 0D), TypHodnoty, 0, CisloRadku, 4, 0, " ", " ", " ", Nothing, Nothing)
        End If
      Next X
    End If

    ' --------------- VÝNOSY
    If Not Vysledovka.Vynosy Is Nothing AndAlso Vysledovka.Vynosy.Length > 0 Then
      For X As Integer = 0 To Vysledovka.Vynosy.Length - 1
        Dim Radek As Inbox54.RadekType = Vysledovka.Vynosy(X)
        CisloRadku = MujVykaz.DejCisloRadkuDleTextu(CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
        If CisloRadku > 0 Then
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneCinnostHlavni, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneCinnostHospodarska, 0D), TypHodnoty, 0, CisloRadku, 2, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinuleCinnostHlavni, 0D), TypHodnoty, 0, CisloRadku, 3, 0, " ", " ", " ", Nothing, Nothing)
          MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinuleCinnostHospodarska, 0D), TypHodnoty, 0, CisloRadku, 4, 0, " ", " ", " ", Nothing, Nothing)
        End If
      Next X
    End If

    ' --------------- VÝSLEDEK
    If Not Vysledovka.VysledekHospodareni Is Nothing AndAlso Vysledovka.VysledekHospodareni.Length > 0 Then
      For X As Integer = 0 To Vysledovka.VysledekHospodareni.Length - 1
        Dim Radek As Inbox54.RadekType = Vysledovka.VysledekHospodareni(X)
        ' A result row coded exactly "C." is skipped before any lookup, so nothing is written for
        ' it even if a row mapping exists.
        If CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value <> "C." Then
          CisloRadku = MujVykaz.DejCisloRadkuDleTextu(CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
          If CisloRadku > 0 Then
            MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneCinnostHlavni, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
            MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezneCinnostHospodarska, 0D), TypHodnoty, 0, CisloRadku, 2, 0, " ", " ", " ", Nothing, Nothing)
            MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinuleCinnostHlavni, 0D), TypHodnoty, 0, CisloRadku, 3, 0, " ", " ", " ", Nothing, Nothing)
            MujVykaz.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinuleCinnostHospodarska, 0D), TypHodnoty, 0, CisloRadku, 4, 0, " ", " ", " ", Nothing, Nothing)
          End If
        End If
      Next X
    End If


    Return RetBool
  End Function

#End Region ' ^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - VÝSLEDOVKA

#Region "^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - KAP + CASH"

  ''' <summary>
  ''' Fills two statements, cash flow (CASH) and changes in equity (KAP), from one input, saving
  ''' both headers from the same VykazHlavicka. If the KAP header fails, False is returned while the
  ''' CASH header is already stored.
  ''' </summary>
  Private Shared Function PenezniTokyVlastniKapitalNaplnit_Balicek54(ByVal ObjVykazu As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.PenezniTokyVlastniKapital, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
    Dim RetBool As Boolean = True
    Dim PenezniTokyVlastniKapitalInput As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.PenezniTokyVlastniKapital = ObjVykazu
    ' Hlavička VÝKAZ CASH
    Dim IdVykazCash As Integer = UlozNovouHlavickuVykazu(PenezniTokyVlastniKapitalInput.VykazHlavicka, TypVykazu.EOznaceniTypu.CASH, Rok, Obdobi, TypHodnoty)
    If IdVykazCash < 0 Then
      Return False
    End If
    Dim MujVykazCash As New UcetniVykaz(IdVykazCash)
    ' Hlavička Výkaz KAP
    Dim IdVykazKap As Integer = UlozNovouHlavickuVykazu(PenezniTokyVlastniKapitalInput.VykazHlavicka, TypVykazu.EOznaceniTypu.KAP, Rok, Obdobi, TypHodnoty)
    If IdVykazKap < 0 Then
      Return False
    End If
    Dim MujVykazKap As New UcetniVykaz(IdVykazKap)

    Dim CisloRadku As Integer = 0
    ' --------------- A+B+C. PENĚŽNÍ TOKY
    If Not PenezniTokyVlastniKapitalInput.PenezniToky Is Nothing AndAlso PenezniTokyVlastniKapitalInput.PenezniToky.Length > 0 Then
      For X As Integer = 0 To PenezniTokyVlastniKapitalInput.PenezniToky.Length - 1
        ' Cash-flow item codes are resolved against the CASH statement, and only the
        ' current-period amount is written, to column 1.
        CisloRadku = MujVykazCash.DejCisloRadkuDleTextu(CType(PenezniTokyVlastniKapitalInput.PenezniToky(X).PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
        If CisloRadku > 0 Then
          MujVykazCash.ZapisHodnotuVykazu(getSafeDecimal(PenezniTokyVlastniKapitalInput.PenezniToky(X).ObdobiBezne, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
        End If
      Next X
    End If

    ' --------------- ZMĚNY VLASTNÍHO KAPITÁLU
    If Not PenezniTokyVlastniKapitalInput.ZmenyVlastnihoKapitalu Is Nothing AndAlso PenezniTokyVlastniKapitalInput.ZmenyVlastnihoKapitalu.Length > 0 Then
      For X As Integer = 0 To PenezniTokyVlastniKapitalInput.ZmenyVlastnihoKapitalu.Length - 1
        ' Textová identifikace hodnot --> index hodnoty
        Dim Radek As Inbox54.KapitalVlastniRadekType = PenezniTokyVlastniKapitalInput.ZmenyVlastnihoKapitalu(X)
        ' Equity codes are resolved against the KAP statement, so the mapping is specific to that
        ' statement type.
        CisloRadku = MujVykazKap.DejCisloRadkuDleTextu(CType(Radek.PolozkaCislo, Inbox54.IdentifikatorType).Value, 0)
        If CisloRadku > 0 Then
          ' Columns 1 to 4 hold prior period, increase, decrease and current period.
          MujVykazKap.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiMinule, 0D), TypHodnoty, 0, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
          MujVykazKap.ZapisHodnotuVykazu(getSafeDecimal(Radek.StavZvyseni, 0D), TypHodnoty, 0, CisloRadku, 2, 0, " ", " ", " ", Nothing, Nothing)
          MujVykazKap.ZapisHodnotuVykazu(getSafeDecimal(Radek.StavSnizeni, 0D), TypHodnoty, 0, CisloRadku, 3, 0, " ", " ", " ", Nothing, Nothing)
          MujVykazKap.ZapisHodnotuVykazu(getSafeDecimal(Radek.ObdobiBezne, 0D), TypHodnoty, 0, CisloRadku, 4, 0, " ", " ", " ", Nothing, Nothing)
        End If
      Next X
    End If

    Return RetBool
  End Function

#End Region ' ^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - KAP + CASH

#Region "^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - PENĚŽNÍ PŘÍJMY A VÝDAJE"

  ''' <summary>
  ''' Fills a cash receipts and expenditures statement with one actual-value column. Any failure
  ''' after the label is set is rethrown wrapped in a message that names the statement and the
  ''' subject's identification number from the header.
  ''' </summary>
  Private Shared Function PenezniPrijmyVydajeNaplnit(ByVal ObjVykazu As Inbox36.PenezniPrijmyVydaje, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
    Dim RetBool As Boolean = True
    Dim PomIdentifikator As String = ""
    Dim PomCisloRadku As Integer = 0
    Dim PomCena As Decimal = New Decimal()

    ' Shared label used in the error message below. It is reset to empty only when the method
    ' finishes without an exception.
    _JmenoVykazuProLog = "Peněžní příjmy a výdaje"
    Dim PPVInput As Inbox36.PenezniPrijmyVydaje = ObjVykazu
    Try
      ' Hlavička Výkaz
      Dim IdVykaz As Integer = UlozNovouHlavickuVykazu(PPVInput.VykazHlavicka, TypVykazu.EOznaceniTypu.PPV, Rok, Obdobi, TypHodnoty)
      If IdVykaz < 0 Then
        Return False
      End If

      ' When the input has no rows, the header stays saved and the method still returns True.
      If Not PPVInput.Radek Is Nothing Then
        Dim VykazPPV As New UcetniVykaz(IdVykaz)
        For X1 As Integer = 0 To PPVInput.Radek.Length - 1
          PomIdentifikator = CType(PPVInput.Radek(X1).PolozkaCislo, Inbox36.IdentifikatorType).Value
          PomCisloRadku = VykazPPV.DejCisloRadkuDleTextu(PomIdentifikator, 0)
          If PPVInput.Radek(X1).Skutecnost Is Nothing Then
            ' Assigning Nothing to a Decimal yields zero, so a missing actual value is filtered
            ' out by the check that follows.
            PomCena = Nothing
          Else
            PomCena = CType(PPVInput.Radek(X1).Skutecnost, Inbox36.CenaType).Value
          End If
          ' Zero values and unmapped items are skipped, so only non-zero actual values of mapped
          ' lines reach column 1.
          If PomCisloRadku > 0 AndAlso PomCena <> New Decimal() Then
            VykazPPV.ZapisHodnotuVykazu(PomCena, TypHodnoty, 0, PomCisloRadku, 1, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
          End If
        Next X1
      End If

    Catch ex As System.Exception
      RetBool = False
      ' The original exception is kept as the inner exception, and its message is appended after a
      ' line break.
      Throw New System.Exception("Při načítání výkazu " & _JmenoVykazuProLog & " pro IČO " & CType(CType(PPVInput.VykazHlavicka, Inbox36.VykazHlavickaType).SubjektICO, Inbox36.IdentifikatorType).Value & " nastala chyba: " & vbCrLf & ex.Message, ex)
    End Try

    _JmenoVykazuProLog = ""
    Return RetBool
  End Function

#End Region ' ^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^ VÝKAZ - PENĚŽNÍ PŘÍJMY A VÝDAJE

#End Region ' BALÍČEK 5.6 #####
#End Region ' ......... PRIVATE
End Class
