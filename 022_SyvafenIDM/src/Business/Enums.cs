#region Namespace
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
#endregion

namespace Syvafen.IDM.Business
{

    /// <summary>
    /// Chybové kódy pro metody poskytované DetailOsobyFenix1
    /// </summary>
    [DataContract]
    public enum EnFenix1Chyba
    {
        /// <summary>
        /// Bez chyby.
        /// </summary>
        [EnumMember] 
        BezChyby = 0,

        /// <summary>
        /// Nepøedaná hodnota login.
        /// </summary>
        [EnumMember] 
        NepredanaHodnotaLogin = 1,

        /// <summary>
        /// Nepøedaná hodnota heslo.
        /// </summary>
        [EnumMember] 
        NepredanaHodnotaHeslo = 2,

        /// <summary>
        /// Uživatel již existuje.
        /// </summary>
        [EnumMember] 
        UzivatelExistuje = 10,

        /// <summary>
        /// Uživatel neexistuje.
        /// </summary>
        [EnumMember] 
        UzivatelNeexistuje = 11,

        /// <summary>
        /// Chyba pøi vykonání SQL pøíkazu.
        /// </summary>
        [EnumMember] 
        ChybaVykonaniSqlPrikazu = 12,

        /// <summary>
        /// Nelze získat maximální ID.
        /// </summary>
        [EnumMember]
        NelzeZiskatMaxId = 13,

        /// <summary>
        /// Je zapnuta autentizace pøes FENIX1, ale není zadáno heslo.
        /// </summary>
        [EnumMember]
        ZapnutaAutentizacePrazdneHeslo = 14,

        /// <summary>
        /// Heslo je kratší než 4 znaky.
        /// </summary>
        [EnumMember] 
        HesloKratsiNez4Znaky = 15,

        /// <summary>
        /// Nelze uložit heslo.
        /// </summary>
        [EnumMember] 
        HesloNelzeUlozit = 16,

        /// <summary>
        /// Id uživatele je roveno nule.
        /// </summary>
        [EnumMember]
        IdUzivateleJeNula = 17,

        /// <summary>
        /// Id aplikace je rovno nule.
        /// </summary>
        [EnumMember]
        IdAplikaceJeNula = 19,

        /// <summary>
        /// Id role je rovno nule.
        /// </summary>
        [EnumMember]
        IdRoleJeNula = 20,

        /// <summary>
        /// Aplikace nebyla nalezena podle Id.
        /// </summary>
        [EnumMember]
        AplikaceNenalezenaPodleId = 21,

        /// <summary>
        /// Uživatel nebyla nalezen podle Id.
        /// </summary>
        [EnumMember]
        UzivatelNenalezenPodleId = 22,

        /// <summary>
        /// Role aplikace nebyla nalezena podle Id.
        /// </summary>
        [EnumMember]
        RoleAplikaceNenalezenaPodleId = 23,

        /// <summary>
        /// Položka nebyla nalezena pro danou doménu.
        /// </summary>
        [EnumMember]
        NenalezenaPolozkaProDomenu = 24,

        /// <summary>
        /// Položka není pro danou doménu unikátní.
        /// </summary>
        [EnumMember]
        PolozkaProDomenuNeniUnikatni = 25,

        /// <summary>
        /// Uživatel mìl pøiøazena již v pøedchozím použití aplikaci.
        /// </summary>
        [EnumMember]
        UzivatelMaAplikaci = 26,

        /// <summary>
        /// Uživatel nemìl pøiøazena aplikaci pøi poslední návštìvì.
        /// </summary>
        [EnumMember]
        UzivatelNemaAplikaci = 27,

        /// <summary>
        /// Uživatel je zaøazen do role AIS.
        /// </summary>
        [EnumMember]
        UzivatelJeVRoli = 28,

        /// <summary>
        /// Uživatel není zaøazen do role AIS.
        /// </summary>
        [EnumMember]
        UzivatelNeniZarazenVRoli = 29,

        /// <summary>
        /// Tabulka majitelù je pro identifikaèní klíè prázdná.
        /// </summary>
        [EnumMember]
        TabulkaMajiteluJePrazdna = 30,

        /// <summary>
        /// Chyba ve volání metody pøiøazení všem zadaným IÈO majitele.
        /// </summary>
        [EnumMember]
        ChybaMetodyPrirazeniVsemIcoMajitele = 31
    }

    /// <summary>
    /// Status odpovìdi služby ISZR.
    /// </summary>
    public enum enISZROdpovedStatus : short
    {
        /// <summary>
        /// Umožní zjistit stav všech požadavkù (při ISZR asynchronním dotazu).
        /// </summary>
        Vsechny = 0,

