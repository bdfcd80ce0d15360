/*
 * Loads every poh_komodp row whose pohl equals a given Pohledavka's id into a COM-visible list of
 * KomunalniOdpad objects. The list can only be built through the constructor that takes that
 * Pohledavka.
 */
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Microsoft.VisualBasic;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.Business
{
    [ComClass("D5704193-FBE5-4E49-B52D-B59F1655EF42", "2A1CD101-D322-4565-B5A9-D72E88FCAB5A", "E0CC04FE-1761-4786-8A8E-FA9B04FB5CC0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComDefaultInterface(typeof(IKomunalniOdpadSez))]
    public class KomunalniOdpadSez : List<KomunalniOdpad>, IKomunalniOdpadSez
    {
        private readonly CDbServer _dbServer;

        /// <summary>
        /// Hides List's struct enumerator and returns it boxed as a non-generic IEnumerator.
        /// </summary>
        public new IEnumerator GetEnumerator()
        {
            return base.GetEnumerator();
        }

        public KomunalniOdpad[] GetArray
        {
            // ToArray returns a new array, so replacing its elements leaves the list unchanged.
            get { return ToArray(); }
        }

        /// <summary>
        /// Clear runs first so that a reload does not duplicate rows. One column list is refilled
        /// for each record, and each KomunalniOdpad copies the values into its own properties in
        /// its constructor, so refilling the list does not change earlier items.
        /// </summary>
        private void _naplnit(int pohledavkaId)
        {
            Clear();
            ColumnValueList col = KomunalniOdpad.GetStructure();

            string sql = $"Select {col.GetSqlColumns()} From poh_komodp Where pohl = {pohledavkaId}";
            using (IDataReader rs = _dbServer.ProvestSqlDotaz(sql))
            {
                while (rs.Read())
                {
                    col.FillDataFromRecord(rs);
                    Add(new KomunalniOdpad(col));
                }
            }
        }

        private KomunalniOdpadSez()
        {
            _dbServer = CUniServer.DbServer();
        }

        internal KomunalniOdpadSez(Pohledavka pohledavka)
            : this()
        {
            _naplnit(pohledavka.PohledavkaId);
        }

    }
}
