/*
 * Maps one row of poh_splat to properties and computes its unpaid remainder. Rows are loaded by
 * Naplnit, by the internal constructors, or from a prepared ColumnValueList. Ulozit inserts or
 * updates, and InsertWithId inserts under a given id. GetStructure supplies the column list, and
 * _fillStructureWithData and _naplnit copy between it and the properties. Zustatek lazily sums the
 * matched amounts from poh_as_splat_ocplat joined to poh_ocplat up to PlatnostKDatu and caches
 * ZaplCast minus that sum.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Properties;
using Syvafen.Fenix.Data;

namespace Syvafen.Fenix.Pohl.Business
{
    [Microsoft.VisualBasic.ComClass("CFE02DDD-D171-4D10-B07A-0259E2CEAA23", "93AC299F-7532-47A6-B3C0-78F77C554BD4", "437084A0-0592-4C35-A878-8D3B57E90BE1")]
    [
        ComDefaultInterface(typeof(ISplatka))
    ]
    [DebuggerDisplay("Id = {SplatkaId}, ZaplCast = {ZaplCast}, ZustVyp = {ZustatekVypocitany}")]
    public class Splatka : BoInstance, ISplatka
    {
    #region Private properties

        /// <summary>
        /// Cached result of Zustatek; null until the first read, and nothing shown here clears it,
        /// so later changes to ZaplCast or a reload keep the old value.
        /// </summary>
        private decimal? _zustatek;
        private AsSplatkaOcplatSez _asSplatkaOcplatSez;

        #endregion

        #region Interface

        /// <summary>
        /// Cutoff date for Zustatek: only matched rows with dat_spl on or before it are subtracted.
        /// </summary>
        public DateTime PlatnostKDatu { get; private set; }

    #region Database columns

        public int SplatkaId { get; set; }          // splatka
        public short Rok { get; set; }              // rok
        public decimal Ico { get; set; }            // ico
        public decimal VarSym { get; set; }         // var_sym
        public DateTime DatSpl { get; set; }        // dat_spl
        public decimal ZaplCast { get; set; }       // zapl_cast
        public short RokUc { get; set; }            // rok_uc
        public short ObdUc { get; set; }            // obd_uc
        public int CID { get; set; }                // cid
        public DateTime DatZauc { get; set; }       // dat_zauc
        public short UctZkr { get; set; }           // uct_zkr
        // ReSharper disable once InconsistentNaming
        public int Pohl { get; set; }               // pohl
        public int Dluznik { get; set; }            // dluznik
        public string ZpPlatby { get; set; }        // zp_platby
        public int IdObrat { get; set; }            // id_obrat
        public decimal VsSpoplat { get; set; }      // vs_spoplat
        public decimal SpecSym { get; set; }        // spec_sym
        public DateTime DatOdepsani { get; set; }   // dat_odepsani

    #endregion

        public decimal Zustatek
        {
            get
            {
                if (!_zustatek.HasValue)
                {
                    // NVL is used for the two Oracle database types and IsNull for the rest, so
                    // that a sum over no matched rows gives 0 instead of NULL.
                    string nvl = DbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                                 DbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra
                                     ? "NVL"
                                     : "IsNull";
                    // Example: ZaplCast 1000 with matched amounts 300 and 100 dated on or before
                    // the cutoff gives a sum of 400 and a remainder of 600.
                    string sql = $"Select {nvl}(sum(castka),0) as celkem From poh_as_splat_ocplat Join poh_ocplat On poh_as_splat_ocplat.ocplat_id = poh_ocplat.ocplat Where dat_spl <= {DbConvert.DateTimeToSql(PlatnostKDatu)} And splatka_id = {SplatkaId}";
                    using (var reader = DbServer.ProvestSqlDotaz(sql))
                    {
                        if (reader.Read())
                        {
                            decimal val;
                            // If the value cannot be turned into a decimal, nothing is subtracted
                            // and the remainder equals ZaplCast.
                            if (DbConvert.DBValueToDecimal(reader[0], out val, 0))
                                _zustatek = ZaplCast - val;
                            else
                                _zustatek = ZaplCast;
                        }
                        else
                        {
                            // An aggregate query normally returns one row, so this throws only
                            // when no row comes back at all.
                            throw new PohlException(
                                $"Nepodařilo se načíst data o napárování splátek na očekávané platby pro splatka_id = {SplatkaId}");
                        }
                    }
                }

                return _zustatek.Value;
            }
        }

        /// <summary>
        /// Starts at -1 from the constructor; only code in this assembly can set it.
        /// </summary>
        public decimal ZustatekVypocitany { get; internal set; }

        public AsSplatkaOcplatSez AsSplatkaOcplatSez
        {
            // Created on first access with this instance as its owner, then reused.
            get { return _asSplatkaOcplatSez ?? (_asSplatkaOcplatSez = new AsSplatkaOcplatSez(this)); }
        }

        public bool IsNull
        {
            // True for the -1 set by the constructor, i.e. a new object or one whose id lookup
            // found no row.
            get { return SplatkaId < 0; }
        }

        public void Ulozit()
        {
            // The key column is left out here, because the insert adds it with a new id and the
            // update uses it only in the WHERE clause.
            ColumnValueList col = GetStructure(false);

            _fillStructureWithData(col);

            // Only -1 means new; any other value, including other negatives, takes the update
            // branch.
            if (SplatkaId == -1)
            {
                int nextId = DbServer.GetNextId("poh_splat", "splatka");
                col.Add(new ColumnValue("splatka", nextId));
                string sqlInsert = $"Insert Into poh_splat ({col.GetSqlColumns()}) values ({col.GetSqlValues()})";
                DbServer.ProvestSqlPrikaz(sqlInsert);
                // The id is assigned only after the insert runs, so if the insert throws, the
                // object stays marked as new.
                SplatkaId = nextId;
            }
            else
            {
                string sqlUpdate = $"Update poh_splat Set {col.GetSqlUpdatePart()} Where splatka = {SplatkaId}";
                DbServer.ProvestSqlPrikaz(sqlUpdate);
            }
        }

        /// <summary>
        /// Inserts under a caller-chosen id instead of one from GetNextId, using the same column
        /// values that Ulozit builds.
        /// </summary>
        public void InsertWithId(int id)
        {
            SplatkaId = id;
            ColumnValueList col = GetStructure(true);

            _fillStructureWithData(col);
            // Required because GetStructure(true) builds the key column from a fresh instance
            // holding -1, and _fillStructureWithData does not set it.
            col.SetValue("splatka", SplatkaId);

            string sqlInsert = $"Insert Into poh_splat ({col.GetSqlColumns()}) values ({col.GetSqlValues()})";
            DbServer.ProvestSqlPrikaz(sqlInsert);
        }

        /// <summary>
        /// Loads the row's columns only; PlatnostKDatu is left as it was, by default the
        /// constructor's Constants.ConMaxDate.
        /// </summary>
        public void Naplnit(int splatkaId)
        {
            ColumnValueList col = GetStructure(true);
            string sqlSelect = $"Select {col.GetSqlColumns()} From poh_splat Where splatka = {splatkaId}";
            using (var reader = DbServer.ProvestSqlDotaz(sqlSelect))
            {
                if (!reader.Read())
                    throw new PohlException("Nepodařilo se načíst data z tabulky poh_splat pro splatka = {0}", splatkaId);

                col.FillDataFromRecord(reader);
                _naplnit(col);
            }
        }

        private void _naplnit(ColumnValueList row)
        {
            SplatkaId = row.GetValue<int>("splatka");
            Rok = row.GetValue<short>("rok");
            Ico = row.GetValue<decimal>("ico");
            VarSym = row.GetValue<decimal>("var_sym");
            DatSpl = row.GetValue<DateTime>("dat_spl");
            ZaplCast = row.GetValue<decimal>("zapl_cast");
            RokUc = row.GetValue<short>("rok_uc");
            ObdUc = row.GetValue<short>("obd_uc");
            CID = row.GetValue<int>("cid");
            DatZauc = row.GetValue<DateTime>("dat_zauc");
            UctZkr = row.GetValue<short>("uct_zkr");
            Pohl = row.GetValue<int>("pohl");
            Dluznik = row.GetValue<int>("dluznik");
            ZpPlatby = row.GetValue<string>("zp_platby");
            IdObrat = row.GetValue<int>("id_obrat");
            VsSpoplat = row.GetValue<decimal>("vs_spoplat");
            SpecSym = row.GetValue<decimal>("spec_sym");
            DatOdepsani = row.GetValue<DateTime>("dat_odepsani");

        }

        private void _naplnitDleId(int splatkaId, DateTime kDatu)
        {
            if (splatkaId.Equals(0))
                throw new PohlException("Parametr splatkaId nesmí být nula");

            // Drops the time of day, so a cutoff at 14:30 becomes midnight of that day and
            // Zustatek compares whole dates.
            PlatnostKDatu = kDatu.Date; // Pouze datum

            ColumnValueList col = GetStructure(true);
            string sqlSelect = $"Select {col.GetSqlColumns()} From poh_splat Where splatka = {splatkaId}";
            using (var reader = DbServer.ProvestSqlDotaz(sqlSelect))
            {
                if (!reader.Read())
                    throw new RecordNotFoundException("Nepodařilo se načíst splátku pro Id = {0}", splatkaId);

                col.FillDataFromRecord(reader);
                _naplnit(col);
            }
        }

        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue("rok", Rok);
            col.SetValue("ico", Ico);
            col.SetValue("var_sym", VarSym);
            col.SetValue("dat_spl", DatSpl);
            col.SetValue("zapl_cast", ZaplCast);
            col.SetValue("rok_uc", RokUc);
            col.SetValue("obd_uc", ObdUc);
            col.SetValue("cid", CID);
            col.SetValue("dat_zauc", DatZauc);
            col.SetValue("uct_zkr", UctZkr);
            col.SetValue("pohl", Pohl);
            col.SetValue("dluznik", Dluznik);
            col.SetValue("zp_platby", ZpPlatby);
            col.SetValue("id_obrat", IdObrat);
            col.SetValue("vs_spoplat", VsSpoplat);
            col.SetValue("spec_sym", SpecSym);
            col.SetValue("dat_odepsani", DatOdepsani);

        }

        /// <summary>
        /// Funkce pro zjištění struktury objektu tzn. jaké má objekt hodnoty a jaké jsou jejich datové typy
        /// </summary>
        /// <param name="returnWithPk">Pokud false pak bude pole identifikátoru (Pk) vynecháno</param>
        /// <returns>Vrací hodnonu ColumnValue list</returns>
        internal static ColumnValueList GetStructure(bool returnWithPk)
        {
            // A fresh instance supplies each column's starting value, which is the same default
            // every time (SplatkaId -1, the other properties their type defaults).
            var dummy = new Splatka();
            var ret = new ColumnValueList
                          {
                              new ColumnValue("rok", dummy.Rok),
                              new ColumnValue("ico", dummy.Ico),
                              new ColumnValue("var_sym", dummy.VarSym),
                              new ColumnValue("dat_spl", dummy.DatSpl),
                              new ColumnValue("zapl_cast", dummy.ZaplCast),
                              new ColumnValue("rok_uc", dummy.RokUc),
                              new ColumnValue("obd_uc", dummy.ObdUc),
                              new ColumnValue("cid", dummy.CID),
                              new ColumnValue("dat_zauc", dummy.DatZauc),
                              new ColumnValue("uct_zkr", dummy.UctZkr),
                              new ColumnValue("pohl", dummy.Pohl),
                              new ColumnValue("dluznik", dummy.Dluznik),
                              new ColumnValue("zp_platby", dummy.ZpPlatby),
                              new ColumnValue("id_obrat", dummy.IdObrat),
                              new ColumnValue("vs_spoplat", dummy.VsSpoplat),
                              new ColumnValue("spec_sym", dummy.SpecSym),
                              new ColumnValue("dat_odepsani", dummy.DatOdepsani),
                          };

            // The key column is appended last and only on request, so the same list serves both
            // selects and inserts that carry their own id.
            if (returnWithPk)
                ret.Add(new ColumnValue("splatka", dummy.SplatkaId));

            return ret;
        }

        public bool CheckExistById(int idSplatka)
        {
            string sqlSelect = $"Select splatka From poh_splat Where splatka = {idSplatka}";
            using (var reader = DbServer.ProvestSqlDotaz(sqlSelect))
            {
                // Ignores this instance's state; true when at least one row with the id exists.
                return reader.Read();
            }
        }

        /// <summary>
        /// Constructor
        /// </summary>
        public Splatka()
        {
            // -1 marks a new or not-found object: Ulozit inserts it and IsNull returns true.
            SplatkaId = -1;
            ZustatekVypocitany = -1;
            PlatnostKDatu = Constants.ConMaxDate;
        }

        internal Splatka(ColumnValueList row, DateTime platnostKDatu)
            : this()
        {
            // The cutoff is taken as given, time of day included, unlike the id-based load, which
            // truncates it to a date.
            PlatnostKDatu = platnostKDatu;
            _naplnit(row);
        }

        internal Splatka(int splatkaId, DateTime platnostKDatu)
            : this()
        {
            // A missing row leaves SplatkaId at -1, so callers test IsNull instead of catching; an
            // id of 0 is rejected with a PohlException before any query runs.
            try
            {
                _naplnitDleId(splatkaId, platnostKDatu);
            }
            catch (RecordNotFoundException)
            {
                // V tomto pøípadì chci prázdný objekt (IsNull == true)
            }
        }

        #endregion
    }
}
