using System;
using System.Collections;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
	/// <summary>
	/// .NET Interface pro Com (kompatibilní)
	/// </summary>
	/// <version>1.0.0</version>
	public interface IOcplatSez  
	{
        /// <summary>
        /// Datum platnosti pro platbu/neplatbu
        /// </summary>
        /// <version>2011.02.0.0</version>
        [ComVisible(true)]
        DateTime PlatnostKDatu { get; }

        /// <summary>
        /// Vratí pole osobních účtů bez předplatků s defaultní platností
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        Ocplat[] GetArray { get; }

		/// <summary>
		/// Vrátí si kolekce systémově vytvořených objektů Ocplat
		/// </summary>
		/// <returns>COM.IEnumerable</returns>
		[ComVisible(true)]
		System.Collections.IEnumerator GetEnumerator();

		/// <summary>
		/// Naplní objekt vyfiltrovanými OCP pro aplikaci Správa dluhů
		/// </summary>
		/// <version>04.08.0 RC3</version>
		[ComVisible(true)]
		int GetSeznamIdPredpisu(string idTypPohledavkySeznam, DateTime datumPredpisuOd, DateTime datumPredpisuDo, DateTime platnostKDatu, bool filtrovatZustatek, [MarshalAs(UnmanagedType.Currency)]decimal neuhrazenaCaska, [MarshalAs(UnmanagedType.Currency)]decimal variabilniSymbolOd, [MarshalAs(UnmanagedType.Currency)]decimal variabilniSymbolDo, out string nazevTabulky, out string nazevSloupce);

		/// <summary>
		/// Vrací počet OP dle filtru
		/// </summary>
		/// <version>04.08.05.06 RC24</version>
		[ComVisible(true)]
        int GetCountByFiltr(Int16 typPohledavkyId, Int16 rok, DateTime minDatumSplatnosti);

		/// <summary>
		/// Požádá o počet neúčtovaných OP se splatností před datem predDatemSplatnosti
		/// </summary>
		/// <version>04.08.0 RC24</version>
        [ComVisible(true)]
        int GetCountNezauctovane(Int16 typPohledavkyId, Int16 rok, DateTime predDatemSplatnosti);

		/// <summary>
		/// Setřídí pole podle zadaného pole
		/// </summary>
		/// <version>05.2006 RC8</version>
        [ComVisible(true)]
        void SortByFieldName(string fieldName, bool ascending);

		/// <summary>
		/// Zruší nasetovaný filtr OP
		/// </summary>
        [ComVisible(true)]
        void DoCancel();
	}
}
