/*
 * Maps one row of table poh_evid, keyed by `id_evid` and linked to a receivable through column
 * `pohl`, to a COM-visible object. `GetStructure`, `_fillStructureWithData` and `_naplnit` must
 * list the same columns with the same types. They are the only bridge between the properties and
 * the SQL built by `ColumnValueList`. `Ulozit` inserts or updates depending on whether
 * `EvidenceId` is still -1. `InsertWithId` inserts under a caller-chosen ID. `CloneAsNew` copies
 * the object and resets its ID, so the next `Ulozit` inserts a new row.
 */
using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Microsoft.VisualBasic;

namespace Syvafen.Fenix.Pohl.Business
{
  [ComDefaultInterface(typeof(IEvidence))]
  [ComClass(Evidence.ClassId, Evidence.InterfaceId, Evidence.EventsId)]
  public class Evidence : IEvidence
  {
	  #region Konstanty

	  public const string ClassId = "E940218C-CE7C-42C1-855E-3C7D0A015C98";
    public const string InterfaceId = "740D86BB-CE10-4DA8-9330-D1327B6AC4CE";
    public const string EventsId = "7B38CCBE-197C-4D9C-98D0-D99C6AAF7311";

	  #endregion

	  #region Fyzické položky

	  #region _dbServer

	  /// <summary>
	  /// Obtained in the constructor; a clone made by `CloneAsNew` shares this same reference.
	  /// </summary>
	  private readonly CDbServer _dbServer;

	  #endregion

	  #endregion

	  #region Fyzické properties

	  #region EvidenceId

	  /// <summary>
	  /// Holds -1 until the object is stored or loaded; `Ulozit` uses that value to choose insert
	  /// over update.
	  /// </summary>
	  public int EvidenceId { get; set; }

	  #endregion EvidenceId

	  #region PohledavkaId

	  /// <summary>
	  /// Stored in column `pohl`, which `EvidenceSez` filters on to load all rows for one
	  /// receivable.
	  /// </summary>
	  public int PohledavkaId { get; set; }

	  #endregion PohledavkaId

	  #region Evi1

	  public short Evi1 { get; set; }

	  #endregion Evi1

	  #region Evi2

	  public decimal Evi2 { get; set; }

	  #endregion Evi2

	  #region EviA

	  public string EviA { get; set; }

	  #endregion EviA

	  #region EviB

	  public string EviB { get; set; }

	  #endregion EviB

	  #region Evi3

	  public short Evi3 { get; set; }

	  #endregion Evi3

	  #region Evi4

	  public short Evi4 { get; set; }

	  #endregion Evi4

	  #region Evi5

	  public decimal Evi5 { get; set; }

	  #endregion Evi5

	  #region EviDat1

	  public DateTime EviDat1 { get; set; }

	  #endregion EviDat1

	  #region EviDat2

	  public DateTime EviDat2 { get; set; }

	  #endregion EviDat2

	  #region EviC

	  public string EviC { get; set; }

	  #endregion EviC

	  #region EviDat3

	  public DateTime EviDat3 { get; set; }

	  #endregion EviDat3

	  #region EviDat4

	  public DateTime EviDat4 { get; set; }

	  #endregion EviDat4

	  #region EviDat5

	  public DateTime EviDat5 { get; set; }

	  #endregion EviDat5

	  #region EviD

	  public string EviD { get; set; }

	  #endregion EviD

	  #region EviE

	  public string EviE { get; set; }

	  #endregion EviE

	  #region EviF

	  public string EviF { get; set; }

	  #endregion EviF

	  #region EviG

	  public string EviG { get; set; }

	  #endregion EviG

	  #region Evi6

	  public decimal Evi6 { get; set; }

	  #endregion Evi6

	  #region Adresa

	  public int Adresa { get; set; }

	  #endregion Adresa

	  #region EviH

	  public string EviH { get; set; }

	  #endregion EviH

	  #region EviDat6

	  public DateTime EviDat6 { get; set; }

	  #endregion EviDat6

	  #region EviDat7

	  public DateTime EviDat7 { get; set; }

	  #endregion EviDat7

	  #region JmenoPsa

	  public string JmenoPsa { get; set; }

	  #endregion JmenoPsa

	  #region Ockovani

	  public string Ockovani { get; set; }

