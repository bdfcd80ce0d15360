/*
 * Holds one pairing row from table poh_as_splat_ocplat, which links a Splatka to an Ocplat with an
 * amount and a flags value. `GetStructure` lists the column names and types. `_naplnit` copies a
 * row read through that structure into the properties. `Ulozit` goes the other way:
 * `_fillStructureWithData` copies the properties into the structure, then an insert or update
 * runs. The ID value -1 marks an object not yet stored. The linked Splatka and Ocplat objects are
 * loaded only on first access.
 */
using Syvafen.Fenix.Pohl.ComInterfaces;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Core;
using static Syvafen.Fenix.Pohl.Core.Constants;
using Syvafen.Fenix.Spol;
using Syvafen.Fenix.Com.UniServer;
using System.Data;

namespace Syvafen.Fenix.Pohl.Business
{
  [ComDefaultInterface(typeof(IAsSplatkaOcplat))]
  [ComClass(AsSplatkaOcplat.ClassId, AsSplatkaOcplat.InterfaceId, AsSplatkaOcplat.EventsId)]
  public class AsSplatkaOcplat : BoInstance, IAsSplatkaOcplat
  {
    #region Konstanty

    public const string ClassId = "41A9527B-A23D-4E7B-83DB-99F52EF5FA30";
    public const string InterfaceId = "CD553482-EFE6-4474-A88C-AE360C3C8386";
    public const string EventsId = "EF823551-6818-4F0E-9FAA-01B6B183D3DC";

    #endregion

    #region Fyzické položky

    #region _ocplat

    /// <summary>
    /// Cache for the `Ocplat` property; null until first read.
    /// </summary>
    private Ocplat _ocplat = null;

    #endregion

    #region _splatka

    /// <summary>
    /// Cache for the `Splatka` property; null until first read.
    /// </summary>
    private Splatka _splatka = null;

    #endregion

    #endregion

    #region Fyzické properties

    #region IdAsSplatkaOcplat

    /// <summary>
    /// The constructor sets this to -1, and `Ulozit` treats -1 as "insert a new row"; any other
    /// value means update.
    /// </summary>
    public int IdAsSplatkaOcplat { get; private set; }

    #endregion IdAsSplatkaOcplat

    #region SplatkaId

    public int SplatkaId { get; set; }

    #endregion SplatkaId

    #region OcplatId

    public int OcplatId { get; set; }

    #endregion OcplatId

    #region Castka

    public decimal Castka { get; set; }

    #endregion Castka

    #region Flagy

    public short Flagy { get; set; }

    #endregion

    #endregion

    #region Virtuální properties

    #region Ocplat

    public Ocplat Ocplat
    {
      // Built once from `OcplatId` and `ConMaxDate`, then reused. Changing `OcplatId` afterwards
      // does not reload it.
      get { return _ocplat ?? (_ocplat = new Ocplat(OcplatId, ConMaxDate)); }
    }

    #endregion Ocplat

    #region Splatka

    public Splatka Splatka
    {
      // Built once from `SplatkaId` and `ConMaxDate`, then reused. Changing `SplatkaId` afterwards
      // does not reload it.
      get { return _splatka ?? (_splatka = new Splatka(SplatkaId, ConMaxDate)); }
    }

    #endregion Splatka

    #endregion

    #region Metody

    #region GetStructure

    /// <summary>
    /// Uses a default instance only to give each column its type and initial value. Constructing
    /// that instance also fetches a database server through the base constructor.
    /// </summary>
    internal static ColumnValueList GetStructure()
    {
      var item = new AsSplatkaOcplat();
      return new ColumnValueList()
      {
        new ColumnValue("id_as_splat_ocplat", item.IdAsSplatkaOcplat),
        new ColumnValue("splatka_id", item.SplatkaId),
        new ColumnValue("ocplat_id", item.OcplatId),
        new ColumnValue("castka", item.Castka),
        new ColumnValue("flagy", item.Flagy)
      };
    }

    #endregion

    #region Ulozit

    public void Ulozit()
    {
      var valueList = GetStructure();
      _fillStructureWithData(valueList);

      // Example: a new object has ID -1, so it gets the next free ID and is inserted. A second
      // call then updates the same row.
      if (IdAsSplatkaOcplat == -1)
      {
        var newId = DbServer.GetNextId("poh_as_splat_ocplat", "id_as_splat_ocplat");
        valueList.SetValue<int>("id_as_splat_ocplat", newId);
        var sql = $"Insert Into poh_as_splat_ocplat ({valueList.GetSqlColumns()}) values ({valueList.GetSqlValues()})";
        DbServer.ProvestSqlPrikaz(sql);
        // Stored only after the insert command returns, so a failing insert leaves the object at
        // -1.
        IdAsSplatkaOcplat = newId;
      }
      else
      {
        var sql = $"Update poh_as_splat_ocplat Set {valueList.GetSqlUpdatePart()} Where id_as_splat_ocplat = {IdAsSplatkaOcplat}";
        DbServer.ProvestSqlPrikaz(sql);
      }
    }

    #endregion

    #region _fillStructureWithData

    /// <summary>
    /// Column names and generic types here must match `GetStructure` and `_naplnit`.
    /// </summary>
    private void _fillStructureWithData(ColumnValueList col)
    {
      col.SetValue<int>("id_as_splat_ocplat", IdAsSplatkaOcplat);
      col.SetValue<int>("splatka_id", SplatkaId);
      col.SetValue<int>("ocplat_id", OcplatId);
      col.SetValue<decimal>("castka", Castka);
      col.SetValue<short>("flagy", Flagy);
  }

    #endregion

    #region _naplnit

    /// <summary>
    /// Reads the same five columns that `GetStructure` declares.
    /// </summary>
    private void _naplnit(ColumnValueList row)
    {
      IdAsSplatkaOcplat = row.GetValue<int>("id_as_splat_ocplat");
      SplatkaId = row.GetValue<int>("splatka_id");
      OcplatId = row.GetValue<int>("ocplat_id");
      Castka = row.GetValue<decimal>("castka");
      Flagy = row.GetValue<short>("flagy");
    }

    #endregion

    #endregion

    #region Constructors

    public AsSplatkaOcplat()
    {
      IdAsSplatkaOcplat = -1;
    }

    internal AsSplatkaOcplat(ColumnValueList row)
      : this()
    {
      // `this()` first sets the ID to -1; the row then overwrites it with the stored ID.
      _naplnit(row);
    }

    #endregion
  }
}
