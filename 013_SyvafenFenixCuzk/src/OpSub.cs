using System;
using Syvafen.Fenix.Cuzk.Core.Constans;
using Syvafen.Fenix.Cuzk.Data;

namespace Syvafen.Fenix.Cuzk
{
    /// <summary>
    /// Subject record loaded from the local database by POSIDENT in the constructor. Porovnat takes
    /// over differing non-empty values from the cadastre detail, and Opravit writes the record only
    /// when a setter has seen a change. Only PosIdent, names, titles, birth number and address
    /// fields can be set. Everything else is read-only after loading and is not passed back on
    /// save.
    /// </summary>
    public class OpSub
    {
        #region Privátní definice
        /// <summary>
        /// Identifikátor definice zvláštního stavu
        /// </summary>
        private EnClassState fStavTridy = EnClassState.NotModified;
        /// <summary>
        /// Hodnota vlastnosti POSIDENT.
        /// <para>Jednoznačný identifikátor subjektu vedený v Registru obyvatel. - POSIDENT</para>
        /// </summary>
        private string fPosIdent = ConstantsFxI.DefaultString;
        /// <summary>
        /// Hodnota vlastnosti Id.
        /// <para>ID-OSUB Vnitřní (tabulkový) klíč, primární klíč</para>
        /// </summary>
        private int fId = -1;
        /// <summary>
        /// Hodnota vlastnosti OPSubType.
        /// <para>Typ OSUB: FOO = Fyzická osoba, domácí; FOZ = Fyzická osoba, zahraniční; POO = Právnická osoba, domácí; POZ = Právnická osoba, zahranicni </para>
        /// </summary>
        private String fOpSubType;
        /// <summary>
        /// Hodnota vlastnosti CharOS.
        /// <para>1 = OSUB je FO zapsaná v ŘO, 2 = OSUB je nově narozená osoba v ŘO, 3 = OSUB je FO provozující ŽZPr, 4 = OSUB je FO zapsaná v ŘP, 5 = OSUB je FO vykonávající zemědělství, 6 = OSUB je právnická osoba.</para>
        /// </summary>
        private int fCharOS;
        /// <summary>
        /// Hodnota vlastnosti ICO.
        /// <para>IČ: (u OSUBType = POO): u domácí jde o IČ, u zahraniční kód právní formy. (u OSUBType = FOZ):  kód pohlaví u prvozapsané osoby; </para>
        /// </summary>
        private long fICO;
        /// <summary>
        /// Hodnota vlastnosti DoplICO.
        /// <para>Doplněk IČ: jen u POO Číslo pobočky zahraniční právnické osoby</para>
        /// </summary>
        private int fDoplICO;
        /// <summary>
        /// Hodnota vlastnosti ObchNazev.
        /// <para>Obchodní název = BNAZEV, obchodni_firma a jine_nazvy         		</para>
        /// </summary>
        private String fObchNazev;
        /// <summary>
        /// Hodnota vlastnosti ObchNazevU.
        /// <para>Obchodní název (vstup pro Krok 2)</para>
        /// </summary>
        private String fObchNazevU;
        /// <summary>
        /// Hodnota vlastnosti IdJe1BSM.
        /// <para>Priorita 1: Identifikátor jednotky, ke které je dle BSM svázán subjekt 
        /// (adresa bydliště resp. sídla v ISKN není zadána, adresa bydliště resp. sídla dle BSM je uložena u jednotky) </para>
        /// </summary>
        private string fIdJe1BSM;
        /// <summary>
        /// Hodnota vlastnosti IdJe2BSM.
        /// <para>Priorita 2: Identifikátor jednotky, ke které je dle BSM svázán subjekt 
        /// (adresa bydliště resp. sídla v ISKN není zadána, adresa bydliště resp. sídla dle BSM je také u jednotky) </para>
        /// </summary>
        private string fIdJe2BSM;
        /// <summary>
        /// Hodnota vlastnosti RodneCislo.
        /// <para>U FO je Rodné číslo</para>
        /// </summary>
        private String fRodneCislo;
        /// <summary>
        /// Hodnota vlastnosti TitulyPred.
        /// <para>Tituly před jménem ve vhodném tvaru</para>
        /// </summary>
        private String fTitulyPred;
        /// <summary>
        /// Hodnota vlastnosti Jmeno.
        /// <para>Jméno oddělené mezerami velkými písmeny s diakritikou nápovědy</para>
        /// </summary>
        private String fJmeno;
        /// <summary>
        /// Hodnota vlastnosti JmenoU.
        /// <para>Jméno (vstup pro Krok 2)</para>
        /// </summary>
        private String fJmenoU;
        /// <summary>
        /// Hodnota vlastnosti Prijmeni.
        /// <para>Příjmení oddělené mezerami velkými písmeny s diakritikou nápovědy</para>
        /// </summary>
        private String fPrijmeni;
        /// <summary>
        /// Hodnota vlastnosti PrijmeniU.
        /// <para>Příjmení (vstup pro Krok 2)</para>
        /// </summary>
        private String fPrijmeniU;
        /// <summary>
        /// Hodnota vlastnosti TitulyZa.
        /// <para>Tituly za jménem ve vhodném tvaru</para>
        /// </summary>
        private String fTitulyZa;
        /// <summary>
        /// Hodnota vlastnosti CisDomovni.
        /// <para>Číslo domovní v obci, číslo domovní nutné pro jednoznačně identifikaci adresy</para>
        /// </summary>
        private int fCisDomovni;
        /// <summary>
        /// Hodnota vlastnosti CisOrient.
        /// <para>Číslo orientační v obci</para>
        /// </summary>
        private String fCisOrient;
        /// <summary>
        /// Hodnota vlastnosti NazevUlice.
        /// <para>Název ulice v obci</para>
        /// </summary>
        private String fNazevUlice;
        /// <summary>
        /// Hodnota vlastnosti CastObce.
        /// <para>Název části obce</para>
        /// </summary>
        private String fCastObce;
        /// <summary>
        /// Hodnota vlastnosti Obec.
        /// <para>Obec</para>
        /// </summary>
        private String fObec;
        /// <summary>
        /// Hodnota vlastnosti Okres.
        /// <para>Okres (okres z obce v době zadání)</para>
        /// </summary>
        private String fOkres;
        /// <summary>
        /// Hodnota vlastnosti Stat.
        /// <para>Kód státu: nezadává se u fyzických osob s trvalým pobytem na území ČR</para>
        /// </summary>
        private String fStat;
        /// <summary>
        /// Hodnota vlastnosti PSC.
        /// <para>PSČ</para>
        /// </summary>
        private int fPSC;
        /// <summary>
        /// Hodnota vlastnosti IdZdroj.
        /// <para>Identifikátor zdrojové evidence</para>
        /// </summary>
        private String fIdZdroj;
        /// <summary>
        /// Hodnota vlastnosti StavDat.
        /// <para>Stav záznamu: 0 – neplatný, raději nepoužívat, 1 – aktivní, 2 – neaktivní = zaniklý</para>
        /// </summary>
        private int fStavDat;
        /// <summary>
        /// Hodnota vlastnosti DatumVzniku.
        /// <para>Datum vzniku subjektu v ISKN</para>
        /// </summary>
        private DateTime fDatumVzniku;
        /// <summary>
        /// Hodnota vlastnosti DatumZaniku.
        /// <para>Datum zániku subjektu v ISKN</para>
        /// </summary>
        private DateTime fDatumZaniku;
        /// <summary>
        /// Hodnota vlastnosti PriznKontex.
        /// <para>Příznak kontextu údaje: 0 = aktuální údaj záznamu, 1 = údaj zániku platnosti záznamu (v atributu DatumZaniku je datum skutečného zániku daného údaje), 2 = údaj vzniku platnosti záznamu (v atributu DatumZaniku je datum právního zániku a v atributu DatumVzniku je datum skutečného vzniku daného údaje), 3 = nově zadaný údaj, údaj není dosud promítnut do ISKN. (v atributu DatumZaniku je datum právního zániku a v atributu DatumVzniku je datum skutečného vzniku daného údaje), atd. </para>
        /// </summary>
        private int fPriznKontex;
        /// <summary>
        /// Hodnota vlastnosti RizeniIdVzni.
        /// <para>ID rizení o vzniku záznamu (odkaz na tabulku RIZENI) </para>
        /// </summary>
        private decimal fRizeniIdVzni;
        /// <summary>
        /// Hodnota vlastnosti RizeniIdZani.
        /// <para>ID rizení o zániku záznamu (odkaz na tabulku RIZENI) </para>
        /// </summary>
        private decimal fRizeniIdZani;
        /// <summary>
        /// Hodnota vlastnosti MestskaCast.
        /// <para>Název městské části u zadaného města</para>
        /// </summary>
        private String fMestskaCast;
        /// <summary>
        /// Hodnota vlastnosti CPCE.
        /// <para>Číslo popisné/evidenční v obci, pole vyplněné pokud je PUVOD=8 (CPCE)</para>
        /// </summary>
        private int fCPCE;
        /// <summary>
        /// Hodnota vlastnosti DatumVzniku2.
        /// <para>Datum vzniku platnosti záznamu (pokud jde o právní vznik, pokud neplatí, tak = DatumVzniku2), </para>
        /// </summary>
        private DateTime fDatumVzniku2;
        /// <summary>
        /// Hodnota vlastnosti RizeniIdVzni2.
        /// <para>ID rizení o vzniku platnosti záznamu (pokud jde o právní vznik, pokud neplatí, tak = RizeniIDVzni), 
        /// (odkaz na tabulku RIZENI) </para>
        /// </summary>
        private decimal fRizeniIdVzni2;
        /// <summary>
        /// Hodnota vlastnosti KodAdrm.
        /// <para>Jedinečný identifikátor adresního místa v obci (vazba na data RÚIAN)</para>
        /// </summary>
        private long fKodAdrm;
        /// <summary>
        /// Hodnota vlastnosti IdNadrizenePo.
        /// <para>Identifikátor nadřízené právnické osoby (součást=podřízená, nadřízená=složka)</para>
        /// </summary>
        private string fIdNadrizenePo;
        #endregion
        #region Veřejné vlastnosti
        /// <summary>
        /// Hodnota vlastnosti PosIdent.
        /// <para>Jednoznačný identifikátor subjektu vedený v Registru obyvatel. - POSIDENT</para>
        /// </summary>
        public string PosIdent
        {
            get { return fPosIdent; }
            set
            {
                // The state flips only on the first real change and then stays Modified until
                // Opravit saves, even if a later set restores the loaded value. The other setters
                // follow the same rule. String != is ordinal and case-sensitive, so changing
                // "Praha" to "PRAHA" counts as a change.
                if (this.fPosIdent != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                fPosIdent = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti Id.
        /// <para>ID-OSUB Vnitřní (tabulkový) klíč, primární klíč</para>
        /// </summary>
        public int Id
        {
            // There is no setter, so Id stays -1 until Naplnit finds a row. Opravit sends it back
            // unchanged, so this object cannot redirect the save to another record.
            get { return fId; }
        }
        /// <summary>
        /// Hodnota vlastnosti ObchNazev.
        /// <para>Obchodní název = BNAZEV, obchodni_firma a jine_nazvy         		</para>
        /// </summary>
        public String ObchNazev
        {
            get { return fObchNazev; }
            set
            {
                if (this.fObchNazev != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fObchNazev = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti ObchNazevU.
        /// <para>Obchodní název (vstup pro Krok 2)</para>
        /// </summary>
        public String ObchNazevU
        {
            get { return fObchNazevU; }
            set
            {
                if (this.fObchNazevU != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fObchNazevU = value;
            }

        }
        /// <summary>
        /// Hodnota vlastnosti RodneCislo.
        /// <para>U FO je Rodné číslo</para>
        /// </summary>
        public String RodneCislo
        {
            get { return fRodneCislo; }
            set
            {
                if (this.fRodneCislo != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fRodneCislo = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti TitulyPred.
        /// <para>Tituly před jménem ve vhodném tvaru</para>
        /// </summary>
        public String TitulyPred
        {
            get { return fTitulyPred; }
            set
            {
                if (this.fTitulyPred != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fTitulyPred = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti TitulyZa.
        /// <para>Tituly za jménem ve vhodném tvaru</para>
        /// </summary>
        public String TitulyZa
        {
            get { return fTitulyZa; }
            set
            {
                if (this.fTitulyZa != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fTitulyZa = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti Jmeno.
        /// <para>Jméno oddělené mezerami velkými písmeny s diakritikou nápovědy</para>
        /// </summary>
        public String Jmeno
        {
            get { return fJmeno; }
            set
            {
                if (this.fJmeno != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fJmeno = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti JmenoU.
        /// <para>Jméno (vstup pro Krok 2)</para>
        /// </summary>
        public String JmenoU
        {
            get { return fJmenoU; }
            set
            {
                if (this.fJmenoU != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fJmenoU = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti Prijmeni.
        /// <para>Příjmení oddělené mezerami velkými písmeny s diakritikou nápovědy</para>
        /// </summary>
        public String Prijmeni
        {
            get { return fPrijmeni; }
            set
            {
                if (this.fPrijmeni != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fPrijmeni = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti PrijmeniU.
        /// <para>Příjmení (vstup pro Krok 2)</para>
        /// </summary>
        public String PrijmeniU
        {
            get { return fPrijmeniU; }
            set
            {
                if (this.fPrijmeniU != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fPrijmeniU = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti CisOrient.
        /// <para>Číslo orientační v obci</para>
        /// </summary>
        public String CisOrient
        {
            get { return fCisOrient; }
            set
            {
                if (this.fCisOrient != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fCisOrient = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti NazevUlice.
        /// <para>Název ulice v obci</para>
        /// </summary>
        public String NazevUlice
        {
            get { return fNazevUlice; }
            set
            {
                if (this.fNazevUlice != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fNazevUlice = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti CastObce.
        /// <para>Název části obce</para>
        /// </summary>
        public String CastObce
        {
            get { return fCastObce; }
            set
            {
                if (this.fCastObce != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fCastObce = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti Obec.
        /// <para>Obec</para>
        /// </summary>
        public String Obec
        {
            get { return fObec; }
            set
            {
                if (this.fObec != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fObec = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti Okres.
        /// <para>Okres (okres z obce v době zadání)</para>
        /// </summary>
        public String Okres
        {
            get { return fOkres; }
            set
            {
                if (this.fOkres != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fOkres = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti Stat.
        /// <para>Kód státu: nezadává se u fyzických osob s trvalým pobytem na území ČR</para>
        /// </summary>
        public String Stat
        {
            get { return fStat; }
            set
            {
                if (this.fStat != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fStat = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti MestskaCast.
        /// <para>Název městské části u zadaného města</para>
        /// </summary>
        public String MestskaCast
        {
            get { return fMestskaCast; }
            set
            {
                if (this.fMestskaCast != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fMestskaCast = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti CisDomovni.
        /// <para>Číslo domovní v obci, číslo domovní nutné pro jednoznačně identifikaci adresy</para>
        /// </summary>
        public int CisDomovni
        {
            get { return fCisDomovni; }
            set
            {
                // Compared as int, so setting the same number again never marks a change, whatever
                // text it was parsed from.
                if (this.fCisDomovni != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fCisDomovni = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti CPCE.
        /// <para>Číslo popisné/evidenční v obci, pole vyplněné pokud je PUVOD=8 (CPCE)</para>
        /// </summary>
        public int CPCE
        {
            get { return fCPCE; }
            set
            {
                if (this.fCPCE != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fCPCE = value;
            }
        }
        /// <summary>
        /// Hodnota vlastnosti PSC.
        /// <para>PSČ</para>
        /// </summary>
        public int PSC
        {
            get { return fPSC; }
            set
            {
                if (this.fPSC != value && fStavTridy == EnClassState.NotModified)
                {
                    fStavTridy = EnClassState.Modified;
                }
                this.fPSC = value;
            }
        }
        #endregion
        #region Konstruktor
        /// <summary>
        /// Konstruktor tridy OPSUB. Naplňujeme všechny hodnoty a jsou ReadOnly
        /// kromě <u>Jméno</u>, <u>Příjmení</u>, <u>Obchodní název</u> a adresy.
        /// </summary>
        public OpSub(string posIdent)
        {            
            // Assigned to the field rather than through PosIdent, so construction does not mark
            // the object Modified. Going through the setter would make the first Opravit write a
            // record nothing had changed.
            fPosIdent = posIdent;
            // Loading happens here, so a database error surfaces as an exception from the
            // constructor. An unknown POSIDENT does not throw: the object keeps Id -1 and its
            // defaults.
            Naplnit();
        }
        #endregion

        #region Privátní metody
        /// <summary>
        /// Fills every field straight from the database row, bypassing the setters. The loaded
        /// values become the baseline for change tracking and the state stays NotModified.
        /// </summary>
        private void Naplnit()
        {
            DBData db = new DBData();
            Result result;
            // DatOpSub reports failure through result, and result is checked before anything is
            // read from rcMOpsub.
            var rcMOpsub = db.DatOpSub(fPosIdent, out result);
            // Any non-Ok result throws a plain Exception carrying only result.Message.
            if (result.State == EnResultState.Ok)
            {
                // Id -1 means no subject was found. Fields then keep their declarations: fId -1,
                // numbers 0, and strings without an initializer null. A later Porovnat therefore
                // takes over every non-empty service value and marks the object Modified.
                if (rcMOpsub.Id != -1)
                {
                    //Vlasnosti, které jsou přístupné pouze pro čtení
                    fId = rcMOpsub.Id;
                    fOpSubType = rcMOpsub.OpSubType;
                    fCharOS = rcMOpsub.CharOS;
                    fICO = rcMOpsub.ICO;
                    fDoplICO = rcMOpsub.DoplICO;
                    fObchNazev = rcMOpsub.ObchNazev;
                    fObchNazevU = rcMOpsub.ObchNazevU;
                    fIdJe1BSM = rcMOpsub.IdJe1BSM;
                    fIdJe2BSM = rcMOpsub.IdJe2BSM;
                    fRodneCislo = rcMOpsub.RodneCislo;
                    fTitulyPred = rcMOpsub.TitulyPred;
                    fJmeno = rcMOpsub.Jmeno;
                    fJmenoU = rcMOpsub.JmenoU;
                    fPrijmeni = rcMOpsub.Prijmeni;
                    fPrijmeniU = rcMOpsub.PrijmeniU;
                    fTitulyZa = rcMOpsub.TitulyZa;
                    fCisDomovni = rcMOpsub.CisDomovni;
                    fCisOrient = rcMOpsub.CisOrient;
                    fNazevUlice = rcMOpsub.NazevUlice;
                    fCastObce = rcMOpsub.CastObce;
                    fObec = rcMOpsub.Obec;
                    fOkres = rcMOpsub.Okres;
                    fStat = rcMOpsub.Stat;
                    fPSC = rcMOpsub.PSC;
                    fIdZdroj = rcMOpsub.IdZdroj;
                    fStavDat = rcMOpsub.StavDat;
                    fDatumVzniku = rcMOpsub.DatumVzniku;
                    fDatumZaniku = rcMOpsub.DatumZaniku;
                    fPriznKontex = rcMOpsub.PriznKontex;
                    fRizeniIdVzni = rcMOpsub.RizeniIdVzni;
                    fRizeniIdZani = rcMOpsub.RizeniIdZani;
                    fMestskaCast = rcMOpsub.MestskaCast;
                    fCPCE = rcMOpsub.CPCE;
                    fDatumVzniku2 = rcMOpsub.DatumVzniku2;
                    fRizeniIdVzni2 = rcMOpsub.RizeniIdVzni2;
                    fKodAdrm = rcMOpsub.KodAdrm;
                    fIdNadrizenePo = rcMOpsub.IdNadrizenePo;
                }
            }
            else throw new Exception(result.Message);
        }

        /// <summary>
        /// Copies only PosIdent, Id and the settable fields into the save record. Type, IČO, BSM
        /// links, source, state, dates and proceeding ids are not copied, and in data they keep
        /// CMOpSub's own initial values.
        /// </summary>
        private void DatCMOpsub(CMOpSub data)
        {
            data.PosIdent = PosIdent;
            data.Id = Id;
            data.ObchNazev = ObchNazev;
            data.ObchNazevU = ObchNazevU;
            data.RodneCislo = RodneCislo;
            data.TitulyPred = TitulyPred;
            data.TitulyZa = TitulyZa;
            data.Jmeno = Jmeno;
            data.JmenoU = JmenoU;
            data.Prijmeni = Prijmeni;
            data.PrijmeniU = PrijmeniU;
            data.CisDomovni = CisDomovni;
            data.CisOrient = CisOrient;
            data.NazevUlice = NazevUlice;
            data.CastObce = CastObce;
            data.Obec = Obec;
            data.Okres = Okres;
            data.Stat = Stat;
            data.PSC = PSC;
            data.MestskaCast = MestskaCast;
            data.CPCE = CPCE;
        }
        #endregion
        #region Public metody
        /// <summary>
        /// Metoda porovná hodnoty detailu z KN
        /// s hodnotami uloženými v tomto objektu a rozdílné převezme.
        /// </summary>
        /// <param name="osType">Detail z KN</param>
        public void Porovnat(Fenix.Cuzk.WSCzukCtiOS.OSType osType)
        {
            // Obchodní název
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazev) && 
                this.ObchNazev != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazev)
            {
                // Every check in this method reads osType.Items[1]. Items must have at least two
                // entries and the second must be an OSDetailType. Otherwise the first condition
                // throws IndexOutOfRangeException or InvalidCastException, or
                // NullReferenceException when osType, Items or that entry is null, and it does so
                // before any field changes. A null or empty service value never clears a stored
                // one; only non-empty values that differ are taken over.
                this.ObchNazev = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazev;
            }

            // Obchodní název U
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazevU) && 
                this.ObchNazevU != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazevU)
            {
                // nazevU is checked apart from nazev, so a detail carrying only one of them
                // updates only that one.
                this.ObchNazevU = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazevU;
            }

            // Rodné číslo
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).rodneCislo) && 
                this.RodneCislo != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).rodneCislo)
            {
                // Compared as plain text, so the same birth number written with and without a
                // separator counts as different and is taken over as delivered.
                this.RodneCislo = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).rodneCislo;
            }

            // Tituly před Jménem
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).titulPredJmenem) &&
                this.TitulyPred != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).titulPredJmenem)
            {
                // An empty title from the service leaves the stored title as it is, so a title
                // dropped in the cadastre is not removed here. The same holds for titles after the
                // name below.
                this.TitulyPred = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).titulPredJmenem;
            }

            // Tituly za Jménem
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).titulZaJmenem) &&
                this.TitulyZa != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).titulZaJmenem)
            {
                this.TitulyZa = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).titulZaJmenem;
            }

            // Jméno
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).jmeno) && 
                this.Jmeno != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).jmeno)
            {
                this.Jmeno = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).jmeno;
            }

            // JménoU
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).jmenoU) && 
                this.JmenoU != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).jmenoU)
            {
                this.JmenoU = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).jmenoU;
            }

            // Příjmení
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).prijmeni) && 
                this.Prijmeni != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).prijmeni)
            {
                this.Prijmeni = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).prijmeni;
            }

            // Příjmení U
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).prijmeniU) && 
                this.PrijmeniU != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).prijmeniU)
            {
                this.PrijmeniU = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).prijmeniU;
            }

            // Číslo domovní
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).cisloDomovni))
            {
                // The stored int is compared as text. Stored 12 and service "12" match and are
                // skipped, while stored 0 (nothing loaded) and "12" differ. "012" differs as text
                // but parses to 12, which the setter sees as equal to a stored 12, so the state
                // does not change.
                if (this.CisDomovni.ToString() != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).cisloDomovni)
                {
                    int cislo = -1;
                    // Text that is not a plain integer, such as "12a", fails TryParse and leaves
                    // the house number unchanged.
                    if (int.TryParse(((WSCzukCtiOS.OSDetailType)osType.Items[1]).cisloDomovni, out cislo))
                    {
                        // A service value that parses to exactly -1 is not taken over.
                        if (cislo != -1)
                        {
                            this.CisDomovni = cislo;
                        }
                    }
                }
            }

            // Číslo orientační
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).cisloOrientacni) && 
                this.CisOrient != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).cisloOrientacni)
            {
                // Unlike the house number, the orientation number is kept as text, so "5a" and
                // "5A" differ and the delivered form is taken over.
                this.CisOrient = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).cisloOrientacni;
            }

            // Název ulice
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazevUlice) && 
                this.NazevUlice != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazevUlice)
            {
                this.NazevUlice = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).nazevUlice;
            }

            // Část obce
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).castObce) && 
                this.CastObce != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).castObce)
            {
                this.CastObce = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).castObce;
            }

            // Obec
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).obec) && 
                this.Obec != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).obec)
            {
                this.Obec = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).obec;
            }

            // Okres
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).okres) && 
                this.Okres != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).okres)
            {
                this.Okres = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).okres;
            }

            // Stát
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).stat) && 
                this.Stat != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).stat)
            {   
                this.Stat = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).stat;
            }

            // PSC
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).psc))
            {
                // Same text comparison as the house number. Stored 11000 and "11000" are skipped.
                // For "110 00" the text differs, but int.TryParse with its default integer style
                // rejects the inner space, so the stored 11000 is kept. Leading or trailing spaces
                // are accepted, so " 11000" parses to the stored value and marks nothing.
                if (this.PSC.ToString() != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).psc)
                {
                    int psc = -1;
                    if (int.TryParse(((WSCzukCtiOS.OSDetailType)osType.Items[1]).psc, out psc))
                    {
                        // As with the house number, a parsed -1 is ignored.
                        if (psc != -1)
                        {
                            this.PSC = psc;
                        }
                    }
                }
            }

            // Městská část
            if (!string.IsNullOrEmpty(((WSCzukCtiOS.OSDetailType)osType.Items[1]).mestskaCast) && 
                this.MestskaCast != ((WSCzukCtiOS.OSDetailType)osType.Items[1]).mestskaCast)
            {
                this.MestskaCast = ((WSCzukCtiOS.OSDetailType)osType.Items[1]).mestskaCast;
            }
        }

        /// <summary>
        /// Metoda uloží opravené informace subjektu po porovnání s detailem z WS.
        /// </summary>
        public void Opravit()
        {
            // The save record is built on every call, but OpravitOpsub is called only when a
            // change was recorded.
            Fenix.Cuzk.Data.CMOpSub opSub = new Fenix.Cuzk.Data.CMOpSub();
            DatCMOpsub(opSub);            
            DBData db = new DBData();
            // With no recorded change nothing is written. Calling Opravit right after
            // construction, or after a Porovnat that took nothing over, makes no OpravitOpsub
            // call.
            if (fStavTridy == EnClassState.Modified)
            {
                db.OpravitOpsub(opSub);
                // Reset only after OpravitOpsub returns. If it throws, the state stays Modified
                // and the taken-over values stay in the object, so a repeated Opravit tries the
                // same write again.
                fStavTridy = EnClassState.NotModified;
            }
        }
        #endregion
    }
}