        /// <summary>
        /// Bez omezení stavu (filtr seznamů).
        /// </summary>
        Null = Vsechny,

        /// <summary>
        /// Bez odpovìdi.
        /// </summary>
        BezOdpovedi = -1,

        /// <summary>
        /// Odpovìï ve stavu Ok.
        /// </summary>
        OK = 1,

        /// <summary>
        /// Odpovìï ve stavu Varování.
        /// </summary>
        Varovani = 2,

        /// <summary>
        /// Odpovìï ve stavu Chyba.
        /// </summary>
        Chyba = 3,

        /// <summary>
        /// Je ve form¨Þ KodFrontyISZR.
        /// </summary>
        JeVAsynchronnimZpracovani = 10,

        /// <summary>
        /// Chyba ISZR.
        /// </summary>
        ChybaISZR = 9999
    }

    /// <summary>
    /// Výètový typ registru v pracovním postupu v rámci poskytování dat ISZR.
    /// </summary>
    public enum enISZRZRWorkflow
    {
        /// <summary>
        /// ROS - Naèítání dat o subjektu
        /// </summary>
        ROSNecti = 0,

        /// <summary>
        /// ROS - Ovìøování dat o subjektu
        /// </summary>
        ROSOver = 1,

        /// <summary>
        /// Nepouziva se, mozno vyuzit pro budouci API.
        /// </summary>
        ROSCti = 2,

        /// <summary>
        /// ROB - naèítání dat o fyzické osobì
        /// <br/>ROB je starší typ; pro nové služby pou¾ít <paramref name="ROSNecti"/>
        /// </summary>
        ROBNecti = 3,

        /// <summary>
        /// ROB - ovìøování dat o fyzické osobì
        /// <br/>ROB je starší typ; pro nové služby pou¾ít <paramref name="ROSOver"/>
        /// </summary>
        ROBOver = 4,

        /// <summary>
        /// Nepouziva se, mozno vyuzit pro budouci API.
        /// </summary>
        ROBCti = 5,

        /// <summary>
        /// Nepou¾ívá se, nelze vyuít pro budoucí API.
        /// </summary>
        RUIANNecti = 6,

        /// <summary>
        /// RUIAN - ovìøování dat adresy
        /// </summary>
        RUIANOver = 7,

        /// <summary>
        /// RUIAN - ovìøování dat adresy
        /// </summary>
        RUIANCti = 8
    }

    /// <summary>
    /// Oprávnìní AISEO
    /// </summary>
    public enum enOpravneniAISEO
    {
        /// <summary>
        /// Od¹ifrování AIFO
        /// </summary>
        Aifo = 1,
        /// <summary>
        /// Příjmení
        /// </summary>
        Prijmeni = 2,
        /// <summary>
        /// Typ osoby
        /// </summary>
        TypOsoby = 4,
        /// <summary>
        /// Editor
        /// </summary>
        Editor = 8,
        /// <summary>
        /// Jméno
        /// </summary>
        Jmeno = 16,
        /// <summary>
        /// Adresa pobytu
        /// </summary>
        AdresaPobytu = 32,
        /// <summary>
        /// Dorucovací adresa
        /// </summary>
        DorucovaciAdresa = 64,
        /// <summary>
        /// Datum narození
        /// </summary>
        DatumNarozeni = 128,
        /// <summary>
        /// Místo narození
        /// </summary>
        MistoNarozeni = 256,
        /// <summary>
        /// Datum úmrtí
        /// </summary>
        DatumUmrti = 512,
        /// <summary>
        /// Datum právní moci úmrtí
        /// </summary>
        DatumPravniMociUmrti = 1024,
        /// <summary>
        /// Místo úmrtí
        /// </summary>
        MistoUmrti = 2048,
        /// <summary>
        /// Datová schránka ROB
        /// </summary>
        DatovaSchrankaROB = 4096,
        /// <summary>
        /// Identifikátory z BOK
        /// </summary>
        Bok = 8192,
        /// <summary>
        /// Doklad
        /// </summary>
        Doklad = 16384,
        /// <summary>
        /// Znepøístupnění
        /// </summary>
        Znepristupneni = 32768,
        /// <summary>
        /// Zmìna využití poskytnutí
        /// </summary>
        VyuzitiPoskytnuti = 65536,
        /// <summary>
        /// Zmìna občanství
        /// </summary>
        Obcanstvi = 131072,
        /// <summary>
        /// Zmìna poskytnutí využití
        /// </summary>
        PoskytnutiVyuziti = 262144,
        /// <summary>
        /// Zmìna poskytnutí poskytnutí
        /// </summary>
        PoskytnutiPoskytnuti = 524288,
        /// <summary>
        /// Zmìna potlaèení znepøístupnìní
        /// </summary>
        PotlaceniZnepristupneni = 1048576,
        /// <summary>
        /// Zmìny
        /// </summary>
        Zmeny = 2097152,
        /// <summary>
        /// Datová schránka zneèitelnìní logu
        /// </summary>
        ZnepristupniLog = 4194304,
        /// <summary>
        /// Zmìny pro datovou schránku
        /// </summary>
        ZmenyProDS = 8388608,
        /// <summary>
        /// Èteni v ROB
        /// </summary>
        ROBCti = 16777216
    }

