/*
 * Loads every poh_evid row for one receivable into a list that COM callers can read. The private
 * constructor prepares the database server. The receivable constructor then clears the list and
 * adds one `Evidence` per matching row, built from a reused column structure.
 */
using Syvafen.Fenix.Pohl.ComInterfaces;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Com.UniServer;

namespace Syvafen.Fenix.Pohl.Business
{
  [ClassInterface(ClassInterfaceType.None)]
  [ComDefaultInterface(typeof(IEvidenceSez))]
  [ComClass(EvidenceSez.ClassId, EvidenceSez.InterfaceId, EvidenceSez.EventsId)]
  public class EvidenceSez : List<Evidence>, IEvidenceSez
  {
	  #region Konstanty

	  public const string ClassId = "17F54236-B5AE-4452-A5A6-65594F690508";
    public const string InterfaceId = "16AADED5-FF92-43DA-BD92-D2CE9E7EAE87";
    public const string EventsId = "AFB68322-5A47-40C9-9CDF-C18EABA6A631";

	  #endregion

	  #region Fyzické položky

	  #region _dbServer

	  private readonly CDbServer _dbServer;

	  #endregion
	  #endregion
	  
	  #region Metody
	  #region GetEnumerator

	  public new System.Collections.IEnumerator GetEnumerator()
	  {
		  return base.GetEnumerator();
	  }

	  #endregion
	  #endregion

	  #region Virtuální properties

	  #region GetArray

	  public Evidence[] GetArray
	  {
		  get { return ToArray(); }
	  }

	  #endregion GetArray

	  #endregion

	  #region Private metody

	  /// <summary>
	  /// Filters on column `pohl` with the receivable's ID. No matches leave the list empty.
	  /// </summary>
	  private void _naplnit(int pohledavkaId)
	  {
		  Clear();

		  var col = Evidence.GetStructure();
		  var sql = $"Select {col.GetSqlColumns()} From poh_evid Where pohl = {pohledavkaId}";
		  using (var rdr = _dbServer.ProvestSqlDotaz(sql))
		  {
			  while (rdr.Read())
			  {
				  // One structure serves all rows, refilled from the reader before each `Evidence`
				  // is built.
				  col.FillDataFromRecord(rdr);
				  Add(new Evidence(col));
			  }
		  }
	  }

	  #endregion

		#region Constructors

		/// <summary>
		/// Private, so instances come only from the receivable-based constructor.
		/// </summary>
		private EvidenceSez()
		{
			_dbServer = CUniServer.DbServer();
		}

	  internal EvidenceSez(Pohledavka pohledavka) : this()
	  {
			_naplnit(pohledavka.PohledavkaId);
	  }
	  #endregion
	}
}
