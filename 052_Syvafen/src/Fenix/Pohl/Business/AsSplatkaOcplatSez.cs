/*
 * Loads all pairing rows from poh_as_splat_ocplat for either one Ocplat or one Splatka, and
 * exposes them as a list to COM callers. Each constructor picks one side, remembers that object,
 * and runs a single query that adds every matching row. `SumaCastek` totals the paired amounts.
 * `JeNaparovanaVyssiCastkaNezZaplaceno` compares that total with the paid amount of whichever side
 * filled the list.
 */
using Syvafen.Fenix.Pohl.ComInterfaces;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Linq;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Com.UniServer;

namespace Syvafen.Fenix.Pohl.Business
{
  [ClassInterface(ClassInterfaceType.None)]
  [ComDefaultInterface(typeof(IAsSplatkaOcplatSez))]
  [ComClass(AsSplatkaOcplatSez.ClassId, AsSplatkaOcplatSez.InterfaceId, AsSplatkaOcplatSez.EventsId)]
  public class AsSplatkaOcplatSez : List<AsSplatkaOcplat>, IAsSplatkaOcplatSez
  {
	  #region Konstanty

	  public const string ClassId = "9F87C170-D0BD-407C-B825-B94714E123D7";
    public const string InterfaceId = "F8D719EC-156A-4533-998A-7795D2D67D58";
    public const string EventsId = "9A67FC38-2809-455C-90DC-37AB97049E41";

    #endregion

    #region Fyzické položky

    #region _dbServer

    private readonly CDbServer _dbServer;

    #endregion

    #region _ocplat

    /// <summary>
    /// Set only by the Ocplat constructor; it tells the overpairing check to compare against
    /// `PlatbaOc`.
    /// </summary>
    private Ocplat _ocplat = null;

    #endregion

    #region _splatka

    /// <summary>
    /// Set only by the Splatka constructor; it tells the overpairing check to compare against
    /// `ZaplCast`.
    /// </summary>
    private Splatka _splatka = null;

    #endregion

    #endregion

    #region Private metody

    #region _naplnitDleOcplat

    private void _naplnitDleOcplat(Ocplat ocplat)
    {
      _ocplat = ocplat;

      Clear();

      // One structure is reused for every row, and each row is turned into an `AsSplatkaOcplat`
      // through its row constructor.
      var col = AsSplatkaOcplat.GetStructure();
      var sql = $"Select {col.GetSqlColumns()} From poh_as_splat_ocplat Where ocplat_id = {ocplat.OcplatId}";
      using (var rdr = _dbServer.ProvestSqlDotaz(sql))
      {
        while (rdr.Read())
        {
          col.FillDataFromRecord(rdr);
          Add(new AsSplatkaOcplat(col));
        }
      }
    }

    #endregion

    #region _naplnitDleSplatka

    private void _naplnitDleSplatka(Splatka splatka)
    {
      _splatka = splatka;

      Clear();

      // Same loading pattern as the Ocplat variant, filtered by `splatka_id` instead.
      var col = AsSplatkaOcplat.GetStructure();
      var sql = $"Select {col.GetSqlColumns()} From poh_as_splat_ocplat Where splatka_id = {splatka.SplatkaId}";
      using (var rdr = _dbServer.ProvestSqlDotaz(sql))
      {
        while (rdr.Read())
        {
          col.FillDataFromRecord(rdr);
          Add(new AsSplatkaOcplat(col));
        }
      }
    }

    #endregion

    #endregion

    #region Virtuální properties

    #region GetArray

    /// <summary>
    /// Returns a new array copy on each read.
    /// </summary>
    public AsSplatkaOcplat[] GetArray
    {
      get { return ToArray(); }
    }

    #endregion GetArray

    #region SumaCastek

    public decimal SumaCastek
    {
      // Returns 0 for an empty list.
      get { return this.Sum(x => x.Castka); }
    }

    #endregion

    #region JeNaparovanaVyssiCastkaNezZaplaceno

    public bool JeNaparovanaVyssiCastkaNezZaplaceno
    {
      // With neither side set, as after the public constructor, the comparison base is 0. Example:
      // the total is 150 and `PlatbaOc` is 100, so the result is true. A total of 0 is always
      // false.
      get
      {
        decimal vysledovanaCastka = 0;
        if (_ocplat != null)
        {
          vysledovanaCastka = _ocplat.PlatbaOc;
        }

        if (_splatka != null)
        {
          vysledovanaCastka = _splatka.ZaplCast;
        }

        return SumaCastek > 0 && SumaCastek > vysledovanaCastka;
      }
    }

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

    #region Constructors

    /// <summary>
    /// This public constructor makes an empty list with no side set.
    /// </summary>
    public AsSplatkaOcplatSez()
    {
      _dbServer = CUniServer.DbServer();
    }

    internal AsSplatkaOcplatSez(Ocplat ocplat)
      : this()
    {
      _naplnitDleOcplat(ocplat);
    }

    internal AsSplatkaOcplatSez(Splatka splatka)
      : this()
    {
      _naplnitDleSplatka(splatka);
    }

    #endregion
  }
}