    /// <summary>
    /// Oprávnìní ROB
    /// </summary>
    public enum enOpravneniROB
    {
        /// <summary>
        /// Od¹ifrování AIFO
        /// </summary>
        Aifo = 1,
        /// <summary>
        /// Příjmení
        /// </summary>
        Prijmeni = 2,
        /// <summary>
        /// Typ osoby
        /// </summary>
        TypOsoby = 4,
        /// <summary>
        /// Editor
        /// </summary>
        Editor = 8,
        /// <summary>
        /// Jméno
        /// </summary>
        Jmeno = 16,
        /// <summary>
        /// Adresa pobytu
        /// </summary>
        AdresaPobytu = 32,
        /// <summary>
        /// Dorucovací adresa
        /// </summary>
        DorucovaciAdresa = 64,
        /// <summary>
        /// Datum narození
        /// </summary>
        DatumNarozeni = 128,
        /// <summary>
        /// Místo narození
        /// </summary>
        MistoNarozeni = 256,
        /// <summary>
        /// Datum úmrtí
        /// </summary>
        DatumUmrti = 512,
        /// <summary>
        /// Datum právní moci úmrtí
        /// </summary>
        DatumPravniMociUmrti = 1024,
        /// <summary>
        /// Místo úmrtí
        /// </summary>
        MistoUmrti = 2048,
        /// <summary>
        /// Datová schránka ROB
        /// </summary>
        DatovaSchrankaROB = 4096,
        /// <summary>
        /// Identifikátory z BOK
        /// </summary>
        Bok = 8192,
        /// <summary>
        /// Doklad
        /// </summary>
        Doklad = 16384,
        /// <summary>
        /// Znepøístupnění
        /// </summary>
        Znepristupneni = 32768,
        /// <summary>
        /// Zmìna využití poskytnutí
        /// </summary>
        VyuzitiPoskytnuti = 65536,
        /// <summary>
        /// Zmìna občanství
        /// </summary>
        Obcanstvi = 131072,
        /// <summary>
        /// Využití FOO - adresa úøadu == 3
        /// </summary>
        AdresaUradu = 262144,
        /// <summary>
        /// Nepoužívá se v ISZR Žádosti/Odpovìdi
        /// </summary>
        RodnePrijmeni = 524288,
        /// <summary>
        /// Nepoužívá se v ISZR Žádosti/Odpovìdh
        /// </summary>
        Pohlavi = 1048576,
        /// <summary>
        /// Nepoužívá se v ISZR Žádosti/Odpovìdi
        /// </summary>
        RodinnyStavPartnerstvi = 2097152,
        /// <summary>
        /// Nepoužívá se v ISZR Žádosti/Odpovìdi
        /// </summary>
        OmezeniSvepravnosti = 4194304,
        /// <summary>
        /// Datová schránka telefon
        /// </summary>
        Telefon = 8388608,
        /// <summary>
        /// Datová schránka email
        /// </summary>
        Email = 16777216,
        /// <summary>
        /// Certifikáty
        /// </summary>
        Certifikat = 33554432
    }

