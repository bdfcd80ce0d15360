/*
 * Loads a chain of archived receivable links from table poh_as_pohl_pohl and exposes it as a list
 * to COM callers. A receivable's ID is the starting point, and the list is rebuilt each time it is
 * filled. The history walk repeatedly finds the link whose new-year ID equals the current ID, then
 * steps to that link's archived ID. The future walk steps the other way, from old-year ID to
 * new-year ID. Both walks share one database server obtained in the constructor, and `_naplnit`
 * decides which walks run and in what order.
 */
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Spol;
using Microsoft.VisualBasic;
using static Syvafen.Fenix.Pohl.Core.Constants;
using static Syvafen.Fenix.Spol.Konstanty;

namespace Syvafen.Fenix.Pohl.Business
{
  [ClassInterface(ClassInterfaceType.None)]
  [ComDefaultInterface(typeof(IAsPohledavkaArchivniSez))]
  [ComClass(AsPohledavkaArchivniSez.ClassId, AsPohledavkaArchivniSez.InterfaceId, AsPohledavkaArchivniSez.EventsId)]
  public class AsPohledavkaArchivniSez : List<AsPohledavkaArchivni>, IAsPohledavkaArchivniSez
  {
    #region Konstanty

    public const string ClassId = "912D80C1-EA2A-4E06-99BA-D3B8C182ED05";
    public const string InterfaceId = "BBB4071F-45D4-4F9D-8E76-B59C9912E498";
    public const string EventsId = "520B88AC-BD45-4498-9DAE-3043D9565E09";

    #endregion

    #region Fyzické položky

    #region _dbServer

    /// <summary>
    /// Taken once in the constructor; every query in both chain walks goes through it.
    /// </summary>
    private readonly CDbServer _dbServer;

    #endregion

    #endregion

    #region Virtuální properties

    #region GetArray

    /// <summary>
    /// Returns a fresh array copy each time, so callers over COM get a snapshot rather than the
    /// live list.
    /// </summary>
    public AsPohledavkaArchivni[] GetArray
    {
      get { return ToArray(); }
    }

    #endregion GetArray

    #region Count

    /// <summary>
    /// Explicit interface implementation that forwards to `List.Count`, so the COM interface can
    /// expose the count.
    /// </summary>
    int IAsPohledavkaArchivniSez.Count
    {
      get { return Count; }
    }

    #endregion Count

    #endregion

    #region Metody

    #region GetEnumerator

    /// <summary>
    /// Hides the generic enumerator with the non-generic one, which COM clients can iterate.
    /// </summary>
    public new System.Collections.IEnumerator GetEnumerator()
    {
      return base.GetEnumerator();
    }

    #endregion

    /// <summary>
    /// Walks backwards one link per query, reading only the first matching row each time. For
    /// example, starting at ID 300, it finds link 200→300 and moves to 200. It then finds 100→200
    /// and moves to 100. No row matches 100, so the walk stops with two items, newest first.
    /// </summary>
    private void _naplnitHistorii(int pohledavkaId)
    {
      var pokracovat = true;
      var historyPohlId = pohledavkaId;
      var valueList = AsPohledavkaArchivni.GetStructure();
      while (pokracovat)
      {
        var sql = $"Select {valueList.GetSqlColumns()} From poh_as_pohl_pohl Where novy_rok_pohl_id = {historyPohlId}";
        using (var reader = _dbServer.ProvestSqlDotaz(sql))
        {
          if (reader.Read())
          {
            valueList.FillDataFromRecord(reader);
            var asPohl = new AsPohledavkaArchivni(valueList);
            Add(asPohl);

            // The next query looks for the link that points to this older ID.
            historyPohlId = asPohl.PohledavkaIdArchivni;
          }
          else
          {
            pokracovat = false;
          }
        }
      }
    }

    /// <summary>
    /// Mirror of the history walk: it matches `stary_rok_pohl_id` and moves to each link's new-year
    /// ID, so items come oldest first.
    /// </summary>
    private void _naplnBudoucnosti(int pohledavkaId)
    {
      var pokracovat = true;
      var futurePohlId = pohledavkaId;
      var valueList = AsPohledavkaArchivni.GetStructure();
      while (pokracovat)
      {
        var sql = $"Select {valueList.GetSqlColumns()} From poh_as_pohl_pohl Where stary_rok_pohl_id = {futurePohlId}";
        using (var reader = _dbServer.ProvestSqlDotaz(sql))
        {
          if (reader.Read())
          {
            valueList.FillDataFromRecord(reader);
            var asPohl = new AsPohledavkaArchivni(valueList);
            Add(asPohl);

            futurePohlId = asPohl.PohledavkaIdNovyRok;
          }
          else
          {
            pokracovat = false;
          }
        }
      }
    }

    private void _naplnit(Pohledavka pohledavka, EnTypNaplneni typNaplneni)
    {
      // Clearing first means a refill replaces the list instead of appending to it.
      Clear();

      switch (typNaplneni)
      {
        case EnTypNaplneni.Historie:
          _naplnitHistorii(pohledavka.PohledavkaId);
          break;
        case EnTypNaplneni.Budoucnost:
          _naplnBudoucnosti(pohledavka.PohledavkaId);
          break;
        // History goes first, then future, so the list reads from newest past to the start point,
        // then onward into later years.
        case EnTypNaplneni.HistorieABudoucnost:
          _naplnitHistorii(pohledavka.PohledavkaId);
          _naplnBudoucnosti(pohledavka.PohledavkaId);
          break;
        default:
          throw new PohlException("Neznámý typ naplnění EnTypNaplneni {0}", typNaplneni);
      }
    }

    #endregion

    #region Constructors

    /// <summary>
    /// A public parameterless constructor gives COM an empty list that still has a database server.
    /// </summary>
    public AsPohledavkaArchivniSez()
    {
      _dbServer = CUniServer.DbServer();
    }

    /// <summary>
    /// Fills the list right after construction, according to the requested direction.
    /// </summary>
    internal AsPohledavkaArchivniSez(Pohledavka pohledavka, EnTypNaplneni typNaplneni)
      : this()
    {
      _naplnit(pohledavka, typNaplneni);
    }

    internal enum EnTypNaplneni
    {
      Historie,
      Budoucnost,
      HistorieABudoucnost
    }

    #endregion
  }
}
