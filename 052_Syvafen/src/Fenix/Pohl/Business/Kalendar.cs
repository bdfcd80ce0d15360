/*
 * Loads a payment calendar: its ID, the number of payments and the list of payment dates. It also
 * finds the ID of a follow-up calendar, meaning the one whose `id_kalend_puv` points to this one.
 * The constructor runs two queries in order, because the dates query needs the ID the first query
 * sets. The follow-up calendar object itself is fetched lazily through the shared `Cache`.
 */
using System;
using System.Collections.Generic;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Business
{
  public class Kalendar
  {
	  #region Fyzické položky

	  #region _kalendarNasledujici

	  /// <summary>
	  /// Filled on the first read of `KalendarNasledujici`.
	  /// </summary>
	  private Kalendar _kalendarNasledujici = null;

	  #endregion

	  #region _dbServer

	  private readonly CDbServer _dbServer;

	  #endregion

	  #endregion

	  #region Fyzické properties

	  #region KalendarId

	  public int KalendarId { get; private set; }

	  #endregion KalendarId

	  #region PocetSplatek

	  public int PocetSplatek { get; private set; }

	  #endregion PocetSplatek

	  #region KalendarIdNasledujici

	  /// <summary>
	  /// Holds 0 when no follow-up calendar exists, because the query turns a missing join row into
	  /// 0.
	  /// </summary>
	  public int KalendarIdNasledujici { get; private set; }

	  #endregion KalendarIdNasledujici

	  #region DatumSplatky

	  public List<DateTime> DatumSplatky { get; private set; }

	  #endregion

	  #endregion

	  #region Virtuální properties

	  #region KalendarNasledujici

	  public Kalendar KalendarNasledujici
	  {
		  get
		  {
			  // Fetches through the cache only when nothing is cached yet and a follow-up ID
			  // exists. With ID 0 it returns null.
			  if (_kalendarNasledujici == null &! KalendarIdNasledujici.Equals(0))
			  {
				  _kalendarNasledujici = Cache.Instance(_dbServer).GetKalendar(KalendarIdNasledujici);
			  }
			  return _kalendarNasledujici;
		  }
	  }

	  #endregion KalendarNasledujici

	  #endregion

	  #region Modifikátory přístupu

	  #region _naplnit

	  private void _naplnit(int kalendarId)
	  {
		  // Picks the null-substitution function the database dialect understands: `NVL` on Oracle
		  // connections and `IsNull` otherwise.
		  var funkceIsNull = (_dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra || _dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_Oracle) ? "NVL" : "IsNull";
		  // The self-join looks for the row whose `id_kalend_puv` equals this calendar's ID. If
		  // several match, the reader still reads only the first row.
		  var sql = $"Select poh_kalend.id_kalend, poh_kalend.poc_splatek, {funkceIsNull}(nasl.id_kalend,0) nasled " +
					$"From poh_kalend Left Outer Join poh_kalend nasl On poh_kalend.id_kalend = nasl.id_kalend_puv Where poh_kalend.id_kalend = {kalendarId}";
		  using (var rdrKal = _dbServer.ProvestSqlDotaz(sql))
		  {
			  // If no calendar row matches, all three properties stay 0, and the dates query then
			  // runs for ID 0.
			  if (rdrKal.Read())
			  {
				  KalendarId = int.Parse(rdrKal[0].ToString());
				  PocetSplatek = int.Parse(rdrKal[1].ToString());
				  KalendarIdNasledujici = int.Parse(rdrKal[2].ToString());
			  }
		  }

		  sql = $"Select dat_kalend From poh_datkal Where id_kalend = {KalendarId}";
		  using (var rdrDatKal = _dbServer.ProvestSqlDotaz(sql))
		  {
			  while (rdrDatKal.Read())
			  {
				  // Each value goes through `ToString` and `DateTime.Parse`, so parsing follows
				  // the current culture. The query has no `ORDER BY`, so the list keeps whatever
				  // order the database returns.
				  DatumSplatky.Add(DateTime.Parse(rdrDatKal[0].ToString()));
			  }
		  }
	  }

	  #endregion

	  #endregion

	  #region Constructors

	  private Kalendar()
	  {
		  _dbServer = CUniServer.DbServer();
		  // The list must exist before `_naplnit` adds dates to it.
		  DatumSplatky = new List<DateTime>();
	  }

	  internal Kalendar(int kalendarId)
		  : this()
	  {
		  _naplnit(kalendarId);
	  }

	  #endregion
	}
}
