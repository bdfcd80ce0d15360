' Builds an XML message for one accounting statement, saves it and returns the new message ID, or
' 0 when nothing was stored. The main function first checks the responsible or contact persons in
' the header. The header type decides which checks run. Only when the resulting state allows it
' does the function pick a builder by type code, year, part selector and organisation type. Each
' builder fills a generated schema model from row values read with DejHodnotuVykazu. The main
' function then turns that model into an XML string with the certificate and stores it with
' ZpravaList. The ROZ and RNV builders here show the row-filling pattern.
Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

    ''' <summary>
    ''' Procedura pro sestavení výkazu a uložení do databáze SKP_Zprava
    ''' </summary>
    ''' <param name="IdVykazu">ID výkazu, který se přikazuje sestavit</param>
    ''' <returns>ID zprávy výkazu v DB</returns>
    ''' <remarks>IdDruhehoVykazu - Pokud sestavuji PŘÍLOHU, předávám ID rozvahy</remarks>
    Public Function SestavXmlVykazDejIdZpravy(IdVykazu As Integer, Cert As Security.Cryptography.X509Certificates.X509Certificate2,
                                              Optional IdDruhehoVykazu As Integer = 0, Optional IdTretihoVykazu As Integer = 0,
                                              Optional VykazPap As EVykazPap = EVykazPap.Zadny, Optional VykazPKP As EVykazPKP = EVykazPKP.Zadny) _
        As Integer


        ' Stays 0 unless a model was built and saved, so callers get 0 whenever no message was
        ' stored, including skipped parts.
        Dim rIdNovaZprava As Integer = 0

        Dim Vykaz As New UcetniVykaz(IdVykazu)
        Dim Vykaz2 As UcetniVykaz = Nothing
        Dim Vykaz3 As UcetniVykaz = Nothing

        Dim ModelVykazu As Object = Nothing
        ' Val turns the IČO text into a number. The organisation type for the statement's year is
        ' passed to every builder and decides which rows they select.
        Dim Uj As New UcetniJednotka(Val(Vykaz.Ico))
        Dim TypOrganizace As UcetniJednotka.ETypOrg = Uj.DejTypOrganizace(Vykaz.Rok)

        'Nastavení pro příslušný výkaz

        Dim OrgSestavujePKP1 As Boolean = True
        ' The PKP flags start as True and are recomputed only in the PKP branch. VykazLzeNahrat
        ' becomes False only when a part is skipped on purpose, which suppresses the "not built"
        ' warning at the end.
        Dim OrgSestavujePKP2 As Boolean = True
        Dim OrgSestavujePKP6 As Boolean = True
        Dim VykazLzeNahrat As Boolean = True

        'Kontrola - osoby v hlavičce
        If TypVykazu.TypHlavicky_VykazUcetStatniZaverecnyHlavickaType(Vykaz.InterniCisloTypu) Then
            ' For state closing statements, the filling-in person is checked first. The checking
            ' person is checked only if that first result allows it to continue.
            Dim Osoba As Csuis.Base.IOsobaOdpovedna = Vykaz.GetOsobaVyplnujici
            MyBase.SetStavTvorbyTestOsobaVyplnujici(KontrolaHlavickaVykazuOsobaVyplnujici(Osoba, Vykaz.InterniCisloTypu))
            ' The second check runs only on Pokracovat or PokracovatVynechatUdajKontaktniOsoba, so
            ' any other result from the first check leaves the second state untouched.
            If StavTvorbyTestOsobaVyplnujici = EStavTvorbyVykazu.Pokracovat _
            Or StavTvorbyTestOsobaVyplnujici = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then
                Dim OsobaKontrolujici As Csuis.Base.IOsobaOdpovedna = Vykaz.GetOsobaKontrolujici
                MyBase.SetStavTvorbyTestOsobaKontrolujici(KontrolaHlavickaVykazuOsobaKontrolujici(OsobaKontrolujici, Vykaz.InterniCisloTypu))
            End If
        ElseIf TypVykazu.TypHlavicky_VykazFin212M2026HlavickaType(Vykaz.InterniCisloTypu) Then
            'OsobaKontaktní
            Dim Osoba As Csuis.Base.IOsobaKontaktni = Vykaz.GetOsobaKontaktni
            ' For the FIN 2-12 M 2026 header, the contact person is checked first. The budget
            ' contact person is checked next, with the last argument True.
            MyBase.SetStavTvorbyTestOsobaKontaktni(KontrolaKontakniOsobaVykazu(Osoba, Vykaz.InterniCisloTypu, Vykaz.Rok, False))
            If StavTvorbyTestOsobaKontaktni = EStavTvorbyVykazu.Pokracovat _
            Or StavTvorbyTestOsobaKontaktni = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then
                Dim OsobaKontaktniRozpocet As Csuis.Base.IOsobaKontaktni = Vykaz.GetOsobaKontaktniRozpocet
                MyBase.SetStavTvorbyTestOsobaKontaktniRozpocet(KontrolaKontakniOsobaVykazu(OsobaKontaktniRozpocet, Vykaz.InterniCisloTypu, Vykaz.Rok, True))
            End If
        Else
            Dim Osoba As Csuis.Base.IOsobaKontaktni = Vykaz.GetOsobaKontaktni
            ' Only this branch assigns StavTvorbyVykazu directly. The other two go through the
            ' base class setters, and the gate below reads StavTvorbyVykazu.
            MyBase.StavTvorbyVykazu = KontrolaKontakniOsobaVykazu(Osoba, Vykaz.InterniCisloTypu, Vykaz.Rok, False)
        End If

        'Kontrola
        If StavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat _
        Or StavTvorbyVykazu = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then

            ' Any state other than the two continue values skips this whole selection. The model
            ' then stays Nothing and the "not built" warning is shown.
            Select Case Vykaz.InterniCisloTypu


                Case TypVykazu.EOznaceniTypu.ROZ  ' ROZVAHA
                    ModelVykazu = SestavitVykazROZ_Balicek54(Vykaz, TypOrganizace)

                Case TypVykazu.EOznaceniTypu.RNV
                    ModelVykazu = SestavitVykazRNV_Balicek36(Vykaz, TypOrganizace)

                Case TypVykazu.EOznaceniTypu.FIN
                    ' Example: a 2025 FIN statement uses SestavitVykazFin_2_12_M, and a 2026 or
                    ' later one uses the package 56 builder.
                    If Vykaz.Rok < 2026 Then
                        ModelVykazu = SestavitVykazFin_2_12_M(Vykaz, TypOrganizace)
                    Else
                        ModelVykazu = SestavitVykazFin_2_12_M2026_Balicek56(Vykaz, TypOrganizace)
                    End If
                Case TypVykazu.EOznaceniTypu.CASH, TypVykazu.EOznaceniTypu.KAP   ' CASH FLOW, ČÁST KAPITÁLU

                    ' CASH and KAP are built together into one model, so IdDruhehoVykazu must
                    ' identify the partner statement. The builder takes the CASH statement first,
                    ' so for a KAP request the two statements are passed in swapped order.
                    Vykaz2 = New UcetniVykaz(IdDruhehoVykazu)          ' Cash+Kap

                    If Vykaz.InterniCisloTypu = TypVykazu.EOznaceniTypu.CASH Then
                        ModelVykazu = SestavitVykazCASH_KAP_Balicek54(Vykaz, Vykaz2, TypOrganizace)
                    Else
                        ModelVykazu = SestavitVykazCASH_KAP_Balicek54(Vykaz2, Vykaz, TypOrganizace)

                    End If

                Case TypVykazu.EOznaceniTypu.PRI
                    ' For PRI, the partner statements are optional. An ID of 0 leaves Vykaz2 or
                    ' Vykaz3 as Nothing, and that Nothing is also passed on to the save call.
                    If IdDruhehoVykazu <> 0 Then

                        Vykaz2 = New UcetniVykaz(IdDruhehoVykazu)
                    End If

                    If IdTretihoVykazu <> 0 Then

                        Vykaz3 = New UcetniVykaz(IdTretihoVykazu)

                    End If

                    ModelVykazu = SestavitVykazPRI_Balicek39(Vykaz, Vykaz2, Vykaz3, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.VYS    ' P-VÝS
                    ModelVykazu = SestavitVykazVYS_Balicek54(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.ZAM   ' ZAM
                    ModelVykazu = SestavitVykazZAM_Balicek39(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.NRNV
                    ModelVykazu = SestavitVykazNRNV_Balicek56(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.PAP   ' PAP

                    ' VykazPap selects the part. The default Zadny falls to Case Else, which warns
                    ' and leaves the model Nothing, so the function returns 0.
                    Select Case VykazPap
                        Case EVykazPap.Souhrn
                            ModelVykazu = SestavitVykazPapSouhrn_Balicek50(Vykaz, TypOrganizace)

                        Case EVykazPap.CastX
                            ModelVykazu = SestavitVykazPapCastX_Balicek46(Vykaz, TypOrganizace)
                        Case EVykazPap.CastXI
                            ModelVykazu = SestavitVykazPapCastXI_Balicek46(Vykaz, TypOrganizace)
                        Case EVykazPap.CastXII
                            ModelVykazu = SestavitVykazPapCastXII_Balicek46(Vykaz, TypOrganizace)
                        Case EVykazPap.CastXIII
                            ModelVykazu = SestavitVykazPapCastXIII_Balicek46(Vykaz, TypOrganizace)
                        Case Else

                            MsgBox("Pokoušíte se sestavit výkaz PAP bez určení typu výkazu PAP", MsgBoxStyle.Exclamation, "Pozor")

                    End Select
                Case TypVykazu.EOznaceniTypu.SUZ
                    ModelVykazu = SestavitVykazSUZ_Balicek40(Vykaz, TypOrganizace)

                Case TypVykazu.EOznaceniTypu.PAPR
                    Select Case VykazPap
                        Case EVykazPap.CastXIV '    #Výsledovka		"V.4/P-PAP-R"
                            ' Contributory organisations skip part XIV on purpose. Clearing
                            ' VykazLzeNahrat makes the function return 0 without the "not built"
                            ' warning.
                            If TypOrganizace = UcetniJednotka.ETypOrg.PrispevkoveMistni _
                            Or TypOrganizace = UcetniJednotka.ETypOrg.PrispevkoveCentralni _
                            Then 'PAP r.kap "Výsledovka" pokud jsou to příspěvkové org - přeskočíme (nesouvisí)

                                VykazLzeNahrat = False
                                ModelVykazu = Nothing
                            Else
                                ModelVykazu = SestavitVykazPAPrCastXIV(Vykaz, TypOrganizace)
                            End If
                        Case EVykazPap.CastXV '    #Vysledovka_PS	  	"V.4PS/P-PAP-R"
                            ModelVykazu = SestavitVykazPAPrCastXV(Vykaz, TypOrganizace)

                        Case EVykazPap.CastXVI '   #Vysledovka_PSD	  	    "V.4_PSD/P-PAP-R"
                            ModelVykazu = SestavitVykazPAPrCastXVI(Vykaz, TypOrganizace)


                        Case EVykazPap.CastXVII '   #Vysledovka_PD	  	    "V.4D/P-PAP-R"
                            ModelVykazu = SestavitVykazPAPrCastXVII(Vykaz, TypOrganizace)


                        Case Else
                            MsgBox("Pokoušíte se sestavit výkaz PAP-roční bez určení typu výkazu PAP", MsgBoxStyle.Exclamation, "Pozor")


                    End Select

                Case TypVykazu.EOznaceniTypu.SEZK   'SEZK
                    ModelVykazu = SestavitVykazSEZK_Balicek54(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.REF   'REF
                    ModelVykazu = SestavitVykazREF_Balicek38(Vykaz, TypOrganizace)

                Case TypVykazu.EOznaceniTypu.PPV   'PPV
                    ModelVykazu = SestavitVykazPPV_Balicek36(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.PKP   'PKP

                    ' An organisation that files PKP6 for the year gets only part 6. Otherwise
                    ' parts 1, 3, 4 and 5 are enabled, part 2 depends on OrganizaceSestavujePKP2,
                    ' and part 6 is disabled. Example: a Cast2 request without PKP2 returns 0
                    ' silently.
                    If Uj.OrganizaceSestavujePKP6(Vykaz.Rok) = True Then
                        OrgSestavujePKP1 = False
                        OrgSestavujePKP2 = False
                        OrgSestavujePKP6 = True
                    Else
                        OrgSestavujePKP1 = True
                        OrgSestavujePKP2 = Uj.OrganizaceSestavujePKP2(Vykaz.Rok)
                        OrgSestavujePKP6 = False
                    End If

                    Select Case VykazPKP
                        Case EVykazPKP.Cast1

                            If OrgSestavujePKP1 Then
                                ModelVykazu = SestavitVykazPKP1(Vykaz, TypOrganizace)
                            Else
                                VykazLzeNahrat = False
                            End If

                        Case EVykazPKP.Cast2
                            If OrgSestavujePKP2 Then
                                ModelVykazu = SestavitVykazPKP2(Vykaz, TypOrganizace)
                            Else
                                VykazLzeNahrat = False
                            End If

                        Case EVykazPKP.Cast3
                            If OrgSestavujePKP1 Then
                                ModelVykazu = SestavitVykazPKP3(Vykaz, TypOrganizace)
                            Else
                                VykazLzeNahrat = False
                            End If

                        Case EVykazPKP.Cast4
                            If OrgSestavujePKP1 Then
                                ModelVykazu = SestavitVykazPKP4(Vykaz, TypOrganizace)
                            Else
                                VykazLzeNahrat = False
                            End If
                        Case EVykazPKP.Cast5
                            If OrgSestavujePKP1 Then
                                ModelVykazu = SestavitVykazPKP5(Vykaz, TypOrganizace)
                            Else
                                VykazLzeNahrat = False
                            End If
                        Case EVykazPKP.Cast6
                            If OrgSestavujePKP6 Then
                                ModelVykazu = SestavitVykazPKP6(Vykaz, TypOrganizace)
                            Else
                                VykazLzeNahrat = False
                            End If
                        Case Else


                            MsgBox("Pokoušíte se sestavit výkaz PKP bez určení typu výkazu PKP", MsgBoxStyle.Exclamation, "Pozor")
                    End Select


                Case TypVykazu.EOznaceniTypu.PAR   'PAR
                    ModelVykazu = SestavitVykazPAR_Balicek39(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.GAR   'GAR
                    ModelVykazu = SestavitVykazGAR_Balicek39(Vykaz, TypOrganizace)

                Case TypVykazu.EOznaceniTypu.PUZV   'PUZV
                    ModelVykazu = SestavitVykazPUZV_Balicek52(Vykaz, TypOrganizace)


                Case TypVykazu.EOznaceniTypu.PTR   'PTR
                    ModelVykazu = SestavitVykazPTR_Balicek50(Vykaz, TypOrganizace)
                Case TypVykazu.EOznaceniTypu.VVS    ' VVS

                    ModelVykazu = SestavitVykazVVS_Balicek50(Vykaz, TypOrganizace)

                ' An unknown type code warns here. Because the model stays Nothing and
                ' VykazLzeNahrat is still True, the "not built" warning below is shown as well.
                Case Else
                    MsgBox("Typ výkazu <" & Vykaz.InterniCisloTypu.ToString & "> není dosud implementován pro sestavování výkazu.", MsgBoxStyle.Exclamation, "Pozor")
            End Select


        End If

        If ModelVykazu IsNot Nothing Then
            ' The certificate is passed along with the model when building the XML string. The
            ' partner statements and part selectors are saved with the message so it stays linked
            ' to the inputs it was built from.
            Dim xmlZprava As String = SestavitStringXmlZpravaVykazu(ModelVykazu, Cert)

            rIdNovaZprava = ZpravaList.UlozitNovouXMLZpravuVykazu(Vykaz, xmlZprava, Vykaz2, Vykaz3 _
                                                                  , VykazPap, VykazPKP)
        Else
            If VykazLzeNahrat Then
                If Vykaz IsNot Nothing Then

                    With Vykaz
                        MsgBox("Výkaz " & .InterniCisloTypu.ToString & " pro IČO " & .Ico & " za období " &
                               .Obdobi.ToString & "/" & .Rok.ToString & vbCrLf &
                               "předpřipravený uživatelem " & .LoginSestaveni & vbCrLf &
                               "NEBYL sestaven.", MsgBoxStyle.Exclamation, "Pozor")
                    End With

                Else
                    MsgBox("Výkaz s ID = " & IdVykazu & " nebyl sestaven.", MsgBoxStyle.Exclamation, "Pozor")
                End If
            End If
        End If


        Return rIdNovaZprava

    End Function

    ''' <summary>
    ''' Builds the package 54 balance sheet: the header, then one asset element and one liability
    ''' element per listed row. The return type is implicitly Object, matching ModelVykazu in the
    ''' caller.
    ''' </summary>
    Private Function SestavitVykazROZ_Balicek54(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) '_ROZ
        Dim Model As New Csuis.Inbox54.Rozvaha
        With Model
            .VykazHlavicka = New Csuis.Inbox54.VykazUcetniHlavickaType
            NastavHlavickuVykazu_Ifc(.VykazHlavicka, Vykaz, TypOrganizace)

            ' Aktiva
            Dim Radky As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.ROZ_Aktiva, TypOrganizace, 0)   ' Seznam číselníků bez úvodních a mezisoučtových řádků
            Dim Poradi As Integer = 0

            ' The arrays are sized exactly to the row count. With zero rows, Aktiva or Pasiva
            ' stays Nothing rather than becoming an empty array.
            If Radky.Count > 0 Then
                ReDim .Aktiva(Radky.Count - 1)
                For Each PolozkaRadekSOznacenim As RadekSOznacenim In Radky
                    .Aktiva(Poradi) = New Csuis.Inbox54.RadekAktivaType
                    With .Aktiva(Poradi)
                        .PolozkaCislo = New Csuis.Inbox54.PolozkaVykazUcetniType
                        .PolozkaCislo.Value = PolozkaRadekSOznacenim.Oznaceni

                        .ObdobiBezneBrutto = New Csuis.Inbox54.FinancniCastkaType
                        ' For asset rows, columns 1 to 4 fill brutto, correction, netto and prior
                        ' period. Every call in this file passes 0 and empty strings for the other
                        ' arguments.
                        .ObdobiBezneBrutto.Value = Vykaz.DejHodnotuVykazu(0, PolozkaRadekSOznacenim.Radek, 1, 0, "", "", "")

                        .ObdobiBezneKorekce = New Csuis.Inbox54.FinancniCastkaType
                        .ObdobiBezneKorekce.Value = Vykaz.DejHodnotuVykazu(0, PolozkaRadekSOznacenim.Radek, 2, 0, "", "", "")

                        .ObdobiBezneNetto = New Csuis.Inbox54.FinancniCastkaType
                        .ObdobiBezneNetto.Value = Vykaz.DejHodnotuVykazu(0, PolozkaRadekSOznacenim.Radek, 3, 0, "", "", "")

                        .ObdobiMinule = New Csuis.Inbox54.FinancniCastkaType
                        .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(0, PolozkaRadekSOznacenim.Radek, 4, 0, "", "", "")
                    End With
                    Poradi += 1
                Next
            End If

            ' Pasiva
            Radky = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.ROZ_Pasiva, TypOrganizace, 0)   ' Seznam číselníků bez úvodních a mezisoučtových řádků
            If Radky.Count > 0 Then
                ReDim .Pasiva(Radky.Count - 1)
                ' Poradi must be reset here, because after the asset loop it still holds the asset
                ' count.
                Poradi = 0
                For Each PolozkaRadekSOznacenim As RadekSOznacenim In Radky
                    .Pasiva(Poradi) = New Csuis.Inbox54.RadekPasivaType
                    With .Pasiva(Poradi)
                        .PolozkaCislo = New Csuis.Inbox54.PolozkaVykazUcetniType
                        .PolozkaCislo.Value = PolozkaRadekSOznacenim.Oznaceni

                        .ObdobiBezne = New Csuis.Inbox54.FinancniCastkaType
                        ' Liability rows use only two columns: column 1 for the current period and
                        ' column 2 for the prior period.
                        .ObdobiBezne.Value = Vykaz.DejHodnotuVykazu(0, PolozkaRadekSOznacenim.Radek, 1, 0, "", "", "")

                        .ObdobiMinule = New Csuis.Inbox54.FinancniCastkaType
                        .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(0, PolozkaRadekSOznacenim.Radek, 2, 0, "", "", "")
                    End With
                    Poradi += 1
                Next
            End If

        End With
        Return Model
    End Function

    ''' <summary>
    ''' Builds the package 36 RNV model. Rows 1 to 103 are always emitted, whichever rows the
    ''' statement actually contains, and missing rows get zero amounts. Rows 1 to 74 go to CastI and
    ''' rows 75 to 103 to CastII.
    ''' </summary>
    Private Function SestavitVykazRNV_Balicek36(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) '_RNV
        Dim Model As New Csuis.Inbox36.VykazFinSPO
        With Model
            .VykazHlavicka = New Csuis.Inbox36.VykazHlavickaType
            NastavHlavickuVykazu_Ifc(.VykazHlavicka, Vykaz, TypOrganizace)

            ' These are the row numbers present in the statement. The loop below looks each one up
            ' to decide between reading values and writing zeros.
            Dim Radky As List(Of Integer) = Vykaz.DejRadkyProCast(0, "", 0, 0)

            ' Sestavení CastI
            Dim PoleCastI(0) As Csuis.Inbox36.VykazFinSPOVykazRadek
            ' Both arrays start with one slot and grow by ReDim Preserve on each step. After the
            ' loop, CastI holds 74 entries (rows 1 to 74) and CastII holds 29 (rows 75 to 103).
            Dim PoleCastII(0) As Csuis.Inbox36.VykazFinSPOVykazRadek1

            Dim i As Integer
            Dim RadekCastI As Integer = 0
            Dim RadekCastII As Integer = 0
            Dim ExistujeZaznam As Boolean = False
            Dim PozicePro_A As Short = 1
            Dim PozicePro_B As Short = 2
            ' From 2018 on, the meaning of columns 1 and 2 swaps. The approved budget is read from
            ' column 2 and the prior-year actual from column 1; for 2017 and earlier it is the
            ' reverse.
            If Vykaz.Rok > 2017 Then
                PozicePro_A = 2
                PozicePro_B = 1
            End If

            For i = 1 To 103

                ' Find returns the default 0 when no element matches, so a nonzero result means
                ' row i is present. This test works because i starts at 1.
                ExistujeZaznam = ((Radky.Find(Function(x) x = i)) <> 0)

                If i < 75 Then   ' CastI
                    ' ReDim Preserve enlarges the array by one slot at index RadekCastI and keeps
                    ' the rows already filled.
                    ReDim Preserve PoleCastI(RadekCastI)
                    PoleCastI(RadekCastI) = New Csuis.Inbox36.VykazFinSPOVykazRadek
                    PoleCastI(RadekCastI).PolozkaCislo = New Csuis.Inbox36.PolozkaFinType
                    PoleCastI(RadekCastI).PolozkaCislo.Value = i.ToString
                    PoleCastI(RadekCastI).RozpocetSchvaleny = New Csuis.Inbox36.FinancniCastkaType
                    PoleCastI(RadekCastI).SkutecnostRokMinuly = New Csuis.Inbox36.FinancniCastkaType

                    PoleCastI(RadekCastI).RozpocetSchvalenyVyhledRokN1 = New Csuis.Inbox36.FinancniCastkaType
                    PoleCastI(RadekCastI).RozpocetSchvalenyVyhledRokN2 = New Csuis.Inbox36.FinancniCastkaType

                    If ExistujeZaznam Then   'Radek ve výkazu existuje
                        PoleCastI(RadekCastI).RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(0, i, PozicePro_A, 0, "", "", "")
                        PoleCastI(RadekCastI).SkutecnostRokMinuly.Value = Vykaz.DejHodnotuVykazu(0, i, PozicePro_B, 0, "", "", "")
                        ' The outlook columns 3 and 4 are always read as they are; the year-based
                        ' swap does not affect them.
                        PoleCastI(RadekCastI).RozpocetSchvalenyVyhledRokN1.Value = Vykaz.DejHodnotuVykazu(0, i, 3, 0, "", "", "")
                        PoleCastI(RadekCastI).RozpocetSchvalenyVyhledRokN2.Value = Vykaz.DejHodnotuVykazu(0, i, 4, 0, "", "", "")
                    Else
                        PoleCastI(RadekCastI).RozpocetSchvaleny.Value = 0.00D
                        PoleCastI(RadekCastI).SkutecnostRokMinuly.Value = 0.00D
                        PoleCastI(RadekCastI).RozpocetSchvalenyVyhledRokN1.Value = 0.00D
                        PoleCastI(RadekCastI).RozpocetSchvalenyVyhledRokN2.Value = 0.00D
                    End If

                    ' Only the row number and the four amounts are filled. Account and item name
                    ' are set to Nothing.
                    PoleCastI(RadekCastI).Ucet = Nothing
                    PoleCastI(RadekCastI).PolozkaNazev = Nothing

                    RadekCastI += 1

                Else           'CastII
                    ' Part II rows use a separate generated type, VykazFinSPOVykazRadek1, but are
                    ' filled the same way as part I. Here only PolozkaNazev is cleared.
                    ReDim Preserve PoleCastII(RadekCastII)

                    PoleCastII(RadekCastII) = New Csuis.Inbox36.VykazFinSPOVykazRadek1
                    PoleCastII(RadekCastII).PolozkaCislo = New Csuis.Inbox36.PolozkaFinType
                    PoleCastII(RadekCastII).PolozkaCislo.Value = i.ToString
                    PoleCastII(RadekCastII).RozpocetSchvaleny = New Csuis.Inbox36.FinancniCastkaType
                    PoleCastII(RadekCastII).SkutecnostRokMinuly = New Csuis.Inbox36.FinancniCastkaType

                    PoleCastII(RadekCastII).RozpocetSchvalenyVyhledRokN1 = New Csuis.Inbox36.FinancniCastkaType
                    PoleCastII(RadekCastII).RozpocetSchvalenyVyhledRokN2 = New Csuis.Inbox36.FinancniCastkaType

                    If ExistujeZaznam Then   'Radek ve výkazu existuje
                        PoleCastII(RadekCastII).RozpocetSchvaleny.Value = Vykaz.DejHodnotuVykazu(0, i, PozicePro_A, 0, "", "", "")
                        PoleCastII(RadekCastII).SkutecnostRokMinuly.Value = Vykaz.DejHodnotuVykazu(0, i, PozicePro_B, 0, "", "", "")
                        PoleCastII(RadekCastII).RozpocetSchvalenyVyhledRokN1.Value = Vykaz.DejHodnotuVykazu(0, i, 3, 0, "", "", "")
                        PoleCastII(RadekCastII).RozpocetSchvalenyVyhledRokN2.Value = Vykaz.DejHodnotuVykazu(0, i, 4, 0, "", "", "")
                    Else
                        PoleCastII(RadekCastII).RozpocetSchvaleny.Value = 0.00D
                        PoleCastII(RadekCastII).SkutecnostRokMinuly.Value = 0.00D
                        PoleCastII(RadekCastII).RozpocetSchvalenyVyhledRokN1.Value = 0.00D
                        PoleCastII(RadekCastII).RozpocetSchvalenyVyhledRokN2.Value = 0.00D
                    End If

                    PoleCastII(RadekCastII).PolozkaNazev = Nothing

                    RadekCastII += 1

                End If
            Next

            ' Both arrays are assigned only after the loop. Because the loop always covers both
            ' ranges, each array is non-empty at this point.
            .CastI = PoleCastI
            .CastII = PoleCastII

        End With
        Return Model
    End Function

End Class
