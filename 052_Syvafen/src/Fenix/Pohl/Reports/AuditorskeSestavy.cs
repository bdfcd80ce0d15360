/*
 * Builds fixed-width plain-text audit reports A101 to A104 over the claims of one ico. Each public
 * Generate method returns the report body and passes a separately built column header out through
 * header. Each Generate method splits a comma-separated list of claim type IDs and calls a
 * per-type builder for each ID. That builder fetches claim IDs through _getSeznamIdPohledavky,
 * loads each Pohledavka, writes padded rows using the width constants and accumulates totals; A103
 * can instead group claims by shared payer through a second query. The loops raise OnProgress once
 * per claim or pair and watch the shared _doCancel flag set by DoCancel, and once it is seen the
 * text built so far is cleared and total lines are skipped.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Reports.Filters;
using Syvafen.Fenix.Data.SqlServer;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.Reports
{
    /// <summary>
    /// Třída pro generování auditorských sestav
    /// </summary>
    [Microsoft.VisualBasic.ComClass("06EC73A4-049C-48A4-A744-9D061A59073D", "23A47891-4AA9-490F-A368-4CE082563B2F", "39C09195-FD19-4188-8C1A-CF7ABBC8874F")]
    [ComDefaultInterface(typeof(IAuditorskeSestavy))]
    [ComSourceInterfaces(typeof(ComInterfaces.IProcessEvent))]
    public class AuditorskeSestavy : BoInstance, IAuditorskeSestavy
    {
        /// <summary>
        /// Šířky sloupců reportů pro pohledávky
        /// </summary>
        private const short A101SirkaSloupce1 = 11;
        /// <summary>
        /// A101 widths in order: variable symbol 11, birth date 10, debtor name and address 60,
        /// expected payment 10, balance 10, due date 11 and the second date 11. Rows write the name
        /// column as 59 characters plus ": ", so the first-row prefix and the continuation indent
        /// both come to 82 characters.
        /// </summary>
        private const short A101SirkaSloupce2 = 10;
        private const short A101SirkaSloupce3 = 60;
        private const short A101SirkaSloupce4 = 10;
        private const short A101SirkaSloupce5 = 10;
        private const short A101SirkaSloupce6 = 11;
        private const short A101SirkaSloupce7 = 11;

        /// <summary>
        /// A102 widths: variable symbol 11, debtor 43, current-year charges 12, balance from
        /// earlier years 12. The separator under the rows sums them plus one, giving 79 dashes.
        /// </summary>
        private const short A102SirkaSloupce1 = 11;
        private const short A102SirkaSloupce2 = 43;
        private const short A102SirkaSloupce3 = 12;
        private const short A102SirkaSloupce4 = 12;

        /// <summary>
        /// A103 widths. A103SirkaSloupce4B is the starting-balance column printed only by A103B and
        /// A103C. Those variants subtract it from the 52-character name column, leaving 39, so the
        /// columns after the inserted one stay at the same position.
        /// </summary>
        private const short A103SirkaSloupce1 = 11;
        private const short A103SirkaSloupce2 = 11;
        private const short A103SirkaSloupce3 = 52;
        private const short A103SirkaSloupce4 = 13;
        private const short A103SirkaSloupce4B = 13;
        private const short A103SirkaSloupce5 = 13;
        private const short A103SirkaSloupce6 = 12;
        private const short A103SirkaSloupce7 = 12;

        /// <summary>
        /// A104 widths: type abbreviation 4, type text 25, then charges, paid and balance at 15
        /// each. PadRight and PadLeft never cut text, so a longer value shifts the following
        /// columns to the right.
        /// </summary>
        private const short A104SirkaSloupce1 = 4;
        private const short A104SirkaSloupce2 = 25;
        private const short A104SirkaSloupce3 = 15;
        private const short A104SirkaSloupce4 = 15;
        private const short A104SirkaSloupce5 = 15;
        private const short A104SirkaSloupce6 = 15;


        /// <summary>
        /// Notifikace o posunutí 
        /// int step = krok
        /// int totalSteps = Celkový počet kroku
        /// string message = Dodatečná zpráva
        /// </summary>
        [ComVisible(false)]
        public delegate void OnProgressDelegate(int step, int totalSteps, string message);
        /// <summary>
        /// Raised once per processed claim by the per-claim builders, with a zero-based index, the
        /// number of claims in the current type section and the claim's variable symbol as message.
        /// The index restarts for each type section.
        /// </summary>
        public event OnProgressDelegate OnProgress;

        /// <summary>
        /// Raises OnProgress only when a handler is attached; without one, progress reporting does
        /// nothing and generation continues unchanged.
        /// </summary>
        private void _onProgressEvent(int step, int totalSteps, string message)
        {
            if (OnProgress != null)
                OnProgress(step, totalSteps, message);
        }
        /// <summary>
        /// Prefix of the title line of each A101–A103 type section. The A103 type-total line reuses
        /// it, trimmed and lowercased, to form its label.
        /// </summary>
        private const string CnstTypPohledavky = "Typ pohledávky: ";
        /// <summary>
        /// Printed instead of the debtor's name and address when anonymize is set; A101 also leaves
        /// the birth date column blank in that case.
        /// </summary>
        private const string CnstAnonymizeString = "Anonymizováno";

        /// <summary>
        /// Set by DoCancel and read inside every generation loop. When a loop sees it, the builder
        /// clears its own output and breaks, and the Generate method clears the combined result.
        /// Total lines are then not written, so a cancelled call returns an empty body but still a
        /// header.
        /// </summary>
        private bool _doCancel = false;

        /// <summary>
        /// Vrací seznam idenifikátorů pohledávek podle filtru
        /// </summary>
        /// <param name="ico"></param>
        /// <param name="rok"></param>
        /// <param name="typPohledavkyId"></param>
        /// <param name="zpusobPlatby"></param>
        /// <returns></returns>
        private IList<int> _getSeznamIdPohledavky(decimal ico, short rok, int typPohledavkyId, EnPohledavkaZpusobUhrady zpusobPlatby)
        {
            // Builds the query text by formatting the numbers directly into it. A type ID of 0 or
            // -1 adds no type condition, and Neuvedeno or Vse add no payment-method condition. For
            // type 5 with Vse, only " And poh_pohl.typ_pohl = 5" is appended before the ordering.
            StringBuilder sb = new StringBuilder();
            sb.AppendFormat("Select poh_pohl.pohl from poh_pohl Where rok = {0} And ico = {1}", rok, ico);

            if (!typPohledavkyId.Equals(0) && !typPohledavkyId.Equals(-1))
            {
                sb.Append(string.Format(" And poh_pohl.typ_pohl = {0}", typPohledavkyId));
            }

            if (!zpusobPlatby.Equals(EnPohledavkaZpusobUhrady.Neuvedeno) && !zpusobPlatby.Equals(EnPohledavkaZpusobUhrady.Vse))
                sb.Append(string.Format(" And poh_pohl.zp_platby = {0}", (int)zpusobPlatby));

            // Ordering by variable symbol then specific symbol fixes the row order of every report
            // built from this list.
            sb.Append(" Order By poh_pohl.var_sym, poh_pohl.spec_sym");

            IDataReader dr = DbServer.ProvestSqlDotaz(sb.ToString());
            List<int> seznam = new List<int>();
            try
            {
                // Values that do not parse as int, and IDs of zero or below, are skipped, so the
                // list holds only positive IDs in query order. The finally block closes the reader
                // even if reading throws.
                while (dr.Read())
                {
                    int id;
                    if (int.TryParse(dr[0].ToString(), out id))
                        if (id > 0)
                            seznam.Add(id);
                }
            }
            finally
            {
                if (dr != null)
                    dr.Close();
            }

            return seznam;
        }

        /// <summary>
        /// Požádat o zrušení akce
        /// </summary>
        public void DoCancel()
        {
            // Only sets the flag. Generation stops the next time a loop checks it, which in the
            // per-claim loops is right after the progress event for the next claim.
            _doCancel = true;
        }

        /// <summary>
        /// Generování auditorské sestavy r
        /// </summary>
        /// <param name="ico"></param>
        /// <param name="rok"></param>
        /// <param name="typPohledavkyIdSeznam"></param>
        /// <param name="kDatu"></param>
        /// <param name="anonymize"></param>
        /// <param name="header"></param>
        /// <returns></returns>
        public string GenerateA101(decimal ico, short rok, string typPohledavkyIdSeznam, DateTime kDatu, bool anonymize, out string header)
        {
            // A zero ico throws before any query is made.
            if (ico.Equals(0))
                throw new ArgumentNullException("ico");

            StringBuilder result = new StringBuilder();

            // Each comma-separated entry is parsed as a short, and entries that fail, such as a
            // blank or "x", produce no output. For "3,7,x" the body holds sections for types 3 and
            // 7, each followed by a form feed '\f' that starts a new page.
            List<string> listIdPoh = typPohledavkyIdSeznam.Split(',').ToList();
            
            if (listIdPoh.Count == 0)
                result.Append(_generateA101OneItem(ico, rok, 0, kDatu, anonymize));
            else
            {
                foreach (string idString in listIdPoh)
                {
                    short id;
                    if (short.TryParse(idString, out id))
                    {
                        result.Append(_generateA101OneItem(ico, rok, id, kDatu, anonymize));
                        result.Append('\f');
                    }
                    // Checked after each type, so a cancel seen inside the per-type builder also
                    // discards sections already appended here.
                    if (_doCancel)
                    {
                        result.Clear();
                        break;
                    }
                }
            }
            // The header is built even after a cancel and is returned apart from the body.
            header = _generateA101Header().ToStringFenix();
            return result.ToStringFenix();
        }

        /// <summary>
        /// Generování pohledávek v prodlení
        /// </summary>
        /// <param name="ico"></param>
        /// <param name="rok"></param>
        /// <param name="typPohledavkyIdSeznam"></param>
        /// <param name="anonymize"></param>
        /// <param name="header"></param>
        /// <returns></returns>
        public string GenerateA102(decimal ico, short rok, string typPohledavkyIdSeznam, bool anonymize, out string header)
        {
            if (ico.Equals(0))
                throw new ArgumentNullException("ico");

            StringBuilder result = new StringBuilder();

            // Same type-list handling as GenerateA101: each parsed ID gives one section followed
            // by a form feed, and unparsable entries are skipped.
            List<string> listIdPoh = typPohledavkyIdSeznam.Split(',').ToList();
            
            if (listIdPoh.Count == 0)
                result.Append(_generateA102OneItem(ico, rok, 0, anonymize));
            else
            {
                foreach (string idString in listIdPoh)
                {
                    short id;
                    if (short.TryParse(idString, out id))
                    {
                        result.Append(_generateA102OneItem(ico, rok, id, anonymize));
                        result.Append('\f');
                    }
                    if (_doCancel)
                    {
                        result.Clear();
                        break;
                    }
                }
            }
            header = _generateA102Header().ToStringFenix();
            return result.ToStringFenix();
        }

        /// <summary>
        /// Auditorská sestava A103
        /// </summary>
        /// <param name="filtr">filtr se seznamem ID typů pohledávek</param>
        /// <returns></returns>
        public string GenerateA103(EnA103Variant varianta, decimal ico, short rok, AuditorskeSestavyFiltrA103 filtr, bool anonymize, out string header)
        {
            if (ico.Equals(0))
                throw new ArgumentNullException("ico");

            StringBuilder result = new StringBuilder();

            // Only the type list is read here. The whole filter is passed to the per-type builder,
            // where it selects the payment method, date ranges, balance sign and the grouped-payer
            // path.
            string typPohledavkyIdSeznam = filtr.TypPohledavkyIdSeznam;

            List<string> listIdPoh = typPohledavkyIdSeznam.Split(',').ToList();

            if (listIdPoh.Count == 0)
                result.Append(_generateA103OneItem(varianta, ico, rok, 0, filtr, anonymize));
            else
            {
                foreach (string idString in listIdPoh)
                {
                    short id;
                    if (short.TryParse(idString, out id))
                    {
                        result.Append(_generateA103OneItem(varianta, ico, rok, id, filtr, anonymize));
                        result.Append('\f');
                    }
                    if (_doCancel)
                    {
                        result.Clear();
                        break;
                    }
                }
            }
            // The header depends on the variant, because A103B and A103C add a starting-balance
            // column and only A103C labels the date column as due date.
            header = _generateA103Header(varianta).ToStringFenix();
            return result.ToStringFenix();
        }

        /// <summary>
        /// Auditorská sestava A104
        /// </summary>
        /// <param name="filtr">filtr se seznamem ID typů pohledávek</param>
        /// <returns></returns>
        public string GenerateA104(decimal ico, short rok, AuditorskeSestavyFiltrA104 filtr, out string header)
        {
            if (ico.Equals(0))
                throw new ArgumentNullException("ico");

            StringBuilder result = new StringBuilder();

            // Grand totals across all type rows. Each per-type call returns its sums through out
            // parameters, which are added after its row is appended.
            Decimal celkemPredpisovano = 0;
            Decimal celkemUhrazeno = 0;

            string typPohledavkyIdSeznam = filtr.TypPohledavkyIdSeznam;

            List<string> listIdPoh = typPohledavkyIdSeznam.Split(',').ToList();

            if (listIdPoh.Count == 0)
            {
                decimal platby;
                decimal predpisy;
                result.Append(_generateA104OneItem(ico, rok, 0, filtr, out predpisy, out platby));
            }
            else
            {
                foreach (string idString in listIdPoh)
                {
                    short id;
                    if (short.TryParse(idString, out id))
                    {
                        Decimal predpisy;
                        Decimal platby;
                        // Type rows are appended without form feeds, so A104 is one table with one
                        // row per type.
                        result.Append(_generateA104OneItem(ico, rok, id, filtr, out predpisy, out platby));

                        celkemPredpisovano += predpisy;
                        celkemUhrazeno += platby;
                    }
                    if (_doCancel)
                    {
                        result.Clear();
                        break;
                    }
                }

                // The grand-total line is written only in the list path and only when not
                // cancelled. "Celkem:" is right-aligned in 29 characters, the type plus text
                // width, so the totals line up under the per-type amounts; the balance is charges
                // minus payments, e.g. 1,000.00 - 750.00 = 250.00.
                if (!_doCancel)
                {
                    result.AppendLine();
                    result.Append("Celkem:".PadLeft(A104SirkaSloupce1 + A104SirkaSloupce2));
                    result.Append(celkemPredpisovano.ToString("#,0.00#").PadLeft(A104SirkaSloupce3));
                    result.Append(celkemUhrazeno.ToString("#,0.00#").PadLeft(A104SirkaSloupce4));
                    result.Append((celkemPredpisovano - celkemUhrazeno).ToString("#,0.00#").PadLeft(A104SirkaSloupce5));
                }
            }
            header = _generateA104Header().ToStringFenix();
            return result.ToStringFenix();
        }
        #region Privátní metody pro generování pohledávek

        /// <summary>
        /// Vytvoření headeru pro report A101
        /// </summary>
        /// <returns></returns>
        private StringBuilder _generateA101Header()
        {
            StringBuilder result = new StringBuilder();
            // Two header lines that share the row widths. The expected-payment caption is padded
            // to 11, one more than its column, because rows write the name column as 61 characters
            // (59 plus ": "), not 60: 11 + 10 + 60 + 11 = 92 = 11 + 10 + 61 + 10.
            result.Append("Variabilní".PadRight(A101SirkaSloupce1));
            result.Append("Datum".PadLeft(A101SirkaSloupce2));
            result.Append(" Jméno (název) a adresa dlužníka".PadRight(A101SirkaSloupce3));
            result.Append("Očekávaná".PadLeft(A101SirkaSloupce4 + 1));
            result.Append("Zůstatek".PadLeft(A101SirkaSloupce5));
            result.Append("Datum".PadLeft(A101SirkaSloupce6));
            result.Append("Datum".PadLeft(A101SirkaSloupce7));
            result.AppendLine();
            result.Append("symbol".PadRight(A101SirkaSloupce1));
            result.Append("narození".PadLeft(A101SirkaSloupce2));
            // The padded empty string is the format itself, so 60 spaces are appended and the
            // second header line skips the name column.
            result.AppendFormat("".PadLeft(A101SirkaSloupce3), string.Empty);
            result.Append("platba".PadLeft(A101SirkaSloupce4 + 1));
            result.Append("(dluh)".PadLeft(A101SirkaSloupce5));
            result.Append("splatnosti".PadLeft(A101SirkaSloupce6));
            result.Append("nabytí PM".PadLeft(A101SirkaSloupce7));
            result.AppendLine();

            return result;
        }

        /// <summary>
        /// Vytvoření dat pro A101 pro jeden IČOPlátce / jeden typPohldedavkyId
        /// </summary>
        /// <param name="ic"></param>
        /// <param name="rok"></param>
        /// <param name="typPohledavkyId"></param>
        /// <param name="kDatu"></param>
        /// <param name="anonymize"></param>
        /// <returns></returns>
        private StringBuilder _generateA101OneItem(decimal ic, short rok, short typPohledavkyId, DateTime kDatu, bool anonymize)
        {
            StringBuilder result = new StringBuilder();
            Decimal celkemPredpis = 0;
            Decimal celkemZustatek = 0;

            // Type 0 prints "vše" and, passed on to _getSeznamIdPohledavky, adds no type
            // condition. Any other ID is looked up in the shared cache for its abbreviation and
            // text.
            if (typPohledavkyId.Equals(0))
                result.AppendLine("Typ pohledávky: vše");
            else
            {
                TypPohledavky typPohledavky = Cache.Instance(DbServer).GetTypPohledavky(typPohledavkyId);
                result.AppendLine(CnstTypPohledavky + string.Format("{0} {1}", typPohledavky.ZkratkaPohledavky, typPohledavky.TxtTypPoh.Trim()));
            }
            result.AppendLine();
            IList<int> seznamId = _getSeznamIdPohledavky(ic, rok, typPohledavkyId, EnPohledavkaZpusobUhrady.Neuvedeno);
            int ix = 0;
            foreach (int id in seznamId)
            {
                // Each claim is loaded with the report date kDatu, while the other reports use
                // ConMaxDate. The progress event fires before the cancel check, so the last
                // reported claim is the one that gets dropped.
                Pohledavka pohledavka = new Pohledavka(id, kDatu);
                _onProgressEvent(ix++, seznamId.Count, pohledavka.VarSym.ToString());
                if (_doCancel)
                {
                    result.Clear();
                    break;
                }
                // ComputeBalances runs before any output, so that ZustatekVypocitany, read below
                // for the row balance and the section total, reflects it.
                pohledavka.ComputeBalances();
                // The variable symbol is right-aligned in 10 characters and then padded to 11,
                // leaving one space before the birth date.
                result.Append(string.Format("{0,10}", pohledavka.VarSym).PadRight(A101SirkaSloupce1));
                if (anonymize)
                {
                    result.AppendFormat("{0}", string.Empty.PadLeft(A101SirkaSloupce2));
                    // The text is padded and then cut to exactly 59 characters before ": " is
                    // added. Long names and addresses are therefore truncated, and the amounts
                    // always start at column 82.
                    result.Append(string.Format(" {0}", CnstAnonymizeString).PadRight(A101SirkaSloupce3 - 1).Substring(0, A101SirkaSloupce3 - 1)
                                  + ": ");
                    
                }
                else
                {
                    result.AppendFormat("{0}", pohledavka.Platce.DatumNarozeni.ToShortDateString().PadLeft(A101SirkaSloupce2));
                    result.Append(string.Format(" {0}, {1}", pohledavka.Platce.JmenoDluznika, 
                                                             pohledavka.Platce.Adresa.AdresaJednoradkova()).PadRight(A101SirkaSloupce3-1).Substring(0, A101SirkaSloupce3-1)
                                  + ": ");
                }
                bool isFirstLoop = true;
                // Keeps charges that count toward the balance plus balances carried from earlier
                // years, even where those are flagged as not counting; the non-short-circuit |
                // gives the same result as || here. The list is sorted by due date, and the first
                // charge goes on the debtor's line.
                var ocplaty = pohledavka.OcplatSez.Where(x => !x.NezahrnovatDoZustatku | x.JeZustatekZMinulychLet).OrderBy(x => x.DatumSplatnosti).ToList();

                foreach (Ocplat ocplat in ocplaty)
                {
                    if (!isFirstLoop)
                    {
                        // Each later charge starts on its own line, indented by 11 + 10 + 60 + 1 =
                        // 82 spaces to match the first row's prefix.
                        result.Append(new string(' ', A101SirkaSloupce1 + A101SirkaSloupce2 + A101SirkaSloupce3 + 1));
                    }
                    isFirstLoop = false;
                    // Amounts use "#,0.00#": group separators and two to three decimals. With
                    // comma grouping, 1234.5 prints as 1,234.50 and 1.23456 as 1.235; the
                    // separators follow the current culture.
                    result.Append(ocplat.PlatbaOc.ToString("#,0.00#").PadLeft(A101SirkaSloupce4));
                    // With exactly one charge, the claim's balance goes on that row. With several,
                    // the balance column stays blank and the balance appears on the subtotal line
                    // instead.
                    result.Append(ocplaty.Count == 1 ? pohledavka.ZustatekVypocitany.ToString("#,0.00#").PadLeft(A101SirkaSloupce5) : new string(' ', A101SirkaSloupce5));
                    result.AppendFormat("{0}", ocplat.DatumSplatnosti.ToShortDateString().PadLeft(A101SirkaSloupce6));
                    // The second date is printed only when it is later than ConMinDate; otherwise
                    // spaces keep the line width.
                    if (ocplat.DatNpm.CompareTo(Constants.ConMinDate) > 0)
                        result.AppendFormat("{0}", ocplat.DatNpm.ToShortDateString().PadLeft(A101SirkaSloupce7));
                    else
                        result.Append(new string(' ', A101SirkaSloupce7));

                    result.AppendLine();
                }
                // With several charges, a subtotal line shows their sum and the balance. Both
                // amounts use width 10, the same as the payment column, so charges of 300.00 and
                // 200.00 print 500.00 under that column.
                if (ocplaty.Count > 1)
                {
                    result.Append("poplatník celkem: ".PadLeft(A101SirkaSloupce1 + A101SirkaSloupce2 + A101SirkaSloupce3 + 1));
                    result.Append(ocplaty.Sum(x => x.PlatbaOc).ToString("#,0.00#").PadLeft(A101SirkaSloupce5));
                    result.Append(pohledavka.ZustatekVypocitany.ToString("#,0.00#").PadLeft(A101SirkaSloupce5));
                    result.AppendLine();
                }
                else if (ocplaty.Count == 0)
                {
                    // A claim with no kept charges still gets a line of 0.00 payment and 0.00
                    // balance after the debtor text, while its computed balance still goes into
                    // the section total.
                    result.Append(0.ToString("#,0.00#").PadLeft(A101SirkaSloupce4));
                    result.Append(0.ToString("#,0.00#").PadLeft(A101SirkaSloupce5));
                    result.AppendLine();
                }
                
                // The totals add the kept charges and the computed balance. A claim with two
                // charges of 100 and a balance of 40 adds 200 and 40.
                celkemPredpis += ocplaty.Sum(x => x.PlatbaOc);

                celkemZustatek += pohledavka.ZustatekVypocitany;
            }
            if (!_doCancel)
            {
                result.AppendLine();
                result.AppendLine();
                // The sum line and the trailing blank lines are written only when not cancelled;
                // each amount is right-aligned in 12 characters.
                result.AppendFormat("Součet:   předpisy: {0}     zůstatek (dluh): {1}", celkemPredpis.ToString("#,0.00#").PadLeft(12), celkemZustatek.ToString("#,0.00#").PadLeft(12));
                result.AppendLine();
                result.AppendLine();
                result.AppendLine();
                result.AppendLine();
                result.AppendLine();
            }

            return result;
        }

        /// <summary>
        /// Vytvoření headeru pro report A102
        /// </summary>
        /// <returns></returns>
        private StringBuilder _generateA102Header()
        {
            // The header starts with an empty line. The charge caption is padded to 13, one more
            // than its column, because rows write the debtor as 42 characters plus ": ": 11 + 43 +
            // 13 = 67 = 11 + 44 + 12.
            StringBuilder result = new StringBuilder();
            result.AppendLine();
            result.Append("Variabilní".PadRight(A102SirkaSloupce1));
            result.Append(" Jméno (název) a adresa dlužníka".PadRight(A102SirkaSloupce2));
            result.Append("Předpis".PadLeft(A102SirkaSloupce3 + 1));
            result.Append("Zůstatek".PadLeft(A102SirkaSloupce4));
            result.AppendLine();
            result.Append("symbol".PadRight(A102SirkaSloupce1));
            result.AppendFormat("".PadLeft(A102SirkaSloupce2), string.Empty);
            result.Append("letošní".PadLeft(A102SirkaSloupce3 + 1));
            result.Append("z min. let".PadLeft(A102SirkaSloupce4));
            result.AppendLine();

            return result;
        }

        /// <summary>
        /// Vytvoření dat pro A102 pro jeden IČOPlátce / jeden typPohldedavkyId
        /// </summary>
        /// <param name="ic"></param>
        /// <param name="rok"></param>
        /// <param name="typPohledavkyId"></param>
        /// <param name="anonymize"></param>
        /// <returns></returns>
        private StringBuilder _generateA102OneItem(decimal ic, short rok, short typPohledavkyId, bool anonymize)
        {
            StringBuilder result = new StringBuilder();
            if (typPohledavkyId.Equals(0))
                result.AppendLine("Typ pohledávky: vše");
            else
            {
                TypPohledavky typPohledavky = Cache.Instance(DbServer).GetTypPohledavky(typPohledavkyId);
                result.AppendLine(CnstTypPohledavky + string.Format("{0} {1}", typPohledavky.ZkratkaPohledavky, typPohledavky.TxtTypPoh.Trim()));
            }
            result.AppendLine();
            Decimal celkemPredpis = 0;
            Decimal celkemZustatek = 0;

            IList<int> seznamId = _getSeznamIdPohledavky(ic, rok, typPohledavkyId, EnPohledavkaZpusobUhrady.Neuvedeno);
            int ix = 0;
            foreach (int id in seznamId)
            {
                // Claims are loaded with ConMaxDate and ComputeBalances is not called. Both
                // amounts are summed directly from OcplatSez.
                Pohledavka pohledavka = new Pohledavka(id, Constants.ConMaxDate);
                _onProgressEvent(ix++, seznamId.Count, pohledavka.VarSym.ToString());
                if (_doCancel)
                {
                    result.Clear();
                    break;
                }
                result.Append(string.Format("{0,10}", pohledavka.VarSym).PadRight(A102SirkaSloupce1));

                if (anonymize)
                {
                    result.Append(string.Format(" {0}", CnstAnonymizeString).PadRight(A102SirkaSloupce2 - 1).Substring(0, A102SirkaSloupce2 - 1)
                                  + ": ");
                }
                else
                {
                    result.Append(string.Format(" {0}, {1}", pohledavka.Platce.JmenoDluznika,
                                                             pohledavka.Platce.Adresa.AdresaJednoradkova()).PadRight(A102SirkaSloupce2 - 1).Substring(0, A102SirkaSloupce2 - 1)
                                  + ": ");
                }

                // Charges that count toward the balance form the current-year column, and carried
                // balances from earlier years form the second. The two filters are independent, so
                // an item matching both conditions is added to both columns.
                Decimal predpis = pohledavka.OcplatSez.Where(x => !x.NezahrnovatDoZustatku).Sum(x  => x.PlatbaOc);
                Decimal zustatekZMinulychLet = pohledavka.OcplatSez.Where(x => x.JeZustatekZMinulychLet).Sum(x => x.PlatbaOc);

                celkemPredpis += predpis;
                celkemZustatek += zustatekZMinulychLet;

                result.Append(predpis.ToString("#,0.00#").PadLeft(A102SirkaSloupce3));
                result.Append(zustatekZMinulychLet.ToString("#,0.00#").PadLeft(A102SirkaSloupce4));
                result.AppendLine();
            }
            if (!_doCancel)
            {
                // The separator and type totals follow only when not cancelled. The record count
                // is the number of claim IDs found, including claims whose amounts are zero.
                result.AppendLine(new string('-', A102SirkaSloupce1 + A102SirkaSloupce2 + A102SirkaSloupce3 + A102SirkaSloupce4 + 1));
                result.Append("Celkem za typ:".PadRight(A102SirkaSloupce1 + A102SirkaSloupce2 + 1));
                result.Append(celkemPredpis.ToString("#,0.00#").PadLeft(A102SirkaSloupce3));
                result.Append(celkemZustatek.ToString("#,0.00#").PadLeft(A102SirkaSloupce4));
                result.AppendLine();
                result.AppendLine(string.Format("Počet záznamů: {0}", seznamId.Count));
                result.AppendLine();
                result.AppendLine();
                result.AppendLine();
                result.AppendLine();
            }
            return result;
        }

        /// <summary>
        /// Vytvoření headeru pro report A103 pro jeden typ sestavy
        /// </summary>
        /// <returns></returns>
        private StringBuilder _generateA103Header(EnA103Variant varianta)
        {
            // The name caption is 52 wide, or 39 for A103B and A103C, where the 13-wide
            // starting-balance caption follows it. The two variant checks never both subtract,
            // because varianta holds one value.
            StringBuilder result = new StringBuilder();
            result.AppendLine();
            result.Append("Variabilní".PadRight(A103SirkaSloupce1));
            result.Append("Specifický".PadRight(A103SirkaSloupce2));
            result.Append("Jméno (název) a adresa dlužníka".PadRight(A103SirkaSloupce3 - (varianta == EnA103Variant.A103B ? A103SirkaSloupce4B : 0) - (varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0)));
            if (varianta == EnA103Variant.A103B)
                result.Append("Počáteční".PadLeft(A103SirkaSloupce4B));
            if (varianta == EnA103Variant.A103C)
                result.Append("Počáteční".PadLeft(A103SirkaSloupce4B));

            result.Append("Očekávaná".PadLeft(A103SirkaSloupce5 + 1));
            result.Append("Uhrazeno".PadLeft(A103SirkaSloupce6 + 1));
            result.Append("Datum".PadLeft(A103SirkaSloupce7));
            result.Append("Zůstatek".PadLeft(A103SirkaSloupce6));
            result.AppendLine();
            result.Append("symbol".PadRight(A103SirkaSloupce1));
            result.Append("symbol".PadRight(A103SirkaSloupce2));
            result.Append(new string(' ', A103SirkaSloupce3 - (varianta == EnA103Variant.A103B ? A103SirkaSloupce4B : 0) - (varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0)));
            if (varianta == EnA103Variant.A103B)
                result.Append("stav".PadLeft(A103SirkaSloupce4B));
            if (varianta == EnA103Variant.A103C)
                result.Append("stav".PadLeft(A103SirkaSloupce4B));

            result.Append("platba".PadLeft(A103SirkaSloupce5 + 1));
            result.Append(new string(' ', A103SirkaSloupce6 + 1));

            // Only A103C labels this column as due date, matching _generateA103ZapisCastky, which
            // prints the charge's due date there for that variant.
            if (varianta == EnA103Variant.A103C)
                result.Append("splatnosti".PadLeft(A103SirkaSloupce7));
            else
                result.Append("úhrady".PadLeft(A103SirkaSloupce7));

            result.Append("(dluh)".PadLeft(A103SirkaSloupce6));
            result.AppendLine();

            return result;
        }

        /// <summary>
        /// Vytvoření dat pro A103 pro vsechny pohledavky 1 subjektu 1 typPohledavkyId
        /// </summary>
        /// <param name="ic"></param>
        /// <param name="typPohledavkyId"></param>
        private StringBuilder _generateA103OneItem(EnA103Variant varianta, decimal ic, short rok, short typPohledavkyId, AuditorskeSestavyFiltrA103 filtr, bool anonymize)
        {
            // Section totals over the claims that pass the balance filter. Per-claim totals are
            // kept separately below, so a rejected claim leaves these unchanged.
            Decimal celkemOcplat = 0;
            Decimal celkemZustatky = 0;
            Decimal celkemSplatka = 0;

            StringBuilder result = new StringBuilder();

            if (typPohledavkyId.Equals(0))
                result.AppendLine("Typ pohledávky: vše");
            else
            {
                TypPohledavky typPohledavky = Cache.Instance(DbServer).GetTypPohledavky(typPohledavkyId);
                result.AppendLine(CnstTypPohledavky + string.Format("{0} {1}", typPohledavky.ZkratkaPohledavky, typPohledavky.TxtTypPoh.Trim()));
            }
            result.AppendLine();
            
            // The grouped-payer path replaces the per-claim loop entirely and returns right after
            // the title. It does not use rok, because its own query requires rok = 0.
            if (filtr.SdruzeniPlatci)
            {
                result.Append(_generateA103OneItemSdruzeniPlatci(varianta, ic, typPohledavkyId, filtr, anonymize));
                return result;
            }
            


            int ix = 0;
            // Unlike A101 and A102, the filter's payment method narrows the claim list here.
            IList<int> seznamId = _getSeznamIdPohledavky(ic, rok, typPohledavkyId, filtr.ZpusobUhrady);
            foreach (int pohledavkaId in seznamId)
            {
                Pohledavka pohledavka = new Pohledavka(pohledavkaId, Constants.ConMaxDate);

                _onProgressEvent(ix++, seznamId.Count, pohledavka.VarSym.ToString());

                if (_doCancel)
                {
                    result.Clear();
                    break;
                }

                // Each claim's lines go into rowData first, so they can be dropped whole if the
                // claim's balance fails the filter.
                StringBuilder rowData = new StringBuilder();
                Decimal celkemOcplatZaPlatce = 0;
                Decimal celkemZustatkyZaPlatce = 0;
                Decimal celkemSplatkaZaPlatce = 0;

                // The debtor text is written without a line break, so the first amount row
                // continues on the same line.
                _generateA103ZapisDluznika(varianta, rowData, pohledavka, anonymize);

                IList<Ocplat> seznamOcplatFiltered;
                IList<Ocplat> seznamOcplatZustatkyFiltered;
                IList<Splatka> seznamSplatkaFiltered;

                _generateA103getFilteredCollections(varianta, pohledavka, filtr,
                                           out seznamOcplatFiltered,            // položky přepisu poplatků kromě zůstatků
                                           out seznamOcplatZustatkyFiltered,    // položky zůstatků
                                           out seznamSplatkaFiltered);          // splátky

                #region celý výpočet placen
                /*
                 * Zkombinování jednotlivých seznamů
                 * Byl zvolen algoritmus kombinování končecných seznamů pomocí zjištění maxima a doplnéní neplnolkých kolekcí
                 */

                int maxRowCount = seznamSplatkaFiltered.Count > seznamOcplatFiltered.Count ? seznamSplatkaFiltered.Count : seznamOcplatFiltered.Count;
                // The row count is the longest of the three lists. Row i pairs the i-th charge,
                // carried balance and payment, and shorter lists print 0.00. For 2 charges, 0
                // carried balances and 3 payments, three rows are written, and the third shows a
                // 0.00 charge beside the third payment.
                maxRowCount = maxRowCount > seznamOcplatZustatkyFiltered.Count ? maxRowCount : seznamOcplatZustatkyFiltered.Count;

                // A claim with no items in any list gets a single line of zeros with a blank date.
                // For A103B and A103C that line also includes a zero starting balance.
                if (maxRowCount.Equals(0))
                {
                    if (varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C)
                        rowData.Append(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce4B));
                    rowData.AppendLine(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce5) +
                            0.ToString("#,0.00#").PadLeft(A103SirkaSloupce6 + 1) +
                            new string(' ', A103SirkaSloupce7) +
                            0.ToString("#,0.00#").PadLeft(A103SirkaSloupce6));

                }
                else
                {
                    int pocetZapsanychRadku = 0;

                    for (int i = 0; i < maxRowCount; i++)
                    {
                        _generateA103ZapisCastky(varianta, rowData, i, maxRowCount, seznamOcplatFiltered, seznamOcplatZustatkyFiltered, seznamSplatkaFiltered, ref celkemOcplatZaPlatce, ref celkemSplatkaZaPlatce, ref celkemZustatkyZaPlatce, ref pocetZapsanychRadku);
                    }

                    // The payer subtotal is written only when more than one row held an item; a
                    // single row already shows the balance in its own last column.
                    if (pocetZapsanychRadku > 1)
                        _generateA103ZapisCelkem(varianta, rowData, celkemOcplatZaPlatce, celkemZustatkyZaPlatce, celkemSplatkaZaPlatce);
                }
                #endregion

                // Zapis informaci o plátci
                if (_generateA103RozhodniseZdaZapsatSkupinu(celkemOcplatZaPlatce, celkemZustatkyZaPlatce, celkemSplatkaZaPlatce, filtr))
                {
                    // Only claims whose balance passes the filter are output and added to the
                    // section totals. A claim with no items has balance 0, so it appears only when
                    // zero balances are included.
                    result.Append(rowData);
                    celkemZustatky += celkemZustatkyZaPlatce;
                    celkemSplatka += celkemSplatkaZaPlatce;
                    celkemOcplat += celkemOcplatZaPlatce;
                }
            }

            // The type-total line is skipped after a cancel, leaving the cleared result empty.
            if (!_doCancel)
                _generateA103ZapisCelkemZaSkupinu(ref result, celkemOcplat, celkemSplatka, celkemZustatky, varianta);

            return result;
        }

        /// <summary>
        /// Získání detailních informací pro element v auditorské sestavě A103
        /// </summary>
        /// <param name="pohledavka"></param>
        /// <param name="filtr"></param>
        /// <param name="seznamOcplatFiltered">položky přepisu poplatků kromě zůstatků</param>
        /// <param name="seznamOcplatZustatkyFiltered">položky zůstatků</param>
        /// <param name="seznamSplatkaFiltered">splátky</param>
        private void _generateA103getFilteredCollections(EnA103Variant varianta, Pohledavka pohledavka, AuditorskeSestavyFiltrA103 filtr, out IList<Ocplat> seznamOcplatFiltered, out IList<Ocplat> seznamOcplatZustatkyFiltered, out IList<Splatka> seznamSplatkaFiltered)
        {
            // Charges and payments are sorted by date first, so rows pair the earliest charge with
            // the earliest payment. For A103B and A103C carried balances move to their own list.
            // For any other variant that list stays empty and carried balances stay among the
            // charges.
            seznamOcplatFiltered = pohledavka.OcplatSez.OrderBy(x => x.DatumSplatnosti).ToList();
            seznamOcplatZustatkyFiltered = new List<Ocplat>();
            seznamSplatkaFiltered = pohledavka.SplatkaSez.OrderBy(x => x.DatSpl).ToList();

            switch (varianta)
            {
                case EnA103Variant.A103B:
                    seznamOcplatZustatkyFiltered = seznamOcplatFiltered.Where(x => x.JeZustatekZMinulychLet).ToList();
                    seznamOcplatFiltered = seznamOcplatFiltered.Where(x => !x.JeZustatekZMinulychLet).ToList();
                    break;

                case EnA103Variant.A103C:
                    seznamOcplatZustatkyFiltered = seznamOcplatFiltered.Where(x => x.JeZustatekZMinulychLet).ToList();
                    seznamOcplatFiltered = seznamOcplatFiltered.Where(x => !x.JeZustatekZMinulychLet).ToList();
                    break;
            }

            #region Získání dat podle nastaveného filtru

            // A lower bound takes effect when it is on or after ConMinDate. An upper bound takes
            // effect only when strictly after ConMinDate, so ConMinDate means no upper bound. Both
            // bounds are inclusive.
            if (filtr.PredpisSplatnostOd.CompareTo(Constants.ConMinDate) >= 0)
            {
                seznamOcplatFiltered = seznamOcplatFiltered.Where(x => x.DatumSplatnosti.CompareTo(filtr.PredpisSplatnostOd) >= 0).ToList();
                seznamOcplatZustatkyFiltered = seznamOcplatZustatkyFiltered.Where(x => x.DatumSplatnosti.CompareTo(filtr.PredpisSplatnostOd) >= 0).ToList();
            }

            if (filtr.PredpisSplatnostDo.CompareTo(Constants.ConMinDate) > 0)
            {
                seznamOcplatFiltered = seznamOcplatFiltered.Where(x => x.DatumSplatnosti.CompareTo(filtr.PredpisSplatnostDo) <= 0).ToList();
                seznamOcplatZustatkyFiltered = seznamOcplatZustatkyFiltered.Where(x => x.DatumSplatnosti.CompareTo(filtr.PredpisSplatnostDo) <= 0).ToList();
            }

            if (filtr.SplatkaUhradaOd.CompareTo(Constants.ConMinDate) >= 0)
                seznamSplatkaFiltered = seznamSplatkaFiltered.Where(x => x.DatSpl.CompareTo(filtr.SplatkaUhradaOd) >= 0).ToList();

            if (filtr.SplatkaUhradaDo.CompareTo(Constants.ConMinDate) > 0)
                seznamSplatkaFiltered = seznamSplatkaFiltered.Where(x => x.DatSpl.CompareTo(filtr.SplatkaUhradaDo) <= 0).ToList();
            #endregion

        }

        /// <summary>
        /// Generování dat pro tiskovou sestavu refer A103
        /// </summary>
        /// <param name="varianta"></param>
        /// <param name="ic"></param>
        /// <param name="typPohledavkyId"></param>
        /// <param name="filtr"></param>
        /// <param name="anonymize"></param>
        /// <returns></returns>
        private StringBuilder _generateA103OneItemSdruzeniPlatci(EnA103Variant varianta, decimal ic, short typPohledavkyId, AuditorskeSestavyFiltrA103 filtr, bool anonymize)
        {
            // Totals over all groups that pass the filter. A group is a claim sharing payment with
            // its member claims, and its own totals are reset below whenever the group changes.
            decimal celkemOcplat = 0;
            decimal celkemZustatky = 0;
            decimal celkemSplatka = 0;

            List<IdPohlSpolecnyPlatce> idPohlSpolecnyPlatce = new List<IdPohlSpolecnyPlatce>();
            StringBuilder result = new StringBuilder();
            StringBuilder whereZpusobPlatbyComboBox = new StringBuilder();

            // Vse and Neuvedeno add no condition. Any other method limits only the group claim p1.
            if (!filtr.ZpusobUhrady.Equals(EnPohledavkaZpusobUhrady.Neuvedeno))
            {
                if (!filtr.ZpusobUhrady.Equals(EnPohledavkaZpusobUhrady.Vse))
                {
                    whereZpusobPlatbyComboBox.AppendFormat(" And p1.zp_platby = {0}", (int)filtr.ZpusobUhrady);
                }
            }
            
            // Pairs each group claim p1 with its member claims p2 through poh_spoplat, matching
            // var_sym to the group and vs_rp to the member; both must have the same ico and type
            // and rok 0. Ordering by the group's symbols keeps all pairs of a group consecutive,
            // which the loop below relies on.
            string sql = string.Format("Select p1.pohl pohledavka_skupina, p2.pohl pohledavka_clen " +
                                       "From poh_spoplat Join poh_pohl p1 On p1.var_sym = poh_spoplat.var_sym Join poh_pohl p2 on p2.var_sym = poh_spoplat.vs_rp " +
                                       "Where p1.ico = {0} And p2.ico = {0} And p1.typ_pohl = {1} And p2.typ_pohl = {1} And p1.rok = 0 And p2.rok = 0 and poh_spoplat.rok = 0{2}" +
                                       "Order By p1.var_sym, p1.spec_sym, p2.var_sym, p2.spec_sym",
                                       ic, typPohledavkyId, whereZpusobPlatbyComboBox);

            IDataReader dr = DbServer.ProvestSqlDotaz(sql);

            try
            {
                while (dr.Read())
                {
                    int pohlSkupina;
                    int pohlClen;
                    // Pairs where either ID fails to parse as int are skipped.
                    if (int.TryParse(dr[0].ToString(), out pohlSkupina) && int.TryParse(dr[1].ToString(), out pohlClen))
                    {
                        idPohlSpolecnyPlatce.Add(new IdPohlSpolecnyPlatce { IdPohlSkupina = pohlSkupina, IdPohlClen = pohlClen });
                    }

                }

            }
            finally
            {
                if (dr != null)
                    dr.Close();
            }

            // varSymCheck holds the current group's claim ID, not a variable symbol, and 0 means
            // no group has started yet. The per-payer totals, maxIndex (rows holding items) and
            // the data buffer are shared by all claims of the current group.
            int varSymCheck = 0;

            decimal celkemOcplatZaPlatce = 0;
            decimal celkemZustatkyZaPlatce = 0;
            decimal celkemSplatkaZaPlatce = 0;

            int pocetZapsanychRadku = 0;
            int maxIndex = 0;
            StringBuilder data = new StringBuilder();

            foreach (IdPohlSpolecnyPlatce spolecnyPlatce in idPohlSpolecnyPlatce)
            {
                Pohledavka pohledavkaTmp;
                // A change of group first closes the previous one: a subtotal if more than one row
                // held items, then output and section totals only if its balance passes the
                // filter. Then the buffers reset, and the group claim itself is loaded and its
                // debtor written.
                if (!varSymCheck.Equals(spolecnyPlatce.IdPohlSkupina))
                {
                    if (maxIndex > 1)
                        _generateA103ZapisCelkem(varianta, data, celkemOcplatZaPlatce, celkemZustatkyZaPlatce, celkemSplatkaZaPlatce);

                    if (!varSymCheck.Equals(0) && _generateA103RozhodniseZdaZapsatSkupinu(celkemOcplatZaPlatce, celkemZustatkyZaPlatce, celkemSplatkaZaPlatce, filtr))
                    {
                        celkemOcplat += celkemOcplatZaPlatce;
                        celkemZustatky += celkemZustatkyZaPlatce;
                        celkemSplatka += celkemSplatkaZaPlatce;
                        result.Append(data);
                    }

                    varSymCheck = spolecnyPlatce.IdPohlSkupina;
                    celkemOcplatZaPlatce = 0;
                    celkemSplatkaZaPlatce = 0;
                    celkemZustatkyZaPlatce = 0;
                    maxIndex = 0;
                    data.Clear();

                    pohledavkaTmp = new Pohledavka(varSymCheck, Constants.ConMaxDate);
                    _generateA103ZapisDluznika(varianta, data, pohledavkaTmp, anonymize);
                }
                else
                {
                    // Further pairs of the same group load only the member claim. Its rows are
                    // indented under the debtor text by 74 characters, or 61 for A103B and A103C.
                    pohledavkaTmp = new Pohledavka(spolecnyPlatce.IdPohlClen, Constants.ConMaxDate);
                    data.Append(new string(' ', A103SirkaSloupce1 + A103SirkaSloupce2 + A103SirkaSloupce3 - (varianta == EnA103Variant.A103B ? A103SirkaSloupce4B : 0) - (varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0)));
                }

                IList<Ocplat> seznamOcplatFiltered;
                IList<Ocplat> seznamOcplatZustatkyFiltered;
                IList<Splatka> seznamSplatkaFiltered;

                _generateA103getFilteredCollections(varianta, pohledavkaTmp, filtr,
                                          out seznamOcplatFiltered,            // položky přepisu poplatků kromě zůstatků
                                          out seznamOcplatZustatkyFiltered,    // položky zůstatků
                                          out seznamSplatkaFiltered);          // splátky

                // výpočet položek
                int maxRowCount = seznamSplatkaFiltered.Count > seznamOcplatFiltered.Count ? seznamSplatkaFiltered.Count : seznamOcplatFiltered.Count;
                maxRowCount = maxRowCount > seznamOcplatZustatkyFiltered.Count ? maxRowCount : seznamOcplatZustatkyFiltered.Count;

                if (maxRowCount.Equals(0))
                {
                    if (varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C)
                        data.Append(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce4B));
                    data.AppendLine(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce5) +
                            0.ToString("#,0.00#").PadLeft(A103SirkaSloupce6 + 1) +
                            new string(' ', A103SirkaSloupce7) +
                            0.ToString("#,0.00#").PadLeft(A103SirkaSloupce6));

                }
                else
                {
                    // The totals passed by ref belong to the group, so when a claim has a single
                    // row, its balance column shows the group's running balance rather than the
                    // claim's own.
                    for (int i = 0; i < maxRowCount; i++)
                    {
                        _generateA103ZapisCastky(varianta, data, i, maxRowCount, seznamOcplatFiltered, seznamOcplatZustatkyFiltered, seznamSplatkaFiltered, ref celkemOcplatZaPlatce, ref celkemSplatkaZaPlatce, ref celkemZustatkyZaPlatce, ref maxIndex);
                    }
                }
                // Here the progress index counts processed pairs and is raised after a pair is
                // written, with the cancel check following it.
                _onProgressEvent(pocetZapsanychRadku++, idPohlSpolecnyPlatce.Count, pohledavkaTmp.VarSym.ToString());
                if (_doCancel)
                {
                    result.Clear();
                    break;
                }
            }

            // After the loop, the last group is closed the same way as at each group change, but
            // only if not cancelled.
            if (!_doCancel && maxIndex > 1)
                _generateA103ZapisCelkem(varianta, data, celkemOcplatZaPlatce, celkemZustatkyZaPlatce, celkemSplatkaZaPlatce);

            if (!_doCancel && !varSymCheck.Equals(0) && _generateA103RozhodniseZdaZapsatSkupinu(celkemOcplatZaPlatce, celkemZustatkyZaPlatce, celkemSplatkaZaPlatce, filtr))
            {
                celkemOcplat += celkemOcplatZaPlatce;
                celkemZustatky += celkemZustatkyZaPlatce;
                celkemSplatka += celkemSplatkaZaPlatce;
                result.Append(data);
                data.Clear();
            }

            if (!_doCancel)
                _generateA103ZapisCelkemZaSkupinu(ref result, celkemOcplat, celkemSplatka, celkemZustatky, varianta);

            return result;
        }

        /// <summary>
        /// Zápis celkových hondot za jednoho platce
        /// </summary>
        /// <param name="celkemOcplat"></param>
        /// <param name="celkemZustatky"></param>
        /// <param name="celkemSplatka"></param>
        private void _generateA103ZapisCelkem(EnA103Variant varianta, StringBuilder obsahSestavy, Decimal celkemOcplat, Decimal celkemZustatky, Decimal celkemSplatka)
        {
            // variantOffset is 13 for A103B and A103C and 0 otherwise, so the label ends where the
            // name column ends, at 74 or 61. The balance is carried plus charges minus payments,
            // e.g. 100.00 + 250.00 - 300.00 = 50.00.
            int variantOffset = varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0;

            obsahSestavy.Append("Poplatník celkem:".PadLeft(A103SirkaSloupce1 + A103SirkaSloupce2 + A103SirkaSloupce3 - variantOffset));

            if (varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C)
                obsahSestavy.Append(celkemZustatky.ToString("#,0.00#").PadLeft(A103SirkaSloupce4B));

            obsahSestavy.Append(celkemOcplat.ToString("#,0.00#").PadLeft(A103SirkaSloupce5));
            obsahSestavy.Append(celkemSplatka.ToString("#,0.00#").PadLeft(A103SirkaSloupce6 + 1));
            obsahSestavy.Append(new string(' ', A103SirkaSloupce7));
            obsahSestavy.AppendLine((celkemZustatky + celkemOcplat - celkemSplatka).ToString("#,0.00#").PadLeft(A103SirkaSloupce6));
        }

        /// <summary>
        /// Zápis celkové součty za jeden typ pohledávky
        /// </summary>
        /// <param name="obsahSestavy"></param>
        /// <param name="celkemOcplat"></param>
        /// <param name="celkemSplatka"></param>
        /// <param name="celkemZustatky"></param>
        private void _generateA103ZapisCelkemZaSkupinu(ref StringBuilder obsahSestavy, Decimal celkemOcplat, Decimal celkemSplatka, decimal celkemZustatky, EnA103Variant varianta)
        {
            // Same layout as the payer subtotal, preceded by a blank line. The label becomes
            // "Celkem za typ pohledávky:" because CnstTypPohledavky is trimmed and lowercased with
            // the current culture.
            int variantOffset = varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0;

            obsahSestavy.AppendLine();
            obsahSestavy.Append(string.Format("Celkem za {0}", CnstTypPohledavky.TrimEnd().ToLower()).PadLeft(A103SirkaSloupce1 + A103SirkaSloupce2 + A103SirkaSloupce3 - variantOffset));
            if (varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C)
                obsahSestavy.Append(celkemZustatky.ToString("#,0.00#").PadLeft(A103SirkaSloupce4B));

            obsahSestavy.Append(celkemOcplat.ToString("#,0.00#").PadLeft(A103SirkaSloupce5));
            obsahSestavy.Append(celkemSplatka.ToString("#,0.00#").PadLeft(A103SirkaSloupce6 + 1));
            obsahSestavy.Append(new string(' ', A103SirkaSloupce7));

            obsahSestavy.Append((celkemZustatky + celkemOcplat - celkemSplatka).ToString("#,0.00#").PadLeft(A103SirkaSloupce6));
            obsahSestavy.AppendLine();
        }

        /// <summary>
        /// Zápis informací o plátci pohledávky
        /// </summary>
        /// <param name="obsahSestavy"></param>
        /// <param name="poh">pohledávka</param>
        private void _generateA103ZapisDluznika(EnA103Variant varianta, StringBuilder obsahSestavy, Pohledavka poh, bool anonymize)
        {
            // Writes the start of a claim's first row without a line break, so the caller can
            // append amounts on the same line. The specific symbol is zero-padded to 10 digits,
            // e.g. 42 becomes 0000000042, then padded to 11. The name text is cut to 51
            // characters, or 38 for A103B and A103C, and followed by ":".
            int variantOffset = varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0;
            obsahSestavy.Append(string.Format("{0}", poh.VarSym).PadRight(A103SirkaSloupce1));
            obsahSestavy.Append(poh.SpecifickySymbol.ToString().PadLeft(10, '0').PadRight(A103SirkaSloupce2));
            if (anonymize)
            {
                obsahSestavy.Append(string.Format("{0}", CnstAnonymizeString).PadRight(A103SirkaSloupce3 - 1 - variantOffset).Substring(0, A103SirkaSloupce3 - 1 - variantOffset) + ":");
            }
            else
            {
                // A missing address throws RecordNotFoundException and ends the whole report.
                // Anonymized output skips this check, because no address is read.
                if (poh.Platce.Adresa == null)
                    throw new RecordNotFoundException(string.Format("Plátce {0} (ID = {1}) nemá zadánu adresu.", poh.Platce.JmenoDluznika, poh.DluznikId));

                obsahSestavy.Append(string.Format("{0}, {1}", poh.Platce.JmenoDluznika, poh.Platce.Adresa.AdresaJednoradkova())
                       .PadRight(A103SirkaSloupce3 - 1 - variantOffset).Substring(0, A103SirkaSloupce3 - 1 - variantOffset) + ":");
            }
        }

        /// <summary>
        /// Rozhoduje zda po aplikaci filtru na poplatník zůstatkem disponuje
        /// </summary>
        /// <param name="celkemOcplat"></param>
        /// <param name="celkemzustatky"></param>
        /// <param name="celkemSplatka"></param>
        /// <param name="filtr"></param>
        /// <returns></returns>
        private bool _generateA103RozhodniseZdaZapsatSkupinu(decimal celkemOcplat, decimal celkemzustatky, decimal celkemSplatka, AuditorskeSestavyFiltrA103 filtr)
        {
            // Each check can only set the result, so they combine as a logical OR. A zero balance
            // with ZahrnoutNuloveZustatky off fails every ZahrnoutZustatky setting.
            bool result = false;

            // The balance is computed as in the subtotal line. A zero balance is included only
            // when ZahrnoutNuloveZustatky is set, because KladneIZaporne covers only non-zero balances of
            // either sign. For example, a balance of -50 passes under JenZaporne and KladneIZaporne, but not
            // under JenKladne.
            decimal zustatek = celkemzustatky + celkemOcplat - celkemSplatka;
            if (filtr.ZahrnoutNuloveZustatky && zustatek.Equals(0))
                result = true;
            if (filtr.ZahrnoutZustatky == EnZahrnoutZustatky.JenKladne && zustatek.CompareTo(0) > 0)
                result = true;
            if (filtr.ZahrnoutZustatky == EnZahrnoutZustatky.JenZaporne && zustatek.CompareTo(0) < 0)
                result = true;
            if (filtr.ZahrnoutZustatky == EnZahrnoutZustatky.KladneIZaporne && !zustatek.Equals(0))
                result = true;

            return result;
        }

        /// <summary>
        /// Zapis dat do auditorské sestavy na každý řádek
        /// </summary>
        /// <param name="obsahSestavy"></param>
        /// <param name="i"></param>
        /// <param name="seznamOcplat"></param>
        /// <param name="seznamOcplatZustatky"></param>
        /// <param name="seznamSplatka"></param>
        private void _generateA103ZapisCastky(EnA103Variant varianta, StringBuilder obsahSestavy, int i, int pocetRadku, IList<Ocplat> seznamOcplat, IList<Ocplat> seznamOcplatZustatky, IList<Splatka> seznamSplatka, ref Decimal celkemOcplat, ref Decimal celkemSplatka, ref Decimal celkemZustatky, ref int pocetZapsanychRadku)
        {
            // Writes row i of a claim: an indent after the first row, then the carried-balance
            // column for A103B and A103C, charge, payment, date and balance. The item at index i
            // is taken from each list, or null when that list is shorter, and missing amounts
            // print 0.00. Running totals are updated through the ref parameters.
            bool byloCoZapsat = false;

            if (i > 0)
                obsahSestavy.Append(new string(' ', A103SirkaSloupce1 + A103SirkaSloupce2 + A103SirkaSloupce3 - (varianta == EnA103Variant.A103B ? A103SirkaSloupce4B : 0) - (varianta == EnA103Variant.A103C ? A103SirkaSloupce4B : 0)));

            Ocplat ocplat = seznamOcplat.Count > i ? seznamOcplat[i] : null;
            Ocplat ocplatZustatek = seznamOcplatZustatky.Count > i ? seznamOcplatZustatky[i] : null;
            Splatka splatka = seznamSplatka.Count > i ? seznamSplatka[i] : null;

            if (varianta == EnA103Variant.A103B || varianta == EnA103Variant.A103C)
            {
                if (ocplatZustatek != null)
                {
                    byloCoZapsat = true;
                    celkemZustatky += ocplatZustatek.PlatbaOc;
                    obsahSestavy.Append(ocplatZustatek.PlatbaOc.ToString("#,0.00#").PadLeft(A103SirkaSloupce4B));
                }
                else
                    obsahSestavy.Append(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce4B));
            }

            string ocplatSplatnost = "";
            if (ocplat != null)
            {
                byloCoZapsat = true;
                celkemOcplat += ocplat.PlatbaOc;
                obsahSestavy.Append(ocplat.PlatbaOc.ToString("#,0.00#").PadLeft(A103SirkaSloupce5));
                ocplatSplatnost = ocplat.DatumSplatnosti.ToShortDateString();
            }
            else
                obsahSestavy.Append(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce5));

            if (splatka != null)
            {
                byloCoZapsat = true;
                celkemSplatka += splatka.ZaplCast;
                obsahSestavy.Append(splatka.ZaplCast.ToString("#,0.00#").PadLeft(A103SirkaSloupce6 + 1));
                // For A103C, when this row has a charge, the date column shows the charge's due
                // date instead of the payment date. Otherwise it shows the payment date, or spaces
                // when there is no payment.
                if (varianta == EnA103Variant.A103C && ocplatSplatnost != "")
                    obsahSestavy.Append(ocplatSplatnost.PadLeft(A103SirkaSloupce7));
                else
                    obsahSestavy.Append(splatka.DatSpl.ToShortDateString().PadLeft(A103SirkaSloupce7));
            }
            else
            {
                obsahSestavy.Append(0.ToString("#,0.00#").PadLeft(A103SirkaSloupce6 + 1));
                if (varianta == EnA103Variant.A103C && ocplatSplatnost != "")
                    obsahSestavy.Append(ocplatSplatnost.PadLeft(A103SirkaSloupce7));
                else
                    obsahSestavy.Append(new string(' ', A103SirkaSloupce7));
            }

            // The balance column is filled only when the claim has a single row. Its value is
            // carried plus charges minus payments from the running totals at this point.
            obsahSestavy.Append(pocetRadku.Equals(1)
                                ? (celkemZustatky + celkemOcplat - celkemSplatka).ToString("#,0.00#").PadLeft(A103SirkaSloupce6)
                                : new string(' ', A103SirkaSloupce6));

            obsahSestavy.AppendLine();

            // Counts the row only if some item was present; callers use the count to decide
            // whether to write a subtotal line.
            if (byloCoZapsat)
                pocetZapsanychRadku = pocetZapsanychRadku + 1;
        }

        #endregion

        #region Privátní metody pro generování přehledů
        /// <summary>
        /// Vytvoření headeru pro report A104
        /// </summary>
        /// <returns></returns>
        private StringBuilder _generateA104Header()
        {
            // Two lines using the A104 widths; the second line only labels the expected-payment
            // and balance columns.
            StringBuilder result = new StringBuilder();
            result.AppendLine();
            result.Append("Typ".PadRight(A104SirkaSloupce1));
            result.Append("Text".PadRight(A104SirkaSloupce2));
            result.Append("Očekávaná".PadLeft(A104SirkaSloupce3));
            result.Append("Uhrazeno".PadLeft(A104SirkaSloupce4));
            result.Append("Zůstatek".PadLeft(A104SirkaSloupce5));
            result.AppendLine();
            result.Append(new string(' ', A104SirkaSloupce1));
            result.Append(new string(' ', A104SirkaSloupce2));
            result.Append("platba".PadLeft(A104SirkaSloupce3));
            result.Append(new string(' ', A104SirkaSloupce4));
            result.Append("(dluh)".PadLeft(A104SirkaSloupce5));
            result.AppendLine();

            return result;
        }

        /// <summary>
        /// Generování dat pro report A104
        /// </summary>
        /// <param name="ic"></param>
        /// <param name="rok"></param>
        /// <param name="typPohledavkyId"></param>
        /// <param name="soucetPredpisu"></param>
        /// <param name="soucetPlateb"></param>
        /// <returns></returns>
        private StringBuilder _generateA104OneItem(decimal ic, short rok, short typPohledavkyId, AuditorskeSestavyFiltrA104 filtr, out Decimal soucetPredpisu, out Decimal soucetPlateb)
        {
            // Sums one type's charges and payments over all its claims and writes a single row.
            // Both sums are also returned through out parameters so the caller can build the grand
            // total.
            StringBuilder result = new StringBuilder();
            int ix = 0;
            soucetPredpisu = 0;
            soucetPlateb = 0;

            IList<int> seznamId = _getSeznamIdPohledavky(ic, rok, typPohledavkyId, filtr.ZpusobUhrady);

            foreach (int id in seznamId)
            {
                Pohledavka pohledavka = new Pohledavka(id, Constants.ConMaxDate);
                _onProgressEvent(ix++, seznamId.Count, pohledavka.VarSym.ToString());
                if (_doCancel)
                {
                    result.Clear();
                    break;
                }

                // Here a bound set exactly to ConMinDate is ignored for both the lower and upper
                // limits, unlike the lower bounds in _generateA103getFilteredCollections. The
                // Where calls stay lazy until Sum runs them.
                IEnumerable<Ocplat> ocplaty = pohledavka.OcplatSez;
                if (filtr.PredpisSplatnostOd.CompareTo(Constants.ConMinDate) > 0)
                    ocplaty = ocplaty.Where(x => x.DatumSplatnosti.CompareTo(filtr.PredpisSplatnostOd) >= 0);
                if (filtr.PredpisSplatnostDo.CompareTo(Constants.ConMinDate) > 0)
                    ocplaty = ocplaty.Where(x => x.DatumSplatnosti.CompareTo(filtr.PredpisSplatnostDo) <= 0);

                soucetPredpisu += ocplaty.Sum(x => x.PlatbaOc);

                IEnumerable<Splatka> splatky = pohledavka.SplatkaSez;
                if (filtr.SplatkaUhradaOd.CompareTo(Constants.ConMinDate) > 0)
                    splatky = splatky.Where(x => x.DatSpl.CompareTo(filtr.SplatkaUhradaOd) >= 0);
                if (filtr.SplatkaUhradaDo.CompareTo(Constants.ConMinDate) > 0)
                    splatky = splatky.Where(x => x.DatSpl.CompareTo(filtr.SplatkaUhradaDo) <= 0);

                soucetPlateb += splatky.Sum(x => x.ZaplCast);
            }
            if (!_doCancel)
            {
                // The type row is written after all claims, and only when not cancelled; its
                // abbreviation and text come from the shared cache. The balance is charges minus
                // payments, e.g. 1,200.00 - 900.00 = 300.00.
                TypPohledavky typPohledavky = Cache.Instance(DbServer).GetTypPohledavky(typPohledavkyId);
                result.Append(typPohledavky.ZkratkaPohledavky.ToString().PadRight(A104SirkaSloupce1));
                result.Append(typPohledavky.TxtTypPoh.Trim().PadRight(A104SirkaSloupce2));

                result.Append(soucetPredpisu.ToString("#,0.00#").PadLeft(A104SirkaSloupce3));
                result.Append(soucetPlateb.ToString("#,0.00#").PadLeft(A104SirkaSloupce4));
                result.Append((soucetPredpisu - soucetPlateb).ToString("#,0.00#").PadLeft(A104SirkaSloupce5)); 
                result.AppendLine();
            }

            return result;
        }
        #endregion

        /// <summary>
        /// One row of the grouped-payer query: the group claim ID and a member claim ID.
        /// </summary>
        private class IdPohlSpolecnyPlatce
        {
            internal int IdPohlSkupina;
            internal int IdPohlClen;
        }
    }
}
