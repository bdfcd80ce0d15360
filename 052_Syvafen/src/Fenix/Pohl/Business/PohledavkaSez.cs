/*
 * Holds Pohledavka objects loaded through the CDbServer taken at construction, by one of two
 * loaders. NaplnitNeuhrazeneKDatu reads variable symbols and loads each pohledavka separately. It
 * keeps those with a positive balance, reports progress through OnProgress and stops early when
 * DoCancel sets the shared flag. Naplnit builds one filtered query and drops duplicate rows while
 * reading. Both loaders clear the list first and apply the requested sort at the end.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Microsoft.VisualBasic;

namespace Syvafen.Fenix.Pohl.Business
{
    [ComSourceInterfaces(typeof (IProcessEvent))]
    [ComDefaultInterface(typeof (IPohledavkaSez))]
    [ClassInterface(ClassInterfaceType.None)]
    [ComClass("B228C952-C02D-4DB6-9248-FF3315F743D4", "8F5D6FD0-6D5E-4A69-8117-1213E93415B9", "7201F1E6-AC4E-471F-AA59-79CAB9F5973C")]
    public class PohledavkaSez : List<Pohledavka>, IPohledavkaSez
    {
        #region Delegates

        [ComVisible(false)]
        public delegate void OnProgressDelegate(int step, int totalSteps, string message);

        #endregion

        #region Constants

        #endregion

        #region Event

        public event OnProgressDelegate OnProgress;

        private void _onProgressEvent(int step, int totalSteps, string message)
        {
            if (OnProgress != null)
            {
                OnProgress(step, totalSteps, message);
            }
        }

        #endregion

        #region Constructors

        public PohledavkaSez()
        {
            _dbServer = CUniServer.DbServer();
        }

        #endregion

        #region Private Methods

        private static string _seznamId(string seznam)
        {
            // Parses and rewrites each comma-separated element as an integer, so only integers
            // reach the In clause; a bad element throws FormatException.
            return String.Join(",", seznam.Split(',').Select(x => Int32.Parse(x, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)));
        }

        #endregion

        #region Public Properties

        public Pohledavka[] GetArray
        {
            get { return ToArray(); }
        }

        #endregion

        #region Public Methods

        private readonly CDbServer _dbServer;
        private bool _doCancel;

        public new System.Collections.IEnumerator GetEnumerator()
        {
            return base.GetEnumerator();
        }

        /// <summary>
        /// Explicit interface member that exposes List.Count through IPohledavkaSez.
        /// </summary>
        int IPohledavkaSez.Count
        {
            get
            {
                return Count;
            }
        }

        /// <summary>
        /// Treats native and ODBC Oracle connections alike; Naplnit uses this to choose
        /// case-insensitive name matching.
        /// </summary>
        private bool IsOracle
        {
            get
            {
                return _dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_Oracle || _dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra;
            }
        }

        /// <summary>
        /// Loads every pohledavka of the year and types whose balance as of platnostKDatu is above
        /// zero, one per variable symbol, then sorts the result.
        /// </summary>
        public void NaplnitNeuhrazeneKDatu(short rok, String idTypPohledavky, DateTime platnostKDatu, EnTrideniSeznamu trideni)
        {
            if (String.IsNullOrWhiteSpace(idTypPohledavky)) throw new NullReferenceException("idTypPohledavky");
            // EnTrideniSeznamu has no member with value 2, so Enum.IsDefined rejects 2 along with
            // any other undefined value.
            if (!Enum.IsDefined(typeof (EnTrideniSeznamu), trideni)) throw new InvalidOperationException("parametr trideni neodpovídá hodnotě výčtu EnTrideniSeznamu");

            Clear();

            List<decimal> listVarSym = new List<decimal>();
            _doCancel = false;

            string sql = String.Format("Select var_sym From poh_pohl Where rok = {0} And typ_pohl In ({1})", rok, _seznamId(idTypPohledavky));

            using (IDataReader data = _dbServer.ProvestSqlDotaz(sql))
            {
                while (data.Read())
                {
                    decimal varSym;
                    DbConvert.DBValueToDecimal(data[0], out varSym, -1);

                    // Only symbols above -1 are kept, so a row that converts to the -1 passed as
                    // the third argument is dropped.
                    if (varSym > -1)
                        listVarSym.Add(varSym);
                }
            }

            int step = 0;
            foreach (decimal varSym in listVarSym)
            {
                _onProgressEvent(step++, listVarSym.Count, listVarSym.ToString());
                Pohledavka pohl = new Pohledavka();
                pohl.NaplnitDleVs(varSym, platnostKDatu);

                string message;
                //následně provest příslušné kontroly, že se nebudou generovat výpisy, které nebudou platné (negativní pohledavky a pod.)
                pohl.CheckReadyForStatements(out message);

                // Only a positive computed balance is kept; pohledavky with zero or negative
                // balance are left out.
                if (pohl.ZustatekVypocitany > 0)
                {
                    Add(pohl);
                }

                // Cancel empties the list, so a cancelled run ends with nothing loaded, and the
                // sort below runs on an empty list.
                if (_doCancel)
                {
                    Clear();
                    break;
                }
            }

            // List.Sort is not stable, so pohledavky with equal keys may come out in any order.
            switch (trideni)
            {
                case EnTrideniSeznamu.PohledavkaId:
                    Sort((pohl, pohl1) => pohl.PohledavkaId.CompareTo(pohl1.PohledavkaId));
                    break;
                case EnTrideniSeznamu.VariabilnISymbol:
                    Sort((pohl, pohl1) => pohl.VarSym.CompareTo(pohl1.VarSym));
                    break;
                case EnTrideniSeznamu.DatumNejstarsihoNeuhrazenenoPredpisuSestupne:
                    // The arguments are swapped so the oldest-unpaid date sorts in descending
                    // order.
                    Sort((pohl, pohl1) => pohl1.DatumNejstarsihoNeuhrazenenoPredpisu.CompareTo(pohl.DatumNejstarsihoNeuhrazenenoPredpisu));
                    break;
                case EnTrideniSeznamu.IdDluznika:
                    Sort((pohl, pohl1) => pohl.DluznikId.CompareTo(pohl1.DluznikId));
                    break;
            }
        }

        /// <summary>
        /// Získá seznam všech variabilních symbolů pro daný rok a typ pohledávky
        /// </summary>
        /// <param name="rok">Rok</param>
        /// <param name="idTypPohledavky">ID typu pohledávky</param>
        /// <returns>Pole všech VS</returns>
        public decimal[] GetSeznamVSPredpisuProTypPohledavky(short rok, Int32 idTypPohledavky)
        {
            List<decimal> varSymSez = new List<decimal>();
            string sql = String.Format("Select var_sym From poh_pohl Where rok = {0}", rok);
            // An idTypPohledavky of 0 returns the symbols of all types in that year.
            sql += idTypPohledavky != 0 ? String.Format(" And typ_pohl = {0}", idTypPohledavky) : String.Empty;

            using (IDataReader data = _dbServer.ProvestSqlDotaz(sql))
            {
                while (data.Read())
                {
                    decimal varSym;
                    // A value is added only when the conversion returns true.
                    if (DbConvert.DBValueToDecimal(data[0], out varSym, 0)) varSymSez.Add(varSym);
                }
            }

            return varSymSez.ToArray();
        }

        public enum EnTrideni
        {
            /// <summary>
            /// Netridit keeps the query order, which puts the highest id_poh_kalend first.
            /// </summary>
            Netridit = 0,
            VatriabilniSymbol = 1,
            JmenoPlatce = 2,
        }

        public enum EnTrideniSeznamu
        {
            PohledavkaId = 0,
            VariabilnISymbol = 1,
            DatumNejstarsihoNeuhrazenenoPredpisuSestupne = 3,
            IdDluznika = 4,
        }

        /// <summary>
        /// Loads pohledavky of one ico and year in a single query with optional filters; each one
        /// is built as of platnostKDatu.
        /// </summary>
        public void Naplnit(decimal ico, short rok, DateTime platnostKDatu, short typPohledavkyId, decimal varSymOd, decimal varSymDo, string jmenoDluznika, string typOcplatSeznam, EnTrideni sort)
        {
            if (varSymOd.CompareTo(varSymDo) > 0) throw new PohlException("VarSymOd {0}, musí být menší nebo stejný jako VarSymDo {1}.", varSymOd, varSymDo);
            // Because the test is <= 0, the cut-off moment itself is rejected, and only later
            // moments pass.
            if (platnostKDatu.CompareTo(new DateTime(2000, 1, 1)) <= 0) throw new PohlException("platnostKDatu musí být alespoň v roce 2000 ({0})", platnostKDatu);

            Clear();

            ColumnValueList cvlData = Pohledavka.GetStructure(true);

            StringBuilder filtr = new StringBuilder();
            StringBuilder join = new StringBuilder();

            if (typPohledavkyId > 0)
            {
                filtr.AppendFormat(" And poh_pohl.typ_pohl = {0} ", typPohledavkyId);
            }
            // The variable-symbol range applies only when varSymOd is positive, and varSymDo is
            // then used as given. A positive varSymDo on its own is ignored.
            if (varSymOd > 0)
            {
                filtr.AppendFormat(" And poh_pohl.var_sym Between {0} And {1} ", varSymOd, varSymDo);
            }
            if (!String.IsNullOrEmpty(typOcplatSeznam))
            {
                string[] typOcplat = typOcplatSeznam.Split(',');
                // Each type code is wrapped in single quotes with embedded quotes doubled, so
                // "A,B" becomes 'A','B'.
                filtr.AppendFormat(" And poh_ocplat.typ_ocplat in ({0}) ", String.Join(",", typOcplat.Select(x => String.Format("'{0}'", x.Replace("'", "''")))));
                // This join yields one row per matching predpis, so the same pohledavka can appear
                // several times.
                join.Append(" Join poh_ocplat On poh_pohl.pohl = poh_ocplat.pohl");
            }
            if (!String.IsNullOrWhiteSpace(jmenoDluznika))
            {
                // The name is matched as a prefix. On Oracle both sides are upper-cased, so the
                // match ignores case.
                filtr.AppendFormat(IsOracle ? " And UPPER(poh_dluznik.jm_dluz) Like UPPER('{0}%')" : " And poh_dluznik.jm_dluz Like '{0}%'", jmenoDluznika.Replace("'", "''"));
                join.Append(" Join poh_dluznik On poh_pohl.dluznik = poh_dluznik.dluznik");
            }

            // The placeholders are filled out of order: {3} puts the extra joins after the
            // calendar join, {4} is the year and {2} the filters. The left join can also repeat a
            // pohledavka once for each calendar row.
            string sql = String.Format("Select {0} From poh_pohl Left Outer Join poh_as_pohl_kalend on poh_pohl.pohl = poh_as_pohl_kalend.pohl{3} Where poh_pohl.ico = {1} And rok = {4}{2} Order By poh_as_pohl_kalend.id_poh_kalend Desc", cvlData.GetSqlColumns(), ico, filtr, join, rok);

             using (IDataReader data = _dbServer.ProvestSqlDotaz(sql))
             {
                 while (data.Read())
                 {
                     cvlData.FillDataFromRecord(data);

                     Pohledavka pohlToAdd = new Pohledavka(cvlData, platnostKDatu);
                     // Keeps only the first row of each PohledavkaId, which is the one with the
                     // highest id_poh_kalend given the ordering. Each Exists call scans the list,
                     // so loading time grows with the square of the row count.
                     if (!Exists(x => x.PohledavkaId == pohlToAdd.PohledavkaId)) Add(pohlToAdd);
                 }
             }

            switch (sort)
            {
                case EnTrideni.VatriabilniSymbol:
                    Sort((pohl, pohl1) => pohl.VarSym.CompareTo(pohl1.VarSym));
                    break;
                case EnTrideni.JmenoPlatce:
                    // Debtor names are compared using the current culture's rules.
                    Sort((pohl, pohl1) => String.Compare(pohl.Platce.JmenoDluznika, pohl1.Platce.JmenoDluznika, StringComparison.CurrentCulture));
                    break;
            }
        }

        public void DoCancel()
        {
            // Only sets the flag; NaplnitNeuhrazeneKDatu sees it after it finishes the current
            // pohledavka.
            _doCancel = true;
        }

        #endregion

        #region Public Set and Get grups

        #endregion
    }
}
