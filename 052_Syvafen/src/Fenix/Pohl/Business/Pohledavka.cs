/*
 * Models one claim card for a local fee, stored as a row in poh_pohl, together with its charges
 * (Ocplat), its payments (Splatka), and its links to archive-year and future-year cards. A card is
 * loaded by id or by variable symbol for the current year (rok = 0). PlatnostKDatu then decides
 * which charges and payments the lazily built collections read. CheckReadyForStatements pairs
 * payments and waivers against charges across all linked years and writes the computed balances
 * back onto those objects and into ZustatekVypocitany. The year-end operations all build on those
 * balances and run their writes inside DbServer transactions: carrying a card into a new year,
 * creating carry-over balances, generating charges from a calendar or an archive, and moving a
 * card into an archive year.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using Microsoft.VisualBasic;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;

using Constants = Syvafen.Fenix.Pohl.Core.Constants;
namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// Pohledávka na místním poplatku
    /// </summary>
    [ComClass("A35603A7-AEBA-406D-A461-8FDBC732C13D", "FD2310DE-A694-401E-916A-FA6D282D4595", "6C8F9C98-C6FD-4D01-B059-79DE90DAF4FA"),
    ComDefaultInterface(typeof(IPohledavka)),
    DebuggerDisplay("Pohledavka = [{VarSym}] {PohledavkaId}, NejstNeuhrPredpis = {DatumNejstarsihoNeuhrazenenoPredpisu}")]
    public class Pohledavka : BoInstance, IPohledavka
    {
        #region Properties

        #region Private
        /// <summary>
        /// Set only by NaplnitDleVs. When true, SplatkaSez is built from this instance,
        /// SplatkaSezAll skips archive and future cards, and Refresh reloads by variable symbol
        /// instead of by id.
        /// </summary>
        private bool _isCreatedFromVarSym;
        /// <summary>
        /// Lazily loaded charges of this card only, valid at PlatnostKDatu. It is cleared by
        /// RefreshAsociations, and carry-over balances are appended to it directly after they are
        /// saved.
        /// </summary>
        private OcplatSez _ocplatSez;
        /// <summary>
        /// Lazily loaded payments of this card, valid at PlatnostKDatu. It is cleared by
        /// RefreshAsociations and iterated when a move to an archive year rolls back.
        /// </summary>
        private SplatkaSez _splatkaSez;
        /// <summary>
        /// Charges from this card, from every history-linked archive card, and from every card
        /// reached forward through poh_as_pohl_pohl. It is set back to null after carry-over
        /// balances change, so the next read rebuilds it.
        /// </summary>
        private OcplatSez _ocplatSezAll;
        /// <summary>
        /// Charges of this card loaded with DateTime.MaxValue.Date as the validity date.
        /// RefreshAsociations does not reset it.
        /// </summary>
        private OcplatSez _ocplatSezBezOhleduNaPlatnost;
        /// <summary>
        /// Cached union of this card's payments, linked archive and future payments, and payments
        /// with no card link for the same variable symbol. It is the payment list that
        /// CheckReadyForStatements pairs against charges.
        /// </summary>
        private SplatkaSez _splatkaSezAll;
        /// <summary>
        /// Payments of this card loaded with DateTime.MaxValue.Date as the validity date.
        /// RefreshAsociations does not reset it.
        /// </summary>
        private SplatkaSez _splatkaSezBezOhleduNaPlatnost;
        /// <summary>
        /// Cached claim type looked up through Cache by TypPohledavkyId. The setter keeps the id
        /// and this object consistent.
        /// </summary>
        private TypPohledavky _typPohledavky;
        private EvidenceSez _evidenceSez;
        private KomunalniOdpadSez _komunalniOdpadSez;
        /// <summary>
        /// Off-balance card id. Null means it has not been looked up yet, -1 means no linked
        /// off-balance card was found, and any other value is the last id read by
        /// ExistUnbalancedOffBalance.
        /// </summary>
        private int? _idPohledavkaPodrozvaha;
        /// <summary>
        /// Backing field for DluznikId, so that the setter can also drop the cached Platce.
        /// </summary>
        private int _dluznikId;
        /// <summary>
        /// Archive link lists for this card, one filled as history and one as future. Both are
        /// created on first access.
        /// </summary>
        private AsPohledavkaArchivniSez _asPohledavkaArchivniSez, _asPohledavkaBudouciSez;
        /// <summary>
        /// Payer card built on demand from DluznikId.
        /// </summary>
        private Platce _platce;
        /// <summary>
        /// Calendar resolved through Cache from _kalendarId on first access.
        /// </summary>
        private Kalendar _kalendar;
        /// <summary>
        /// Following calendar, resolved only when _kalendarNasledujiciId is positive.
        /// </summary>
        private Kalendar _kalendarNasledujici;
        /// <summary>
        /// Pending payments read once from poh_platba_pok, where stor_pok = 'N', for this card.
        /// </summary>
        private List<SplatkaNaCeste> _splatkaNaCesteSez;
        //file-private
        private int _kalendarId;
        /// <summary>
        /// Both calendar ids come from the joined poh_as_pohl_kalend row while loading. A value of
        /// 0 means no following calendar, so KalendarNasledujici stays null.
        /// </summary>
        private int _kalendarNasledujiciId;
        #endregion

        /// <summary>
        /// Datum, ke kterému je platnost této karty pohledávky
        /// </summary>
        public DateTime PlatnostKDatu { get; private set; }

        /// <summary>
        /// Identiifkátor pohledávky, ID v tabulce poh_pohl
        /// </summary>
        public int PohledavkaId { get; set; }

        /// <summary>
        /// Rok vzniku pohledávky
        /// </summary>
        public Int16 Rok { get; set; }

        /// <summary>
        /// IČO obce (toho : String.Format("{0:#}",  ICOKolektora))
        /// </summary>
        public Decimal Ico { get; set; }

        /// <summary>
        /// Variabilní symbol (SC: primary key - unikátní ve schématu; musí být vždy zadán)
        /// </summary>
        public Decimal VarSym { get; set; }

        /// <summary>
        /// Původní variabilní symbol (pokud došlo ke změně variabilního symbolu) SC: unikátní ve schématu; musí být vždy zadán
        /// </summary>
        public Decimal PuvodniVarSym { get; set; }

        /// <summary>
        /// Číslo pohledávky (na složence)
        /// </summary>
        public String CisPohl { get; set; }

        /// <summary>
        /// Typ pohledávky
        /// </summary>
        public Int16 TypPohledavkyId { get; private set; }

        /// <summary>
        /// Doba
        /// Délka v informacích, používá se pro domovní odpad v dnech a počet sobot na: pes a veřejná prostranství)
        /// </summary>
        public Int32 Doba { get; set; }

        /// <summary>
        /// Způsob platby
        /// </summary>
        /// <remarks>1) jednorázově 2) pololetně 3) čtvrtletně 4) jiný kalendář</remarks>
        public Int32 ZpusobPlatby { get; set; }

        /// <summary>
        /// Identifikátor plátce poplatku (dlužníka)
        /// </summary>
        public int DluznikId
        {
            get
            {
                return _dluznikId;
            }
            // Any assignment, including the same id, discards the cached payer.
            set
            {
                _dluznikId = value;
                //načítá se na vyžádání při ptaní na property Platce
                _platce = null;
            }
        }

        /// <summary>
        /// Datum vzniku pohledávky
        /// </summary>
        public DateTime DatumPohledavky { get; set; }

        /// <summary>
        /// Penalizace
        /// </summary>
        public Int16 Penale { get; set; }

        /// <summary>
        /// Poznámka
        /// </summary>
        public String Poznamka { get; set; }

        /// <summary>
        /// Datum konce splatnosti pohledávky
        /// </summary>
        public DateTime DatumKonecneSplatnosti { get; set; }

        /// <summary>
        /// Suma plateb placených jednorázově
        /// </summary>
        public Decimal CelkemPohl { get; set; }

        /// <summary>
        /// Suma celé sumy pohledávky
        /// </summary>
        public Decimal StavPohledavky { get; set; }

        /// <summary>
        /// Id poplatku
        /// </summary>
        public int IdPoplatek { get; set; }

        /// <summary>
        /// Starý poplatek nemá cenu aktualizovat v poh_pohl, proto je uložen i v poh_as_pohl_popl
        /// </summary>
        public Decimal Poplatek { get; set; }

        /// <summary>
        /// Roční předpis
        /// </summary>
        public Decimal PlanovanaCastka { get; set; }

        /// <summary>
        /// Plánovaný počet splátek
        /// </summary>
        public int PlanSpl { get; set; }

        /// <summary>
        /// Plánovaný procentní přechod <br/>
        /// - používá se pro zastaralé metody započítání plateb na pohledávku.<br/>
        /// - pokud je na platbě tato hodnota zadána, pak je pro tuto pohledávku<br/>
        /// použit v platbách procentní přechod (globální nastavení kolektora slouží pro pohledávky které<br/>
        /// nemají procentní přechod v databázi nastaven
        /// </summary>
        /// <example>
        /// 100% se bude ukládat do databáze jako 10000
        /// </example>
        public int PlanPrech { get; set; }

        /// <summary>
        /// Jedinečný specifický symbol pohledávky 
        /// </summary>
        public decimal SpecifickySymbol { get; set; }

        /// <summary>
        /// Odkaz na organizační článek.
        /// </summary>
        public int OrgClanek { get; set; }
        
        /// <summary>
        /// Karta plátce
        /// </summary>
        public Platce Platce
        {
            // Returns null while DluznikId is 0 or negative. Otherwise it constructs the payer
            // once and reuses it until DluznikId is assigned again or the associations are
            // refreshed.
            get
            {
                if (_platce == null && DluznikId > 0)
                {
                    _platce = new Platce(DluznikId);
                }
                return _platce;
            }
        }

        /// <summary>
        /// vypočítaný skutečný zůstatek
        /// </summary>
        public decimal ZustatekVypocitany { get; private set; }

        /// <summary>
        /// če je to nejstarší předpis za všechny předpisy pro dané VS které nejsou uhrazeny
        /// </summary>
        public DateTime DatumNejstarsihoNeuhrazenenoPredpisu
        {
            // Reads the computed balances of charges across all linked years, so the result
            // reflects the last CheckReadyForStatements run on those objects. With no charges, or
            // no charge whose computed balance is positive, it returns Constants.ConMinDate.
            get
            {
                DateTime vysledek = Constants.ConMinDate;
                if (this.OcplatSezAll.Count > 0)
                {
                    var list = OcplatSezAll.Where(ocplat => ocplat.ZustatekVypocitany > 0).ToList();
                    if (list.Count > 0)
                    {
                        // The ascending sort by due date makes First the earliest due date. For
                        // example, open charges due on 15 March and 30 June give 15 March.
                        list.Sort(delegate(Ocplat ocplat, Ocplat ocplat1) { return ocplat.DatumSplatnosti.CompareTo(ocplat1.DatumSplatnosti); });
                        vysledek = list.First().DatumSplatnosti;
                    }
                }
                return vysledek;
            }
        }

        /// <summary>
        /// Typ pohledávky
        /// </summary>
        /// <remarks>
        /// 1) garážné 2) ostatní nemovitosti 3) hazardní hry 4) veřejné prostranství 
        /// 5) letní stavby 6) psi 7) jiné 8) výherní automaty 9) dobývací prostor 10) odpady 
        /// 11) VHP 12) herní prostor 13) jiné provozovny 14) technická zařízení 15) výkopové práce
        /// </remarks>
        public TypPohledavky TypPohledavky
        {
            get
            {
                if (_typPohledavky == null)
                {
                    // Resolved once from the shared cache by the stored id, and reused until the
                    // associations are refreshed.
                    _typPohledavky = Cache.Instance(DbServer).GetTypPohledavky(TypPohledavkyId);
                }
                return _typPohledavky;
            }
            set
            {
                // Setting null stores -1 as the type id. Setting an object copies its id, so the
                // value written by Ulozit matches the object.
                _typPohledavky = value;
                if (value == null)
                {
                    TypPohledavkyId = -1;
                }
                else
                {
                    TypPohledavkyId = value.TypPohledavkyId;
                }
            }
        }

        /// <summary>
        /// Created on first access with this card as owner. CreateClaimToNextYearFromSourceClaim
        /// iterates the source card's list and adds copies to the new card's list.
        /// </summary>
        public EvidenceSez EvidenceSez
        {
            get
            {
                if (_evidenceSez == null)
                {
                    _evidenceSez = new EvidenceSez(this);
                }
                return _evidenceSez;
            }
        }

        /// <summary>
        /// Created on first access with this card as owner, and used the same way as EvidenceSez
        /// when a card is carried into a new year.
        /// </summary>
        public KomunalniOdpadSez KomunalniOdpadSez
        {
            get
            {
                if (_komunalniOdpadSez == null)
                {
                    _komunalniOdpadSez = new KomunalniOdpadSez(this);
                }
                return _komunalniOdpadSez;
            }
        }
        /// <summary>
        /// Indikátor, zda existuje neuhrazená podrozvahová pohledávka
        /// </summary>
        public bool ExistUnbalancedOffBalance
        {
            // Looks for a linked off-balance card with a nonzero state. It checks this card first
            // and then each history archive card, reading only the first joined row for each. It
            // stops at the first nonzero state, so a card with either a positive or a negative
            // state counts as unsettled. Each call also rewrites _idPohledavkaPodrozvaha, so
            // PohledavkaIdPodrozvaha depends on the last evaluation.
            get
            {
                var vysledek = false;
                // Reset before the search, so a later read of PohledavkaIdPodrozvaha gives -1 when
                // no card in the chain has an off-balance link.
                _idPohledavkaPodrozvaha = -1;
                var seznamIdKProhledani = new List<int> { PohledavkaId };
                // The search order is the current card first, then the archive cards in the order
                // the history list holds them.
                AsPohledavkaArchivniSez.ForEach(x => seznamIdKProhledani.Add(x.PohledavkaIdArchivni));
                foreach (var idKProhledani in seznamIdKProhledani)
                {
                    var sqlSelect = $"Select poh_pohl.stav_pohl, poh_pohl.pohl From poh_as_pohl_podrozvaha Join poh_pohl on poh_as_pohl_podrozvaha.pohl_podrozvaha = poh_pohl.pohl Where pohl_master = {idKProhledani}";
                    IDataReader reader = DbServer.ProvestSqlDotaz(sqlSelect);
                    try
                    {
                        if (reader.Read())
                        {
                            decimal stavPohl;
                            // The id is recorded only when the state value converts. If the state
                            // is zero, the loop continues, and a later card's link can overwrite
                            // the recorded id.
                            if (DbConvert.DBValueToDecimal(reader[0], out stavPohl, -1))
                            {
                                _idPohledavkaPodrozvaha = Int32.Parse(reader[1].ToString());
                            }
                            // Any nonzero state ends the search. For example, a state of -50 on an
                            // archive card's off-balance link returns true and keeps that link's
                            // id.
                            if (!stavPohl.Equals(0))
                            {
                                vysledek = true;
                                break;
                            }
                        }
                    }
                    finally
                    {
                        // Also runs on the break above, so the reader is closed before leaving the
                        // loop.
                        if (reader != null)
                        {
                            reader.Close();
                        }
                    }
                }
                return vysledek;
            }
        }

        /// <summary>
        /// Indikátor, zda je možné provést roční uzávěrku
        /// </summary>
        /// <remarks>Vypočítává se při provádění ročné uzávěrky</remarks>
        public bool IsReadyForStatements { get; private set; }

        /// <summary>
        /// Text o výsledku
        /// </summary>
        /// <remarks>Vypočítává se při provádění ročné uzávěrky</remarks>
        public string ResultMessage { get; private set; }

        /// <summary>
        /// ID pohledávky podrozvaha
        /// </summary>
        public int PohledavkaIdPodrozvaha
        {
            // On first read it evaluates ExistUnbalancedOffBalance only for its side effect of
            // storing the id. The boolean result is not used.
            get
            {
                if (!_idPohledavkaPodrozvaha.HasValue)
                {
                    // Pre-sets -1 so the property has a value even if the lookup finds nothing.
                    _idPohledavkaPodrozvaha = -1;
                    var existujeNeuhrazenaPodrozvaha = ExistUnbalancedOffBalance;
                }
                return _idPohledavkaPodrozvaha.Value;
            }
        }
        
        /// <summary>
        /// Kolekce předpisů platných k datu PlatnostKDatu
        /// </summary>
        public OcplatSez OcplatSez
        {
            // Loads with the current PohledavkaId and PlatnostKDatu at first access. Reading it
            // before the card is loaded therefore uses the default id -1 and DateTime.MinValue.
            get
            {
                if (_ocplatSez == null)
                {
                    _ocplatSez = new OcplatSez(PohledavkaId, PlatnostKDatu);
                }
                return _ocplatSez;
            }
        }
        /// <summary>
        /// Není závislé na přítomnosti PlatnostKDatu
        /// </summary>
        public OcplatSez OcplatSezAll
        {
            // Built once, then cached. The order is: this card's charges, the charges of each
            // history archive card at the same validity date, then the chain of newer cards. For
            // example, if card 10 links to 25 and 25 links to 40, the loop adds the charges of 25
            // and then of 40, and ends when the lookup from 40 returns no id.
            get
            {
                if (_ocplatSezAll == null)
                {
                    _ocplatSezAll = new OcplatSez();
                    // Starts from the current card's collection, so it triggers loading OcplatSez
                    // if that has not happened yet.
                    _ocplatSezAll.AddRange(OcplatSez);
                    foreach (AsPohledavkaArchivni asPohledavkaArchivni in AsPohledavkaArchivniSez)
                    {
                        _ocplatSezAll.AddRange(new OcplatSez(asPohledavkaArchivni.PohledavkaIdArchivni, PlatnostKDatu));
                    }

                    //Najdu budoucí pohledávky
                    var loop = true;
                    var idPohl = PohledavkaId;
                    while (loop)
                    {
                        var sqlSelect = $"Select novy_rok_pohl_id From poh_as_pohl_pohl Where stary_rok_pohl_id = {idPohl}";
                        // Each iteration looks up the successor of the previous id. A result of 0
                        // or below ends the walk.
                        idPohl = DbServer.GetScalar(sqlSelect);
                        if (idPohl > 0)
                        {
                            _ocplatSezAll.AddRange(new OcplatSez(idPohl, PlatnostKDatu));
                        }
                        else
                        {
                            loop = false;
                        }

                    }
                }
                return _ocplatSezAll;
            }
        }

        private OcplatSez OcplatSezBezOhleduNaPlatnost
        {
            get
            {
                // Passes the latest representable date as the validity date. The result is cached
                // and is not cleared with the other collections.
                return _ocplatSezBezOhleduNaPlatnost ??
                       (_ocplatSezBezOhleduNaPlatnost = new OcplatSez(PohledavkaId, DateTime.MaxValue.Date));
            }
        }

        /// <summary>
        /// Kolekce splátek platných k datu PlatnostKDatu
        /// </summary>
        public SplatkaSez SplatkaSez
        {
            get
            {
                if (_splatkaSez == null)
                {
                    // A card loaded by variable symbol builds its payment list from the whole
                    // instance rather than from id and date.
                    if (_isCreatedFromVarSym)
                    {
                        _splatkaSez = new SplatkaSez(this);
                    }
                    else
                    {
                        _splatkaSez = new SplatkaSez(PohledavkaId, PlatnostKDatu);
                    }
                }
                return _splatkaSez;
            }
        }

        private SplatkaSez SplatkaSezBezOhleduNaPlatnost
        {
            get
            {
                // Same pattern as the charge counterpart: loaded with DateTime.MaxValue.Date and
                // cached without reset.
                return _splatkaSezBezOhleduNaPlatnost ??
                       (_splatkaSezBezOhleduNaPlatnost = new SplatkaSez(PohledavkaId, DateTime.MaxValue.Date));
            }
        }

        /// <summary>
        /// Není závislé na přítomnosti PlatnostKdatu
        /// </summary>
        public SplatkaSez SplatkaSezAll
        {
            // Payments from all sources. Archive payments come from AsPohledavkaArchivniSez and
            // future ones from AsPohledavkaBudouciSez, unlike OcplatSezAll, which walks
            // poh_as_pohl_pohl. Payments with no card link are always appended, so this getter can
            // throw PohlException when the variable symbol is ambiguous.
            get
            {
                if (_splatkaSezAll == null)
                {
                    _splatkaSezAll = new SplatkaSez();
                    _splatkaSezAll.AddRange(SplatkaSez);
                    // A card loaded by variable symbol skips archive and future cards and keeps
                    // only its own and the unlinked payments.
                    if (!_isCreatedFromVarSym)
                    {
                        //Zdroj
                        foreach (AsPohledavkaArchivni asPohledavkaArchivni in AsPohledavkaArchivniSez)
                        {
                            _splatkaSezAll.AddRange(new SplatkaSez(asPohledavkaArchivni.PohledavkaIdArchivni, PlatnostKDatu));
                        }
                        //Budoucnost
                        foreach (AsPohledavkaArchivni asPohledavkaArchivni in AsPohledavkaBudouciSez)
                        {
                            _splatkaSezAll.AddRange(new SplatkaSez(asPohledavkaArchivni.PohledavkaIdNovyRok, PlatnostKDatu));
                        }
                    }
                    _splatkaSezAll.AddRange(_getSplatkaSeznamBezVazbynaPoh());
                }
                return _splatkaSezAll;
            }
        }

        /// <summary>
        /// Reads pending payments once. The same column structure is refilled for each row before a
        /// SplatkaNaCeste is built from it.
        /// </summary>
        internal List<SplatkaNaCeste> SplatkaNaCesteSez
        {
            get
            {
                if (_splatkaNaCesteSez == null)
                {
                    _splatkaNaCesteSez = new List<SplatkaNaCeste>();
                    var structure = SplatkaNaCeste.GetStructure();
                    var sql = $"Select {structure.GetSqlColumns()} From poh_platba_pok Where stor_pok = 'N' And pohl = {PohledavkaId}";
                    var reader = DbServer.ProvestSqlDotaz(sql);
                    try
                    {
                        while (reader.Read())
                        {
                            structure.FillDataFromRecord(reader);
                            _splatkaNaCesteSez.Add(new SplatkaNaCeste(structure));
                        }
                    }
                    finally
                    {
                        if (reader != null)
                        {
                            reader.Close();
                        }
                    }
                }
                return _splatkaNaCesteSez;
            }
        }

        /// <summary>
        /// Collects payments stored with pohl = 0 but carrying this card's variable symbol, read at
        /// PlatnostKDatu. If any exist and more than one poh_pohl row shares this variable symbol
        /// and Rok, it throws, because the payments cannot be tied to one card. When none are
        /// found, the count query is skipped and an empty list is returned.
        /// </summary>
        private IEnumerable<Splatka> _getSplatkaSeznamBezVazbynaPoh()
        {
            var structure = Splatka.GetStructure(true);
            var splatkaSeznamBezVazby = new List<Splatka>();
            var sql = $"Select {structure.GetSqlColumns()} from poh_splat where pohl = 0 and var_sym = {VarSym}";

            var reader = DbServer.ProvestSqlDotaz(sql);
            try
            {
                while (reader.Read())
                {
                    structure.FillDataFromRecord(reader);
                    splatkaSeznamBezVazby.Add(new Splatka(structure, PlatnostKDatu));
                }
            }
            finally
            {
                if (reader != null)
                {
                    reader.Close();
                }
            }
            if (splatkaSeznamBezVazby.Count > 0)
            {
                // Example: two cards with the same variable symbol in year 0 plus one unlinked
                // payment give a count of 2, so the exception below is raised.
                sql = $"Select count(*) From poh_pohl Where var_sym = {VarSym} And rok = {Rok}";
                if (DbServer.GetScalar(sql) > 1)
                {
                    throw new PohlException("Pro VS {0} byly nalezeny splátky bez vazby na konkrétní kartu pohledávky. Zároveň však existují duplicitní karty s tímto VS. Tyto platby nelze jednoznačně přiřadit. Proveďte ruční přiřazení platby na kartu pohledávky a proces opakujte.", VarSym);
                }
            }
            return splatkaSeznamBezVazby;
        }

        /// <summary>
        /// Vrací seznam výměrů s nenulovým zůstatkem bez existuje zůstatek z minulých let
        /// </summary>
        public Ocplat[] OcplatSezAllSNenulovymZustatkemBezZustatkuZMinulychLet
        {
            // Used as the source list for carry-over balances. Carry-over charges themselves are
            // excluded, and so are charges whose computed balance is exactly zero, whether it was
            // settled or never owed.
            get
            {
                return OcplatSezAll.Where(item => !item.JeZustatekZMinulychLet && !item.ZustatekVypocitany.Equals(0)).ToArray();
            }
        }

        /// <summary>
        /// Datum posledního nového předpisu pro VS
        /// </summary>
        public DateTime DatumPoslednihoPredpisuProVS
        {
            // Sorts all-year charges ascending by due date and takes the last one that counts
            // toward the balance, which is the latest due date. Returns Constants.ConMinDate when
            // none qualifies.
            get
            {
                DateTime result = Constants.ConMinDate;
                var ocplat = OcplatSezAll.OrderBy(x => x.DatumSplatnosti).LastOrDefault(x => !x.NezahrnovatDoZustatku);
                if (ocplat != null)
                {
                    result = ocplat.DatumSplatnosti;
                }
                return result;
            }
        }

        /// <summary>
        /// Seznam napojených pohledávek historie
        /// </summary>
        public AsPohledavkaArchivniSez AsPohledavkaArchivniSez
        {
            get
            {
                return _asPohledavkaArchivniSez ??
                       (_asPohledavkaArchivniSez = new AsPohledavkaArchivniSez(this, AsPohledavkaArchivniSez.EnTypNaplneni.Historie));
            }
        }

        /// <summary>
        /// Seznam napojených budoucích pohledávek
        /// </summary>
        public AsPohledavkaArchivniSez AsPohledavkaBudouciSez
        {
            get
            {
                return _asPohledavkaBudouciSez ??
                       (_asPohledavkaBudouciSez = new AsPohledavkaArchivniSez(this, AsPohledavkaArchivniSez.EnTypNaplneni.Budoucnost));
            }
        }

        /// <summary>
        /// Vrací rok posledního předpisu v obdobím testu na záporný zůstatek
        /// </summary>
        /// <remarks>
        /// Když je zůstatek v kalendáři, pak kalendář funguje posunem roku v kalendáři. 
        /// Pokud zůstatek není, pak je potřeba číst rok podle poslední pohledávky v DB
        /// </remarks>
        public Int16 RokPoslednihoVystavenehoPredpisu
        {
            // Falls back to DatumPohledavky when no charge qualifies. For example, a latest charge
            // due on 15 November 2023 gives 2023, and no charges with a claim date in 2022 gives
            // 2022.
            get
            {
                DateTime datumPoslednihoPredpisu = DatumPoslednihoPredpisuProVS;
                if (datumPoslednihoPredpisu.Equals(Constants.ConMinDate))
                {
                    datumPoslednihoPredpisu = DatumPohledavky;
                }
                return Convert.ToInt16(datumPoslednihoPredpisu.Year);
            }
        }
        /// <summary>
        /// Celkový počet aktuálních předpisů, všechny předpisy kromě zůstatků
        /// </summary>
        public int OcplatPredpisCount
        {
            // Counts only this card's charges at PlatnostKDatu, filtered by
            // JeZustatekZMinulychLet. The sum property below filters by NezahrnovatDoZustatku
            // instead.
            get
            {
                return OcplatSez.Count(x => !x.JeZustatekZMinulychLet);
            }
        }

        /// <summary>
        /// celkový součet všech aktuálních předpisů
        /// </summary>
        /// <remarks>beru všechny kromě zůstatku</remarks>
        public decimal OcplatPredpisSuma
        {
            // Sums PlatbaOc for this card's charges that count toward the balance. Archive and
            // future cards are not included.
            get
            {
                return OcplatSez.Where(x => !x.NezahrnovatDoZustatku).Sum(x => x.PlatbaOc);
            }
        }

        /// <summary>
        /// Celkový počet zůstatků
        /// </summary>
        public int OcplatZustatekCount
        {
            get
            {
                // Counts only carry-over charges on this card at PlatnostKDatu.
                return OcplatSez.Count(x => x.JeZustatekZMinulychLet);
            }

        }

        /// <summary>
        /// celkový součet všech aktuálních zůstatků
        /// </summary>
        public decimal OcplatZustatekSuma
        {
            get
            {
                // Sums the PlatbaOc of this card's carry-over charges. Positive and negative
                // carry-overs offset each other here.
                return OcplatSez.Where(x => x.JeZustatekZMinulychLet).Sum(x => x.PlatbaOc);
            }
        }

        internal Kalendar Kalendar
        {
            get
            {
                // Looked up once through the shared cache with _kalendarId, even when that id is
                // 0. The result is whatever the cache returns for it.
                return _kalendar ?? (_kalendar = Cache.Instance(DbServer).GetKalendar(_kalendarId));
            }
        }

        internal Kalendar KalendarNasledujici
        {
            get
            {
                // Stays null when no following calendar id is stored.
                // CreateClaimToNextYearFromSourceClaim uses that null to write 0 ids and a zero
                // instalment count.
                if (_kalendarNasledujici == null && _kalendarNasledujiciId > 0)
                {
                    _kalendarNasledujici = Cache.Instance(DbServer).GetKalendar(_kalendarNasledujiciId);
                }
                return _kalendarNasledujici;
            }
        }

        #endregion

        /// <summary>
        /// Describes every poh_pohl column with the default values of a fresh instance. Readers
        /// pass true, because their SELECT joins poh_as_pohl_kalend and _naplnit reads both
        /// calendar ids. Ulozit and InsertWithId pass false, because their statements target
        /// poh_pohl only.
        /// </summary>
        internal static ColumnValueList GetStructure(bool returnWithKalendarColumns)
        {
            var defaultVal = new Pohledavka();
            var returnStructure = new ColumnValueList
            {
                new ColumnValue("poh_pohl.pohl"        ,(defaultVal.PohledavkaId)),
                new ColumnValue("poh_pohl.rok"         ,(defaultVal.Rok)),
                new ColumnValue("poh_pohl.ico"         ,(defaultVal.Ico)),
                new ColumnValue("poh_pohl.var_sym"     ,(defaultVal.VarSym)),
                new ColumnValue("poh_pohl.puv_vs"      ,(defaultVal.PuvodniVarSym)),
                new ColumnValue("poh_pohl.cis_pohl"    ,(defaultVal.CisPohl)),
                new ColumnValue("poh_pohl.typ_pohl"    ,(defaultVal.TypPohledavkyId)),
                new ColumnValue("poh_pohl.doba"        ,(defaultVal.Doba)),
                new ColumnValue("poh_pohl.zp_platby"   ,(defaultVal.ZpusobPlatby)),
                new ColumnValue("poh_pohl.dluznik"     ,(defaultVal.DluznikId)),
                new ColumnValue("poh_pohl.dat_pohl"    ,(defaultVal.DatumPohledavky)),
                new ColumnValue("poh_pohl.penal"       ,(defaultVal.Penale)),
                new ColumnValue("poh_pohl.poznamka"    ,(defaultVal.Poznamka)),
                new ColumnValue("poh_pohl.dat_konspl"  ,(defaultVal.DatumKonecneSplatnosti)),
                new ColumnValue("poh_pohl.celkem_pohl" ,(defaultVal.CelkemPohl)),
                new ColumnValue("poh_pohl.stav_pohl"   ,(defaultVal.StavPohledavky)),
                new ColumnValue("poh_pohl.id_popl"     ,(defaultVal.IdPoplatek)),
                new ColumnValue("poh_pohl.poplatek"    ,(defaultVal.Poplatek)),
                new ColumnValue("poh_pohl.plan_cast"   ,(defaultVal.PlanovanaCastka)),
                new ColumnValue("poh_pohl.plan_spl"    ,(defaultVal.PlanSpl)),
                new ColumnValue("poh_pohl.plan_prech"  ,(defaultVal.PlanPrech)),
                new ColumnValue("poh_pohl.spec_sym"    ,(defaultVal.SpecifickySymbol)),
                new ColumnValue("poh_pohl.org_clanek"  ,(defaultVal.OrgClanek))
            };
            // The two calendar columns come from the joined link table, so they exist only in
            // structures used for reading.
            if (returnWithKalendarColumns)
            {
                returnStructure.Add(new ColumnValue("poh_as_pohl_kalend.id_kalend", (defaultVal._kalendarId)));
                returnStructure.Add(new ColumnValue("poh_as_pohl_kalend.id_kalend_nasl", (defaultVal._kalendarNasledujiciId)));
            }
            return returnStructure;
        }

        /// <summary>
        /// Mirrors _naplnit column by column. The calendar ids are written only when the structure
        /// contains them, so the method works with both shapes that GetStructure returns.
        /// </summary>
        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue("poh_pohl.pohl", PohledavkaId);
            col.SetValue("poh_pohl.rok", Rok);
            col.SetValue("poh_pohl.ico", Ico);
            col.SetValue("poh_pohl.var_sym", VarSym);
            col.SetValue("poh_pohl.puv_vs", PuvodniVarSym);
            col.SetValue("poh_pohl.cis_pohl", CisPohl);
            col.SetValue("poh_pohl.typ_pohl", TypPohledavkyId);
            col.SetValue("poh_pohl.doba", Doba);
            col.SetValue("poh_pohl.zp_platby", ZpusobPlatby);
            col.SetValue("poh_pohl.dluznik", DluznikId);
            col.SetValue("poh_pohl.dat_pohl", DatumPohledavky);
            col.SetValue("poh_pohl.penal", Penale);
            col.SetValue("poh_pohl.poznamka", Poznamka);
            col.SetValue("poh_pohl.dat_konspl", DatumKonecneSplatnosti);
            col.SetValue("poh_pohl.celkem_pohl", CelkemPohl);
            col.SetValue("poh_pohl.stav_pohl", StavPohledavky);
            col.SetValue("poh_pohl.id_popl", IdPoplatek);
            col.SetValue("poh_pohl.poplatek", Poplatek);
            col.SetValue("poh_pohl.plan_cast", PlanovanaCastka);
            col.SetValue("poh_pohl.plan_spl", PlanSpl);
            col.SetValue("poh_pohl.plan_prech", PlanPrech);
            col.SetValue("poh_pohl.spec_sym", SpecifickySymbol);
            col.SetValue("poh_pohl.org_clanek", OrgClanek);
            if (col.ContainColumn("poh_as_pohl_kalend.id_kalend"))
            {
                col.SetValue("poh_as_pohl_kalend.id_kalend", _kalendarId);
                col.SetValue("poh_as_pohl_kalend.id_kalend_nasl", _kalendarNasledujiciId);
            }
        }

        /// <summary>
        /// Expects a structure from GetStructure(true), because it also reads both calendar
        /// columns. The DluznikId assignment goes through the property setter and so drops any
        /// cached payer.
        /// </summary>
        private void _naplnit(ColumnValueList row)
        {
            PohledavkaId = row.GetValue<int>("poh_pohl.pohl");
            Rok = row.GetValue<Int16>("poh_pohl.rok");
            Ico = row.GetValue<decimal>("poh_pohl.ico");
            VarSym = row.GetValue<decimal>("poh_pohl.var_sym");
            PuvodniVarSym = row.GetValue<decimal>("poh_pohl.puv_vs");
            CisPohl = row.GetValue<string>("poh_pohl.cis_pohl");
            TypPohledavkyId = row.GetValue<Int16>("poh_pohl.typ_pohl");
            Doba = row.GetValue<int>("poh_pohl.doba");
            ZpusobPlatby = row.GetValue<int>("poh_pohl.zp_platby");
            DluznikId= row.GetValue<int>("poh_pohl.dluznik");
            DatumPohledavky = row.GetValue<DateTime>("poh_pohl.dat_pohl");
            Penale = row.GetValue<Int16>("poh_pohl.penal");
            Poznamka = row.GetValue<string>("poh_pohl.poznamka");
            DatumKonecneSplatnosti = row.GetValue<DateTime>("poh_pohl.dat_konspl");
            CelkemPohl = row.GetValue<Decimal>("poh_pohl.celkem_pohl");
            StavPohledavky = row.GetValue<decimal>("poh_pohl.stav_pohl");
            IdPoplatek = row.GetValue<Int32>("poh_pohl.id_popl");
            Poplatek = row.GetValue<decimal>("poh_pohl.poplatek");
            PlanovanaCastka = row.GetValue<Decimal>("poh_pohl.plan_cast");
            PlanSpl = row.GetValue<Int32>("poh_pohl.plan_spl");
            PlanPrech = row.GetValue<int>("poh_pohl.plan_prech");
            SpecifickySymbol = row.GetValue<decimal>("poh_pohl.spec_sym");
            OrgClanek = row.GetValue<Int32>("poh_pohl.org_clanek");
            _kalendarId = row.GetValue<Int32>("poh_as_pohl_kalend.id_kalend");
            _kalendarNasledujiciId = row.GetValue<Int32>("poh_as_pohl_kalend.id_kalend_nasl");
        }

        /// <summary>
        /// Načítá kartu pohledávky
        /// </summary>
        /// <param name="pohledavkaId">ID pohledávky</param>
        /// <param name="kDatu">K datu</param>
        public void NaplnitDleId(int pohledavkaId, DateTime kDatu)
        {
            if (pohledavkaId.Equals(0))
            {
                throw new PohlException("pohledavkaID nesmí být nula");
            }
            // The date is stored before the query, so it stays changed even if the card cannot be
            // read.
            PlatnostKDatu = kDatu.Date;
            var structure = GetStructure(true);
            var sql = $"Select {structure.GetSqlColumns()} From poh_pohl " +
                      $"Left Outer Join poh_as_pohl_kalend on poh_pohl.pohl = poh_as_pohl_kalend.pohl Where poh_pohl.pohl = {pohledavkaId} Order By poh_as_pohl_kalend.id_poh_kalend Desc";
            var reader = DbServer.ProvestSqlDotaz(sql);
            try
            {
                // No row means no card with that id. The reader is still closed by the finally
                // block.
                if (!reader.Read())
                {
                    throw new PohlException("Nepodařilo se načíst kartu pohledávky pro pohl = {0}", pohledavkaId);
                }
                structure.FillDataFromRecord(reader);
                _naplnit(structure);
            }
            finally
            {
                if (reader != null)
                {
                    reader.Close();
                }
                
            }
        }

        /// <summary>
        /// Načítá kartu pohledávky z aktuálního roku podle VS
        /// </summary>
        /// <param name="varSym">Variabilní symbol</param>
        /// <param name="kDatu">K datu kterého chci načíst zůstatek</param>
        public void NaplnitDleVs(decimal varSym, DateTime kDatu)
{
    // Zero is rejected before any state changes. The flag below stays set even when the lookup
    // then fails.
    if (varSym.Equals(0))
    {
        throw new PohlException(string.Format("varSym nesmí být nula"));
    }
    _isCreatedFromVarSym = true;
    // Only the date part is kept, matching NaplnitDleId.
    PlatnostKDatu = kDatu.Date;
    var structure = GetStructure(true);
    // Rows with rok = 0 form the current year. When several current-year cards share the variable
    // symbol, the first row of the descending calendar-link order is taken.
    var sql = $"Select {structure.GetSqlColumns()} From poh_pohl " +
              $"Left Outer Join poh_as_pohl_kalend on poh_pohl.pohl = poh_as_pohl_kalend.pohl Where rok = 0 And var_sym = {varSym} Order By poh_as_pohl_kalend.id_poh_kalend Desc";

    var reader = DbServer.ProvestSqlDotaz(sql);
    try
    {
        if (!reader.Read())
        {
            throw new PohlException("Pro var_sym = {0} nebyla pro aktuální rok nalezena žádná pohledávka.", varSym);
        }
        structure.FillDataFromRecord(reader);
        _naplnit(structure);
    }
    finally
    {
        if (reader != null)
        {
            reader.Close();
        }
    }
}        
/// <summary>
        /// Uloží záznam pohledávky pokud PohledavkaID == -1 udělá insert jinak update
        /// </summary>
        public void Ulozit()
        {
            var structure = GetStructure(false);
            _fillStructureWithData(structure);

            if (PohledavkaId == -1)
            {
                // The id is taken before the insert but assigned to the property only after the
                // statement succeeds. A failed insert therefore leaves the card at -1.
                var id = DbServer.GetNextId("poh_pohl", "pohl");
                structure.SetValue("poh_pohl.pohl", id);
                var sql = $"Insert Into poh_pohl ({structure.GetSqlColumns()}) values ({structure.GetSqlValues()})";

                DbServer.ProvestSqlPrikaz(sql);
                PohledavkaId = id;
            }
            else
            {
                // The UPDATE writes all columns from the in-memory values, so unsaved edits made
                // anywhere on the card are persisted together.
                var sql = $"Update poh_pohl Set {structure.GetSqlUpdatePart()} Where pohl = {PohledavkaId}";
                DbServer.ProvestSqlPrikaz(sql);
            }
        }

        /// <summary>
        /// Vloží kartu pohledávky včetně nastavení ID (Nutné při napojování karet pohledávky na sebe)
        /// </summary>
        /// <param name="id">pohledavkaId</param>
        public void InsertWithId(int id)
        {
            var structure = GetStructure(false);
            PohledavkaId = id;
            _fillStructureWithData(structure);

            var sql = $"Insert Into poh_pohl ({structure.GetSqlColumns()}) values ({structure.GetSqlValues()})";
            try
            {
                DbServer.ProvestSqlPrikaz(sql);
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Klonování třídy
        /// </summary>
        /// <remarks>vytvoří se nová (nevazaná k db) kopie instance</remarks>
        internal Pohledavka CloneAsNew()
        {
            // MemberwiseClone copies every field, including the calendar ids, the cached calendar
            // objects, and the variable-symbol flag.
            var newInstance = (Pohledavka) MemberwiseClone();
            // Id -1 makes the next Ulozit insert a new row instead of updating the source row.
            newInstance.PohledavkaId = -1;
            // Drops the cached collections copied from the source, so the clone loads its own
            // charges and payments by its own id when first read.
            newInstance.RefreshAsociations();
            return newInstance;
        }
        
        /// <summary>
        /// Metoda vyhodnotí jestli je možné provést vyúčtování pohledávky a nastaví skutečný zůstatek pohledávky pro předpisy a splátky
        /// </summary>
        public void ComputeBalances()
        {
            // The message is discarded. Callers wanting it use CheckReadyForStatements directly.
            string dummy;
            CheckReadyForStatements(out dummy);
        }

        /// <summary>
        /// Metoda vyhodnotí jestli je možné provést roční uzávěrku a nastaví skutečný zůstatek pohledávky pro předpisy a splátky
        /// </summary>
        public bool CheckReadyForStatements(out string resultMessage)
        {
            try
            {
                resultMessage = string.Empty;
                StringBuilder sb = new StringBuilder();
                int ocplatIndex = 0;

                // Set before the work starts. On success it is returned unchanged.
                IsReadyForStatements = true;
                foreach (Ocplat ocplat in OcplatSezAll)
                {
                    // Every run restarts from the stored balances, so calling this repeatedly
                    // gives the same result instead of compounding offsets.
                    ocplat.ZustatekVypocitany = ocplat.Zustatek;
                }
                // The configuration chooses the waiver order: newest due date first when the
                // option is on, oldest first otherwise.
                List<Ocplat> ocplatSez = (Cache.Instance(DbServer).Configuration(Ico).UmorovatNesparavanaUpusteniOdNejnovejsichPredpisu)
                                            ? OcplatSezAll.OrderByDescending(item => item.DatumSplatnosti).ToList()
                                            : OcplatSezAll.OrderBy(item => item.DatumSplatnosti).ToList();
                //
                //  vypořádám se s úpustemi
                //
                foreach (var ocplatUpust in ocplatSez.Where(item => !item.NezahrnovatDoZustatku && item.JeUpusteni && item.ZustatekVypocitany != 0))
                {
                    Ocplat ocplatZustatek;
                    // ocplatIndex is shared by all waivers and only advances in this phase. Each
                    // charge is therefore reached at most once across every waiver, and a waiver
                    // stops when it is used up or the list ends.
                    while ((ocplatUpust.ZustatekVypocitany != 0) && (ocplatIndex < ocplatSez.Count))
                    {
                        // The helper skips excluded charges, other waivers, and zero balances, and
                        // moves the index onto the charge it returns.
                        ocplatZustatek = _getNextOcplatNenulovyForStatements(ocplatSez, ref ocplatIndex);
        
                        // Advancing right after each fetch means the next fetch starts past the
                        // charge just used, whether or not that charge still has a balance.
                        ocplatIndex++;
                        if (ocplatZustatek != null)
                        {
                            // Moves the smaller of the waiver's absolute balance and the charge's
                            // balance. Example: waiver -300 against charge 200 gives presouvanaCastka -200,
                            // waiver becomes -100 and the charge 0; waiver -100 against charge 200
                            // gives presouvanaCastka -100, waiver 0 and charge 100.
                            decimal presouvanaCastka = (Math.Abs(ocplatUpust.ZustatekVypocitany)).CompareTo(ocplatZustatek.ZustatekVypocitany) > 0 ? -ocplatZustatek.ZustatekVypocitany : ocplatUpust.ZustatekVypocitany;
                            ocplatUpust.ZustatekVypocitany -= presouvanaCastka;
                            ocplatZustatek.ZustatekVypocitany += presouvanaCastka;
                        }
                    }
        
                }
        
                //
                //klasická roční uzávěrka - spárování
                
                ocplatSez = OcplatSezAll.OrderBy(item => item.DatumSplatnosti).ToList();
                // Payment pairing always restarts from the oldest due date, whatever order the
                // waiver phase used.
                ocplatIndex = 0;
                // Payments from every source are taken in ascending payment date, so the earliest
                // payment settles the earliest open charge.
                foreach (var splatka in SplatkaSezAll.OrderBy(item=>item.DatSpl))
                {
                    // Each payment restarts from its stored balance before it is paired.
                    splatka.ZustatekVypocitany = splatka.Zustatek;
        
                    Ocplat ocplatZustatek;
                    // Ends when the payment is used up or no charges are left. A leftover balance
                    // on the payment is treated as an overpayment further down.
                    while (splatka.ZustatekVypocitany != 0 && ocplatIndex < ocplatSez.Count)
                    {
                        ocplatZustatek = _getNextOcplatNenulovyForStatements(ocplatSez, ref ocplatIndex);
                        ocplatIndex++;
                        if (ocplatZustatek != null)
                        {
                            // Equal amounts clear both at once. The index has already advanced, so
                            // the next payment starts at the following charge.
                            if (splatka.ZustatekVypocitany == ocplatZustatek.ZustatekVypocitany)
                            {
                                splatka.ZustatekVypocitany = 0;
                                ocplatZustatek.ZustatekVypocitany = 0;
                            }
                            else
                            {
                                // Moves the smaller of the two balances. Example: payment 500
                                // against charge 300 moves 300, leaving payment 200 and charge 0.
                                // Payment 200 against charge 300 moves 200, leaving payment 0 and
                                // charge 100.
                                decimal presouvanaCastka = (splatka.ZustatekVypocitany).CompareTo(ocplatZustatek.ZustatekVypocitany) > 0 ? ocplatZustatek.ZustatekVypocitany : splatka.ZustatekVypocitany;
        
                                splatka.ZustatekVypocitany -= presouvanaCastka;
                                ocplatZustatek.ZustatekVypocitany -= presouvanaCastka;
        
                                if (ocplatZustatek.ZustatekVypocitany != 0)
                                {
                                    // Steps back so the next payment resumes on this partly paid
                                    // charge instead of skipping it.
                                    ocplatIndex--;
                                }
                            }
        
                            // Records the latest payment date that touched the charge. It only
                            // ever moves later.
                            if (ocplatZustatek.DatumPosledniSplatky.CompareTo(splatka.DatSpl) < 0)
                            {
                                ocplatZustatek.DatumPosledniSplatky = splatka.DatSpl;
                            }
                        }
                    }

        
                }
                //
                // umoření samotnými předpisy a předpisy vs pohl.tmp1
                //
                ComputeBalancesBetweenOcplat();
                //
                // Dopočítám zůstatek pohledávky
                //
                ZustatekVypocitany = 0;
                // Sums the charges that still carry a balance. Example: charges left at 100 and 50
                // give 150 before overpayments are subtracted.
                foreach (Ocplat ocplatSkutecnost in ocplatSez.Where(ocplat => !ocplat.NezahrnovatDoZustatku && !ocplat.ZustatekVypocitany.Equals(0)))
                {
                    ZustatekVypocitany += ocplatSkutecnost.ZustatekVypocitany;
                }
                //
                // Odečtu přeplatky, z ktrých nelze odečíst proto, že
                // předpisy, proti kterým se dají spárovat jsou všechny uhrazeny
                //
                foreach (Splatka splatka in SplatkaSezAll.Where(splatka => !splatka.ZustatekVypocitany.Equals(0)))
                {
                    // Leftover payment balances reduce the total. Continuing the example, a
                    // payment with 30 left gives 150 - 30 = 120.
                    ZustatekVypocitany -= splatka.ZustatekVypocitany;
                }

                ResultMessage += sb.ToString();
                //
                // Pokud je nešedá zpráva, přidám k ní počátek „Pro pohledávku VS {0} je možné provést roční uzávěrku s tímto omezením“ v případě, že je uzávěrka ještě možná, jinak „Pro pohledávku VS {0} nelze provést roční uzávěrku“
                //
                if (!string.IsNullOrWhiteSpace(resultMessage))
                {
                    // The heading wording depends on the readiness flag and puts the variable
                    // symbol in front of the collected text. It is applied only when the message
                    // is not blank.
                    ResultMessage = string.Format(IsReadyForStatements ? "Pro pohledávku VS {0} je možné provést roční uzávěrku s tímto omezením:\n{1}" : "Pro pohledávku VS {0} nelze provést roční uzávěrku:\n{1}",
                        VarSym, ResultMessage);
                }
                // The out parameter mirrors the property, so both hold the same text after return.
                resultMessage = ResultMessage;
                return IsReadyForStatements;
            }
            catch (Exception ex)
            {
                // Callers reading ResultMessage after a failure see the full exception text, and
                // readiness reads false.
                ResultMessage = ex.ToString();
                IsReadyForStatements = false;
                throw;
            }
        }

        /// <summary>
        /// Offsets each charge with a negative computed balance, oldest first, against the earliest
        /// charge that still has a positive balance, until the credit is used up or no positive
        /// charge remains. Example: credit -150 against positives 100 then 80 leaves the first at 0
        /// and the credit at -50, and the repeat leaves the second at 30 and the credit at 0.
        /// </summary>
        private void ComputeBalancesBetweenOcplat()
        {
            try
            {
                // The list is fixed at the start. Entries already cleared by an earlier step are
                // skipped by the sign check below.
                List<Ocplat> listPredpisuCoCelkovouSumuMajiZaporna = OcplatSezAll.Where(x => x.ZustatekVypocitany < 0 && !x.NezahrnovatDoZustatku).OrderBy(x => x.DatumSplatnosti).ToList();
                for (int i = 0; i < listPredpisuCoCelkovouSumuMajiZaporna.Count(); i++)
                {
                    var ocplatZaporny = listPredpisuCoCelkovouSumuMajiZaporna[i];
                    if (ocplatZaporny.ZustatekVypocitany.CompareTo(0) < 0)
                    {
                        Ocplat ocplatKladny = null;
                        try
                        {
                            // First throws InvalidOperationException when no positive charge is
                            // left. The catch turns that into null, which ends the whole loop.
                            ocplatKladny = OcplatSezAll.OrderBy(x => x.DatumSplatnosti).First(x => x.ZustatekVypocitany > 0 && !x.NezahrnovatDoZustatku);
                        }
                        catch (InvalidOperationException)
                        { }
                        if (ocplatKladny == null)
                        {
                            break;
                        }
                        // Moves the smaller of the credit's absolute value and the positive
                        // balance, so neither side crosses zero.
                        var rozdil = (-ocplatZaporny.ZustatekVypocitany).CompareTo(ocplatKladny.ZustatekVypocitany) > 0 ? ocplatKladny.ZustatekVypocitany : -ocplatZaporny.ZustatekVypocitany;
                        ocplatZaporny.ZustatekVypocitany += rozdil;
                        ocplatKladny.ZustatekVypocitany -= rozdil;

                        if (!ocplatZaporny.ZustatekVypocitany.Equals(0))
                        {
                            // Repeats the same credit while it is still negative, now against the
                            // next positive charge.
                            i--;
                        }
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Scans from firstIndex for the first charge that counts toward the balance, is not a
        /// waiver, and has a nonzero computed balance. firstIndex is left on the charge found. If
        /// none is found, it is left on the last index scanned, or unchanged when it was already
        /// past the end. Example: [excluded, zero, 200] from 0 returns the third item with
        /// firstIndex 2.
        /// </summary>
        private Ocplat _getNextOcplatNenulovyForStatements(IList<Ocplat> ocplatSez, ref int firstIndex)
        {
            
            Ocplat result = null;
            for (int i = firstIndex; i < ocplatSez.Count; i++)
            {
                firstIndex = i;
                if (!ocplatSez[i].NezahrnovatDoZustatku && !ocplatSez[i].JeUpusteni)
                {
                    if (!ocplatSez[i].ZustatekVypocitany.Equals(0))
                    {
                        result = ocplatSez[i];
                        break;
                    }
                }
   
            }
            return result;
        }

        /// <summary>
        /// Vytvoří z archivní pohledávky novou kartu pohledávky pro zadaný rok
        /// </summary>
        /// <param name="pohZdroj">zdrojová (archivní) pohledávka</param>
        /// <param name="rokPohledavky">rok nové pohledávky</param>
        /// <param name="evidencniRok">evidenční rok, od kterého se přesouvají splátky a předpisy</param>
        /// <param name="specifickySymbol">specifický symbol nové pohledávky</param>
        public Pohledavka CreateClaimToNextYearFromSourceClaim(Pohledavka pohZdroj, Int16 rokPohledavky, Int16 evidencniRok, decimal specifickySymbol)
        {
            // Only archive cards (Rok other than 0) may serve as source.
            if (pohZdroj.Rok == 0)
            {
                throw new PohlException("Novou pohledávku rok lze vytvořit pouze pro pohledávky v archivu. Pro VS {0} nelze pohledávku vytvořit", pohZdroj.VarSym);
            }
            // At most one card per municipality id, year and variable symbol. An existing one
            // stops creation before any write.
            var sqlCount = $"Select Count(pohl) From poh_pohl Where ico = {pohZdroj.Ico} And rok = {rokPohledavky} And var_sym = {pohZdroj.VarSym}";
            if (DbServer.GetScalar(sqlCount) > 0)
            {
                throw new PohlException("V roce {0} již existuje pohledávka pro VS {1}. Pohledávku nelze vytvořit.", rokPohledavky, pohZdroj.VarSym);
            }
            string sql;
            IDataReader reader;
            // Picks the null-replacement SQL function by database type: NVL for the two listed
            // type values, IsNull for every other.
            var funkceNull = DbServer.DatTypDatabaze() == (CDbServer.enTypDatabaze)4 || DbServer.DatTypDatabaze() == (CDbServer.enTypDatabaze)1 ? "NVL" : "IsNull";
            string dummy;
            // The source's computed balance must be current, because it is written back into
            // StavPohledavky when rows are moved.
            if (!pohZdroj.IsReadyForStatements)
            {
                pohZdroj.CheckReadyForStatements(out dummy);
            }
            // The clone starts with every data field of the source, and the values that must
            // differ are overwritten below.
            var novaPohledavka = pohZdroj.CloneAsNew();
            if (!specifickySymbol.Equals(0))
            {
                novaPohledavka.SpecifickySymbol = specifickySymbol;
            }
            novaPohledavka.PohledavkaId = -1;
            // Constants.ConMaxDate as validity date lets the new card's collections include every
            // dated charge and payment.
            novaPohledavka.PlatnostKDatu = Constants.ConMaxDate;
            novaPohledavka.Rok = rokPohledavky;
            novaPohledavka.IdPoplatek = 0;
            novaPohledavka.PlanPrech = -1;
            var idPoplatkuNasledujiciho = 0;
            var poplatekNovy = pohZdroj.Poplatek;
            if (!pohZdroj.IdPoplatek.Equals(0))
            {
                // Reads the newest fee link of the source. Column 0 is the successor fee and
                // column 1 its amount. Column 2 is the fee whose predecessor is that successor, or
                // 0 through the null function.
                sql = string.Format("Select a.id_popl_nasl, p1.poplatek, {1}(p.id_popl,0), {1}(p.rok,0), {1}(p.poplatek,0) From poh_as_pohl_popl a Left Join poh_popl p On a.id_popl_nasl = p.id_popl_puv Join poh_popl p1 On a.id_popl_nasl = p1.id_popl Where a.pohl = {0} Order by a.id_pohl_popl DESC", pohZdroj.PohledavkaId, funkceNull);
                reader = DbServer.ProvestSqlDotaz(sql);
                try
                {
                    if (reader.Read())
                    {
                        novaPohledavka.IdPoplatek = Int32.Parse(reader[0].ToString());
                        // poplatekNovy starts as the source fee and is passed as the third
                        // argument of the conversion.
                        DbConvert.DBValueToDecimal(reader[1], out poplatekNovy, poplatekNovy);
                        idPoplatkuNasledujiciho = Int32.Parse(reader[2].ToString());
                        // The first reader is closed before the second query opens. The finally
                        // block closes it again afterwards.
                        reader.Close();
                        // Looks up the fee that follows the new fee id, and uses its amount as
                        // PlanovanaCastka only when it is positive.
                        sql = $"Select poplatek From poh_popl Where id_popl_puv = {novaPohledavka.IdPoplatek}";
                        var readerPoplatek = DbServer.ProvestSqlDotaz(sql);
                        try
                        {
                            if (readerPoplatek.Read())
                            {
                                decimal planovanaCastka = 0;
                                DbConvert.DBValueToDecimal(readerPoplatek[0], out planovanaCastka, planovanaCastka);
                                if (planovanaCastka > 0)
                                {
                                    novaPohledavka.PlanovanaCastka = planovanaCastka;
                                }
                            }
                        }
                        finally
                        {
                            if (readerPoplatek != null)
                            {
                                readerPoplatek.Close();
                            }
                        }
                    }
                }
                finally
                {
                    if (reader != null)
                    {
                        reader.Close();
                    }
                }
            }
            novaPohledavka.Poplatek = poplatekNovy;
            // Takes the new fee as the total when the configuration uses the annual fee list for
            // this claim type and the source has a final due date set. Otherwise it copies the
            // source total.
            novaPohledavka.CelkemPohl = !Cache.Instance(DbServer).Configuration(pohZdroj.Ico).NepouzivatCiselnikRocnichPoplatkuGet(pohZdroj.TypPohledavkyId) && !pohZdroj.DatumKonecneSplatnosti.Equals(DateTime.MinValue)
                                            ? poplatekNovy
                                            : pohZdroj.CelkemPohl;
            // The instalment count comes from the source's following calendar, because that
            // calendar becomes the new card's calendar, or 0 when there is none.
            novaPohledavka.PlanSpl = pohZdroj.KalendarNasledujici != null ? pohZdroj.KalendarNasledujici.PocetSplatek : 0;
            try
            {
                // Everything up to the commit, including the charge and payment moves, is undone
                // together if any step throws.
                DbServer.TransakceStart();
                // PohledavkaId is -1 here, so this inserts and assigns the new id used by every
                // following statement.
                novaPohledavka.Ulozit();
                // This old-to-new link row is what OcplatSezAll follows when it walks forward from
                // the source card.
                sql = string.Format("Insert Into poh_as_pohl_pohl (id_as_pohl_pohl, stary_rok_pohl_id, stary_rok, novy_rok_pohl_id) Values ({0}, {1}, {2}, {3})",
                    DbServer.GetNextId("poh_as_pohl_pohl", "id_as_pohl_pohl"), pohZdroj.PohledavkaId, pohZdroj.Rok, novaPohledavka.PohledavkaId);
                DbServer.ProvestSqlPrikaz(sql);

                // The address id is reserved before it is known whether the source has an address
                // row.
                var idAdresy = DbServer.GetNextId("poh_as_pohl_adresa", "id_as_pohl_adresa");
                var adresaNalezena = false;
                // Only the first address row of the source is copied. The note has its single
                // quotes doubled for the SQL literal.
                sql = $"Select adresa_platce_id, zastupce_id, adresa_zastupce_id, adresa_nemovitosti_id, poznamka From poh_as_pohl_adresa Where pohledavka_id = {pohZdroj.PohledavkaId}";
                reader = DbServer.ProvestSqlDotaz(sql);
                try
                {
                    if (reader.Read())
                    {
                        sql = string.Format("Insert Into poh_as_pohl_adresa (id_as_pohl_adresa, pohledavka_id, adresa_platce_id, zastupce_id, adresa_zastupce_id, adresa_nemovitosti_id, poznamka) Values({0}, {1}, {2}, {3}, {4}, {5}, '{6}')",
                            idAdresy, novaPohledavka.PohledavkaId,
                            Int32.Parse(reader[0].ToString()), Int32.Parse(reader[1].ToString()),
                            Int32.Parse(reader[2].ToString()), Int32.Parse(reader[3].ToString()),
                            reader[4].ToString().Replace("'", "''"));
                        adresaNalezena = true;
                    }
                }
                finally
                {
                    if (reader != null)
                    {
                        reader.Close();
                    }
                }
                // The address insert runs only when the source has an address row.
                if (adresaNalezena)
                {
                    DbServer.ProvestSqlPrikaz(sql);
                }

                // The successor fee link is written only when the lookup found a following fee id.
                if (!idPoplatkuNasledujiciho.Equals(0))
                {
                    sql = string.Format("Insert Into poh_as_pohl_popl (id_pohl_popl, pohl, id_popl_nasl) Values ({0}, {1}, {2})",
                        DbServer.GetNextId("poh_as_pohl_popl", "id_pohl_popl"), novaPohledavka.PohledavkaId, idPoplatkuNasledujiciho);
                    DbServer.ProvestSqlPrikaz(sql);
                }

                // Shifts the calendars one step. Example: a source whose following calendar is K2,
                // with K2 followed by K3, gives the new card id_kalend K2 and id_kalend_nasl K3.
                // Missing levels are written as 0.
                var kalendarId = pohZdroj.KalendarNasledujici == null ? 0 : pohZdroj.KalendarNasledujici.KalendarId;
                var kalendarNasledujiciId = pohZdroj.KalendarNasledujici == null || pohZdroj.KalendarNasledujici.KalendarNasledujici == null
                                                ? 0
                                                : pohZdroj.KalendarNasledujici.KalendarNasledujici.KalendarId;
                sql = string.Format("Insert Into poh_as_pohl_kalend (id_poh_kalend, pohl, id_kalend, id_kalend_nasl) Values({0}, {1}, {2}, {3})",
                    DbServer.GetNextId("poh_as_pohl_kalend", "id_poh_kalend"), novaPohledavka.PohledavkaId, kalendarId, kalendarNasledujiciId);
                DbServer.ProvestSqlPrikaz(sql);

                // Copies each evidence record of the source under the new card id and adds it to
                // the new card's list.
                foreach (Evidence evidence in pohZdroj.EvidenceSez)
                {
                    var novaEvidence = evidence.CloneAsNew();
                    novaEvidence.PohledavkaId = novaPohledavka.PohledavkaId;
                    novaEvidence.Ulozit();
                    novaPohledavka.EvidenceSez.Add(novaEvidence);
                }
                foreach (KomunalniOdpad komunalniOdpad in pohZdroj.KomunalniOdpadSez)
                {
                    var novyKomunalniOdpad = komunalniOdpad.CloneAsNew();
                    novyKomunalniOdpad.PohledavkaId = novaPohledavka.PohledavkaId;
                    novyKomunalniOdpad.Ulozit();
                    novaPohledavka.KomunalniOdpadSez.Add(novyKomunalniOdpad);
                }

                // With a nonzero evidencniRok, the cut-off is 31 December of the previous year.
                // For example, 2024 moves current-year payments and all charges dated from 1
                // January 2024 onward from the source to the new card.
                if (!evidencniRok.Equals(0))
                {
                    sql = string.Format("Update poh_splat Set pohl = {0} Where pohl = {1} And rok = 0 And dat_spl > {2}",
                        novaPohledavka.PohledavkaId, pohZdroj.PohledavkaId, DbConvert.DateTimeToSql(new DateTime(evidencniRok - 1, 12, 31)));
                    DbServer.ProvestSqlPrikaz(sql);
                    sql = string.Format("Update poh_ocplat Set pohl = {0} Where pohl = {1} And dat_spl > {2}",
                        novaPohledavka.PohledavkaId, pohZdroj.PohledavkaId, DbConvert.DateTimeToSql(new DateTime(evidencniRok - 1, 12, 31)));
                    DbServer.ProvestSqlPrikaz(sql);
                    // Writes the source's computed balance, taken before the move, as its stored
                    // state when the two differ.
                    if (!pohZdroj.StavPohledavky.Equals(pohZdroj.ZustatekVypocitany))
                    {
                        pohZdroj.StavPohledavky = pohZdroj.ZustatekVypocitany;
                        pohZdroj.Ulozit();
                    }
                }

                // The clone's charge and payment lists are first read here, after the moves, so
                // its balance includes the moved rows.
                novaPohledavka.CheckReadyForStatements(out dummy);
                if (!novaPohledavka.StavPohledavky.Equals(novaPohledavka.ZustatekVypocitany))
                {
                    novaPohledavka.StavPohledavky = novaPohledavka.ZustatekVypocitany;
                    novaPohledavka.Ulozit();
                }
                DbServer.TransakceCommit();
            }
            catch (Exception)
            {
                DbServer.TransakceRollback();
                throw;
            }
            return novaPohledavka;
        }

        /// <summary>
        /// Vytvoří na této pohledávce zůstatky z minulých let podle zdrojové pohledávky
        /// </summary>
        /// <returns>počet vytvořených zůstatků</returns>
        public int CreateZustatkyZMinulychLet(Pohledavka pohZdroj, string loginUzivatele, out decimal castkaZustatku)
        {
            if (!pohZdroj.VarSym.Equals(VarSym))
            {
                throw new PohlException("Pohledávku VS {0} (id = {1}) nelze použít pro vytvoření zůstatků pro VS {2}.", pohZdroj.VarSym, PohledavkaId, VarSym);
            }
            // Only this card's OcplatSez is checked. ReCreateZustatkyZMinulychLet removes existing
            // carry-overs from it before calling here.
            if (OcplatSez.FirstOrDefault(x => x.JeZustatekZMinulychLet) != null)
            {
                throw new PohlException("Pro VS {0} (id = {1}) nelze vytvořit zůstatky, protože již byly vytvořeny", VarSym, PohledavkaId);
            }
            // The source's computed balances must be current, because every amount below is taken
            // from them.
            if (!pohZdroj.IsReadyForStatements)
            {
                string dummyZdroj;
                pohZdroj.CheckReadyForStatements(out dummyZdroj);
            }
            var zustatky = new List<Ocplat>();
            // A zero source balance skips the transaction, so castkaZustatku and the return value
            // are both 0.
            if (!pohZdroj.ZustatekVypocitany.Equals(0))
            {
                DbServer.TransakceStart();
                try
                {
                    foreach (var ocplat in pohZdroj.OcplatSezAllSNenulovymZustatkemBezZustatkuZMinulychLet)
                    {
                        // Each carry-over copies the open amount, due date and text of its source
                        // charge and is marked as generated by year-end closing.
                        var zustatekPredpisu = new Ocplat
                        {
                            PohledavkaId = PohledavkaId,
                            TypOcplat = ' ',
                            PlatbaOc = ocplat.ZustatekVypocitany,
                            Vydano = 2,
                            Vymahat = " ",
                            DatumSplatnosti = ocplat.DatumSplatnosti,
                            Penale = 0,
                            PosuvSplatnosti = 0,
                            PocPenal = 0,
                            RokUc = 0,
                            ObdobiUc = 0,
                            CID = 0,
                            DatumZauctovani = DateTime.MinValue,
                            JVystup = 0,
                            KVystup = 0,
                            JScast = 0,
                            KScast = 0,
                            DatumVydani = DateTime.MinValue,
                            DatNpm = DateTime.MinValue,
                            Text = ocplat.Text,
                            DatumVytvoreni = DateTime.Now,
                            LoginUzivatele = loginUzivatele,
                            Stav = EnOcplatStav.VygenerovanoUzaverkou
                        };
                        zustatky.Add(zustatekPredpisu);
                    }
                    // The difference covers balance parts not held by a charge, such as leftover
                    // payments. Example: source balance 80 made of an open charge of 100 and a
                    // payment with 20 left gives a difference of -20.
                    var rozdil = pohZdroj.ZustatekVypocitany - zustatky.Sum(ocplat => ocplat.PlatbaOc);
                    if (!rozdil.Equals(0))
                    {
                        var zustatekRozdilu = new Ocplat
                        {
                            PohledavkaId = PohledavkaId,
                            TypOcplat = ' ',
                            PlatbaOc = rozdil,
                            Vydano = 2,
                            Vymahat = " ",
                            Penale = 0,
                            PosuvSplatnosti = 0,
                            PocPenal = 0,
                            RokUc = 0,
                            ObdobiUc = 0,
                            CID = 0,
                            DatumZauctovani = DateTime.MinValue,
                            JVystup = 0,
                            KVystup = 0,
                            JScast = 0,
                            KScast = 0,
                            DatumVydani = DateTime.MinValue,
                            DatNpm = DateTime.MinValue,
                            Text = rozdil < 0 ? "Přeplatek" : "Nedoplatek",
                            DatumVytvoreni = DateTime.Now,
                            LoginUzivatele = loginUzivatele,
                            Stav = EnOcplatStav.VygenerovanoUzaverkou
                        };
                        // A negative difference is labelled Přeplatek and a positive one
                        // Nedoplatek. It is dated at the earliest payment that still has a
                        // balance, or at 31 December of the source year when there is none.
                        var splatka = pohZdroj.SplatkaSezAll.Where(x => x.ZustatekVypocitany != 0).OrderBy(x => x.DatSpl).FirstOrDefault();
                        if (splatka != null)
                        {
                            zustatekRozdilu.DatumSplatnosti = splatka.DatSpl;
                        }
                        else
                        {
                            zustatekRozdilu.DatumSplatnosti = new DateTime(pohZdroj.Rok, 12, 31);
                        }
                        zustatky.Add(zustatekRozdilu);
                    }
                    // Every carry-over is saved before being added to the in-memory list.
                    zustatky.ForEach(ocplat => ocplat.Ulozit());
                    OcplatSez.AddRange(zustatky);
                    // Forces the all-years list to rebuild, so the recomputation below includes
                    // the new carry-overs.
                    _ocplatSezAll = null;
                    string dummy;
                    CheckReadyForStatements(out dummy);
                    // The stored state is updated only when it differs from the freshly computed
                    // balance.
                    if (!StavPohledavky.Equals(ZustatekVypocitany))
                    {
                        StavPohledavky = ZustatekVypocitany;
                        Ulozit();
                    }
                    DbServer.TransakceCommit();
                }
                catch (Exception)
                {
                    DbServer.TransakceRollback();
                    throw;
                }
            }
            // Summed from the created charges, so it is 0 when nothing was created.
            castkaZustatku = zustatky.Sum(ocplat => ocplat.PlatbaOc);
            return zustatky.Count;
        }

        /// <summary>
        /// Smaže zůstatky z minulých let a vytvoří je znovu podle pohledávky předchozího roku
        /// </summary>
        /// <returns>počet vytvořených zůstatků</returns>
        public int ReCreateZustatkyZMinulychLet(string loginUzivatele, out decimal castkaZustatku)
        {
            var pocet = 0;
            castkaZustatku = 0;
            DbServer.TransakceStart();
            try
            {
                // The deletion works on a snapshot taken by ToList, and the in-memory list is
                // trimmed separately afterwards.
                OcplatSez.Where(x => x.JeZustatekZMinulychLet).ToList().ForEach(ocplat => ocplat.Smazat());
                OcplatSez.RemoveAll(x => x.JeZustatekZMinulychLet);
                // For a current-year card, the source year is the claim type's RokBezny minus one,
                // otherwise Rok minus one. Example: Rok 0 with RokBezny 2024 looks in 2023.
                int rokZdroje = (Rok.Equals(0) ? TypPohledavky.RokBezny : Rok) - 1;
                var structure = GetStructure(true);
                var nalezeno = false;
                var sql = $"Select {structure.GetSqlColumns()} From poh_pohl " +
                          $"Left Outer Join poh_as_pohl_kalend on poh_pohl.pohl = poh_as_pohl_kalend.pohl Where rok = {rokZdroje} and var_sym = {VarSym} Order By poh_as_pohl_kalend.id_poh_kalend Desc";
                var reader = DbServer.ProvestSqlDotaz(sql);
                try
                {
                    if (reader.Read())
                    {
                        nalezeno = true;
                        structure.FillDataFromRecord(reader);
                    }
                }
                finally
                {
                    if (reader != null)
                    {
                        reader.Close();
                    }
                }
                if (nalezeno)
                {
                    // The source card is built directly from the read row and is valid at 31
                    // December of its own year.
                    var pohZdroj = new Pohledavka(structure, new DateTime(rokZdroje, 12, 31));
                    pocet = CreateZustatkyZMinulychLet(pohZdroj, loginUzivatele, out castkaZustatku);
                }
                DbServer.TransakceCommit();
                return pocet;
            }
            catch (Exception)
            {
                DbServer.TransakceRollback();
                throw;
            }
            finally
            {
                _ocplatSezAll = null;
            }
        }

        /// <summary>
        /// Vytvoří předpisy pohledávky podle kalendáře nebo podle předpisů archivní pohledávky
        /// </summary>
        /// <returns>počet vytvořených předpisů</returns>
        public int CreateOcplat(bool oznacitJakoZaucovane, string loginUzivatele, decimal castkaPlanovana, Int16 rokVytvarenychPredpisu, Pohledavka pohZdroj)
        {
            if (!Cache.Instance(DbServer).Configuration(Ico).NepouzivatCiselnikRocnichPoplatkuGet(TypPohledavkyId))
            {
                return CreateOcplatFromKalendar(oznacitJakoZaucovane, loginUzivatele, castkaPlanovana, rokVytvarenychPredpisu);
            }
            return CreateOcplatFromArchiveOcplat(oznacitJakoZaucovane, loginUzivatele, rokVytvarenychPredpisu, pohZdroj);
        }

        /// <summary>
        /// Needs a history link whose new-year id is this card, and it reads that link even when
        /// pohZdroj is supplied. Each plain, non-carry-over source charge is copied into
        /// rokVytvarenychPredpisu with its amount and month kept. The sum is added to
        /// StavPohledavky. This method neither opens a transaction nor saves the card itself.
        /// </summary>
        private int CreateOcplatFromArchiveOcplat(bool oznacitJakoZaucovane, string loginUzivatele, Int16 rokVytvarenychPredpisu, Pohledavka pohZdroj)
        {
            var pocet = 0;
            decimal suma = 0;
            var idArchivni = AsPohledavkaArchivniSez.FirstOrDefault(x => x.PohledavkaIdNovyRok == PohledavkaId).PohledavkaIdArchivni;
            if (pohZdroj == null)
            {
                // Without a supplied source, the archive card is loaded at 31 December of the
                // claim type's RokBezny.
                pohZdroj = new Pohledavka(idArchivni, new DateTime(TypPohledavky.RokBezny, 12, 31));
            }
            // A nonzero UctoPredp on the claim type makes each new charge also go to accounting
            // after it is saved.
            var uctovatPredpisy = TypPohledavky.UctoPredp != 0;
            foreach (var ocplatZdroj in pohZdroj.OcplatSez.Where(x => x.TypOcplat.Equals(' ') && !x.JeZustatekZMinulychLet))
            {
                // Keeps the day inside the target month. Example: a charge due on 29 February
                // copied into 2025 falls on 28 February.
                var den = Math.Min(ocplatZdroj.DatumSplatnosti.Day, DateTime.DaysInMonth(rokVytvarenychPredpisu, ocplatZdroj.DatumSplatnosti.Month));
                var ocplat = _createNewOcplat(ocplatZdroj.PlatbaOc, new DateTime(rokVytvarenychPredpisu, ocplatZdroj.DatumSplatnosti.Month, den), loginUzivatele);
                if (oznacitJakoZaucovane)
                {
                    _oznacitOcplatJakoZauctovane(ocplat);
                }
                ocplat.Ulozit();
                if (uctovatPredpisy)
                {
                    ocplat.InsertForAcounting();
                }
                OcplatSez.Add(ocplat);
                pocet++;
                suma += ocplat.PlatbaOc;
            }
            StavPohledavky += suma;
            // The total is recomputed from this card's charges that count toward the balance, so
            // it includes older charges as well as the new ones.
            CelkemPohl = OcplatSez.Where(x => !x.NezahrnovatDoZustatku).Sum(x => x.PlatbaOc);
            return pocet;
        }

        /// <summary>
        /// Splits castkaPlanovana evenly over the calendar dates and adds any remainder to the last
        /// instalment. Example: 1000 over 3 dates gives 333, 333 and 334, while 1200 over 4 gives
        /// 300 each. It does nothing and returns 0 when the calendar has no instalments or the
        /// amount is 0. The writes run in a transaction, but StavPohledavky is only changed in
        /// memory.
        /// </summary>
        private int CreateOcplatFromKalendar(bool oznacitJakoZaucovane, string loginUzivatele, decimal castkaPlanovana, Int16 rokVytvarenychPredpisu)
        {
            var pocet = 0;
            if (Kalendar.PocetSplatek.Equals(0) || castkaPlanovana.Equals(0))
            {
                return pocet;
            }
            // The truncated quotient times the count, plus the remainder below, gives back the
            // planned amount, including decimals. For example, 1000.50 over 3 gives 333 with 1.50
            // left over.
            var splatka = Math.Truncate(castkaPlanovana / Kalendar.PocetSplatek);
            var zbytek = castkaPlanovana % Kalendar.PocetSplatek;
            var uctovatPredpisy = TypPohledavky.UctoPredp != 0;
            try
            {
                DbServer.TransakceStart();
                if (zbytek.Equals(0))
                {
                    foreach (var datumSplatky in Kalendar.DatumSplatky)
                    {
                        // A date outside the target year is rejected only from 1 February of the
                        // following year onward. Dates up to 31 January of the next year are
                        // accepted.
                        if (!datumSplatky.Year.Equals(rokVytvarenychPredpisu) && datumSplatky.CompareTo(new DateTime(rokVytvarenychPredpisu + 1, 2, 1)) >= 0)
                        {
                            throw new PohlException(string.Format("U VS {0} je v kalendáři poplatků zadána splátka s datumem {1}. Nejvyšší přípustný datum je 31. ledna {2}. Nelze vytvořit předpisy pohledávek. Zkontrolujte u tohoto VS vazbu na platební kalendář a akci opakujte.",
                                VarSym, datumSplatky.ToShortDateString(), rokVytvarenychPredpisu + 1));
                        }
                        var ocplat = _createNewOcplat(splatka, datumSplatky, loginUzivatele);
                        if (oznacitJakoZaucovane)
                        {
                            _oznacitOcplatJakoZauctovane(ocplat);
                        }
                        ocplat.Ulozit();
                        if (uctovatPredpisy)
                        {
                            ocplat.InsertForAcounting();
                        }
                        OcplatSez.Add(ocplat);
                        pocet++;
                    }
                }
                else
                {
                    for (int i = 0; i < Kalendar.DatumSplatky.Count - 1; i++)
                    {
                        var ocplat = _createNewOcplat(splatka, Kalendar.DatumSplatky[i], loginUzivatele);
                        if (oznacitJakoZaucovane)
                        {
                            _oznacitOcplatJakoZauctovane(ocplat);
                        }
                        if (uctovatPredpisy)
                        {
                            ocplat.InsertForAcounting();
                        }
                        ocplat.Ulozit();
                        OcplatSez.Add(ocplat);
                        pocet++;
                    }
                    // The last calendar date carries the base instalment plus the remainder.
                    var ocplatPosledni = _createNewOcplat(splatka + zbytek, Kalendar.DatumSplatky.Last(), loginUzivatele);
                    if (oznacitJakoZaucovane)
                    {
                        _oznacitOcplatJakoZauctovane(ocplatPosledni);
                    }
                    if (uctovatPredpisy)
                    {
                        ocplatPosledni.InsertForAcounting();
                    }
                    ocplatPosledni.Ulozit();
                    OcplatSez.Add(ocplatPosledni);
                    pocet++;
                }
                // The card itself is not saved here, so callers must call Ulozit to persist the
                // new state.
                StavPohledavky += castkaPlanovana;
                DbServer.TransakceCommit();
            }
            catch (Exception)
            {
                DbServer.TransakceRollback();
                throw;
            }
            return pocet;
        }

        /// <summary>
        /// Builds an unsaved plain charge (type ' ') for this card, not yet issued or accounted,
        /// marked as generated by year-end closing. The callers save it.
        /// </summary>
        private Ocplat _createNewOcplat(decimal splatka, DateTime datumSplatky, string loginUzivatele)
        {
            return new Ocplat
            {
                PohledavkaId = PohledavkaId,
                TypOcplat = ' ',
                PlatbaOc = splatka,
                Vydano = 0,
                Vymahat = " ",
                DatumSplatnosti = datumSplatky,
                Penale = 0,
                PosuvSplatnosti = 0,
                PocPenal = 0,
                RokUc = 0,
                ObdobiUc = 0,
                CID = 0,
                DatumZauctovani = DateTime.MinValue,
                JVystup = 0,
                KVystup = 0,
                JScast = 0,
                KScast = 0,
                DatumVydani = DateTime.MinValue,
                DatNpm = DateTime.MinValue,
                Text = string.Empty,
                DatumVytvoreni = DateTime.Now,
                LoginUzivatele = loginUzivatele,
                Stav = EnOcplatStav.VygenerovanoUzaverkou
            };
        }

        private void _oznacitOcplatJakoZauctovane(Ocplat ocplat)
        {
            // Marks the charge as accounted now, with year and period both 0.
            ocplat.CID = 1;
            ocplat.DatumZauctovani = DateTime.Now;
            ocplat.RokUc = 0;
            ocplat.ObdobiUc = 0;
        }

        /// <summary>
        /// přesune pohledávku do archivního roku
        /// </summary>
        /// <param name="rokPohledavky">rok pohledávky na který se má nová pohledávka repasovat</param>
        public void MoveClaimToArchiveYear(Int16 rokPohledavky)
        {
            if (Rok != 0)
            {
                throw new PohlException($"Funkce převodu pohledávky do archivu může být spuštěna pouze pro kartu v běžném roce. Karta VS {VarSym} (id = {PohledavkaId}) je v roce {Rok}");
            }
            if (rokPohledavky.Equals(0))
            {
                throw new PohlException("Nový rok pohledávky musí být různý od běžného.");
            }
            foreach (AsPohledavkaArchivni archivni in AsPohledavkaArchivniSez)
            {
                // Each history link's StaryRok is compared with the target year, so the same year
                // cannot be used twice for one card.
                var novyRok = archivni.StaryRok;
                if (novyRok.Equals(rokPohledavky))
                {
                    throw new PohlException($"Pro VS {VarSym} (id = {PohledavkaId}) již existuje karta v roce {rokPohledavky}."); 
                }
            }

            DbServer.TransakceStart();

            var puvodniRok = Rok;
            try
            {
                // Only payments still in year 0 are re-dated. Payments already assigned to a year
                // keep it.
                foreach (Splatka splatka in SplatkaSez.Where(x => x.Rok == 0))
                {
                    splatka.Rok = rokPohledavky;
                    splatka.Ulozit();
                }
                // The card's year is saved after its payments, inside the same transaction.
                Rok = rokPohledavky;
                Ulozit();
                DbServer.TransakceCommit();
            }
            catch (Exception)
            {
                DbServer.TransakceRollback();
                Rok = puvodniRok;
                foreach (Splatka splatka in SplatkaSez)
                {
                    splatka.Naplnit(splatka.SplatkaId);
                }
                throw;
            }
        }

        /// <summary>
        /// Refrešuje kartu pohledávky i napojené objekty kolekcí
        /// </summary>
        public void Refresh()
        {
            // Caches are dropped before reloading, so collections read afterwards use the reloaded
            // id and date. A card loaded by variable symbol is reloaded by variable symbol and may
            // resolve to a different row.
            RefreshAsociations();
            if (_isCreatedFromVarSym)
            {
                NaplnitDleVs(VarSym, PlatnostKDatu);
            }
            else
            {
                NaplnitDleId(PohledavkaId, PlatnostKDatu);
            }
        }

        /// <summary>
        /// Drops the listed cached collections and lookups so they reload on next access. It also
        /// marks the computed balance as not evaluated, with readiness false and the balance -1.
        /// Loaded column values are left as they are.
        /// </summary>
        private void RefreshAsociations()
        {
            _ocplatSez = null;
            _splatkaSez = null;
            _ocplatSezAll = null;
            _splatkaSezAll = null;
            _typPohledavky = null;
            _evidenceSez = null;
            _komunalniOdpadSez = null;
            _idPohledavkaPodrozvaha = null;
            _platce = null;
            _asPohledavkaArchivniSez = null;
            IsReadyForStatements = false;
            ZustatekVypocitany = -1;
        }

        /// <summary>
        /// Vrací součet výměrů pro daný typ výměru
        /// </summary>
        /// <remarks>Metoda není závislá na PlatnostKDatu (OcplatSezAll)</remarks>
        public decimal GetSumOcplatByTyp(Ocplat.EnTypOcplat typOcplat, bool zahrnoutArchivniRoky)
        {
            // Compares the stored type with the enum's numeric value and leaves out carry-overs.
            // The flag switches between all linked years and this card at PlatnostKDatu.
            return (zahrnoutArchivniRoky ? OcplatSezAll : OcplatSez).Where(x => !x.JeZustatekZMinulychLet && x.TypOcplat == (ushort)typOcplat).Sum(x => x.PlatbaOc);
        }

        /// <summary>
        /// Kontrola podle id jestli už poh tam je
        /// </summary>
        /// <returns>Bool kde True znamená že záznam už tam existuje</returns>
        public bool CheckExistById(int idPohledavka)
        {
            // Returns true as soon as one row with that id exists. The reader is closed in every
            // case.
            string sql = $"Select pohl From poh_pohl Where pohl = {idPohledavka}";
            IDataReader reader = DbServer.ProvestSqlDotaz(sql);
            try
            {
                return reader.Read();
            }
            finally
            {
                reader.Close();
            }
        }
        /// <summary>
        /// Vytvoření nové instance požívaná pro vytváření instance v repo
        /// </summary>
        public Pohledavka()
        {
            // -1 marks a card that has no database row yet, which is what makes Ulozit insert.
            PohledavkaId = -1;
            // DateTime.MinValue stays as the validity date until a load method or constructor sets
            // one.
            PlatnostKDatu = DateTime.MinValue;
            IsReadyForStatements = false;
            ResultMessage = String.Empty;
        }

        internal Pohledavka(int pohledavkaId, DateTime kDatu) : this()
        {
            // Loads at once, so construction throws for id 0 or for a card that does not exist.
            NaplnitDleId(pohledavkaId, kDatu);
        }

        internal Pohledavka(ColumnValueList row, DateTime kDatu) : this()
        {
            // Unlike the load methods, this keeps kDatu as given, including any time part.
            PlatnostKDatu = kDatu;
            _naplnit(row);
        }
    }
}
