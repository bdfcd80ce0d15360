using Syvafen.Fenix.Pohl.Business;
using System.Collections;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// COM-facing list of payments with a count, a Currency sum and queries.
    /// </summary>
    public interface ISplatkaSez
    {
        [ComVisible(true)]
        System.DateTime PlatnostKDatu
        {
            get;
        }

        [ComVisible(true)]
        Splatka[] GetArray
        {
            get;
        }

        [ComVisible(true)]
        IEnumerator GetEnumerator();

        /// <summary>
        /// Vrati seznam vsech uhrad naparovanych na nejake zustatky
        /// </summary>
        [ComVisible(true)]
        Splatka[] GetSplatkyNaparovaneNaZustatky([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico);

        /// <summary>
        /// Vrati seznam Id vsech uhrad naparovanych na nejake zustatky pro pouziti dale v SQL dotazu
        /// </summary>
        [ComVisible(true)]
        string GetSplatkyNaparovaneNaZustatkySeznamIdForWhere([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico);

        /// <summary>
        /// Vrati seznam vsech uhrad naparovanych na chybne castky
        /// </summary>
        [ComVisible(true)]
        Splatka[] GetSplatkyNaparovaneNaChybneCastky([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico);

        /// <summary>
        /// Vrati seznam Id vsech uhrad naparovanych na chybne castky pro pouziti dale v SQL dotazu
        /// </summary>
        [ComVisible(true)]
        string GetSplatkyNaparovaneNaChybneCastkySeznamIdForWhere([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico);

        /// <summary>
        /// Vrati Pocet Uhrad radku v seznamu splatek dle filtru
        /// </summary>
        [ComVisible(true)]
        int GetCountByFiltr([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ic, short zkratkaPohledavky, short rok, System.DateTime minDatumSplatnosti);

        /// <summary>
        /// Vrati Pocet Uhrad radku v seznamu splatek dle filtru ne nerozzauctovane uhrady
        /// </summary>
        [ComVisible(true)]
        int GetCountNezauctovane([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ic, short zkratkaPohledavky, short rok, System.DateTime predDatem);

        /// <summary>
        /// Sortovani zadaneho seznamu splatek
        /// </summary>
        [ComVisible(true)]
        void SortByFieldName(string fieldName, bool ascending);

        /// <summary>
        /// Number of items in the list.
        /// </summary>
        [ComVisible(true)]
        int Count
        {
            get;
        }

        /// <summary>
        /// Total of the list, returned to COM as Currency.
        /// </summary>
        [ComVisible(true)]
        decimal Sum
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get;
        }
    }
}
