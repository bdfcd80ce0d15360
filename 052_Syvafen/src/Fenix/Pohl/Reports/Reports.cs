/*
 * Builds plain-text report parts (body, header and a filter description) from Pohledavka objects.
 * ParovaniPredpisu and ParovaniSplatek report on a single Pohledavka, showing how its Ocplat and
 * Splatka entries are paired through AsSplatkaOcplatSez. The three public listing methods differ
 * only in the EnZahrnoutPredpisy mode and unit arguments they pass to
 * PredpisyASplatkyPoSplatnostiNeboPreplatky. That method builds the header and filter text, then
 * calls PredpisyPoSplatnostiOneItem once per comma-separated type id. The helper queries the ids,
 * loads each Pohledavka, filters its entries and writes padded rows, raising OnProgress along the
 * way. DoCancel sets a shared flag that both loops check.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using Microsoft.VisualBasic;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Reports
{
    /// <summary>
    /// Exposed to COM through IReports, with IProcessEvent as the event source interface;
    /// ClassInterfaceType.None means COM clients see only those interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof (ComInterfaces.IProcessEvent))]
    [ComDefaultInterface(typeof (ComInterfaces.IReports))]
    [ComClass("3112BC20-7D23-404E-BA1C-5415A70801CB", "D3001078-A2F6-4033-8821-B60EAAE74BE4",
        "2FF3E820-297B-4155-A38A-B7AF9D108B25")]
    public class Reports : BoInstance, ComInterfaces.IReports
    {
        #region Pohledavka

        private const short Poh152SirkaSloupce1 = 12;
        private const short Poh152SirkaSloupce2 = 60;
        private const short Poh152SirkaSloupce3 = 5;
        private const short Poh152SirkaSloupce4 = 11;
        private const short Poh152SirkaSloupce5 = 12;
        private const short Poh152SirkaSloupce6 = 10;
        private const short Poh152SirkaSloupce7 = 12;
        private const short Poh152SirkaSloupce8 = 8;
        /// <summary>
        /// Set by DoCancel and reset at the start of each listing run. It is checked after each
        /// Pohledavka in PredpisyPoSplatnostiOneItem and after each type section in
        /// PredpisyASplatkyPoSplatnostiNeboPreplatky.
        /// </summary>
        private bool _doCancel;
        /// <summary>
        /// Prefix of the heading line that PredpisyPoSplatnostiOneItem writes for a specific type
        /// id.
        /// </summary>
        private const string CnstTypPohledavky = "Typ pohledávky: ";

        #endregion

        #region Enums

        /// <summary>
        /// Selects whether pocetJednotekPoSplatnosti is added to dates as days, months or years
        /// before comparing them with kDatu.
        /// </summary>
        public enum EnTypJednotky
        {
            Dny = 0,
            Mesice = 1,
            Roky = 2,
        }

        /// <summary>
        /// Selects which Ocplat entries are listed (and, for Preplatky only, also Splatka entries);
        /// it also changes the header columns and the filter text.
        /// </summary>
        private enum EnZahrnoutPredpisy
        {
            PlneUhrazenePoSplatnosti = 0,
            PlneICastecneHrazenePoSplatnosti = 1,
            Neuhrazene = 2,
            Preplatky = 3,
        }

        #endregion

        #region Events

        /// <summary>
        /// Raised once per Pohledavka with a zero-based step, the total number of ids for the
        /// current type and the VarSym.
        /// </summary>
        public event OnProgressDelegate OnProgress;

        [ComVisible(false)]
        public delegate void OnProgressDelegate(int step, int totalSteps, string message);

        /// <summary>
        /// Null check lets the report run with no subscribers.
        /// </summary>
        private void _onProgressEvent(int step, int totalSteps, string message)
        {
            if (OnProgress != null)
                OnProgress(step, totalSteps, message);
        }

        #endregion

        /// <summary>
        /// Does not stop work at once; the flag takes effect at the next check in the listing
        /// loops. The two pairing reports never read it.
        /// </summary>
        public void DoCancel()
        {
            _doCancel = true;
        }

        #region ParovaniPredpisu

        /// <summary>
        /// Lists each Ocplat entry, oldest due date first, followed by the Splatka amounts paired
        /// to it. Amounts use "#,0.00#", so 1234.5 prints as 1,234.50 and 1234.5678 as 1,234.568,
        /// with culture-dependent separators.
        /// </summary>
        public void ParovaniPredpisu(Pohledavka poh, out string body, out string header)
        {
            var stringBuilder = new StringBuilder();

            // Balances are computed only when the object is not yet ready, so ZustatekVypocitany
            // and the pairings are filled before they are read.
            if (!poh.IsReadyForStatements)
            {
                poh.ComputeBalances();
            }

            // Entries flagged JeZustatekZMinulychLet are left out.
            foreach (var predpis in poh.OcplatSezAll.Where(x => !x.JeZustatekZMinulychLet).OrderBy(x => x.DatumSplatnosti))
            {
                stringBuilder.AppendFormat("Předpis {0}, částka {1}, zůstatek {2}",
                    predpis.DatumSplatnosti.ToShortDateString(), predpis.PlatbaOc.ToString("#,0.00#"),
                    predpis.ZustatekVypocitany.ToString("#,0.00#"));
                stringBuilder.AppendLine();

                // Pairings are listed newest Splatka first.
                foreach (var sparovano in predpis.AsSplatkaOcplatSez.OrderByDescending(x => x.Splatka.DatSpl))
                {
                    stringBuilder.AppendFormat("    uhrazeno {0}", sparovano.Castka.ToString("#,0.00#"));
                    // A pairing can point to a Splatka whose IsNull is set; in that case only its
                    // SplatkaId can be printed.
                    if (sparovano.Splatka.IsNull)
                    {
                        stringBuilder.AppendFormat(" (neznámá splátka ID = {0})", sparovano.SplatkaId);
                    }
                    else
                    {
                        stringBuilder.AppendFormat(" ze splátky {0} {1}", sparovano.Splatka.ZaplCast.ToString("#,0.00#"),
                                                   sparovano.Splatka.DatSpl.ToShortDateString());
                    }

                    stringBuilder.AppendLine();
                }

                if (predpis.AsSplatkaOcplatSez.Count == 0)
                {
                    stringBuilder.AppendLine("    Předpis není spárován s žádnými splátkami");
                }

                stringBuilder.AppendLine();
            }

            body = stringBuilder.ToString().ToStringFenix();
            header =
                string.Format("VS {0}  - úhrady předpisů splátkami", 
                    poh.VarSym).ToStringFenix();
        }

        #endregion

        #region ParovaniSplatek

        /// <summary>
        /// Mirror of ParovaniPredpisu from the other side. Every Splatka in SplatkaSezAll is
        /// listed, newest first, each followed by its pairings in ascending due-date order of the
        /// paired Ocplat.
        /// </summary>
        public void ParovaniSplatek(Pohledavka poh, out string body, out string header)
        {
            var stringBuilder = new StringBuilder();

            if (!poh.IsReadyForStatements)
            {
                poh.ComputeBalances();
            }

            foreach (var splatka in poh.SplatkaSezAll.OrderByDescending(x => x.DatSpl))
            {
                stringBuilder.AppendFormat("Splátka {0}, částka {1}, zůstatek {2}",
                    splatka.DatSpl.ToShortDateString(), splatka.ZaplCast.ToString("#,0.00#"),
                    splatka.ZustatekVypocitany.ToString("#,0.00#"));
                stringBuilder.AppendLine();

                foreach (var sparovano in splatka.AsSplatkaOcplatSez.OrderBy(x => x.Ocplat.DatumSplatnosti))
                {
                    stringBuilder.AppendFormat("    uhrazeno {0}", sparovano.Castka.ToString("#,0.00#"));
                    // A pairing with an Ocplat whose IsNull is set prints only the OcplatId.
                    if (sparovano.Ocplat.IsNull)
                    {
                        stringBuilder.AppendFormat(" (neznámý předpis ID = {0})", sparovano.OcplatId);
                    }
                    else
                    {
                        stringBuilder.AppendFormat(" z předpisu {0} {1}", sparovano.Ocplat.PlatbaOc.ToString("#,0.00#"),
                                                   sparovano.Ocplat.DatumSplatnosti.ToShortDateString());
                    }

                    stringBuilder.AppendLine();
                }

                if (splatka.AsSplatkaOcplatSez.Count == 0)
                {
                    stringBuilder.AppendLine("    Splátka není spárována s žádnými předpisy");
                }

                stringBuilder.AppendLine();
            }

            body = stringBuilder.ToString().ToStringFenix();
            header = string.Format("VS {0}  - rozpouštění splátek", 
                poh.VarSym).ToStringFenix();
        }

        #endregion

        #region NeuhrazenePredpisyPoSplatnosti

        /// <summary>
        /// Neuhrazene mode: lists Ocplat entries with a positive balance whose due date plus the
        /// given number of units is on or before kDatu.
        /// </summary>
        public void NeuhrazenePredpisyPoSplatnosti(decimal ico, short rok, DateTime kDatu, string typPohledavkyIdSeznam, EnTypJednotky typJednotky, int pocetJednotekPoSplatnosti, bool zahrnoutVsechnyRoky, out string body, out string header, out string filtr)
        {
            PredpisyASplatkyPoSplatnostiNeboPreplatky(ico, rok, kDatu, typPohledavkyIdSeznam,
                EnZahrnoutPredpisy.Neuhrazene, typJednotky, pocetJednotekPoSplatnosti, zahrnoutVsechnyRoky, out body,
                out header, out filtr);
        }

        #endregion

        #region UhrazenoPoSplatnosti

        /// <summary>
        /// Passes Dny and 0, so the date filter keeps only entries due on or before kDatu. The flag
        /// chooses between requiring a zero balance and accepting any entry marked IsPaidOverdue.
        /// </summary>
        public void UhrazenoPoSplatnosti(decimal ico, short rok, DateTime kDatu, string typPohledavkyIdSeznam, bool zahrnoutCastecneHrazenePredpisy, bool zahrnoutVsechnyRoky, out string body, out string header, out string filtr)
        {
            PredpisyASplatkyPoSplatnostiNeboPreplatky(ico, rok, kDatu, typPohledavkyIdSeznam,
                zahrnoutCastecneHrazenePredpisy
                    ? EnZahrnoutPredpisy.PlneICastecneHrazenePoSplatnosti
                    : EnZahrnoutPredpisy.PlneUhrazenePoSplatnosti, EnTypJednotky.Dny, 0, zahrnoutVsechnyRoky, out body,
                out header, out filtr);
        }

        #endregion

        #region PreplatkyPodleDoby

        /// <summary>
        /// Preplatky mode: lists Ocplat entries with a negative balance due at least the given
        /// units before kDatu, plus Splatka entries with a positive remaining balance paid within
        /// that span.
        /// </summary>
        public void PreplatkyPodleDoby(decimal ico, short rok, DateTime kDatu, string typPohledavkyIdSeznam, EnTypJednotky typJednotky, int pocetJednotekPoSplatnosti, bool zahrnoutVsechnyRoky, out string body, out string header, out string filtr)
        {
            PredpisyASplatkyPoSplatnostiNeboPreplatky(ico, rok, kDatu, typPohledavkyIdSeznam,
                EnZahrnoutPredpisy.Preplatky, typJednotky, pocetJednotekPoSplatnosti, zahrnoutVsechnyRoky, out body,
                out header, out filtr);
        }

        #endregion

        #region PredpisyASplatkyPoSplatnostiNeboPreplatky

        private void PredpisyASplatkyPoSplatnostiNeboPreplatky(decimal ico, short rok, DateTime kDatu,
                                                               string typPohledavkyIdSeznam,
                                                               EnZahrnoutPredpisy zahrnoutPredpisy,
                                                               EnTypJednotky typJednotky,
                                                               int pocetJednotekPoSplatnosti,
                                                               bool zahrnoutVsechnyRoky, out string body,
                                                               out string header, out string filtr)
        {
            // Reset first, so a cancel from an earlier run does not end this one.
            _doCancel = false;

            var bodyBuilder = new StringBuilder();
            var headerBuilder = new StringBuilder();
            var filtrBuilder = new StringBuilder();

            // Each element is passed as is to PredpisyPoSplatnostiOneItem. There, "0" means all
            // types and any other value is parsed as a short.
            var typPohledSez = typPohledavkyIdSeznam.Split(',').ToList();

            // The header is two lines of column labels. The second line puts blanks under the
            // labels that need no second word.
            headerBuilder.Append("Variabilní".PadRight(12));
            headerBuilder.Append(" Jméno (název) a adresa dlužníka".PadRight(61));
            // The extra column exists only for Preplatky, where each row starts with a marker
            // telling Ocplat rows from Splatka rows.
            if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
            {
                headerBuilder.Append(" typ".PadRight(6));
            }
            headerBuilder.Append("Splatnost".PadRight(12));
            headerBuilder.Append("Předepsaná".PadRight(12));
            headerBuilder.Append("Poslední".PadRight(10));
            headerBuilder.Append(zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky ? "Přeplatek".PadRight(12) : "Zůstatek".PadRight(12));
            headerBuilder.Append("Dny".PadLeft(7));
            headerBuilder.AppendLine();
            headerBuilder.Append("symbol".PadRight(12));
            headerBuilder.AppendFormat(new string(' ', 61));
            if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
            {
                headerBuilder.AppendFormat(new string(' ', 6));
            }
            headerBuilder.Append("předpisu".PadRight(12));
            headerBuilder.Append("částka".PadRight(12));
            headerBuilder.Append("úhrada".PadRight(10));
            headerBuilder.Append(new string(' ', 12));
            headerBuilder.Append(new string(' ', 8));
            headerBuilder.AppendLine();

            filtrBuilder.AppendFormat("Stav k datu: {0}\r\n", kDatu.ToShortDateString());
            // A rok of 0 is printed as a word instead of a number; the same rule is used again on
            // the line that describes the years included.
            filtrBuilder.AppendFormat("Rok: {0}\r\n", rok == 0 ? "běžný" : rok.ToString());
            if (zahrnoutPredpisy == EnZahrnoutPredpisy.PlneICastecneHrazenePoSplatnosti)
            {
                filtrBuilder.AppendLine("Zahrnout plně i částečně uhrazené předpisy hrazené po splatnosti");
            }
            if (zahrnoutPredpisy == EnZahrnoutPredpisy.PlneUhrazenePoSplatnosti)
            {
                filtrBuilder.AppendLine("Jen uhrazené předpisy hrazené po splatnosti");
            }
            if (zahrnoutPredpisy == EnZahrnoutPredpisy.Neuhrazene)
            {
                string jednotky;
                // The default case throws for any value outside the three defined members, such as
                // an arbitrary integer cast to the enum.
                switch (typJednotky)
                {
                    case EnTypJednotky.Dny:
                        jednotky = "dnů";
                        break;
                    case EnTypJednotky.Mesice:
                        jednotky = "měsíců";
                        break;
                    case EnTypJednotky.Roky:
                        jednotky = "roků";
                        break;
                    default:
                        throw new ArgumentOutOfRangeException("typJednotky");
                }
                filtrBuilder.AppendFormat("Neuhrazené předpisy minimálně {0} {1} po splatnosti\r\n", pocetJednotekPoSplatnosti, jednotky);
            }
            filtrBuilder.AppendLine(zahrnoutVsechnyRoky ? "Zahrnout předpisy všech let" : string.Format("Zahrnout předpisy roku {0}", rok == 0 ? "běžný" : rok.ToString()));

            if (typPohledSez.Count == 0)
            {
                bodyBuilder.Append(PredpisyPoSplatnostiOneItem(ico, rok, kDatu, "0", zahrnoutPredpisy, typJednotky, pocetJednotekPoSplatnosti, zahrnoutVsechnyRoky));
            }
            else
            {
                // Each type gets its own section. Sections are separated by a form feed and a
                // newline.
                foreach (var item in typPohledSez)
                {
                    bodyBuilder.Append(PredpisyPoSplatnostiOneItem(ico, rok, kDatu, item, zahrnoutPredpisy, typJednotky, pocetJednotekPoSplatnosti, zahrnoutVsechnyRoky));
                    bodyBuilder.Append((char)12); //page break
                    bodyBuilder.AppendLine();
                    // PredpisyPoSplatnostiOneItem has already emptied its own section on cancel.
                    // Clearing here also drops earlier sections, so a cancelled run returns an
                    // empty body.
                    if (_doCancel)
                    {
                        bodyBuilder.Clear();
                        break;
                    }
                }
            }

            body = bodyBuilder.ToStringFenix().Trim();
            header = headerBuilder.ToStringFenix();
            filtr = filtrBuilder.ToStringFenix();
        }

        #endregion

        #region PredpisyPoSplatnostiOneItem

        /// <summary>
        /// Returns one type's section: a heading line, then one block per Pohledavka that has
        /// matching entries. The query parameters and filters are as for
        /// PredpisyASplatkyPoSplatnostiNeboPreplatky.
        /// </summary>
        private string PredpisyPoSplatnostiOneItem(decimal ico, short rok, DateTime kDatu,
                                                   string idTypPohledavky,
                                                   EnZahrnoutPredpisy zahrnoutPredpisy,
                                                   EnTypJednotky typJednotky,
                                                   int pocetJednotekPoSplatnosti,
                                                   bool zahrnoutVsechnyRoky)
        {
            var result = new StringBuilder();
            var filtr = new StringBuilder();

            // Ids are selected for the given ico and rok, ordered by var_sym, so report rows
            // follow that order.
            filtr.AppendFormat("Select pohl From poh_pohl Where ico = {0} And rok = {1}", ico, rok);
            if (!idTypPohledavky.Equals("0"))
            {
                // short.Parse throws on text that is not a whole number within short range, for
                // example "40000" or "a".
                filtr.AppendFormat(" And typ_pohl = {0}", short.Parse(idTypPohledavky));
            }
            filtr.Append(" Order By var_sym");
            var idSez = new List<int>();

            // The reader is closed in finally, so it is released even if reading throws.
            IDataReader rdr = DbServer.ProvestSqlDotaz(filtr.ToString());
            try
            {
                while (rdr.Read())
                {
                    int id;
                    // Values that do not parse as int, or that are zero or negative, are skipped.
                    if (int.TryParse(rdr[0].ToString(), out id))
                    {
                        if (id > 0)
                        {
                            idSez.Add(id);
                        }
                    }
                }
            }
            finally
            {
                rdr?.Close();
            }

            if (idTypPohledavky.Equals("0"))
            {
                result.AppendLine("Typ pohledávky: vše");
            }
            else
            {
                // The type's abbreviation and trimmed text come from Cache and form the heading
                // line.
                var pohl = Core.Cache.Instance(DbServer).GetTypPohledavky(short.Parse(idTypPohledavky));
                result.AppendLine(CnstTypPohledavky + string.Format("{0} {1}", pohl.ZkratkaPohledavky, pohl.TxtTypPoh.Trim()));
            }

            int poradi = 0;
            foreach (var id in idSez)
            {
                // The Pohledavka is constructed with kDatu. Its balances are always computed here,
                // so the filters below see current values.
                var poh = new Pohledavka(id, kDatu);
                _onProgressEvent(poradi++, idSez.Count, poh.VarSym.ToString());
                poh.ComputeBalances();
                // zahrnoutVsechnyRoky switches from the default collections to the All
                // collections.
                OcplatSez predpisy = zahrnoutVsechnyRoky ? poh.OcplatSezAll : poh.OcplatSez;
                SplatkaSez splatky = zahrnoutVsechnyRoky ? poh.SplatkaSezAll : poh.SplatkaSez;

                IList<Ocplat> ocpl;
                IList<Splatka> splat = null;

                // PlneUhrazenePoSplatnosti needs IsPaidOverdue and a balance of exactly zero.
                // PlneICastecneHrazenePoSplatnosti needs only IsPaidOverdue. Neuhrazene needs a
                // balance above zero. Preplatky needs a balance below zero and also collects
                // Splatka entries with a positive balance; the other modes leave splat empty.
                switch (zahrnoutPredpisy)
                {
                    case EnZahrnoutPredpisy.PlneUhrazenePoSplatnosti:
                        ocpl =
                            predpisy.Where(
                                x =>
                                !x.JeZustatekZMinulychLet && x.IsPaidOverdue &&
                                x.ZustatekVypocitany == decimal.Zero).ToList();
                        splat = new List<Splatka>();
                        break;
                    case EnZahrnoutPredpisy.PlneICastecneHrazenePoSplatnosti:
                        ocpl =
                            predpisy.Where(x => !x.JeZustatekZMinulychLet && x.IsPaidOverdue).ToList();
                        splat = new List<Splatka>();
                        break;
                    case EnZahrnoutPredpisy.Neuhrazene:
                        ocpl = predpisy.Where(x => !x.JeZustatekZMinulychLet && x.ZustatekVypocitany.CompareTo(decimal.Zero) > 0).ToList();
                        splat = new List<Splatka>();
                        break;
                    case EnZahrnoutPredpisy.Preplatky:
                        ocpl =
                            predpisy.Where(
                                x => !x.JeZustatekZMinulychLet && x.ZustatekVypocitany.CompareTo(decimal.Zero) < 0).ToList();
                        splat = splatky.Where(x => x.ZustatekVypocitany > decimal.Zero).ToList();
                        break;
                    default:
                        throw new ArgumentOutOfRangeException("zahrnoutPredpisy");
                }

                // An Ocplat entry is kept when its due date plus N units is on or before kDatu;
                // with N = 30 days, an entry due 30 days before kDatu is kept and one due 29 days
                // before is not. A Splatka entry is kept when its date plus N units is on or after
                // kDatu, so it was paid within the last N units.
                switch (typJednotky)
                {
                    case EnTypJednotky.Dny:
                        if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
                        {
                            splat = splat.Where(s => s.DatSpl.AddDays(pocetJednotekPoSplatnosti).CompareTo(kDatu) >= 0).ToList();
                        }
                        ocpl =
                            ocpl.Where(
                                x =>
                                (x.DatumSplatnosti.AddDays(pocetJednotekPoSplatnosti)).CompareTo(kDatu) <= 0).
                                ToList();
                        break;
                    // AddMonths clamps to the end of the target month, so the 31st plus one month
                    // can land on the 30th or earlier.
                    case EnTypJednotky.Mesice:
                        if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
                        {
                            splat = splat.Where(s => s.DatSpl.AddMonths(pocetJednotekPoSplatnosti).CompareTo(kDatu) >= 0).ToList();
                        }
                        ocpl =
                            ocpl.Where(
                                x => (x.DatumSplatnosti.AddMonths(pocetJednotekPoSplatnosti)).CompareTo(kDatu) <= 0).
                                ToList();
                        break;
                    case EnTypJednotky.Roky:
                        if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
                        {
                            splat = splat.Where(s => s.DatSpl.AddYears(pocetJednotekPoSplatnosti).CompareTo(kDatu) >= 0).ToList();
                        }
                        ocpl =
                            ocpl.Where(
                                x => (x.DatumSplatnosti.AddYears(pocetJednotekPoSplatnosti)).CompareTo(kDatu) <= 0).
                                ToList();
                        break;
                    default:
                        throw new ArgumentOutOfRangeException("typJednotky");
                }

                // A Pohledavka with nothing left after filtering produces no output at all.
                if (ocpl.Any() || splat.Any())
                {
                    // VarSym is right-aligned in 10 characters and padded to 12. Name and address
                    // are padded or cut to 59 characters and followed by ": ", so item columns
                    // start at position 73. That matches the indent of continuation lines.
                    result.Append(string.Format("{0,10}", poh.VarSym).PadRight(12));
                    result.Append((string.Format(" {0}, {1}", poh.Platce.JmenoDluznika, poh.Platce.Adresa.AdresaJednoradkova()).PadRight(59).Substring(0, 59)) + ": ");

                    bool prvniRadek = true;
                    // The first item shares the line with the name; each later item starts a new
                    // line indented by 73 spaces.
                    foreach (var predpis in ocpl.OrderBy(x => x.DatumSplatnosti))
                    {
                        if (!prvniRadek)
                        {
                            result.AppendLine();
                            result.Append(new string(' ', 73));
                        }
                        if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
                        {
                            result.AppendFormat("před".PadLeft(5));
                        }
                        result.AppendFormat("{0}", predpis.DatumSplatnosti.ToShortDateString().PadLeft(11));
                        result.Append((predpis.PlatbaOc.ToString("#,0.00#")).PadLeft(12));
                        // A last-payment date equal to ConMinDate is treated as none and printed
                        // blank.
                        result.AppendFormat("{0}", (predpis.DatumPosledniSplatky.CompareTo(Core.Constants.ConMinDate) > 0
                                                  ? predpis.DatumPosledniSplatky.ToShortDateString()
                                                  : string.Empty)
                            .PadLeft(10));
                        // Preplatky balances are negative, so the absolute value is printed.
                        result.AppendFormat("{0}", zahrnoutPredpisy != EnZahrnoutPredpisy.Preplatky
                                                  ? (predpis.ZustatekVypocitany.ToString("#,0.00#")).PadLeft(12)
                                                  : (Math.Abs(predpis.ZustatekVypocitany).ToString("#,0.00#")).PadLeft(12));
                        // In Neuhrazene mode, and in other modes when there is no last payment or
                        // the mode is Preplatky, this column shows the days from the due date to
                        // kDatu. Otherwise it shows the days from the due date to the last
                        // payment; for example, a payment made 15 days after the due date shows
                        // 15.
                        result.AppendFormat("{0}", zahrnoutPredpisy == EnZahrnoutPredpisy.Neuhrazene
                                                  ? (kDatu - (predpis.DatumSplatnosti)).Days.ToString().PadLeft(8)
                                                  : predpis.DatumPosledniSplatky.CompareTo(Core.Constants.ConMinDate) ==
                                                    0 || zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky
                                                        ? (kDatu - predpis.DatumSplatnosti).Days.ToString().PadLeft(8)
                                                        : (predpis.DatumPosledniSplatky).Subtract(predpis.DatumSplatnosti)
                                                                                        .Days
                                                                                        .ToString().PadLeft(8));
                        prvniRadek = false;
                    }
                    // Splatka rows leave the last-payment column blank. They show the remaining
                    // balance and the days from the payment date to kDatu.
                    foreach (var splatka in splat)
                    {
                        if (!prvniRadek)
                        {
                            result.AppendLine();
                            result.Append(new string(' ', 73));
                        }
                        if (zahrnoutPredpisy == EnZahrnoutPredpisy.Preplatky)
                        {
                            result.AppendFormat("uhr".PadLeft(5));
                        }
                        result.AppendFormat("{0}", splatka.DatSpl.ToShortDateString().PadLeft(11));
                        result.Append(splatka.ZaplCast.ToString("#,0.00#").PadLeft(12));
                        result.AppendFormat(string.Empty.PadLeft(10));
                        result.AppendFormat("{0}", splatka.ZustatekVypocitany.ToString("#,0.00#").PadLeft(12));
                        result.AppendFormat("{0}", ((kDatu - (splatka.DatSpl)).Days.ToString().PadLeft(8)));
                        prvniRadek = false;
                    }
                    result.AppendLine();
                }
                // On cancel the partial section is discarded, so the caller receives an empty
                // string.
                if (_doCancel)
                {
                    result.Clear();
                    break;
                }
            }

            return result.ToString();
        }

        #endregion
    }
}
