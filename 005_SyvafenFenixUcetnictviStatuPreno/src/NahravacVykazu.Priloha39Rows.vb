' Loads the rows of several attachment tables from an Inbox39 message into an UcetniVykaz, with
' one private shared routine per row type. Each routine first stores the section name in the
' shared _JmenoCastiVykazuProLog, then walks its array. It resolves each item's text label to a
' section or row of the statement and writes the amounts through ZapisHodnotuVykazu or
' ZapisTextyPrilohy. Items that cannot be matched are logged to _JmenoSouboruLogu and skipped,
' while missing mandatory data in the E-type rows aborts the whole load with an exception. A
' Nothing array leaves the statement untouched.
Imports Syvafen.Fenix.File2Db
Imports Syvafen.Fenix.SpolecneKlient.FileSystem
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class NahravacVykazu

#Region "Nahrání položek do hlavičky"

#End Region

#Region "Nahrání příloh účetního výkazu"

#Region "Příloha POLOZKAE_TYPE/radek"

    ''' <summary>
    ''' Writes text-attachment items. For each item with an amount, the related-item text must name
    ''' an existing row of the statement type chosen by KodCastiVykazu, and the amount, text and
    ''' optional comment are stored under the item's array position.
    ''' </summary>
    Private Shared Sub Nahrat_Inbox39_PolozkaETypeRadek(ByVal PolozkaET As Inbox39.PolozkaETypeRadek(), ByVal Vykaz As UcetniVykaz, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal KodCastiVykazu As Int16, ByVal JmenoCastiVykazu As String)
        If PolozkaET Is Nothing Then Exit Sub
        _JmenoCastiVykazuProLog = JmenoCastiVykazu
        Dim PolozkaString As String
        Dim Ind As Int16
        ' Ind is Int16, so an array longer than 32768 items makes the conversion of the upper
        ' bound overflow before any item is processed.
        For Ind = 0 To PolozkaET.Length - 1 Step 1 'Procházení jednotlivých položek
            With PolozkaET(Ind)
                ' An item without an amount is never written; if it still carries a related-item
                ' text or a comment, only a warning is logged, so that data is dropped without
                ' stopping the load.
                If .Castka Is Nothing Then
                    'u položky se nezadává CENA, ale POLOZKA_SOUVISEJICI => povinný údaj, text nutný k identifikaci položky
                    If TestInboxStringObjectValue(.PolozkaSouvisejici, True) = True Then FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & ". Položka neobsahuje hodnotu, ale obsahuje text položky související! Údaj nebyl zpracován!", True)
                    'volitelný údaj - může se zadat pouze vrámci položky textového typu
                    If TestInboxStringObjectValue(.Komentar, True) = True Then FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & ". Položka neobsahuje hodnotu, ale obsahuje text komentáře! Údaj nebyl zpracován!", True)
                Else
                    PolozkaString = ""
                    ' From here on a missing related-item text is fatal: the exception ends the
                    ' whole statement load, not just this item.
                    If TestInboxStringObjectValue(.PolozkaSouvisejici, True) = False Then Throw New Exception("Výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & ". Položka neobsahuje povinný údaj ""PolozkaSouvisejici"" - nahrávání výkazu je přerušeno!")
                    PolozkaString = .PolozkaSouvisejici.Value
                    Dim TypVykazu__1 As TypVykazu.EOznaceniTypu
                    ' The section code is translated to the statement type whose row texts are
                    ' searched; it is checked only when an item has an amount, so an array whose
                    ' items all lack amounts never reaches this error even with an unlisted code.
                    Select Case KodCastiVykazu
                        Case 501
                            TypVykazu__1 = TypVykazu.EOznaceniTypu.ROZ
                        Case 502
                            TypVykazu__1 = TypVykazu.EOznaceniTypu.VYS
                        Case 503
                            TypVykazu__1 = TypVykazu.EOznaceniTypu.CASH
                        Case 504
                            TypVykazu__1 = TypVykazu.EOznaceniTypu.KAP
                        Case Else
                            Throw New Exception("Výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & ". Neplatný kód části výkazu " & KodCastiVykazu & " - nahrávání výkazu je přerušeno!")
                    End Select
                    ' A zero result means the related-item text matches no row of that statement
                    ' type for TypOrganizace, which also aborts the load; the row number itself is
                    ' not kept, and the text is stored as given.
                    If Vykaz.DejCisloRadkuDleTextuAInternihoCislaTypu(TypOrganizace, TypVykazu__1, PolozkaString, 0) = 0 Then Throw New Exception("Výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & ". Neplatná hodnota údaje ""PolozkaSouvisejici"" - nahrávání výkazu je přerušeno!")
                    Dim UdajKomentare As String = ""
                    If TestInboxStringObjectValue(.Komentar, True) = True Then UdajKomentare = .Komentar.Value
                    'zápis do účetního výkazu, pokud se hodnota nepodaří zapsat, pak i ukládání popisků se přeruší
                    If TypHodnoty = UcetniVykaz.EHodnotaUkazatele.ObdobiPredchozi_B Then
                        Vykaz.ZapisTextyPrilohy(KodCastiVykazu, Ind, .Castka.Value, 0, PolozkaString, UdajKomentare)
                    Else
                        Vykaz.ZapisTextyPrilohy(KodCastiVykazu, Ind, 0, .Castka.Value, PolozkaString, UdajKomentare)
                    End If
                End If
            End With
        Next
    End Sub

#End Region

#Region "Příloha POLOZKA_F_RADEK"
    ''' <summary>
    ''' Writes numeric rows whose target section is not fixed: each item's PolozkaCislo text picks
    ''' both the section, searched between KodCastiVykazuOd and KodCastiVykazuDo, and the row within
    ''' it, and the current-period amount lands in column 1. PolozkaCislo must be set on every item,
    ''' since its Value is read without a check.
    ''' </summary>
    Private Shared Sub Nahrat_Inbox39_PolozkaFRadekType(ByVal PolozkaFT As Inbox39.PolozkaFRadekType(), ByVal Vykaz As UcetniVykaz, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal KodCastiVykazuOd As Int16, ByVal KodCastiVykazuDo As Int16, ByVal JmenoCastiVykazu As String)
        If PolozkaFT Is Nothing Then Exit Sub
        _JmenoCastiVykazuProLog = JmenoCastiVykazu
        Dim Ind As Int16
        Dim KodCastiVykazu As Int16 'Kod(enc) části Výkazu
        Dim CisloRadku As Integer 'Číslo řádku 
        For Ind = 0 To PolozkaFT.Length - 1 Step 1 'Procházení jednotlivých položek 
            With PolozkaFT(Ind)
                'Je třeba najít číslo části Výkazu
                KodCastiVykazu = Vykaz.DejCisloCastiDleTextu(TypOrganizace, .PolozkaCislo.Value, KodCastiVykazuOd, KodCastiVykazuDo, If(.ObdobiBezne Is Nothing, 0, .ObdobiBezne.Value))
                If KodCastiVykazu <> 0 Then
                    'Podle text.označení je třeba najít číslo řádku
                    CisloRadku = Vykaz.DejCisloRadkuDleTextu(.PolozkaCislo.Value, KodCastiVykazu)
                    If CisloRadku <> 0 Then 'Řádek nalezen
                        ' A matched row with no current-period amount is skipped silently.
                        If .ObdobiBezne Is Nothing = False Then
                            Vykaz.ZapisHodnotuVykazu(.ObdobiBezne.Value, TypHodnoty, KodCastiVykazu, CisloRadku, 1, 0, " ", " ", " ", Nothing, Nothing)
                        End If
                    Else
                        FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Pro výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & " nebylo nalezeno číslo řádku výkazu pro položku """ & .PolozkaCislo.Value & """. Položka nebyla zpracována!", True)
                    End If
                Else
                    ' A failed section lookup is logged only when the item carries a non-zero
                    ' amount; items with zero or no amount are dropped without a message.
                    If .ObdobiBezne Is Nothing = False AndAlso .ObdobiBezne.Value <> 0 Then
                        Dim testUJ As New UcetniJednotka
                        FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Pro výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & " nebyl nalezen kód části výkazu pro typ organizace """ & UcetniJednotka.DejNazevTypuOrganizace(TypOrganizace) & """ a pro položku """ & .PolozkaCislo.Value & """. Položka nebyla zpracována!", True)
                    End If
                End If

            End With
        Next
    End Sub
#End Region

#Region "Příloha UCETNI_ZAVERKA_PRILOHA_RADEK"
    ''' <summary>
    ''' Writes the four-column attachment rows of one fixed section: the labelled rows of that
    ''' section are loaded once, and each input row is matched to one of them by its PolozkaCislo.
    ''' </summary>
    Private Shared Sub Nahrat_Inbox39_UcetniZaverkaPrilohaRadek(ByVal UZPradky As Inbox39.UcetniZaverkaPrilohaRadek(), ByVal Vykaz As UcetniVykaz, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal KodCastiVykazu As Int16, ByVal JmenoCastiVykazu As String)
        If UZPradky Is Nothing Then Exit Sub
        _JmenoCastiVykazuProLog = JmenoCastiVykazu
        'Ve výkazu se pomocí čísla části našlou všechny řádky výkazu s textovou specifikací, které patří do této části
        Dim SeznamSOznacenimNalezeno As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)
        If SeznamSOznacenimNalezeno.Count > 0 Then
            Dim nalezeno As RadekSOznacenim
            With UZPradky 'Procházení jednotlivých položek 
                For Each row As Inbox39.UcetniZaverkaPrilohaRadek In UZPradky
                    ' The label is placed in the shared OznaceniRadkuToFind just before Find,
                    ' because a List.Find predicate receives only the list element; Find returns
                    ' the first match or Nothing.
                    OznaceniRadkuToFind = row.PolozkaCislo.Value
                    nalezeno = SeznamSOznacenimNalezeno.Find(AddressOf FindOznaceniRadku)
                    If nalezeno IsNot Nothing Then
                        ' Each present amount goes to its own column of the matched row (1 brutto,
                        ' 2 korekce, 3 netto, 4 previous period), and absent amounts leave that
                        ' column as it was; e.g. Brutto 100 and Netto 80 with no Korekce write 100
                        ' to column 1 and 80 to column 3 only.
                        If row.ObdobiBezneBrutto Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiBezneBrutto.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 1, 0, " ", " ", " ", Nothing, Nothing)
                        If row.ObdobiBezneKorekce Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiBezneKorekce.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 2, 0, " ", " ", " ", Nothing, Nothing)
                        If row.ObdobiBezneNetto Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiBezneNetto.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 3, 0, " ", " ", " ", Nothing, Nothing)
                        If row.ObdobiMinule Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiMinule.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 4, 0, " ", " ", " ", Nothing, Nothing)
                    Else
                        Dim testUJ As New UcetniJednotka
                        ' An unmatched label means the item is not available for this organisation
                        ' type; it is logged and the remaining rows are still processed.
                        FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Soubor pro výkaz " & _JmenoVykazuProLog & " obsahuje v části " & JmenoCastiVykazu & " položku """ & row.PolozkaCislo.Value & """, která není k dispozici pro typ organizace """ & UcetniJednotka.DejNazevTypuOrganizace(TypOrganizace) & """. Položka nebyla zpracována!", True)
                    End If
                Next
            End With
        End If
    End Sub
#End Region

#Region "Příloha UCETNI_ZAVERKA_PRILOHA1_RADEK"
    ''' <summary>
    ''' Same matching and column layout as Nahrat_Inbox39_UcetniZaverkaPrilohaRadek, applied to the
    ''' UcetniZaverkaPrilohaRadek1 row type; keeping the two in step keeps both attachment tables
    ''' loaded the same way.
    ''' </summary>
    Private Shared Sub Nahrat_Inbox39_UcetniZaverkaPrilohaRadek1(ByVal UZPradky1 As Inbox39.UcetniZaverkaPrilohaRadek1(), ByVal Vykaz As UcetniVykaz, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal KodCastiVykazu As Int16, ByVal JmenoCastiVykazu As String)

        If UZPradky1 Is Nothing Then Exit Sub
        _JmenoCastiVykazuProLog = JmenoCastiVykazu

        'Ve výkazu se pomocí čísla části našlou všechny řádky výkazu s textovou specifikací, které patří do této části
        Dim SeznamSOznacenimNalezeno As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)
        ' An empty list of labelled rows skips the whole array silently, as in the routine above.
        If (SeznamSOznacenimNalezeno.Count > 0) Then

            Dim nalezeno As RadekSOznacenim
            With UZPradky1 'Procházení jednotlivých položek 
                For Each row As Inbox39.UcetniZaverkaPrilohaRadek1 In UZPradky1
                    ' Same ordering rule: the shared label must be set before Find, and
                    ' PolozkaCislo must be present on every row because its Value is read without
                    ' a check.
                    OznaceniRadkuToFind = row.PolozkaCislo.Value
                    nalezeno = SeznamSOznacenimNalezeno.Find(AddressOf FindOznaceniRadku)
                    If nalezeno IsNot Nothing Then
                        If row.ObdobiBezneBrutto Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiBezneBrutto.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 1, 0, " ", " ", " ", Nothing, Nothing)
                        If row.ObdobiBezneKorekce Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiBezneKorekce.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 2, 0, " ", " ", " ", Nothing, Nothing)
                        If row.ObdobiBezneNetto Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiBezneNetto.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 3, 0, " ", " ", " ", Nothing, Nothing)
                        ' Column 4 receives the previous-period amount, still under the same
                        ' TypHodnoty passed for the other columns.
                        If row.ObdobiMinule Is Nothing = False Then Vykaz.ZapisHodnotuVykazu(row.ObdobiMinule.Value, TypHodnoty, KodCastiVykazu, nalezeno.Radek, 4, 0, " ", " ", " ", Nothing, Nothing)
                    Else
                        Dim testUJ As New UcetniJednotka
                        FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Soubor pro výkaz " & _JmenoVykazuProLog & " obsahuje v části " & JmenoCastiVykazu & " položku """ & row.PolozkaCislo.Value & """, která není k dispozici pro typ organizace """ & UcetniJednotka.DejNazevTypuOrganizace(TypOrganizace) & """. Položka nebyla zpracována!", True)
                    End If
                Next
            End With
        End If
    End Sub
#End Region

#End Region

End Class ' Declaring partial class : NahravacVykazu 
