/*
 * Holds one debtor's insolvency-register state and date from table poh_dluznik_ire. `Naplnit`
 * queries by debtor ID. When a row exists, it is read through the column structure into the
 * private-set properties. Otherwise the values already held stay unchanged, which on a fresh
 * object means the constructor defaults. The state is also shown as text by casting it to the
 * `InsolvencniRejstrikStav` enum.
 */
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
using System;
using System.Diagnostics;
using Syvafen.Fenix.Spol;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Business
{
  [ComDefaultInterface(typeof(IPlatceInsolvencniRejstrik))]
  [ComClass(PlatceInsolvencniRejstrik.ClassId, PlatceInsolvencniRejstrik.InterfaceId, PlatceInsolvencniRejstrik.EventsId)]
  [DebuggerDisplay("ID = {DluznikId}, Datum = {InsolvencniRejstrikDatum}, Stav = {InsolvencniRejstrikStav}")]
  public class PlatceInsolvencniRejstrik : BoInstance, IPlatceInsolvencniRejstrik
  {
    #region Konstanty

    public const string ClassId = "1F0AD3DA-0DEE-4944-8D76-61D2ABEE20C1";
    public const string InterfaceId = "7B394BF0-D81E-474C-BE90-46AE59341016";
    public const string EventsId = "6223052C-77C4-4122-BD46-7E1CFEBE1E76";

    #endregion

    #region Properties

    #region DluznikId

    public int DluznikId { get; private set; }

    #endregion DluznikId

    #region InsolvencniRejstrikStav

    public int InsolvencniRejstrikStav { get; private set; }

    #endregion InsolvencniRejstrikStav

    #region InsolvencniRejstrikDatum

    public DateTime InsolvencniRejstrikDatum { get; private set; }

    #endregion InsolvencniRejstrikDatum

    #region InsolvencniRejstrikStavText

    /// <summary>
    /// Enum `ToString` returns the member name for a defined value and the plain number otherwise.
    /// The default -1 therefore shows as a name only if the enum defines it.
    /// </summary>
    public string InsolvencniRejstrikStavText => ((InsolvencniRejstrikStav)this.InsolvencniRejstrikStav).ToString();

    #endregion InsolvencniRejstrikStavText

    #endregion

    #region Private metody

    #region Pro práci se strukturou a daty objektu

    #region GetStructure

    /// <summary>
    /// Like the other business objects here, it uses a default instance to give each column its
    /// type. Constructing that instance also runs the base constructor.
    /// </summary>
    internal static ColumnValueList GetStructure()
    {
      var item = new PlatceInsolvencniRejstrik();
      return new ColumnValueList()
      {
        new ColumnValue("id_dluznik", item.DluznikId),
        new ColumnValue("insolvencni_rejstrik_stav", item.InsolvencniRejstrikStav),
        new ColumnValue("insolvencni_rejstrik_datum", item.InsolvencniRejstrikDatum)
      };
    }

    #endregion

    /// <summary>
    /// Copies the three columns declared in `GetStructure` into the properties.
    /// </summary>
    private void _naplnit(ColumnValueList col)
    {
      DluznikId = col.GetValue<int>("id_dluznik");
      InsolvencniRejstrikStav = col.GetValue<int>("insolvencni_rejstrik_stav");
      InsolvencniRejstrikDatum = col.GetValue<DateTime>("insolvencni_rejstrik_datum");
    }

    #region _naplnit

    private void _naplnit(int platceId)
    {
      var col = GetStructure();
      var sql = $"Select {col.GetSqlColumns()} From poh_dluznik_ire Where id_dluznik = {platceId}";
      using (var zaz = DbServer.ProvestSqlDotaz(sql))
      {
        // Only the first matching row is used. With no row, the properties keep their earlier
        // values, so a refill for another debtor with no row leaves the old data in place.
        if (zaz.Read())
        {
          col.FillDataFromRecord(zaz);
          _naplnit(col);
        }
      }
    }

    #endregion

    #endregion

    #endregion

    #region Virtuální metody

    #region Naplnit

    /// <summary>
    /// The public entry point; the object can be filled again with another debtor ID.
    /// </summary>
    public void Naplnit(int dluznikId)
    {
      _naplnit(dluznikId);
    }

    #endregion

    #endregion

    #region Constructors

    public PlatceInsolvencniRejstrik()
    {
      // -1 for the ID and state, together with `conMinDate` for the date, mark an object that has
      // not been loaded from a row.
      DluznikId = -1;
      InsolvencniRejstrikStav = -1;
      InsolvencniRejstrikDatum = Konstanty.conMinDate;
    }

    #endregion
  }
}