    /// <summary>
    /// Oprávnìní ROS
    /// </summary>
    [Flags]
    public enum enOpravneniROS
    {
        /// <summary>
        /// Datová schránka
        /// </summary>
        DatovaSchrankaROS = 1,
        /// <summary>
        /// Obchodní název
        /// </summary>
        ObchodniNazev = 2,
        /// <summary>
        /// Právní forma
        /// </summary>
        PravniForma = 4,
        /// <summary>
        /// Právní stav
        /// </summary>
        PravniStav = 8,
        /// <summary>
        /// Fyzická osoba
        /// </summary>
        FyzickaOsoba = 16,
        /// <summary>
        /// Adresa sídla
        /// </summary>
        AdresaSidla = 32,
        /// <summary>
        /// Provozovny
        /// </summary>
        Provozovny = 64,
        /// <summary>
        /// Statutární orgány
        /// </summary>
        StatutarniOrgany = 128,
        /// <summary>
        /// Datum vzniku oprávnìní
        /// </summary>
        DatumVznikuOpravneni = 256,
        /// <summary>
        /// Datum zániku oprávnìní
        /// </summary>
        DatumZanikuOpravneni = 512,
        /// <summary>
        /// IÈO
        /// </summary>
        Ico = 1024
    }

    /// <summary>
    /// Oprávnìní RPP
    /// </summary>
    [Flags]
    public enum enOpravneniRPP
    {
        /// <summary>
        /// ISZR - 01002 - UCO_OVM
        /// </summary>
        OVM = 1,
        /// <summary>
        /// ISZR - 01001 - PRPR_ID
        /// </summary>
        PravniPredpis = 2,
        /// <summary>
        /// ISZR - 02001 - OSOB_ID - nepovoluje
        /// </summary>
        IdentifikatorOsob = 4,
        /// <summary>
        /// ISZR - 02002 - ADOB_ID
        /// </summary>
        IdentifikatorObjektu = 8,
        /// <summary>
        /// ISZR - 02003 - AGEN_ID
        /// </summary>
        Agenda = 16,
        /// <summary>
        /// ISZR - 02005 - VYMP_ID
        /// </summary>
        VymezeniPravaPovinnosti = 32,
        /// <summary>
        /// ISZR - 02008 - ROLE_KOD_ROLE
        /// </summary>
        DatumNabyti = 64,
        /// <summary>
        /// ISZR - 02010 - OPR_ROLE
        /// </summary>
        OpravneneRole = 128,
        /// <summary>
        /// ISZR - 03003 - NAZ
        /// </summary>
        NazevAgendy = 256,
        /// <summary>
        /// ISZR - 03001 - KOD_AGENDA
        /// </summary>
        KodAgendy = 512,
        /// <summary>
        /// ISZR - 03002 - PRPR_ID_AGENDA
        /// </summary>
        PravniPredpisAgendy = 1024,
        /// <summary>
        /// ISZR - 03003 - CIN_ID
        /// </summary>
        Cinnosti = 2048,
        /// <summary>
        /// ISZR - 04002 - OHLA_UCO_OVM
        /// </summary>
        OhlasenaOvm = 4096,
        /// <summary>
        /// ISZR - 04003 - POVNK_UCO_OVM
        /// </summary>
        Ohlasovatel = 8192,
        /// <summary>
        /// ISZR - 04004 - REG_UCO_OVM
        /// </summary>
        RegistrovanaOvm = 16384,
        /// <summary>
        /// ISZR - 05001 - CODE_ZR
        /// </summary>
        VycetZrAis = 32768,
        /// <summary>
        /// ISZR - 05003 - CODE_ROLE
        /// </summary>
        VycetRoli = 65536,
        /// <summary>
        /// ISZR - 05005 - CODE_CIN
        /// </summary>
        RozsahOpravneniZr = 131072,
        /// <summary>
        /// ISZR - 05006 - CODE_AP
        /// </summary>
        RozsahOpravneniAis = 262144,
        /// <summary>
        /// ISZR - 03005 - PRPR_ID_AP
        /// </summary>
        PravniPredpisyOpravneni = 524288
    }

    /// <summary>
    /// Datový registr
    /// </summary>
    public enum enRegistr : short
    {
        /// <summary>
        /// Registr obyvatel.
        /// </summary>
        ROB = 1,
        
        /// <summary>
        /// Registr osob.
        /// </summary>
        ROS = 2,

        /// <summary>
        /// Registr územní identifikace adres a nemovitostí.
        /// </summary>
        RUIAN = 3,

        /// <summary>
        /// Registr práv a povinností.
        /// </summary>
        RPP = 4,

        /// <summary>
        /// Agendový informaèní systém externí.
        /// </summary>
        AISEO = 5,

        // Hodnoty, které volající předávají mimo plné registry.
        Zadny = 0,
        REN = 6,
        SouborovyExportBezOpravneni = 7,
        rozdilyAgenda = 8,
        rozdilyCinnost = 9,
        IszrInfo = 10,
        ROF = 11,
        ROH = 12,
        ROB_ZK = 13,
        /// <summary>
        /// Notification service (AISV subscriptions); no attribute list of its own.
        /// </summary>
        Isns = 14
    }