		#endregion Ockovani

		#region Poznámka

		public string Poznamka { get; set; }

		#endregion Poznamka



		#endregion

		#region Metody

		#region GetStructure

		/// <summary>
		/// Builds the column list from a fresh default instance, so strings start null, numbers 0
		/// and dates `DateTime.MinValue`. Column order here is the order used in the generated SQL.
		/// </summary>
		internal static ColumnValueList GetStructure()
	  {
		  var item = new Evidence();
		  return new ColumnValueList()
		  {
			  new ColumnValue("id_evid", item.EvidenceId),
			  new ColumnValue("pohl", item.PohledavkaId),
			  new ColumnValue("evi1", item.Evi1),
			  new ColumnValue("evi2", item.Evi2),
			  new ColumnValue("evia", item.EviA),
			  new ColumnValue("evib", item.EviB),
			  new ColumnValue("evi3", item.Evi3),
			  new ColumnValue("evi4", item.Evi4),
			  new ColumnValue("evi5", item.Evi5),
			  new ColumnValue("evidat1", item.EviDat1),
			  new ColumnValue("evidat2", item.EviDat2),
			  new ColumnValue("evic", item.EviC),
			  new ColumnValue("evidat3", item.EviDat3),
			  new ColumnValue("evidat4", item.EviDat4),
			  new ColumnValue("evidat5", item.EviDat5),
			  new ColumnValue("evid", item.EviD),
			  new ColumnValue("evie", item.EviE),
			  new ColumnValue("evif", item.EviF),
			  new ColumnValue("evig", item.EviG),
			  new ColumnValue("evi6", item.Evi6),
			  new ColumnValue("adresa", item.Adresa),
			  new ColumnValue("evih", item.EviH),
			  new ColumnValue("evidat6", item.EviDat6),
			  new ColumnValue("evidat7", item.EviDat7),
			  new ColumnValue("jmeno_psa", item.JmenoPsa),
			  new ColumnValue("ockovani", item.Ockovani),
        new ColumnValue("poznamka", item.Poznamka)
      };
	  }

	  #endregion

	  #region _fillStructureWithData

	  /// <summary>
	  /// The generic type given for each column must match the type used in `GetStructure`, or the
	  /// values go in under the wrong type.
	  /// </summary>
	  private void _fillStructureWithData(ColumnValueList col)
	  {
		  col.SetValue<int>("id_evid", EvidenceId);
		  col.SetValue<int>("pohl", PohledavkaId);
		  col.SetValue<short>("evi1", Evi1);
		  col.SetValue<decimal>("evi2", Evi2);
		  col.SetValue<string>("evia", EviA);
		  col.SetValue<string>("evib", EviB);
		  col.SetValue<short>("evi3", Evi3);
		  col.SetValue<short>("evi4", Evi4);
		  col.SetValue<decimal>("evi5", Evi5);
		  col.SetValue<DateTime>("evidat1", EviDat1);
		  col.SetValue<DateTime>("evidat2", EviDat2);
		  col.SetValue<string>("evic", EviC);
		  col.SetValue<DateTime>("evidat3", EviDat3);
		  col.SetValue<DateTime>("evidat4", EviDat4);
		  col.SetValue<DateTime>("evidat5", EviDat5);
		  col.SetValue<string>("evid", EviD);
		  col.SetValue<string>("evie", EviE);
		  col.SetValue<string>("evif", EviF);
		  col.SetValue<string>("evig", EviG);
		  col.SetValue<decimal>("evi6", Evi6);
		  col.SetValue<int>("adresa", Adresa);
		  col.SetValue<string>("evih", EviH);
		  col.SetValue<DateTime>("evidat6", EviDat6);
		  col.SetValue<DateTime>("evidat7", EviDat7);
		  col.SetValue<string>("jmeno_psa", JmenoPsa);
		  col.SetValue<string>("ockovani", Ockovani);
          col.SetValue<string>("poznamka", Poznamka);
      }

    #endregion

    #region _naplnit

