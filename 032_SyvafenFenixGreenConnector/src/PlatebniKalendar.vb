''' <summary>
''' Holds one record of heg_platebni_kalendar_hlavicka together with its item rows from
''' heg_financni_plneni_polozka, and exposes them to COM through ComClass as read-only properties.
''' An instance is built in one of three ways: from explicit values, empty, or by reading the header
''' and its items from an OleDb database by cislo_subjektu. Items can also be filled from a
''' ServiceGate query through a HegConnection (NaplnPolozkyZHeG) or reloaded from the OleDb item
''' table (NaplnPolozkyFx). UlozSeDoFenixu writes the header and then every item in one transaction.
''' It does so only when no header with the same key exists, or when the stored fx_stav read by
''' DejStavFx is above 10; in that second case SmazatPlaKalVeFenix first removes the old rows. The
''' save, delete and ServiceGate paths report errors through Connector.LogToDb, while the loading
''' constructor, DejStavFx and NaplnPolozkyFx let exceptions reach the caller.
''' </summary>
<Microsoft.VisualBasic.ComClass("7878bc7a-eff5-4eb6-8ce5-195c3bd3d546", "885d3e7a-5c77-4eb5-b400-d7d17be15c9b", "71d322ba-6bac-4578-8da3-4deefbd22d5d")>
Public Class PlatebniKalendar

    ''' <summary>
    ''' These three strings repeat the ComClass attribute arguments on the class, in the same order:
    ''' class, interface and events ID. A change in one place has to be made in the other as well.
    ''' </summary>
    Public Const ClassId As String = "7878bc7a-eff5-4eb6-8ce5-195c3bd3d546"
    Public Const InterfaceId As String = "885d3e7a-5c77-4eb5-b400-d7d17be15c9b"
    Public Const EventsId As String = "71d322ba-6bac-4578-8da3-4deefbd22d5d"

    ''' <summary>
    ''' Each field below that has a trailing column comment is filled by the loading constructor at
    ''' a fixed reader index and written back by UlozSeDoFenixu. The full constructor sets them
    ''' directly. No member changes them afterwards, because every property is read-only.
    ''' </summary>
    Private _CisloSubjektu As Integer '= cislo_subjektu
    Private _ReferenceSubjektu As String '= reference_subjektu
    Private _CenaCelkem As Double '= cena_celkem
    Private _CenaCelkemMena As Double '= cena_celkem_mena
    Private _Sazba1 As Double '= sazba1
    Private _Zaklad1 As Double '= zaklad1
    Private _Dan1 As Double '= dan1
    Private _Sazba2 As Double '= sazba2
    Private _Zaklad2 As Double '= zaklad2
    Private _Dan2 As Double '= dan2
    Private _Sazba3 As Double '= sazba3
    Private _Zaklad3 As Double '= zaklad3
    Private _Dan3 As Double '= dan3
    Private _Sazba4 As Double '= sazba4
    Private _Zaklad4 As Double '= zaklad4
    Private _Dan4 As Double '= dan4
    Private _KodMeny As String '= kod_meny
    Private _JednotkaKursu As Integer '= jednotka_kursu
    Private _Kurs As Double '= kurs
    Private _DatumKurzu As Date '= datum_kurzu
    Private _Smer As String '= smer
    Private _TypUhrady As String '= typ_uhrady
    Private _VariabilniSymbol As String '= variabilni_symbol
    Private _KonstantniSymbol As String '= konstantni_symbol
    Private _SpecifickySymbol As String '= specificky_symbol
    ''' <summary>
    ''' Read from index 24 (cislo_bankovni_spojeni) by the loading constructor and written to that
    ''' same column by UlozSeDoFenixu.
    ''' </summary>
    Private _BankovniSpojeniId As Integer '= ? cislo_bankovni_spojeni
    ''' <summary>
    ''' Read from index 25 (cislo_ban_spoj_vlastni_pp) by the loading constructor and written to
    ''' that same column by UlozSeDoFenixu.
    ''' </summary>
    Private _BanSpojVlastniId As Integer '= ? cislo_ban_spoj_vlastni_pp


    Private _ZaokrouhleniCelkem As Double '= zaokrouhleni_celkem
    Private _ZaokrouhleniCelkemMena As Double '= zaokrouhleni_celkem_mena
    ''' <summary>
    ''' Stored as Short and sent as SmallInt. The loading constructor narrows an integer reader
    ''' value into it, so a value outside the Short range raises an overflow there.
    ''' </summary>
    Private _StavPp As Short '= stav_pp
    Private _FinancniPlneniId As Integer '= financni_plneni
    Private _DruhPlatby As String '= druh_platby
    Private _CisloSplatky As Short '= cislo_splatky
    Private _DatumSplatnosti As Date '= datum_splatnosti
    Private _Uhrazeno As Double '= uhrazeno
    Private _UhrazenoMena As Double '= uhrazeno_mena
    Private _ZbyvaUhradit As Double '= zbyva_uhradit
    Private _ZbyvaUhraditMena As Double '= zbyva_uhradit_mena
    Private _CastkaPp As Double '= castka_pp
    Private _CastkaPpMena As Double '= castka_pp_mena
    Private _OrganizaceId As Integer '= organizace
    Private _Uctovat As String '= uctovat
    Private _Stav As String '= stav
    Private _DatumStornovani As Date '= datum_stornovani
    Private _StornovalId As Integer '= stornoval
    Private _DatumPorizeni As Date '= datum_porizeni
    Private _DatumDuzp As Date '= datum_duzp
    Private _ExpozituraId As Integer '= expozitura
    Private _Samovymereni As String '= samovymereni
    ''' <summary>
    ''' Stays Nothing until a loader runs. The loading constructor always creates the list, even if
    ''' no item row matches. NaplnPolozkyFx replaces it with a new list. NaplnPolozkyZHeG appends to
    ''' it and creates it only when at least one row arrives.
    ''' </summary>
    Private _Polozky As List(Of PolozkaPlatebnihoKalendare)
    ''' <summary>
    ''' Array snapshot of _Polozky, built once on the first read of PolozkyPK. Later changes to
    ''' _Polozky do not appear in it.
    ''' </summary>
    Private _PolozkyPK() As PolozkaPlatebnihoKalendare
    ''' <summary>
    ''' Written to fx_stav by UlozSeDoFenixu. Values above 10 in the stored column decide whether an
    ''' existing record may be replaced.
    ''' </summary>
    Private _StavFx As EStavFx
    ''' <summary>
    ''' Only the full constructor sets this field; the loading constructor reads no fx_doklad
    ''' column, so it stays 0 there. UlozSeDoFenixu writes it to fx_doklad.
    ''' </summary>
    Private _DokladFx As Integer
    Private _OrganizaceNazev As String
    Private _OrganizaceIco As String
    Private _SmlouvaCisloSubjektu As Integer
    Private _SmlouvaReference As String

    ''' <summary>
    ''' Parameterless constructor, as COM creation through ComClass requires one. Every field keeps
    ''' its type default and Polozky is Nothing, so calling UlozSeDoFenixu on such an instance
    ''' stores a header with key 0 and no items.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every argument into its field one to one, with no checks. Polozky is left Nothing, so
    ''' UlozSeDoFenixu stores the header alone unless NaplnPolozkyZHeG or NaplnPolozkyFx runs first.
    ''' NaplnPolozkyFx additionally needs CisloSubjektu above 0.
    ''' </summary>
    Public Sub New(CisloSubjektu As Integer,
                   ReferenceSubjektu As String,
                   CenaCelkem As Double,
                   CenaCelkemMena As Double,
                   Sazba1 As Double,
                   Zaklad1 As Double,
                   Dan1 As Double,
                   Sazba2 As Double,
                   Zaklad2 As Double,
                   Dan2 As Double,
                   Sazba3 As Double,
                   Zaklad3 As Double,
                   Dan3 As Double,
                   Sazba4 As Double,
                   Zaklad4 As Double,
                   Dan4 As Double,
                   KodMeny As String,
                   JednotkaKursu As Integer,
                   Kurs As Double,
                   DatumKurzu As Date,
                   Smer As String,
                   TypUhrady As String,
                   VariabilniSymbol As String,
                   KonstantniSymbol As String,
                   SpecifickySymbol As String,
                   BankovniSpojeniId As Integer,
                   BanSpojVlastniId As Integer,
                   ZaokrouhleniCelkem As Double,
                   ZaokrouhleniCelkemMena As Double,
                   StavPp As Short,
                   FinancniPlneniId As Integer,
                   DruhPlatby As String,
                   CisloSplatky As Short,
                   DatumSplatnosti As Date,
                   Uhrazeno As Double,
                   UhrazenoMena As Double,
                   ZbyvaUhradit As Double,
                   ZbyvaUhraditMena As Double,
                   CastkaPp As Double,
                   CastkaPpMena As Double,
                   OrganizaceId As Integer,
                   Uctovat As String,
                   Stav As String,
                   DatumStornovani As Date,
                   StornovalId As Integer,
                   DatumPorizeni As Date,
                   DatumDuzp As Date,
                   ExpozituraId As Integer,
                   Samovymereni As String,
                   StavFx As EStavFx,
                   DokladFx As Integer,
                   OrganizaceNazev As String,
                   OrganizaceIco As String,
                   SmlouvaCisloSubjektu As Integer,
                   SmlouvaReference As String
                   )
        _CisloSubjektu = CisloSubjektu   'cislo_subjektu
        _ReferenceSubjektu = ReferenceSubjektu   ' reference_subjektu
        _CenaCelkem = CenaCelkem   'cena_celkem
        _CenaCelkemMena = CenaCelkemMena   ' cena_celkem_mena
        _Sazba1 = Sazba1   '  sazba1
        _Zaklad1 = Zaklad1   'zaklad1
        _Dan1 = Dan1   'dan1
        _Sazba2 = Sazba2
        _Zaklad2 = Zaklad2
        _Dan2 = Dan2
        _Sazba3 = Sazba3
        _Zaklad3 = Zaklad3
        _Dan3 = Dan3
        _Sazba4 = Sazba4
        _Zaklad4 = Zaklad4
        _Dan4 = Dan4
        _KodMeny = KodMeny   ' kod_meny
        _JednotkaKursu = JednotkaKursu   'jednotka_kursu
        _Kurs = Kurs   'kurs
        _DatumKurzu = DatumKurzu   'datum_kurzu
        _Smer = Smer   'smer
        _TypUhrady = TypUhrady   'typ_uhrady
        _VariabilniSymbol = VariabilniSymbol   'variabilni_symbol
        _KonstantniSymbol = KonstantniSymbol   'konstantni_symbol
        _SpecifickySymbol = SpecifickySymbol   'specificky_symbol

        _BankovniSpojeniId = BankovniSpojeniId
        _BanSpojVlastniId = BanSpojVlastniId
        _ZaokrouhleniCelkem = ZaokrouhleniCelkem
        _ZaokrouhleniCelkemMena = ZaokrouhleniCelkemMena
        _StavPp = StavPp
        _FinancniPlneniId = FinancniPlneniId
        _DruhPlatby = DruhPlatby
        _CisloSplatky = CisloSplatky
        _DatumSplatnosti = DatumSplatnosti
        _Uhrazeno = Uhrazeno
        _UhrazenoMena = UhrazenoMena
        _ZbyvaUhradit = ZbyvaUhradit
        _ZbyvaUhraditMena = ZbyvaUhraditMena
        _CastkaPp = CastkaPp
        _CastkaPpMena = CastkaPpMena
        _OrganizaceId = OrganizaceId
        _Uctovat = Uctovat
        _Stav = Stav
        _DatumStornovani = DatumStornovani
        _StornovalId = StornovalId
        _DatumPorizeni = DatumPorizeni
        _DatumDuzp = DatumDuzp
        _ExpozituraId = ExpozituraId
        _Samovymereni = Samovymereni
        _StavFx = StavFx
        _DokladFx = DokladFx
        _OrganizaceIco = OrganizaceIco
        _OrganizaceNazev = OrganizaceNazev
        _SmlouvaCisloSubjektu = SmlouvaCisloSubjektu
        _SmlouvaReference = SmlouvaReference
    End Sub

    ''' <summary>
    ''' Loads the header and its items for vCisloSubjektu through one OleDb connection. It catches
    ''' nothing, so connection, SQL or conversion errors reach the caller and no instance is
    ''' returned.
    ''' </summary>
    Public Sub New(vCisloSubjektu As Integer, conStringFenix As String)
        Using cn As New OleDb.OleDbConnection(conStringFenix)
            cn.Open()
            ' The reader indices used below depend on this column order, from reference_subjektu
            ' at 0 to smlouva_reference at 52. Inserting or moving a column shifts every later
            ' .Item index. cislo_subjektu itself is not selected; the argument is used instead.
            Dim sql As String = "SELECT reference_subjektu, cena_celkem, cena_celkem_mena, sazba1," &
                " zaklad1, dan1, sazba2, zaklad2, dan2," &
                "sazba3, zaklad3, dan3, sazba4, zaklad4, dan4, " &
                "kod_meny, jednotka_kursu, kurs, datum_kurzu, smer, typ_uhrady," &
                "variabilni_symbol, konstantni_symbol, specificky_symbol, " &
                "cislo_bankovni_spojeni, cislo_ban_spoj_vlastni_pp, zaokrouhleni_celkem, " &
                "zaokrouhleni_celkem_mena, stav_pp, financni_plneni, druh_platby, " &
                "cislo_splatky, datum_splatnosti, uhrazeno, uhrazeno_mena, zbyva_uhradit, " &
                "zbyva_uhradit_mena, castka_pp, castka_pp_mena, organizace, " &
                "uctovat, stav, datum_stornovani, stornoval, datum_porizeni, " &
                "datum_duzp, expozitura, samovymereni, fx_stav, organizace_nazev, organizace_ico, smlouva_cislo_subjektu," &
                " smlouva_reference " &
                " FROM heg_platebni_kalendar_hlavicka WHERE cislo_subjektu=?"
            Using cmd As New OleDb.OleDbCommand(sql, cn)
                ' OleDb binds the ? placeholders by position, not by the parameter name. This
                ' single parameter stays on the command and also serves the item query further
                ' down.
                cmd.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value = vCisloSubjektu
                ' The reader is disposed before the second ExecuteReader on the same command and
                ' connection. Opening the second reader while this one is still open would fail.
                Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        ' Every matching row overwrites the fields, so with several rows the last
                        ' one read wins. With no row, all fields keep their defaults, including
                        ' _CisloSubjektu, which then stays 0.
                        Do While .Read
                            ' Set only inside the loop. A missing header therefore leaves
                            ' CisloSubjektu at 0, and a later NaplnPolozkyFx on this instance
                            ' throws.
                            _CisloSubjektu = vCisloSubjektu   'cislo_subjektu
                            _ReferenceSubjektu = DbVal.ToStr(.Item(0))   ' reference_subjektu
                            _CenaCelkem = DbVal.ToDbl(.Item(1)) 'cena_celkem
                            _CenaCelkemMena = DbVal.ToDbl(.Item(2))   ' cena_celkem_mena
                            _Sazba1 = DbVal.ToDbl(.Item(3))   '  sazba1
                            _Zaklad1 = DbVal.ToDbl(.Item(4))  'zaklad1
                            _Dan1 = DbVal.ToDbl(.Item(5)) 'dan1
                            _Sazba2 = DbVal.ToDbl(.Item(6))
                            _Zaklad2 = DbVal.ToDbl(.Item(7))
                            _Dan2 = DbVal.ToDbl(.Item(8))
                            _Sazba3 = DbVal.ToDbl(.Item(9))
                            _Zaklad3 = DbVal.ToDbl(.Item(10))
                            _Dan3 = DbVal.ToDbl(.Item(11))
                            _Sazba4 = DbVal.ToDbl(.Item(12))
                            _Zaklad4 = DbVal.ToDbl(.Item(13))
                            _Dan4 = DbVal.ToDbl(.Item(14))
                            _KodMeny = DbVal.ToStr(.Item(15))  ' kod_meny
                            _JednotkaKursu = DbVal.ToInt(.Item(16))   'jednotka_kursu
                            _Kurs = DbVal.ToDbl(.Item(17))   'kurs
                            _DatumKurzu = DbVal.ToDate(.Item(18))   'datum_kurzu
                            _Smer = DbVal.ToStr(.Item(19))   'smer
                            _TypUhrady = DbVal.ToStr(.Item(20))   'typ_uhrady
                            _VariabilniSymbol = DbVal.ToStr(.Item(21))  'variabilni_symbol
                            _KonstantniSymbol = DbVal.ToStr(.Item(22))  'konstantni_symbol
                            _SpecifickySymbol = DbVal.ToStr(.Item(23))  'specificky_symbol
                            _BankovniSpojeniId = DbVal.ToInt(.Item(24))  'bankovni_spojeni
                            _BanSpojVlastniId = DbVal.ToInt(.Item(25))  'ban_spoj_vlastni
                            _ZaokrouhleniCelkem = DbVal.ToDbl(.Item(26))  'zaokrouhleni_celkem
                            _ZaokrouhleniCelkemMena = DbVal.ToDbl(.Item(27))  'zaokrouhleni_celkem_mena
                            _StavPp = DbVal.ToInt(.Item(28))  'stav_pp
                            _FinancniPlneniId = DbVal.ToInt(.Item(29))  'financni_plneni
                            _DruhPlatby = DbVal.ToStr(.Item(30))  'druh_platby
                            _CisloSplatky = DbVal.ToInt(.Item(31))  'cislo_splatky
                            _DatumSplatnosti = DbVal.ToDate(.Item(32))  'datum_splatnosti
                            _Uhrazeno = DbVal.ToDbl(.Item(33))  'uhrazeno
                            _UhrazenoMena = DbVal.ToDbl(.Item(34))  'uhrazeno_mena
                            _ZbyvaUhradit = DbVal.ToDbl(.Item(35))  'zbyva_uhradit
                            _ZbyvaUhraditMena = DbVal.ToDbl(.Item(36))  'zbyva_uhradit_mena
                            _CastkaPp = DbVal.ToDbl(.Item(37))  'castka_pp
                            _CastkaPpMena = DbVal.ToDbl(.Item(38))  'castka_pp_mena
                            _OrganizaceId = DbVal.ToInt(.Item(39))  'organizace
                            _Uctovat = DbVal.ToStr(.Item(40))  'uctovat
                            _Stav = DbVal.ToStr(.Item(41))  'stav
                            _DatumStornovani = DbVal.ToDate(.Item(42))  'datum_stornovani
                            _StornovalId = DbVal.ToInt(.Item(43))  'stornoval
                            _DatumPorizeni = DbVal.ToDate(.Item(44))  'datum_porizeni
                            _DatumDuzp = DbVal.ToDate(.Item(45))  'datum_duzp
                            _ExpozituraId = DbVal.ToInt(.Item(46))  'expozitura
                            _Samovymereni = DbVal.ToStr(.Item(47))  'samovymereni
                            ' The integer is converted to EStavFx without a range check. A stored
                            ' number that matches no member, for example 7, is kept as that
                            ' number.
                            _StavFx = DbVal.ToInt(.Item(48))
                            _OrganizaceNazev = DbVal.ToStr(.Item(49))
                            _OrganizaceIco = DbVal.ToStr(.Item(50))
                            _SmlouvaCisloSubjektu = DbVal.ToInt(.Item(51))
                            _SmlouvaReference = DbVal.ToStr(.Item(52))
                        Loop
                    End With
                End Using
                ' Only the command text changes. The parameter added for the header query is still
                ' bound to vCisloSubjektu and supplies the ? here, and the rows come back ordered
                ' by cislo_radky.
                cmd.CommandText = "SELECT cislo_objektu, cislo_radky, nazev, pocet, cena_jedn, cena_zaklad, cena_zaklad_mena, sazba_dph," &
                    " dph_celkem, dph_celkem_mena, jednotka, jednotka_zkratka, limit, blok_sml" &
                    " FROM heg_financni_plneni_polozka WHERE cislo_subjektu=? ORDER BY cislo_radky"
                Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader

                    With rd
                        ' _Polozky is always Nothing at this point in a constructor, so the list
                        ' is created even when no item row follows. An instance loaded this way
                        ' therefore never has Polozky = Nothing.
                        If _Polozky Is Nothing Then _Polozky = New List(Of PolozkaPlatebnihoKalendare)
                        Do While .Read
                            ' The item constructor takes the subject key first, then the fourteen
                            ' selected columns in query order, from cislo_objektu through
                            ' blok_sml. Only blok_sml is read as Decimal.
                            _Polozky.Add(New PolozkaPlatebnihoKalendare(vCisloSubjektu, DbVal.ToInt(.Item(0)),
                                                                        DbVal.ToInt(.Item(1)), DbVal.ToStr(.Item(2)),
                                                                        DbVal.ToDbl(.Item(3)), DbVal.ToDbl(.Item(4)),
                                                                        DbVal.ToDbl(.Item(5)), DbVal.ToDbl(.Item(6)),
                                                                        DbVal.ToDbl(.Item(7)),
                                                                        DbVal.ToDbl(.Item(8)), DbVal.ToDbl(.Item(9)),
                                                                        DbVal.ToInt(.Item(10)),
                                                                        DbVal.ToStr(.Item(11)), DbVal.ToInt(.Item(12)),
                                                                        DbVal.ToDec(.Item(13))))
                        Loop
                    End With
                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Nothing in this class uses it. Its members carry the implicit values 0 to 8 in the order
    ''' written.
    ''' </summary>
    Public Enum ETrideni

        Číslo_subjektu
        Organizace
        ICO
        Reference
        Datum_pořízení
        Datum_splatnosti
        Cena
        Variabilní_symbol
        Reference_smlouvy

    End Enum

    ''' <summary>
    ''' Nothing in this class uses it. Its members carry the implicit values 0, 1 and 2.
    ''' </summary>
    Public Enum ESmerPlatby

        Všechny
        Příjem
        Výdej

    End Enum

    ''' <summary>Stavy platebního kalendáře pro zobacení v GREEN</summary>
    Public Enum EStavPKGreen

        ''' <summary>
        ''' Values 1 to 5 equal those of the first five members of EStavFx. Value 6 has no EStavFx
        ''' member of the same number.
        ''' </summary>
        Načteno = 1
        Ve_zpracovani = 2
        Vystaven_doklad = 3
        Částečně_uhrazeno = 4
        Plně_uhrazeno = 5
        Nelze_vytvořit_doklad_Fenix = 6

    End Enum
    ''' <summary>Stavy platebního kalendáře pro kontroly v Fenix</summary>
    Public Enum EStavFx As Short

        ''' <summary>
        ''' The four following members have no explicit value and take 2, 3, 4 and 5. Values 6 to 10
        ''' are not defined.
        ''' </summary>
        Načteno = 1
        Ve_zpracovani
        Vystaven_doklad
        Částečně_uhrazeno
        Plně_uhrazeno
        ''' <summary>
        ''' Every member from 11 up counts as "above 10" in UlozSeDoFenixu. A stored record in one
        ''' of these states may be deleted and written again, while states 1 to 5 block the save.
        ''' </summary>
        Hlavička_faktury_nemá_žádné_řádky = 11
        Chybí_číslo_faktury = 12
        Příliš_velké_pořadové_číslo_vydané_faktury = 13
        Číslo_faktury_již_existuje_v_knize_faktur = 14
        Chybí_číslo_bankovního_účtu_majitele = 15
        Číslo_bankovního_účtu_majitele_nebylo_nalezeno_v_číselníku = 16
        Číslo_bankovního_účtu_majitele_neodpovídá_kontrole_na_bankovní_účet = 17
        Odběratel_nebyl_nalezen_v_číselníku = 18
        Číslo_bankovního_účtu_odběratele_neodpovídá_kontrole_na_bankovní_účet = 19
        Číslo_bankovního_účtu_odběratele_nebylo_nalezeno_v_číselníku = 20
        Chybí_datum_vystavení_faktury = 21
        Chybí_datum_splatnosti_faktury = 22
        Chybí_datum_plnění_faktury = 23
        Neplatná_identifikace_pro_STORNO = 24
        Neplatný_způsob_úhrady = 25
        Neplatný_druh_dokladu = 26
        Nedostatečně_vyplněná_vazba_mezi_prvodokladem_a_opravným_dokladem = 27
        Celková_cena_bez_daně_a_daň_není_celková_cena_s_daní = 28
        Chybí_variabilní_symbol = 29
        Variabilní_symbol_je_příliš_krátký = 30
        Kód_cizí_měny_nebyl_nalezen_v_číselníku = 31
        Vyplněn_kód_cizí_měny_ale_chybí_celková_částka_v_cizí_měně = 32
        Nastal_problém_v_načítání_finančního_plnění_položka = 33
        Nastal_problém_v_načítání_předkontace = 34
        V_řádcích_předkontace_je_předáno_více_pohledávkových_saldokontních_účtů = 35
        Řádek_předkontace_neprošel_na_kontrolu_na_účetní_předpis = 36
        Nulové_strany_MD_i_Dal = 37
        Nesoulad_s_definicí_účetní_věty_Chybný_rozsah_hodnoty_pro_některou_komponentu = 38
        V_řádcích_předkontace_není_uveden_pohledávkový_saldokontní_účet = 39
        Nevyrovnaný_doklad_suma_MD_není_suma_Dal = 40
        Formálně_správný_účetní_doklad_předaný_do_účetnictví_a_následně_vymazaný_pracovníkem_účtárny = 41

    End Enum

    Public ReadOnly Property CisloSubjektu As Integer
        Get
            Return _CisloSubjektu
        End Get
    End Property

    Public ReadOnly Property ReferenceSubjektu As String
        Get
            Return _ReferenceSubjektu
        End Get
    End Property
    Public ReadOnly Property CenaCelkem As Double
        Get
            Return _CenaCelkem

        End Get
    End Property
    Public ReadOnly Property CenaCelkemMena As Double
        Get
            Return _CenaCelkemMena
        End Get
    End Property

    Public ReadOnly Property Sazba1 As Double
        Get
            Return _Sazba1
        End Get
    End Property
    Public ReadOnly Property Zaklad1 As Double
        Get
            Return _Zaklad1
        End Get
    End Property
    Public ReadOnly Property Dan1 As Double
        Get
            Return _Dan1
        End Get
    End Property


    Public ReadOnly Property Sazba2 As Double
        Get
            Return _Sazba2
        End Get
    End Property
    Public ReadOnly Property Zaklad2 As Double
        Get
            Return _Zaklad2
        End Get
    End Property
    Public ReadOnly Property Dan2 As Double
        Get
            Return _Dan2
        End Get
    End Property

    Public ReadOnly Property Sazba3 As Double
        Get
            Return _Sazba3
        End Get
    End Property
    Public ReadOnly Property Zaklad3 As Double
        Get
            Return _Zaklad3
        End Get
    End Property
    Public ReadOnly Property Dan3 As Double
        Get
            Return _Dan3
        End Get
    End Property

    Public ReadOnly Property Sazba4 As Double
        Get
            Return _Sazba4
        End Get
    End Property
    Public ReadOnly Property Zaklad4 As Double
        Get
            Return _Zaklad4
        End Get
    End Property
    Public ReadOnly Property Dan4 As Double
        Get
            Return _Dan4
        End Get
    End Property


    Public ReadOnly Property KodMeny As String
        Get
            Return _KodMeny
        End Get
    End Property
    Public ReadOnly Property JednotkaKursu As Integer
        Get
            Return _JednotkaKursu
        End Get
    End Property
    Public ReadOnly Property Kurs As Double
        Get
            Return _Kurs
        End Get
    End Property
    Public ReadOnly Property DatumKurzu As Date
        Get
            Return _DatumKurzu
        End Get
    End Property
    Public ReadOnly Property Smer As String
        Get
            Return _Smer
        End Get
    End Property
    Public ReadOnly Property TypUhrady As String
        Get
            Return _TypUhrady
        End Get
    End Property
    Public ReadOnly Property VariabilniSymbol As String
        Get
            Return _VariabilniSymbol
        End Get
    End Property
    Public ReadOnly Property KonstantniSymbol As String
        Get
            Return _KonstantniSymbol
        End Get
    End Property
    Public ReadOnly Property SpecifickySymbol As String
        Get
            Return _SpecifickySymbol
        End Get
    End Property
    Public ReadOnly Property BankovniSpojeniId As Integer
        Get
            Return _BankovniSpojeniId
        End Get
    End Property
    Public ReadOnly Property BanSpojVlastniId As Integer
        Get
            Return _BanSpojVlastniId
        End Get
    End Property
    Public ReadOnly Property ZaokrouhleniCelkem As Double
        Get
            Return _ZaokrouhleniCelkem
        End Get
    End Property
    Public ReadOnly Property ZaokrouhleniCelkemMena As Double
        Get
            Return _ZaokrouhleniCelkemMena
        End Get
    End Property
    Public ReadOnly Property StavPp As Short
        Get
            Return _StavPp
        End Get
    End Property
    Public ReadOnly Property FinancniPlneniId As Integer
        Get
            Return _FinancniPlneniId
        End Get
    End Property
    Public ReadOnly Property DruhPlatby As String
        Get
            Return _DruhPlatby
        End Get
    End Property
    Public ReadOnly Property CisloSplatky As Short
        Get
            Return _CisloSplatky
        End Get
    End Property
    Public ReadOnly Property DatumSplatnosti As Date
        Get
            Return _DatumSplatnosti
        End Get
    End Property
    Public ReadOnly Property Uhrazeno As Double
        Get
            Return _Uhrazeno
        End Get
    End Property
    Public ReadOnly Property UhrazenoMena As Double
        Get
            Return _UhrazenoMena
        End Get
    End Property
    Public ReadOnly Property ZbyvaUhradit As Double
        Get
            Return _ZbyvaUhradit
        End Get
    End Property
    Public ReadOnly Property ZbyvaUhraditMena As Double
        Get
            Return _ZbyvaUhraditMena
        End Get
    End Property
    Public ReadOnly Property CastkaPp As Double
        Get
            Return _CastkaPp
        End Get
    End Property
    Public ReadOnly Property CastkaPpMena As Double
        Get
            Return _CastkaPpMena
        End Get
    End Property
    Public ReadOnly Property OrganizaceId As Integer
        Get
            Return _OrganizaceId
        End Get
    End Property
    Public ReadOnly Property Uctovat As String
        Get
            Return _Uctovat
        End Get
    End Property
    Public ReadOnly Property Stav As String
        Get
            Return _Stav
        End Get
    End Property
    Public ReadOnly Property DatumStornovani As Date
        Get
            Return _DatumStornovani
        End Get
    End Property
    Public ReadOnly Property StornovalId As Integer
        Get
            Return _StornovalId
        End Get
    End Property
    Public ReadOnly Property DatumPorizeni As Date
        Get
            Return _DatumPorizeni
        End Get
    End Property
    Public ReadOnly Property DatumDuzp As Date
        Get
            Return _DatumDuzp
        End Get
    End Property
    Public ReadOnly Property ExpozituraId As Integer
        Get
            Return _ExpozituraId
        End Get
    End Property
    Public ReadOnly Property Samovymereni As String
        Get
            Return _Samovymereni
        End Get
    End Property
    ''' <summary>
    ''' Returns the live list, not a copy, so callers can change it before UlozSeDoFenixu writes it.
    ''' It is Nothing on instances built with either constructor that takes no connection string,
    ''' until an item loader runs.
    ''' </summary>
    Public ReadOnly Property Polozky As List(Of PolozkaPlatebnihoKalendare)
        Get
            Return _Polozky
        End Get
    End Property

    ''' <summary>
    ''' Built lazily from Polozky on the first read and then cached. Polozky must already be filled,
    ''' because NaplnitPolozkyPK reads _Polozky.Count.
    ''' </summary>
    Public ReadOnly Property PolozkyPK As PolozkaPlatebnihoKalendare()
        Get
            If _PolozkyPK Is Nothing Then _PolozkyPK = NaplnitPolozkyPK()
            Return _PolozkyPK
        End Get
    End Property

    ''' <summary>
    ''' Holds the state as loaded or given to the constructor. It is not refreshed from the
    ''' database; DejStavFx reads the stored value instead.
    ''' </summary>
    Public ReadOnly Property StavFx As EStavFx
        Get
            Return _StavFx
        End Get
    End Property
    Public ReadOnly Property DokladFx As Integer
        Get
            Return _DokladFx
        End Get
    End Property

    Public ReadOnly Property OrganizaceNazev As String
        Get
            Return _OrganizaceNazev
        End Get
    End Property
    Public ReadOnly Property OrganizaceIco As String
        Get
            Return _OrganizaceIco
        End Get
    End Property
    Public ReadOnly Property SmlouvaCisloSubjektu As Integer
        Get
            Return _SmlouvaCisloSubjektu
        End Get
    End Property
    Public ReadOnly Property SmlouvaReference As String
        Get
            Return _SmlouvaReference
        End Get
    End Property

    ''' <summary>
    ''' Copies each item reference into a fresh array of the same length. For example, 3 items give
    ''' ReDim(2), which yields slots 0 to 2, and an empty list gives ReDim(-1), which yields a
    ''' zero-length array. It assigns _PolozkyPK itself as well as returning it.
    ''' </summary>
    Private Function NaplnitPolozkyPK() As PolozkaPlatebnihoKalendare()
        ReDim _PolozkyPK(_Polozky.Count - 1)
        For i As Integer = 0 To _Polozky.Count - 1
            _PolozkyPK(i) = _Polozky(i)
        Next
        Return _PolozkyPK
    End Function
    ''' <summary>
    ''' Removes the header row and then the item rows for IdPlakal on a connection of its own, with
    ''' each DELETE committed as it runs. It returns True only if both statements complete; any
    ''' exception is logged and gives False.
    ''' </summary>
    Private Function SmazatPlaKalVeFenix(ByVal IdPlakal As Integer, ByVal conStrFenix As String) As Boolean
        Dim bolOK As Boolean = False
        Try
            Using cn As New OleDb.OleDbConnection(conStrFenix)
                cn.Open()
                Dim sql As String = "DELETE heg_platebni_kalendar_hlavicka WHERE cislo_subjektu=?"
                Using cmd As New OleDb.OleDbCommand(sql, cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value = IdPlakal
                    cmd.ExecuteNonQuery()
                    ' The parameter bound to IdPlakal for the header delete stays on the command
                    ' and supplies the ? of this second statement.
                    cmd.CommandText = "DELETE heg_financni_plneni_polozka WHERE cislo_subjektu=?"

                    cmd.ExecuteNonQuery()
                End Using
                bolOK = True
            End Using

        Catch ex As Exception
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_PK_načtení, "Chyba při mazání PK " & IdPlakal.ToString & ": " & vbNewLine & ex.ToString)
        End Try
        Return bolOK
    End Function
    ''' <summary>
    ''' Runs a ServiceGate select for the items of this instance's CisloSubjektu inside a LogOnScope
    ''' on HegConn. Each row is turned into an item and appended to Polozky. The list is not cleared
    ''' first, so a second call adds the same items again.
    ''' </summary>
    Friend Sub NaplnPolozkyZHeG(ByVal HegConn As HegConnection)
        ' The logon scope stays open for the whole query and row mapping. It is disposed even when
        ' the Catch below handles an error.
        Using New Noris.Clients.ServiceGate.LogOnScope(HegConn.SGC, HegConn.LogonInfo)
            Try
                ' The key is concatenated into the SQL text as the Integer CisloSubjektu, not
                ' passed as a parameter. The LEFT JOIN keeps items whose unit has no
                ' merna_jednotka row; for those, zkr_jedn comes back as DBNull.
                Dim dt As DataTable = New Noris.WS.ServiceGate.QuerySelectRequest() With {
                    .SelectCommand = "SELECT p.cislo_subjektu, cislo_objektu, cislo_radky, kod_meny," _
                    & " kurs, nazev, pocet, cena_jedn, cena_jedn_mena," _
                    & "cena_zaklad, cena_zaklad_mena, sazba_dph, dph_celkem, dph_celkem_mena," _
                    & " jednotka_kursu, kod_dph, casove_rozliseni, jednotka, zdroj," _
                    & " rabat_navic, rabat_polozka, spotrebni_dan, spotrebni_dan_mena, kontace," _
                    & " id_radky,rozlozeni_slozek_ceny, kod_dane, j.reference_subjektu AS zkr_jedn " _
                    & " FROM lcs.financni_plneni_polozka p" _
                    & " LEFT JOIN lcs.merna_jednotka j ON (p.jednotka = j.cislo_subjektu)" _
                    & " WHERE p.cislo_subjektu=" & CisloSubjektu _
                    & " ORDER BY cislo_radky",
                    .ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
                    }.Process(HegConn.SGC).Table
                ' Rows mapped before an exception stay in Polozky. The error is only logged, so
                ' the caller gets a partly filled list.
                For Each Dr As DataRow In dt.Rows
                    ' Tested per row, so the list is created only when the query returns at least
                    ' one row. With no rows, a Polozky that was Nothing stays Nothing.
                    If Polozky Is Nothing Then _Polozky = New List(Of PolozkaPlatebnihoKalendare)
                    With Dr
                        ' The query selects no limit or blok_sml column, so those two arguments
                        ' are fixed at -1 and 0D. The same values are later written to the limit
                        ' and blok_sml columns by UlozSeDoFenixu.
                        Dim NPK As New PolozkaPlatebnihoKalendare(DbVal.ToInt(.Item("cislo_subjektu")),
                                                                      DbVal.ToInt(.Item("cislo_objektu")),
                                                                      DbVal.ToInt(.Item("cislo_radky")),
                                                                      DbVal.ToStr(.Item("nazev")),
                                                                      DbVal.ToDbl(.Item("pocet")),
                                                                      DbVal.ToDbl(.Item("cena_jedn")),
                                                                      DbVal.ToDbl(.Item("cena_zaklad")),
                                                                      DbVal.ToDbl(.Item("cena_zaklad_mena")),
                                                                      DbVal.ToDbl(.Item("sazba_dph")),
                                                                      DbVal.ToDbl(.Item("dph_celkem")),
                                                                      DbVal.ToDbl(.Item("dph_celkem_mena")),
                                                                      DbVal.ToInt(.Item("jednotka")),
                                                                      DbVal.ToStr(.Item("zkr_jedn")), -1, 0D)
                        _Polozky.Add(NPK)
                    End With
                Next
            Catch ex As Exception
                Connector.LogToDb(Udalost.ETypUdalosti.ERR_PK_načtení, "!!! Green: chyba při načítání položek platebního kalendáře: " & ex.ToString)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Reads fx_stav for IdPlaKal on its own connection. Exceptions are not caught.
    ''' </summary>
    Friend Function DejStavFx(ByVal IdPlaKal As Integer, ByVal conStrFenix As String) As EStavFx
        Using cn As New OleDb.OleDbConnection(conStrFenix)
            cn.Open()
            Dim sql As String = "SELECT fx_stav FROM heg_platebni_kalendar_hlavicka WHERE cislo_subjektu=?"
            Using cmd As New OleDb.OleDbCommand(sql, cn)
                cmd.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value = IdPlaKal
                ' ExecuteScalar returns Nothing when no row matches, and CInt(Nothing) gives 0,
                ' which matches no EStavFx member. A row whose fx_stav is NULL returns DBNull,
                ' which CInt cannot convert, so it throws.
                Return CType(CInt(cmd.ExecuteScalar), EStavFx)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Replaces Polozky with the items stored under CisloSubjektu in heg_financni_plneni_polozka,
    ''' using the same column order as the loading constructor. A PolozkyPK array cached earlier is
    ''' not rebuilt.
    ''' </summary>
    Friend Sub NaplnPolozkyFx(ByVal conStrFenix As String)
        ' A key of 0 or less fails here before any database work. This is the case after the
        ' parameterless constructor, or after the loading constructor found no header row.
        If CisloSubjektu > 0 Then

            Using cn As New OleDb.OleDbConnection(conStrFenix)
                cn.Open()
                Dim sql As String = "SELECT cislo_objektu, cislo_radky, nazev, pocet, cena_jedn, cena_zaklad, cena_zaklad_mena, sazba_dph," &
                    " dph_celkem, dph_celkem_mena, jednotka, jednotka_zkratka, limit, blok_sml" &
                    " FROM heg_financni_plneni_polozka WHERE cislo_subjektu=? ORDER BY cislo_radky"
                Using cmd As New OleDb.OleDbCommand(sql, cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value = CisloSubjektu
                    Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
                        With rd
                            ' Always a new list, so items loaded earlier by any path are
                            ' discarded, unlike NaplnPolozkyZHeG, which appends.
                            _Polozky = New List(Of PolozkaPlatebnihoKalendare)
                            Do While .Read
                                _Polozky.Add(New PolozkaPlatebnihoKalendare(CisloSubjektu, DbVal.ToInt(.Item(0)),
                                                                            DbVal.ToInt(.Item(1)), DbVal.ToStr(.Item(2)),
                                                                            DbVal.ToDbl(.Item(3)), DbVal.ToDbl(.Item(4)),
                                                                            DbVal.ToDbl(.Item(5)), DbVal.ToDbl(.Item(6)),
                                                                            DbVal.ToDbl(.Item(7)),
                                                                            DbVal.ToDbl(.Item(8)), DbVal.ToDbl(.Item(9)),
                                                                            DbVal.ToInt(.Item(10)),
                                                                            DbVal.ToStr(.Item(11)), DbVal.ToInt(.Item(12)),
                                                                            DbVal.ToDec(.Item(13))))
                            Loop
                        End With
                    End Using
                End Using
            End Using
        Else
            Throw New Exception("Nelze naplnit položky platebního kalendáře na instanci, která nemá nastavené číslo subjektu")
        End If
    End Sub
    ''' <summary>
    ''' Writes this instance into heg_platebni_kalendar_hlavicka and its items into
    ''' heg_financni_plneni_polozka. It returns True only when the commit succeeds. When an existing
    ''' record blocks the save, or any exception occurs, it logs and returns False.
    ''' </summary>
    Friend Function UlozSeDoFenixu(ByVal conStrFenix As String) As Boolean
        Dim bolOK As Boolean = False
        Dim bolExists As Boolean = False
        Try
            Using cn As New OleDb.OleDbConnection(conStrFenix)
                cn.Open()

                Using cmdTest As New OleDb.OleDbCommand("SELECT cislo_subjektu FROM heg_platebni_kalendar_hlavicka" &
                                                        " WHERE cislo_subjektu=?", cn)
                    cmdTest.Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value =
                        CisloSubjektu
                    ' A positive key returned by the probe query means a header with this
                    ' cislo_subjektu is already stored.
                    bolExists = DbVal.ToInt(cmdTest.ExecuteScalar) > 0
                End Using

                ' Or and And evaluate both operands, so DejStavFx runs even when no row exists;
                ' there it yields 0 and the test still passes through Not bolExists. Example:
                ' stored fx_stav 3 blocks the save and goes to the log branch, while stored
                ' fx_stav 22 passes and the record is rewritten. A NULL fx_stav on an existing row
                ' throws and ends in the Catch.
                If Not bolExists Or (bolExists And DejStavFx(CisloSubjektu, conStrFenix) > 10) Then
                    If bolExists And DejStavFx(CisloSubjektu, conStrFenix) > 10 Then
                        ' The delete uses its own connection and commits before the transaction
                        ' below begins. A later rollback of the inserts therefore does not bring
                        ' the deleted rows back, and the Boolean result of the delete is not
                        ' checked.
                        SmazatPlaKalVeFenix(Me.CisloSubjektu, conStrFenix)
                    End If
                    ' The transaction and the command are disposed together when the block ends.
                    ' Leaving the block by an exception, before Commit, ends the transaction
                    ' without committing it.
                    Using tr As OleDb.OleDbTransaction = cn.BeginTransaction(), cmd As New OleDb.OleDbCommand
                        With cmd
                            .Connection = cn
                            .Transaction = tr
                            ' There are 55 columns and 55 placeholders. Because OleDb binds by
                            ' position, the parameter list below must follow this exact column
                            ' order, including zaklad4 before sazba4 near the end.
                            .CommandText = "INSERT INTO heg_platebni_kalendar_hlavicka" &
                                           " (cislo_subjektu, reference_subjektu, cena_celkem, cena_celkem_mena," &
                                           "sazba1, zaklad1, dan1, sazba2, zaklad2, dan2," &
                                           " sazba3, zaklad3, dan3, kod_meny, jednotka_kursu, kurs, datum_kurzu," &
                                           "smer, typ_uhrady, variabilni_symbol, konstantni_symbol, specificky_symbol," &
                                           " cislo_bankovni_spojeni, cislo_ban_spoj_vlastni_pp," &
                                           "zaokrouhleni_celkem, zaokrouhleni_celkem_mena, stav_pp, financni_plneni," &
                                           " druh_platby, cislo_splatky, datum_splatnosti," &
                                           "uhrazeno, uhrazeno_mena, zbyva_uhradit, zbyva_uhradit_mena, castka_pp," &
                                           " castka_pp_mena, organizace, uctovat, stav," &
                                           "datum_stornovani, stornoval, datum_porizeni, datum_duzp, zaklad4, sazba4," &
                                           " dan4, expozitura, samovymereni," &
                                           " fx_stav, fx_doklad, organizace_nazev, organizace_ico, smlouva_cislo_subjektu," &
                                           " smlouva_reference)" &
                                           " VALUES (?,?,?,?,?,?,?,?,?,?," &
                                           " ?,?,?,?,?,?,?,?,?,?," &
                                           " ?,?,?,?,?,?,?,?,?,?," &
                                           " ?,?,?,?,?,?,?,?,?,?," &
                                           " ?,?,?,?,?,?,?,?,?,?," &
                                           " ?,?,?,?,?)"
                            ' Header amounts are sent as Decimal although the fields are Double.
                            ' Strings go as VarChar or Char as the column needs.
                            .Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value = Me.CisloSubjektu
                            .Parameters.Add(New OleDb.OleDbParameter("reference_subjektu", OleDb.OleDbType.VarChar)).Value = Me.ReferenceSubjektu
                            .Parameters.Add(New OleDb.OleDbParameter("cena_celkem", OleDb.OleDbType.Decimal)).Value = Me.CenaCelkem
                            .Parameters.Add(New OleDb.OleDbParameter("cena_celkem_mena", OleDb.OleDbType.Decimal)).Value = Me.CenaCelkemMena
                            .Parameters.Add(New OleDb.OleDbParameter("sazba1", OleDb.OleDbType.Decimal)).Value = Me.Sazba1
                            .Parameters.Add(New OleDb.OleDbParameter("zaklad1", OleDb.OleDbType.Decimal)).Value = Me.Zaklad1
                            .Parameters.Add(New OleDb.OleDbParameter("dan1", OleDb.OleDbType.Decimal)).Value = Me.Dan1

                            .Parameters.Add(New OleDb.OleDbParameter("sazba2", OleDb.OleDbType.Decimal)).Value = Me.Sazba2
                            .Parameters.Add(New OleDb.OleDbParameter("zaklad2", OleDb.OleDbType.Decimal)).Value = Me.Zaklad2
                            .Parameters.Add(New OleDb.OleDbParameter("dan2", OleDb.OleDbType.Decimal)).Value = Me.Dan2

                            .Parameters.Add(New OleDb.OleDbParameter("sazba3", OleDb.OleDbType.Decimal)).Value = Me.Sazba3
                            .Parameters.Add(New OleDb.OleDbParameter("zaklad3", OleDb.OleDbType.Decimal)).Value = Me.Zaklad3
                            .Parameters.Add(New OleDb.OleDbParameter("dan3", OleDb.OleDbType.Decimal)).Value = Me.Dan3

                            .Parameters.Add(New OleDb.OleDbParameter("kod_meny", OleDb.OleDbType.VarChar)).Value = Me.KodMeny
                            .Parameters.Add(New OleDb.OleDbParameter("jednotka_kursu", OleDb.OleDbType.Integer)).Value = Me.JednotkaKursu
                            .Parameters.Add(New OleDb.OleDbParameter("kurs", OleDb.OleDbType.Decimal)).Value = Me.Kurs
                            ' IIf returns Object, so the parameter receives either DBNull.Value,
                            ' stored as NULL, or the Date. Example: exactly 1990-01-01 becomes
                            ' NULL, while 1990-01-02 is stored as it is. The same mapping is
                            ' applied to datum_splatnosti, datum_porizeni and datum_duzp.
                            .Parameters.Add(New OleDb.OleDbParameter("datum_kurzu", OleDb.OleDbType.Date)).Value = IIf(
                                Me.DatumKurzu = New Date(1990, 1, 1), DBNull.Value, Me.DatumKurzu)
                            .Parameters.Add(New OleDb.OleDbParameter("smer", OleDb.OleDbType.Char)).Value = Me.Smer
                            .Parameters.Add(New OleDb.OleDbParameter("typ_uhrady", OleDb.OleDbType.Char)).Value = Me.TypUhrady
                            .Parameters.Add(New OleDb.OleDbParameter("variabilni_symbol", OleDb.OleDbType.VarChar)).Value = Me.VariabilniSymbol
                            .Parameters.Add(New OleDb.OleDbParameter("konstantni_symbol", OleDb.OleDbType.VarChar)).Value = Me.KonstantniSymbol
                            .Parameters.Add(New OleDb.OleDbParameter("specificky_symbol", OleDb.OleDbType.VarChar)).Value = Me.SpecifickySymbol

                            .Parameters.Add(New OleDb.OleDbParameter("cislo_bankovni_spojeni", OleDb.OleDbType.Integer)).Value = Me.BankovniSpojeniId
                            .Parameters.Add(New OleDb.OleDbParameter("cislo_ban_spoj_vlastni_pp", OleDb.OleDbType.Integer)).Value = Me.BanSpojVlastniId

                            .Parameters.Add(New OleDb.OleDbParameter("zaokrouhleni_celkem", OleDb.OleDbType.Decimal)).Value = Me.ZaokrouhleniCelkem
                            .Parameters.Add(New OleDb.OleDbParameter("zaokrouhleni_celkem_mena", OleDb.OleDbType.Decimal)).Value = Me.ZaokrouhleniCelkemMena
                            .Parameters.Add(New OleDb.OleDbParameter("stav_pp", OleDb.OleDbType.SmallInt)).Value = Me.StavPp
                            .Parameters.Add(New OleDb.OleDbParameter("financni_plneni", OleDb.OleDbType.Integer)).Value = Me.FinancniPlneniId
                            .Parameters.Add(New OleDb.OleDbParameter("druh_platby", OleDb.OleDbType.Char)).Value = Me.DruhPlatby
                            .Parameters.Add(New OleDb.OleDbParameter("cislo_splatky", OleDb.OleDbType.SmallInt)).Value = Me.CisloSplatky
                            .Parameters.Add(New OleDb.OleDbParameter("datum_splatnosti", OleDb.OleDbType.Date)).Value = IIf(
                                Me.DatumSplatnosti = New Date(1990, 1, 1), DBNull.Value, Me.DatumSplatnosti)
                            .Parameters.Add(New OleDb.OleDbParameter("uhrazeno", OleDb.OleDbType.Decimal)).Value = Me.Uhrazeno
                            .Parameters.Add(New OleDb.OleDbParameter("uhrazeno_mena", OleDb.OleDbType.Decimal)).Value = Me.UhrazenoMena
                            .Parameters.Add(New OleDb.OleDbParameter("zbyva_uhradit", OleDb.OleDbType.Decimal)).Value = Me.ZbyvaUhradit
                            .Parameters.Add(New OleDb.OleDbParameter("zbyva_uhradit_mena", OleDb.OleDbType.Decimal)).Value = Me.ZbyvaUhraditMena
                            .Parameters.Add(New OleDb.OleDbParameter("castka_pp", OleDb.OleDbType.Decimal)).Value = Me.CastkaPp
                            .Parameters.Add(New OleDb.OleDbParameter("castka_pp_mena", OleDb.OleDbType.Decimal)).Value = Me.CastkaPpMena
                            .Parameters.Add(New OleDb.OleDbParameter("organizace", OleDb.OleDbType.Integer)).Value = Me.OrganizaceId
                            .Parameters.Add(New OleDb.OleDbParameter("uctovat", OleDb.OleDbType.Char)).Value = Me.Uctovat
                            .Parameters.Add(New OleDb.OleDbParameter("stav", OleDb.OleDbType.Char)).Value = Me.Stav
                            ' Unlike the other four dates, this value has no NULL mapping and is
                            ' sent exactly as held in the field.
                            .Parameters.Add(New OleDb.OleDbParameter("datum_stornovani", OleDb.OleDbType.Date)).Value = Me.DatumStornovani
                            .Parameters.Add(New OleDb.OleDbParameter("stornoval", OleDb.OleDbType.Integer)).Value = Me.StornovalId
                            .Parameters.Add(New OleDb.OleDbParameter("datum_porizeni", OleDb.OleDbType.Date)).Value = IIf(
                                Me.DatumPorizeni = New Date(1990, 1, 1), DBNull.Value, Me.DatumPorizeni)
                            .Parameters.Add(New OleDb.OleDbParameter("datum_duzp", OleDb.OleDbType.Date)).Value = IIf(
                                Me.DatumDuzp = New Date(1990, 1, 1), DBNull.Value, Me.DatumDuzp)
                            .Parameters.Add(New OleDb.OleDbParameter("zaklad4", OleDb.OleDbType.Decimal)).Value = Me.Zaklad4
                            .Parameters.Add(New OleDb.OleDbParameter("sazba4", OleDb.OleDbType.Decimal)).Value = Me.Sazba4
                            .Parameters.Add(New OleDb.OleDbParameter("dan4", OleDb.OleDbType.Decimal)).Value = Me.Dan4
                            .Parameters.Add(New OleDb.OleDbParameter("expozitura", OleDb.OleDbType.Integer)).Value = Me.ExpozituraId
                            .Parameters.Add(New OleDb.OleDbParameter("samovymereni", OleDb.OleDbType.Char)).Value = Me.Samovymereni
                            ' The enum value is sent as its Short number, matching the SmallInt
                            ' column that DejStavFx later reads back.
                            .Parameters.Add(New OleDb.OleDbParameter("fx_stav", OleDb.OleDbType.SmallInt)).Value = Me.StavFx
                            .Parameters.Add(New OleDb.OleDbParameter("fx_doklad", OleDb.OleDbType.Integer)).Value = Me.DokladFx
                            .Parameters.Add(New OleDb.OleDbParameter("organizace_nazev", OleDb.OleDbType.VarChar)) _
                                .Value = Me.OrganizaceNazev
                            .Parameters.Add(New OleDb.OleDbParameter("organizace_ico", OleDb.OleDbType.VarChar)) _
                                .Value = Me.OrganizaceIco
                            .Parameters.Add(New OleDb.OleDbParameter("smlouva_cislo_subjektu", OleDb.OleDbType.Integer)) _
                                .Value = Me.SmlouvaCisloSubjektu
                            .Parameters.Add(New OleDb.OleDbParameter("smlouva_reference", OleDb.OleDbType.VarChar)) _
                                .Value = Me.SmlouvaReference

                            ' The header goes in before any item and one transaction spans the
                            ' statements. If an item insert fails, the transaction is rolled back,
                            ' so neither the header nor any item stays stored; the error is logged
                            ' and the method returns False.
                            .ExecuteNonQuery()


                            ' Polozky is normally filled by the loading constructor,
                            ' NaplnPolozkyZHeG or NaplnPolozkyFx. When it is Nothing or an
                            ' empty list, the header is stored alone.
                            If Polozky IsNot Nothing AndAlso Polozky.Count > 0 Then
                                ' Each item is inserted with the header's key, not the key stored
                                ' in the item. This keeps the rows tied to the header just
                                ' written.
                                For Each Radek As PolozkaPlatebnihoKalendare In Polozky
                                    .CommandText = "INSERT INTO heg_financni_plneni_polozka" &
                                       " (cislo_subjektu, cislo_radky, nazev, pocet, cena_jedn, cena_zaklad," &
                                       " cena_zaklad_mena, sazba_dph, dph_celkem, dph_celkem_mena," &
                                       " jednotka, cislo_objektu, jednotka_zkratka, limit, blok_sml)" &
                                       " VALUES (?,?,?," &
                                       " ?,?,?," &
                                       " ?,?,?," &
                                       " ?,?,?," &
                                       " ?, ?,?)"
                                    ' The 55 header parameters are still on the command at this
                                    ' point. Without Clear, the item statement would receive the
                                    ' header values by position, and on later passes the previous
                                    ' item's values would also remain.
                                    .Parameters.Clear()
                                    ' Fifteen parameters for fifteen placeholders, in the column
                                    ' order of the INSERT above, with cislo_objektu twelfth. Item
                                    ' amounts go as Double, not Decimal as in the header.
                                    .Parameters.Add(New OleDb.OleDbParameter("cislo_subjektu", OleDb.OleDbType.Integer)).Value = Me.CisloSubjektu
                                    .Parameters.Add(New OleDb.OleDbParameter("cislo_radky", OleDb.OleDbType.Integer)) _
                                        .Value = Radek.RadekCislo
                                    .Parameters.Add(New OleDb.OleDbParameter("nazev", OleDb.OleDbType.VarChar)) _
                                        .Value = Radek.Nazev
                                    .Parameters.Add(New OleDb.OleDbParameter("pocet", OleDb.OleDbType.Double)) _
                                        .Value = Radek.Pocet
                                    .Parameters.Add(New OleDb.OleDbParameter("cena_jedn", OleDb.OleDbType.Double)) _
                                        .Value = Radek.CenaJedn
                                    .Parameters.Add(New OleDb.OleDbParameter("cena_zaklad", OleDb.OleDbType.Double)) _
                                        .Value = Radek.CenaZaklad
                                    .Parameters.Add(New OleDb.OleDbParameter("cena_zaklad_mena", OleDb.OleDbType.Double)) _
                                        .Value = Radek.CenaZakladMena
                                    .Parameters.Add(New OleDb.OleDbParameter("sazba_dph", OleDb.OleDbType.Double)) _
                                        .Value = Radek.SazbaDph
                                    .Parameters.Add(New OleDb.OleDbParameter("dph_celkem", OleDb.OleDbType.Double)) _
                                        .Value = Radek.DphCelkem
                                    .Parameters.Add(New OleDb.OleDbParameter("dph_celkem_mena", OleDb.OleDbType.Double)) _
                                        .Value = Radek.DphCelkemMena
                                    .Parameters.Add(New OleDb.OleDbParameter("jednotka", OleDb.OleDbType.Integer)) _
                                        .Value = Radek.JednotkaId
                                    .Parameters.Add(New OleDb.OleDbParameter("cislo_objektu", OleDb.OleDbType.Integer)) _
                                        .Value = Radek.CisloObjektu
                                    .Parameters.Add(New OleDb.OleDbParameter("jednotka_zkratka", OleDb.OleDbType.VarChar)) _
                                        .Value = Radek.JednotkaZkratka
                                    .Parameters.Add(New OleDb.OleDbParameter("limit", OleDb.OleDbType.Integer)) _
                                        .Value = Radek.Limit
                                    .Parameters.Add(New OleDb.OleDbParameter("blok_sml", OleDb.OleDbType.Decimal)) _
                                        .Value = Radek.BlokovanoSmlouvou
                                    .ExecuteNonQuery()
                                Next
                            End If
                            ' Commit is reached only after the header and every item have executed
                            ' without error, and only then is the result set to True.
                            tr.Commit()
                            bolOK = True
                        End With

                    End Using
                Else
                    ' Reached when the header exists with a stored fx_stav of 10 or less. The
                    ' message shows this instance's StavFx, which may differ from the stored value
                    ' that blocked the save.
                    Connector.LogToDb(Udalost.ETypUdalosti.PK_načtení, "Fenix: PK " & CisloSubjektu & " (" & Me.ReferenceSubjektu &
                            ") nebyl načten do Fenix protože už tam existuje ve stavu " & Me.StavFx.ToString)
                End If

            End Using

        Catch ex As Exception
            ' Catches errors from the connection, the probe, DejStavFx, the delete call and the
            ' inserts alike. The method then returns False.
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_PK_načtení, "Nastala chyba při ukládání Platebního kalendáře " &
                              Me.ReferenceSubjektu & " (" & Me.CisloSubjektu.ToString & ") " &
                              vbNewLine & ex.ToString)
        End Try
        Return bolOK
    End Function
End Class