    /// <summary>
    /// Stav autentizace pøi posílání požadavku do ISZR
    /// </summary>
    public enum enStavAutentizace : short
    {
        /// <summary>
        /// Uspìšné pøihlášení
        /// </summary>
        UspesnePrihlaseni = 1,

        /// <summary>
        /// Chybné pøihlášení
        /// </summary>
        NeuspesnePrihlaseni = 3,

        /// <summary>
        /// Uspìšné pøihlášení, ale neodpovídající oprávnìní k AIS
        /// </summary>
        NeniOpravneniAis = 2
    }

    /// <summary>
    /// Stav autorizace pøi posílání požadavku do ISZR
    /// </summary>
    public enum enStavAutorizace : short
    {
        /// <summary>
        /// Požadavek byl autorizován
        /// </summary>
        OK = 1,

        /// <summary>
        /// Neexistující oprávnìní
        /// </summary>
        OpravneniNenalezeno = 2,

        /// <summary>
        /// Není dostupná služba pro AIS
        /// </summary>
        NepristupnaAplikaceProAIS = 3,

        /// <summary>
        /// Není oprávnìní pro AIS
        /// </summary>
        NeniOpravneniProAgendu = 4
    }

    /// <summary>
    /// Vazba plnìní mezi datovými prvky a oprávnìními
    /// </summary>
    public enum enTypDatovehoPrvku : short
    {
        /// <summary>
        /// Fyzická osoba v registru obyvatel
        /// </summary>
        OsobaROB = 1,

        /// <summary>
        /// Právnická osoba v registru osob
        /// </summary>
        OsobaROS = 2,

        /// <summary>
        /// Soubor v registru ÚIAN
        /// </summary>
        SouborRUIAN = 3
    }

    /// <summary>
    /// Typ oprávnìní.
    /// </summary>
    public enum enTypOpravneni : short
    {
        /// <summary>
        /// Read
        /// </summary>
        Read = 1,

        /// <summary>
        /// Write
        /// </summary>
        Write = 2
    }

    /// <summary>
    /// Typ pøístupu pro posílání záznamù do asynchronní fronty.
    /// </summary>
    public enum enTypPristupu : short
    {
        /// <summary>
        /// Vstup datových zdrojù z WS ISZR.
        /// </summary>
        Cteni = 0,

        /// <summary>
        /// Vstup datových prvkù z UserControl-u (WebISZR).
        /// </summary>
        Zapis = 1
    }

    /// <summary>
    /// Typ událostí, které zaznamenává Notifikaèní služba.
    /// </summary>
    public enum enTypUdalosti : short
    {
        /// <summary>
        /// Všechny události
        /// </summary>
        VsechnyTypyUdalosti = 0,

        /// <summary>
        /// Bez omezení typu (filtr seznamů).
        /// </summary>
        Null = VsechnyTypyUdalosti,

        /// <summary>
        /// Registr obyvatel
        /// </summary>
        DataROB = 1,

        /// <summary>
        /// Registr ekonomických subjektù
        /// </summary>
        DataROS = 2,

        /// <summary>
        /// Registr územní identifikace, adres a nemovitostí
        /// </summary>
        DataRUIAN = 3,

        /// <summary>
        /// Registr práv a povinností
        /// </summary>
        DataRPP = 4,

        /// <summary>
        /// Registr územní identifikace, adres a nemovitostí - soubor
        /// </summary>
        SouborRUIAN = 50,

        /// <summary>
        /// Naètení asynchronní fronty - Stažení dat (stahování souboru)
        /// </summary>
        NacteniAsynchronniFronty = 5,

        /// <summary>
        /// IDM - úspìšné pøihlášení.
        /// </summary>
        IDMUspesnePrihlaseni = 100,

        /// <summary>
        /// IDM - neúspìšné pøihlášení.
        /// </summary>
        IDMNeuspesnePrihlaseni = 101,

        /// <summary>
        /// IDM - autentizace úspìšná, avšak AIS není v oprávnìní.
        /// </summary>
        IDMNeniOpravneniAIS = 102
    }

    /// <summary>
    /// Typ zmìny pro verzování.
    /// </summary>
    public enum enTypZmeny : short
    {
        /// <summary>
        /// Insert - vkládání.
        /// </summary>
        Insert = 1,

        /// <summary>
        /// Update - úpravy.
        /// </summary>
        Update = 2,

        /// <summary>
        /// Delete - mazání.
        /// </summary>
        Delete = 3
    }

}
