using Syvafen.Fenix.Pohl.Business;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// COM-facing contract for one receivable. Amounts and symbols are decimal marshalled as COM
    /// Currency, so they are limited to four decimal places and the Currency range. A wider value
    /// cannot cross the boundary.
    /// </summary>
    public interface IPohledavka
    {
        /// <summary>
        /// Platnost data
        /// </summary>
        [ComVisible(true)]
        System.DateTime PlatnostKDatu
        {
            get;
        }

        /// <summary>
        /// Identifikator v databazi
        /// </summary>
        [ComVisible(true)]
        int PohledavkaId { get; set; }

        /// <summary>
        /// Evidencni rok
        /// </summary>
        [ComVisible(true)]
        short Rok { get; }

        /// <summary>
        /// Identifikator platce
        /// </summary>
        [ComVisible(true)]
        decimal Ico
        {
            // Both accessors carry the Currency marshalling. Dropping it from either one changes
            // the COM signature that existing clients were built against.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Variabilni symbol
        /// </summary>
        [ComVisible(true)]
        decimal VarSym
        {
            // The variable symbol is an identifier but travels as Currency. Values beyond the
            // Currency range cannot be passed, and any fraction past four places is lost.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Puvodni variabilni symbol
        /// </summary>
        [ComVisible(true)]
        decimal PuvodniVarSym
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Zkratka identifikatoru (N10) pohledavky ze DatTypsPohled
        /// </summary>
        [ComVisible(true)]
        string CisPohl { get; set; }

        /// <summary>
        /// Idenifikator typu pohledavky/poplatku
        /// </summary>
        [ComVisible(true)]
        short TypPohledavkyId { get;  }

        /// <summary>
        /// Doba splatnosti pohledavky uvedena v dnech od data predpisu do data splatnosti
        /// </summary>
        [ComVisible(true)]
        int Doba { get; set; }

        /// <summary>
        /// Zpusob platby pohledavky
        /// </summary>
        [ComVisible(true)]
        int ZpusobPlatby { get; set; }

        /// <summary>
        /// Idenifikator dluznika - neni pouzito, resi se prostrednictvim identifikatoru platce
        /// </summary>
        [ComVisible(true)]
        int DluznikId { get; set; }

        /// <summary>
        /// Datum pridani pohledavky v systemu
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatumPohledavky { get; set; }

        /// <summary>
        /// Pomer penalizaci
        /// </summary>
        [ComVisible(true)]
        short Penale { get; set; }

        /// <summary>
        /// Poznamka k predpisu
        /// </summary>
        [ComVisible(true)]
        string Poznamka { get; set; }

        /// <summary>
        /// Datum konecne splatnosti pohledavky
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatumKonecneSplatnosti { get; set; }

        /// <summary>
        /// Celkova suma pohledavky
        /// </summary>
        [ComVisible(true)]
        decimal CelkemPohl
        {
            // The getter and setter must keep matching Currency marshalling so that reads and
            // writes round-trip the same value.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Identifikator aktualniho stavu pohledavky ze seznamu stavu pohledavek DatTypPoh
        /// </summary>
        [ComVisible(true)]
        decimal StavPohledavky
        {
            // The state identifier is typed decimal and marshalled as Currency like the amounts. A
            // change of type here breaks existing COM callers.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Identifikator typu poplatku ze sekvence Sequence_TP
        /// </summary>
        [ComVisible(true)]
        int IdPoplatek { get; set; }

        /// <summary>
        /// Kod poplatku zcasti pouzivan pro identifikaci pohledavky pri jejim vzniku v aplikaci
        /// </summary>
        [ComVisible(true)]
        decimal Poplatek
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Predpisovana castka pohledavky, merena v korunach.
        /// </summary>
        [ComVisible(true)]
        decimal PlanovanaCastka
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Kod aktualniho typu aktu vydaneho k pohledavce
        /// </summary>
        [ComVisible(true)]
        int PlanSpl { get; set; }

        /// <summary>
        /// Kod aktualniho typu uhrady/prepisu aktu vydaneho k pohledavce
        /// </summary>
        [ComVisible(true)]
        int PlanPrech { get; set; }

        /// <summary>
        /// Specifikacni symbol pohledavky
        /// </summary>
        [ComVisible(true)]
        decimal SpecifickySymbol
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Identifikator organizacni jednotky platce
        /// </summary>
        [ComVisible(true)]
        int OrgClanek { get; set; }

        /// <summary>
        /// Referencni objekt tridy Platce
        /// </summary>
        [ComVisible(true)]
        Business.Platce Platce { get; }

        /// <summary>
        /// Vypoctena aktualni vyse zustatku pohledavky (predepsany - zauctovany mimo zauctovani pro nezaplacene predpisy s datem splatnosti v minulosti)
        /// </summary>
        [ComVisible(true)]
        decimal ZustatekVypocitany
        {
            // Read-only, so callers cannot set the computed balance directly.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get;
        }

        /// <summary>
        /// Pripadny identifikator podrozvahove pohledavky
        /// </summary>
        int PohledavkaIdPodrozvaha { get; }

        /// <summary>
        /// Nactene seznamy predpisu odpovidajici zadanym podminkam
        /// </summary>
        [ComVisible(true)]
        OcplatSez OcplatSez { get; }

        /// <summary>
        /// Nactene seznamy predpisu odpovidajici zadanym podminkam bez ohledu na zadane datum kdy mel platit (byl splatny)
        /// </summary>
        [ComVisible(true)]
        OcplatSez OcplatSezAll { get;  }

        /// <summary>
        /// Nactene seznamy uhrad odpovidajici zadanym podminkam
        /// </summary>
        [ComVisible(true)]
        SplatkaSez SplatkaSez { get; }

        /// <summary>
        /// Nactene seznamy uhrad odpovidajici zadanym podminkam bez ohledu na zadane datum kdy mel platit (byl splatny)
        /// </summary>
        [ComVisible(true)]
        SplatkaSez SplatkaSezAll { get;  }

        /// <summary>
        /// Nact vsechny predpisy s vyplnenym zustatkem ci nezaplacenym obdobim a predpokladanym zustatkem k datu platnosti prepisu
        /// </summary>
        [ComVisible(true)]
        Ocplat[] OcplatSezAllSNenulovymZustatkemBezZustatkuZMinulychLet { get; }

        /// <summary>
        /// Najdi datum splatnosti nejstarsiho neuhrazeneho predpisu daneho dluznika v rocich pohledavek
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatumNejstarsihoNeuhrazenenoPredpisu
        {
            get;
        }

        /// <summary>
        /// Referencni objekt na typ pohledavky
        /// </summary>
        [ComVisible(true)]
        TypPohledavky TypPohledavky { get; set; }

        /// <summary>
        /// Read-only list property exposed to COM.
        /// </summary>
        [ComVisible(true)]
        EvidenceSez EvidenceSez { get; }

        [ComVisible(true)]
        KomunalniOdpadSez KomunalniOdpadSez { get; }

        /// <summary>
        /// Priznak, zda existuje neparovana podrozvaha
        /// </summary>
        [ComVisible(true)]
        bool ExistUnbalancedOffBalance { get; }

        /// <summary>
        /// Priznak, zda je pripravena na naparovani na zaros
        /// </summary>
        [ComVisible(true)]
        bool IsReadyForStatements { get; }

        /// <summary>
        /// Navratova zprava
        /// </summary>
        [ComVisible(true)]
        string ResultMessage { get; }

        /// <summary>
        /// Datum poslednich predepsanych PS (vybrane zprava za vsechny roky)
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatumPoslednihoPredpisuProVS
        {
            get;
        }

        /// <summary>
        /// Typed as the archive list class, the same type as AsPohledavkaArchivniSez below.
        /// </summary>
        [ComVisible(true)]
        AsPohledavkaArchivniSez AsPohledavkaBudouciSez
        {
            get;
        }

        [ComVisible(true)]
        AsPohledavkaArchivniSez AsPohledavkaArchivniSez
        {
            get;
        }

        [ComVisible(true)]
        short RokPoslednihoVystavenehoPredpisu
        {
            get;
        }

        /// <summary>
        /// Read-only total, returned to COM as Currency.
        /// </summary>
        [ComVisible(true)]
        decimal OcplatPredpisSuma
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get;
        }

        /// <summary>
        /// Read-only count returned alongside OcplatPredpisSuma.
        /// </summary>
        [ComVisible(true)]
        int OcplatPredpisCount
        {
            get;
        }

        /// <summary>
        /// Read-only total, returned to COM as Currency.
        /// </summary>
        [ComVisible(true)]
        decimal OcplatZustatekSuma
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get;
        }

        /// <summary>
        /// Read-only count returned alongside OcplatZustatekSuma.
        /// </summary>
        [ComVisible(true)]
        int OcplatZustatekCount
        {
            get;
        }

        /// <summary>
        /// Naplni objekt na zaklade identifikatoru pohledavky; pokud neexistuje, je objekt Clear() a Status je nastaven na EnStatusPohledavky.neExistuje
        /// </summary>
        [ComVisible(true)]
        void NaplnitDleId(int pohledavkaId, System.DateTime kDatu);

        /// <summary>
        /// Naplni objekt na zaklade variabilniho symbolu pohledavky; pokud neexistuje, je objekt Clear() a Status je nastaven na EnStatusPohledavky.neExistuje
        /// </summary>
        [ComVisible(true)]
        void NaplnitDleVs([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]decimal varSym, System.DateTime kDatu);

        /// <summary>
        /// Ulozi podrizene objekty a sebe pokud to je mozne
        /// </summary>
        [ComVisible(true)]
        void Ulozit();

        /// <summary>
        /// Has no ComVisible attribute, unlike its neighbours, so it is visible to COM only if the
        /// interface or assembly default exposes it.
        /// </summary>
        void ComputeBalances();

        /// <summary>
        /// Overi, ze je pripravena na naparovani na zaros; Vrati data resultu z CheckReadyForStatements, ale nevyhazuje vyjimku v pripade nepripravenosti!)
        /// </summary>
        [ComVisible(true)]
        bool CheckReadyForStatements(out string resultMessage);

        /// <summary>
        /// Vytvoreni pohledavky v novem roce na zaklade zdrojove pohledavky
        /// </summary>
        [ComVisible(true)]
        Pohledavka CreateClaimToNextYearFromSourceClaim(Pohledavka pohZdroj, short rokPohledavky, short evidencniRok
                                                            , [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal specifickySymbol);

        /// <summary>
        /// Vytvoreni pohledavky s VS pro ZMINULE LETA pro dotcenou VS urohu
        /// </summary>
        [ComVisible(true)]
        int CreateZustatkyZMinulychLet(Pohledavka pohZdroj, string loginUzivatele
                                        , [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]out decimal castkaZustatku);

        /// <summary>
        /// Provede prepocet Zbytku z minulych let
        /// </summary>
        [ComVisible(true)]
        int ReCreateZustatkyZMinulychLet(string loginUzivatele, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]out decimal castkaZustatku);

        /// <summary>
        /// Vytvoreni predpisu pro danou pohledavku
        /// </summary>
        [ComVisible(true)]
        int CreateOcplat(bool oznacitJakoZaucovane, string loginUzivatele
                            , [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal castkaPlanovana, short rokVytvarenychPredpisu, Pohledavka pohZdroj);

        /// <summary>
        /// Priradi pohledavku a predpisy na archivni rok
        /// </summary>
        [ComVisible(true)]
        void MoveClaimToArchiveYear(short rokPohledavky);

        /// <summary>
        /// Overi existenci pohledavky podle jejiho identifikatoru
        /// </summary>
        [ComVisible(true)]
        void Refresh();

        /// <summary>
        /// Vratim sumu predpisu daneho typu pohledavek; zda zahrnout i vsechny archivni roky
        /// </summary>
        [ComVisible(true)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
        decimal GetSumOcplatByTyp(Ocplat.EnTypOcplat typOcplat, bool zahrnoutArchivniRoky);

        /// <summary>
        /// Has no ComVisible attribute, unlike the other members. Exposure to COM follows the
        /// interface or assembly default.
        /// </summary>
        bool CheckExistById(int idPohledavka);
    }
}