    /// <summary>
    /// Reads back exactly the columns declared in `GetStructure`.
    /// </summary>
    private void _naplnit(ColumnValueList row)
	  {
		  EvidenceId = row.GetValue<int>("id_evid");
		  PohledavkaId = row.GetValue<int>("pohl");
		  Evi1 = row.GetValue<short>("evi1");
		  Evi2 = row.GetValue<decimal>("evi2");
		  EviA = row.GetValue<string>("evia");
		  EviB = row.GetValue<string>("evib");
		  Evi3 = row.GetValue<short>("evi3");
		  Evi4 = row.GetValue<short>("evi4");
		  Evi5 = row.GetValue<decimal>("evi5");
		  EviDat1 = row.GetValue<DateTime>("evidat1");
		  EviDat2 = row.GetValue<DateTime>("evidat2");
		  EviC = row.GetValue<string>("evic");
		  EviDat3 = row.GetValue<DateTime>("evidat3");
		  EviDat4 = row.GetValue<DateTime>("evidat4");
		  EviDat5 = row.GetValue<DateTime>("evidat5");
		  EviD = row.GetValue<string>("evid");
		  EviE = row.GetValue<string>("evie");
		  EviF = row.GetValue<string>("evif");
		  EviG = row.GetValue<string>("evig");
		  Evi6 = row.GetValue<decimal>("evi6");
		  Adresa = row.GetValue<int>("adresa");
		  EviH = row.GetValue<string>("evih");
		  EviDat6 = row.GetValue<DateTime>("evidat6");
		  EviDat7 = row.GetValue<DateTime>("evidat7");
		  JmenoPsa = row.GetValue<string>("jmeno_psa");
		  Ockovani = row.GetValue<string>("ockovani");
          Poznamka = row.GetValue<string>("poznamka");
      }

    #endregion

    #region Ulozit

    /// <summary>
    /// Every column, including the ID, is filled in before the branch, and the insert path then
    /// overwrites the ID with the new one.
    /// </summary>
    public void Ulozit()
	  {
		  var valueList = GetStructure();
		  _fillStructureWithData(valueList);

		  if (EvidenceId == -1)
		  {
			  // The next ID comes from the database server for table poh_evid and column
			  // `id_evid`.
			  var newId = _dbServer.GetNextId("poh_evid", "id_evid");
			  valueList.SetValue<int>("id_evid", newId);
			  var sql = $"Insert Into poh_evid ({valueList.GetSqlColumns()}) values ({valueList.GetSqlValues()})";
			  _dbServer.ProvestSqlPrikaz(sql);
			  // The ID is assigned only after the insert succeeds, so a later `Ulozit` updates
			  // this row instead of inserting again.
			  EvidenceId = newId;
		  }
		  else
		  {
			  // An update rewrites all columns of the row, not only the ones that changed.
			  var sql = $"Update poh_evid Set {valueList.GetSqlUpdatePart()} Where id_evid = {EvidenceId}";
			  _dbServer.ProvestSqlPrikaz(sql);
		  }
		  
	  }
    
        /// <summary>
        /// Jako parametr nastavi předloží ID a vloží evidenci s dodaným ID
        /// </summary>
        public void InsertWithId(int Id)
        {
            // The ID is set before filling the structure so the insert uses it. No check for -1 or
            // an existing row is made here.
            EvidenceId = Id;
            var valueList = GetStructure();
            _fillStructureWithData(valueList);

            var sql = $"Insert Into poh_evid ({valueList.GetSqlColumns()}) values ({valueList.GetSqlValues()})";
            _dbServer.ProvestSqlPrikaz(sql);

        }

        /// <summary>
        /// Naklonuje skutečnou evidenci a vrací klon s novým ID
        /// </summary>
        internal Evidence CloneAsNew()
        {
            // A shallow copy: value and string properties are duplicated, and the database server
            // reference is shared.
            var evidenceClone = (Evidence) MemberwiseClone();
            // Resetting to -1 makes `Ulozit` on the clone insert a new row instead of updating the
            // original.
            evidenceClone.EvidenceId = -1;
            return evidenceClone;
        }
    #endregion

		#endregion

		#region Constructors

		public Evidence()
	  {
		  _dbServer = CUniServer.DbServer();
		  // -1 marks the object as not yet stored.
		  EvidenceId = -1;
	  }

	  internal Evidence(ColumnValueList row)
		  : this()
	  {
		  // `this()` sets up the server and -1 first; the row then supplies the real ID.
		  _naplnit(row);
	  }
	  #endregion
  }
}
