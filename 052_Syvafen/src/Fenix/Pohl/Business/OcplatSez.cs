/*
 * Builds lists of predpis rows (Ocplat) from poh_ocplat and runs counting and selection queries
 * through the CDbServer taken at construction. GetSeznamIdPredpisu is the main path. It drops old
 * temporary tables and creates a new one. It then loads each matching Pohledavka, filters its
 * Ocplat items by remaining balance and writes the chosen ids into that table. Progress goes out
 * through OnProgress, and a flag set by DoCancel stops the loop between pohledavky. The internal
 * constructor fills the list for one pohledavka, and SortByFieldName reorders loaded items by
 * reflection.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Microsoft.VisualBasic;

using Constants = Syvafen.Fenix.Pohl.Core.Constants;
namespace Syvafen.Fenix.Pohl.Business
{
    [ComSourceInterfaces(typeof (IProcessEvent))]
    [ComDefaultInterface(typeof (IOcplatSez))]
    [ClassInterface(ClassInterfaceType.None)]
    [ComClass("800DB52F-B5C0-4A6D-9ED5-CBAD00E31F8D", "9B40A3C1-976F-44E8-B536-E1982630338E", "D6E64E55-3F72-430C-A28C-0B6271F4C932")]
    public class OcplatSez : List<Ocplat>, IOcplatSez
    {
        #region Delegates

        [ComVisible(false)]
        public delegate void OnProgressDelegate(int step, int totalSteps, string message);

        #endregion

        #region Constants

        #endregion

        #region Event

        /// <summary>
        /// Uses the delegate type declared in PohledavkaSez; GetSeznamIdPredpisu raises it once per
        /// pohledavka, before that pohledavka is loaded.
        /// </summary>
        public event PohledavkaSez.OnProgressDelegate OnProgress;

        /// <summary>
        /// The null check makes raising progress a no-op when no handler is attached.
        /// </summary>
        private void _onProgressEvent(int step, int totalSteps, string message)
        {
            if (OnProgress != null)
            {
                OnProgress(step, totalSteps, message);
            }
        }

        #endregion

        #region Variables

        #endregion

        #region Constructors

        public OcplatSez()
        {
            _dbServer = CUniServer.DbServer();
        }

        /// <summary>
        /// Fills the list right away with the Ocplat rows of one pohledavka that fall due on or
        /// before kDatu.
        /// </summary>
        internal OcplatSez(int pohledavkaId, DateTime kDatu)
            : this()
        {
            _naplnitDlePohledavkaId(pohledavkaId, kDatu);
        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Each comma-separated element is parsed as an invariant-culture integer and written back,
        /// so only integers reach the SQL In clause: " 3,07" becomes "3,7". An empty or non-numeric
        /// element, as in "1,,2", throws FormatException before any SQL is built.
        /// </summary>
        private static string _seznamId(string seznam)
        {
            return String.Join(",", seznam.Split(',').Select(x => Int32.Parse(x, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)));
        }

        #endregion

        #region Public Properties

        public DateTime PlatnostKDatu { get; private set; }

        public Ocplat[] GetArray
        {
            get { return ToArray(); }
        }

        #endregion

        #region Public Methods

        private readonly CDbServer _dbServer;
        private bool _doCancel;

        /// <summary>
        /// Returns the list's enumerator as the non-generic IEnumerator; code that holds a
        /// List&lt;Ocplat&gt; reference still gets List's own enumerator.
        /// </summary>
        public new System.Collections.IEnumerator GetEnumerator()
        {
            return base.GetEnumerator();
        }

        /// <summary>
        /// Returns how many Ocplat ids were written into a newly created table; its name and id
        /// column come back through the out parameters, and the caller reads the selection from
        /// there. The table is dropped only when an exception occurs in the try block, so a
        /// cancelled run leaves it existing, empty, with a result of 0.
        /// </summary>
        public int GetSeznamIdPredpisu(string idTypPohledavkySeznam, DateTime datumPredpisuOd, DateTime datumPredpisuDo,
            DateTime platnostKDatu, bool filtrovatZustatek, decimal neuhrazenaCaska, decimal variabilniSymbolOd,
            decimal variabilniSymbolDo, out string nazevTabulky, out string nazevSloupce)
        {
            if (String.IsNullOrWhiteSpace(idTypPohledavkySeznam)) throw new ArgumentNullException("idTypPohledavkySeznam");
            if (datumPredpisuOd.CompareTo(datumPredpisuDo) > 0) throw new PohlException(String.Format("datumPredpisuOd {0} nesmí být menší než datumPredpisuDo {1}", datumPredpisuOd.ToShortDateString(), datumPredpisuDo.ToShortDateString()));

            // Resets the flag so that a DoCancel from an earlier run cannot stop this one.
            _doCancel = false;
            string sql;

            #region Smazat staré tabulky

            List<string> tabulkyVDB = new List<string>();

            // Oracle stores unquoted table names in upper case, so the prefix is upper-cased
            // before searching user_tables; other databases are searched through
            // information_schema.
            if (_dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_Oracle || _dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra)
            {
                sql = String.Format("Select table_name FROM user_tables Where table_name Like '{0}%'", "poh_tmp_904_".ToUpper());
            }
            else
            {
                sql = String.Format("Select TABLE_NAME From information_schema.tables Where TABLE_NAME Like '{0}%'", "poh_tmp_904_");
            }

            IDataReader reader = _dbServer.ProvestSqlDotaz(sql);
            try
            {
                while (reader.Read())
                {
                    tabulkyVDB.Add(reader[0].ToString());
                }
            }
            finally
            {
                if (reader != null)
                {
                    reader.Close();
                }
            }

            foreach (string item in tabulkyVDB)
            {
                // The suffix after the prefix is the DateTime.Ticks value written when the table
                // was created below.
                long vytvoreno = long.Parse(item.Substring("poh_tmp_904_".Length));

                // A table is dropped when its ticks are more than two days old, that is more than
                // 2 × 864,000,000,000 = 1,728,000,000,000 ticks before now.
                if (vytvoreno < DateTime.Now.AddDays(-2).Ticks)
                {
                    sql = String.Format("Drop Table {0}", item);
                    _dbServer.ProvestSqlPrikaz(sql);
                }
            }

            #endregion

            nazevTabulky = String.Format("{0}{1}", "poh_tmp_904_", DateTime.Now.Ticks);
            nazevSloupce = "id";

            sql = String.Format("Create Table {0} ({1} int not null)", nazevTabulky, nazevSloupce);
            _dbServer.ProvestSqlPrikaz(sql);

            try
            {
                List<int> result = new List<int>();
                List<int> vsichniDluznici = new List<int>();

                System.Text.StringBuilder filtr = new System.Text.StringBuilder();

                // The due-date range applies only when datumPredpisuOd is later than
                // Constants.ConMinDate. Each variable-symbol bound applies only when it is
                // positive, so 0 leaves that side open.
                if (datumPredpisuOd.CompareTo(Constants.ConMinDate) > 0)
                {
                    filtr.AppendFormat(" And dat_spl Between {0} And {1}", DbConvert.DateTimeToSql(datumPredpisuOd), DbConvert.DateTimeToSql(datumPredpisuDo));
                }
                if (variabilniSymbolOd > 0)
                {
                    filtr.AppendFormat(" And var_sym >= {0}", variabilniSymbolOd);
                }
                if (variabilniSymbolDo > 0)
                {
                    filtr.AppendFormat(" And var_sym <= {0}", variabilniSymbolDo);
                }

                // Grouping by var_sym with Max keeps one pohledavka per variable symbol, the one
                // with the highest id. The join keeps only pohledavky that have predpis rows
                // passing the filter.
                sql = String.Format("Select Max(poh_pohl.pohl) From poh_pohl Join poh_ocplat On poh_pohl.pohl = poh_ocplat.pohl Where typ_pohl In ({0}) {1} Group By var_sym", _seznamId(idTypPohledavkySeznam), filtr);
                reader = _dbServer.ProvestSqlDotaz(sql);
                try
                {
                    while (reader.Read())
                    {
                        vsichniDluznici.Add(int.Parse(reader[0].ToString()));
                    }
                }
                finally
                {
                    if (reader != null)
                    {
                        reader.Close();
                    }
                }

                int step = 0;
                foreach (int pohlId in vsichniDluznici)
                {
                    // Step counts from 0, so with 10 pohledavky the last report is step 9 of 10.
                    _onProgressEvent(step++, vsichniDluznici.Count, vsichniDluznici.ToString());

                    //načíst vlastní pohledavku s jejím sezmanem předpisů
                    string message;
                    // The query above only chooses which pohledavky are visited; the ids taken
                    // below come from each one's OcplatSezAll, not from the filtered rows.
                    Pohledavka pohl = new Pohledavka(pohlId, platnostKDatu);

                    //následně provest příslušné kontroly, že se nebudou generovat výpisy, které nebudou platné (negativní pohledavky a pod.)
                    pohl.CheckReadyForStatements(out message);

                    // With filtering on, items marked JeZustatekZMinulychLet are skipped, and
                    // neuhrazenaCaska chooses the test. A value of 0 keeps any nonzero balance. A
                    // value of 100 keeps a balance of 150 but not 50. A value of -100 keeps -150
                    // but not -50. With filtering off, every item's id is taken.
                    if (filtrovatZustatek)
                    {
                        if (neuhrazenaCaska.Equals(0))
                        {
                            result.AddRange(pohl.OcplatSezAll
                                            .Where(item => !item.JeZustatekZMinulychLet && !item.ZustatekVypocitany.Equals(0))
                                            .Select(item => item.OcplatId));
                        }
                        else if (neuhrazenaCaska > 0)
                        {
                            result.AddRange(pohl.OcplatSezAll
                                            .Where(item => !item.JeZustatekZMinulychLet && item.ZustatekVypocitany >= neuhrazenaCaska)
                                            .Select(item => item.OcplatId));
                        }
                        else if (neuhrazenaCaska < 0)
                        {
                            result.AddRange(pohl.OcplatSezAll
                                            .Where(item => !item.JeZustatekZMinulychLet && item.ZustatekVypocitany <= neuhrazenaCaska)
                                            .Select(item => item.OcplatId));
                        }
                    }
                    else
                    {
                        result.AddRange(pohl.OcplatSezAll
                                        .Select(item => item.OcplatId));
                    }

                    // On cancel the collected ids are discarded, so nothing is inserted and 0 is
                    // returned.
                    if (_doCancel)
                    {
                        result.Clear();
                        break;
                    }
                }

                foreach (int ocplatId in result)
                {
                    sql = String.Format("Insert Into {0} ({1}) Values ({2})", nazevTabulky, nazevSloupce, ocplatId);
                    _dbServer.ProvestSqlPrikaz(sql);
                }

                return result.Count;
            }
            catch (Exception)
            {
                // Dropping the new table here means a failed run leaves no table behind; the
                // original exception is then rethrown.
                sql = String.Format("Drop Table {0}", nazevTabulky);
                _dbServer.ProvestSqlPrikaz(sql);
                throw;
            }
        }

        /// <summary>
        /// Replaces the contents with the Ocplat rows of one pohledavka due on or before the date
        /// part of kDatu. The same ColumnValueList is refilled for each row before an Ocplat is
        /// built from it.
        /// </summary>
        private void _naplnitDlePohledavkaId(int pohledavkaId, DateTime kDatu)
        {
            PlatnostKDatu = kDatu.Date;

            Clear();

            ColumnValueList cvlData = Ocplat.GetStructure();

            string sql = String.Format("Select {0} From poh_ocplat Where pohl = {1} and dat_spl <= {2}", cvlData.GetSqlColumns(), pohledavkaId, DbConvert.DateTimeToSql(PlatnostKDatu));

            using (IDataReader data = _dbServer.ProvestSqlDotaz(sql))
            {
                while (data.Read())
                {
                    cvlData.FillDataFromRecord(data);
                    Add(new Ocplat(cvlData, PlatnostKDatu));
                }
            }
        }

        public int GetCountByFiltr(short typPohledavkyId, short rok, DateTime minDatumSplatnosti)
        {
            // Counts predpis rows of one year and pohledavka type whose due date is on or after
            // minDatumSplatnosti.
            string sql = String.Format("Select Count(poh_ocplat.ocplat) From poh_pohl Join poh_ocplat On poh_pohl.pohl = poh_ocplat.pohl Where poh_pohl.rok = {0} And poh_pohl.typ_pohl = {1} And poh_ocplat.dat_spl >= {2}", rok, typPohledavkyId, DbConvert.DateTimeToSql(minDatumSplatnosti));
            return _dbServer.GetScalar(sql);
        }

        public int GetCountNezauctovane(short typPohledavkyId, short rok, DateTime predDatemSplatnosti)
        {
            // Counts predpis rows of one year and type that are due strictly before
            // predDatemSplatnosti. They must also have cid 0, vydano other than 2, vymahat other
            // than '!' and a typ_ocplat other than the formatted text of
            // Ocplat.EnTypOcplat.Q_OpravnyPredpis.
            string sql =
                String.Format("Select Count(poh_ocplat.ocplat) From poh_pohl Join poh_ocplat On poh_pohl.pohl = poh_ocplat.pohl Where poh_pohl.rok = {0} And poh_pohl.typ_pohl = {1} And poh_ocplat.dat_spl < {2} And poh_ocplat.cid = 0 And poh_ocplat.vydano <> 2 And poh_ocplat.vymahat <> '!' And poh_ocplat.typ_ocplat <> '{3}'", rok, typPohledavkyId, DbConvert.DateTimeToSql(predDatemSplatnosti), Ocplat.EnTypOcplat.Q_OpravnyPredpis);
            return _dbServer.GetScalar(sql);
        }

        /// <summary>
        /// Sorts in place by the value of a public Ocplat property read through reflection. OrderBy
        /// keeps equal items in their order, and values go through the default comparer, so the
        /// property type must be comparable. The list is then cleared and refilled from the sorted
        /// copy.
        /// </summary>
        public void SortByFieldName(string fieldName, bool ascending)
        {
            if (String.IsNullOrWhiteSpace(fieldName)) throw new PohlException("Parametr fieldName musí být zadán");

            // Checking the name first makes a misspelled field fail with PohlException instead of
            // a null reference inside the sort key.
            if (typeof (Ocplat).GetProperty(fieldName) == null) throw new PohlException("Pro typ Ocplat nebyl nalezen atribut {0}", fieldName);

            List<Ocplat> newData = this.ToList();

            newData = ascending ? newData.OrderBy(x => x.GetType().GetProperty(fieldName).GetValue(x, null)).ToList() : newData.OrderByDescending(x => x.GetType().GetProperty(fieldName).GetValue(x, null)).ToList();

            Clear();

            AddRange(newData);
        }

        public void DoCancel()
        {
            // Only sets the flag; GetSeznamIdPredpisu sees it after it finishes the current
            // pohledavka.
            _doCancel = true;
        }

        #endregion

        #region Public Set and Get grups

        #endregion
    }
}
