/*
 * Loads, counts and sorts payment rows from poh_splat into SplatkaSez, a List<Splatka> exposed to
 * COM. Platce loads and inserts single poh_dluznik rows. Both classes move data through a
 * ColumnValueList: GetStructure names the columns, FillDataFromRecord copies one reader row into
 * it, and the entity reads or writes its properties by the same names. Every SplatkaSez loader
 * replaces the list contents and passes PlatnostKDatu to each Splatka. Platce caches an Adresa
 * against AdresaId and rebuilds it lazily after the id changes.
 */
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Microsoft.VisualBasic;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// Each loading method calls Clear first, so the list holds only the latest query's rows, in
    /// reader order.
    /// </summary>
    [ComClass("8D9CACC7-5ED5-4A4B-BB17-BE1836622FF3", "60E02A26-A120-4C30-9A74-8101C4A5C250", "CFF6B67C-2F24-4C1A-8F9F-5F304A92AC2D")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComDefaultInterface(typeof(ISplatkaSez))]
    public class SplatkaSez : List<Splatka>, ISplatkaSez
    {
        /// <summary>
        /// Taken from CUniServer.DbServer() in the parameterless constructor, which both internal
        /// constructors chain to before they load.
        /// </summary>
        private readonly CDbServer _dbServer;

        /// <summary>
        /// Stays DateTime.MinValue on a list built through the public constructor, since only the
        /// two internal loaders set it, each time to a date without time. The public
        /// GetSplatkyNaparovane methods pass its current value to each Splatka unchanged.
        /// </summary>
        public DateTime PlatnostKDatu { get; private set; }

        /// <summary>
        /// ToArray returns a new array, so changing the array does not change the list.
        /// </summary>
        public Splatka[] GetArray
        {
            get
            {
                return ToArray();
            }
        }

        /// <summary>
        /// Hides List&lt;Splatka&gt;.GetEnumerator with a non-generic IEnumerator, the shape the
        /// COM collection interfaces here declare.
        /// </summary>
        public IEnumerator GetEnumerator() => base.GetEnumerator();

        /// <summary>
        /// Loads payments of the given ico that are paired to an ocplat with vydano = 2, skipping
        /// rows where vymahat is '!'. The where clause tests ocplat columns, so the left outer
        /// joins drop unpaired payments just as inner joins would. A payment paired to two
        /// qualifying ocplat rows is added twice.
        /// </summary>
        public Splatka[] GetSplatkyNaparovaneNaZustatky(decimal ico)
        {
            Clear();
            ColumnValueList structure = Splatka.GetStructure(returnWithPk: true);
            // Every column after the first gets the "splat." prefix through the Replace; "a, b"
            // becomes "a, splat.b". The first column depends on GetStructure(returnWithPk: true)
            // for its table name, because the joined tables could share column names.
            string sqlPrikaz = string.Format("select {1} From poh_splat splat left outer join poh_as_splat_ocplat asocplat on splat.splatka = asocplat.splatka_id left outer join poh_ocplat ocplat on asocplat.ocplat_id = ocplat.ocplat" +
                    " where ocplat.vydano = 2 and vymahat <> '!' and splat.ico = {0}", ico, structure.GetSqlColumns().Replace(", ", String.Format("{0}splat.", ", ")));
            IDataReader dataReader = _dbServer.ProvestSqlDotaz(sqlPrikaz);
            try
            {
                while (dataReader.Read())
                {
                    // The same structure is refilled for each row before a new Splatka is built
                    // from it.
                    structure.FillDataFromRecord(dataReader);
                    Add(new Splatka(structure, PlatnostKDatu));
                }
            }
            finally
            {
                // The finally closes the reader even when a row fails midway; rows added before
                // the failure stay in the list.
                if (dataReader != null)
                {
                    dataReader.Close();
                }
            }

            return GetArray;
        }

        /// <summary>
        /// Joins SplatkaId values with comma and space, so ids 5 and 7 give "5, 7", ready for an
        /// SQL IN list. As a side effect it reloads this list.
        /// </summary>
        public string GetSplatkyNaparovaneNaZustatkySeznamIdForWhere(decimal ico) => string.Join(", ", GetSplatkyNaparovaneNaZustatky(ico).Select<Splatka, string>(item => item.SplatkaId.ToString()));

        /// <summary>
        /// Loads payments of the given ico whose pairing amounts in poh_as_splat_ocplat do not add
        /// up to splat.zapl_cast. Pairings of 100 and 50 against zapl_cast 200 sum to 150, so the
        /// payment is returned; against 150 it is not. A payment with no pairing row never appears,
        /// because the derived table is inner-joined.
        /// </summary>
        public Splatka[] GetSplatkyNaparovaneNaChybneCastky(decimal ico)
        {
            Clear();
            ColumnValueList structure = Splatka.GetStructure(returnWithPk: true);
            // zaplac has one row per splatka_id, so each payment appears at most once.
            string sqlPrikaz = string.Format("select {1} from (select splatka_id, sum(castka) sum_castka from poh_as_splat_ocplat group by splatka_id) as zaplac" +
                    " join poh_splat splat on zaplac.splatka_id = splat.splatka and zaplac.sum_castka <> splat.zapl_cast " +
                    " where splat.ico = {0} ",
                    ico, structure.GetSqlColumns().Replace(", ", string.Format("{0}splat.", ", ")));
            IDataReader dataReader = _dbServer.ProvestSqlDotaz(sqlPrikaz);
            try
            {
                while (dataReader.Read())
                {
                    structure.FillDataFromRecord(dataReader);
                    Add(new Splatka(structure, PlatnostKDatu));
                }
            }
            finally
            {
                if (dataReader != null)
                {
                    dataReader.Close();
                }
            }

            return GetArray;
        }

        /// <summary>
        /// ", ".Trim() is a bare comma, so ids 5 and 7 give "5,7".
        /// </summary>
        public string GetSplatkyNaparovaneNaChybneCastkySeznamIdForWhere(decimal ico) => string.Join(", ".Trim(), GetSplatkyNaparovaneNaChybneCastky(ico).Select<Splatka, string>(item => item.SplatkaId.ToString()));

        /// <summary>
        /// Loads the payments of one pohledavka with dat_spl on or before kDatu. The time of day in
        /// kDatu is dropped before the value becomes both the SQL cutoff and each Splatka's
        /// PlatnostKDatu.
        /// </summary>
        private void _naplnitDlePohledavkaId(int pohledavkaId, DateTime kDatu)
        {
            // Set before the query, because the SQL and every Splatka read the property, not the
            // argument.
            PlatnostKDatu = kDatu.Date;
            Clear();
            ColumnValueList structure = Splatka.GetStructure(returnWithPk: true);
            string sqlPrikaz = string.Format("Select {0} From poh_splat Where pohl = {1} and dat_spl <= {2}", structure.GetSqlColumns(), pohledavkaId, DbConvert.DateTimeToSql(PlatnostKDatu));
            IDataReader dataReader = _dbServer.ProvestSqlDotaz(sqlPrikaz);
            try
            {
                while (dataReader.Read())
                {
                    structure.FillDataFromRecord(dataReader);
                    Add(new Splatka(structure, PlatnostKDatu));
                }
            }
            finally
            {
                if (dataReader != null)
                {
                    dataReader.Close();
                }
            }
        }

        /// <summary>
        /// Loads payments of the given pohledavka together with those of its linked archivni and
        /// budouci records. The cutoff date is the pohledavka's own PlatnostKDatu.
        /// </summary>
        private void _naplnitProBeznyRokDleVS(Pohledavka vychoziPohledavka)
        {
            // This AddRange changes the passed Pohledavka. Afterwards the archivni ForEach also
            // visits the budouci entries, taking their PohledavkaIdArchivni as well.
            vychoziPohledavka.AsPohledavkaArchivniSez.AddRange(vychoziPohledavka.AsPohledavkaBudouciSez);
            PlatnostKDatu = vychoziPohledavka.PlatnostKDatu.Date;
            Clear();
            // Example: pohledavka 10 with an archivni entry of archive id 3, plus a budouci entry
            // of archive id 10 and new-year id 20, gives 10, 3, 10, 20. The repeated 10 does not
            // change what IN matches.
            List<int> seznamId = new List<int>() { vychoziPohledavka.PohledavkaId };
            vychoziPohledavka.AsPohledavkaArchivniSez.ForEach(x => seznamId.Add(x.PohledavkaIdArchivni));
            vychoziPohledavka.AsPohledavkaBudouciSez.ForEach(x => seznamId.Add(x.PohledavkaIdNovyRok));
            ColumnValueList structure = Splatka.GetStructure(returnWithPk: true);
            string sqlPrikaz = string.Format("Select {0} From poh_splat Where pohl IN ({1}) And dat_spl <= {2}", structure.GetSqlColumns(), string.Join(",", seznamId), DbConvert.DateTimeToSql(PlatnostKDatu));
            IDataReader dataReader = _dbServer.ProvestSqlDotaz(sqlPrikaz);
            try
            {
                while (dataReader.Read())
                {
                    structure.FillDataFromRecord(dataReader);
                    Add(new Splatka(structure, PlatnostKDatu));
                }
            }
            finally
            {
                if (dataReader != null)
                {
                    dataReader.Close();
                }
            }
        }

        /// <summary>
        /// Counts rows for one rok, ico and uct_zkr with dat_spl on or after minDatumSplatnosti. It
        /// queries directly and neither reads nor changes the list.
        /// </summary>
        public int GetCountByFiltr(decimal ic, short zkratkaPohledavky, short rok, DateTime minDatumSplatnosti) => _dbServer.GetScalar(string.Format("Select Count(*) From poh_splat Where rok = {0} AND ico = {1} AND uct_zkr = {2} AND dat_spl >= {3}", rok, ic, zkratkaPohledavky, DbConvert.DateTimeToSql(minDatumSplatnosti)));

        /// <summary>
        /// Same filter as GetCountByFiltr, but dat_spl must be strictly before predDatem and cid
        /// must be 0.
        /// </summary>
        public int GetCountNezauctovane(decimal ic, short zkratkaPohledavky, short rok, DateTime predDatem) => _dbServer.GetScalar(string.Format("Select Count(*) From poh_splat Where rok = {0} AND ico = {1} AND uct_zkr = {2} AND dat_spl < {3}  AND cid = 0", rok, ic, zkratkaPohledavky, DbConvert.DateTimeToSql(predDatem)));

        public SplatkaSez()
        {
            _dbServer = CUniServer.DbServer();
            PlatnostKDatu = DateTime.MinValue;
        }

        /// <summary>
        /// Chains to this() so _dbServer is set before the loader runs its query.
        /// </summary>
        internal SplatkaSez(int pohledavkaId, DateTime kDatu) : this() => _naplnitDlePohledavkaId(pohledavkaId, kDatu);

        internal SplatkaSez(Pohledavka vychoziPohledavka) : this() => _naplnitProBeznyRokDleVS(vychoziPohledavka);

        /// <summary>
        /// Reorders the list in place by the named public property of Splatka, read through
        /// reflection for each item. OrderBy is stable, so ties keep their current order. Throws
        /// PohlException for a blank name or one Splatka lacks.
        /// </summary>
        public void SortByFieldName(string fieldName, bool ascending)
        {
            if (string.IsNullOrWhiteSpace(fieldName))
                throw new PohlException("Parametr fieldName musí být zadán");
            if (typeof(Splatka).GetProperty(fieldName) == null)
                throw new PohlException("Pro typ Ocplat nebyl nalezen atribut {0}", fieldName);
            // ToList runs the lazy ordering to the end before Clear. Clearing first would leave
            // the ordering with an empty source and lose every item.
            List<Splatka> list = (ascending ? this.OrderBy<Splatka, object>(x => x.GetType().GetProperty(fieldName).GetValue(x, null)) : this.OrderByDescending<Splatka, object>(x => x.GetType().GetProperty(fieldName).GetValue(x, null))).ToList<Splatka>();
            Clear();
            AddRange(list);
        }

        /// <summary>
        /// Redeclares the base Count and returns the same value.
        /// </summary>
        public int Count => base.Count;

        /// <summary>
        /// Totals ZaplCast over the loaded items; an empty list gives 0.
        /// </summary>
        public Decimal Sum => Enumerable.Sum<Splatka>(this, x => x.ZaplCast);
    }

    /// <summary>
    /// Maps one poh_dluznik row. The public constructor leaves PlatceId at -1 until InsertWithId
    /// sets it. The internal constructor loads an existing row and throws if it is missing.
    /// </summary>
    [ComClass("0EC7ED2F-2A06-48FD-BC20-EB3DBC32150A", "46CEFF0D-D8DB-4CF2-A9EC-7199338B7D38", "18643674-2FF9-4E26-A516-E450CB8198D4")]
    [ComDefaultInterface(typeof(IPlatce))]
    [DebuggerDisplay("ID = {PlatceId}, JmenoDluznika = {JmenoDluznika}")]
    public class Platce : BoInstance, IPlatce
    {
        private int _adresaId;
        /// <summary>
        /// Cached Adresa for _adresaId, dropped by the AdresaId setter when the id changes.
        /// </summary>
        private Adresa _adresa;

        public int PlatceId { get; private set; }

        public decimal Ico { get; set; }

        public string JmenoDluznika { get; set; }

        public EnTypPlatce TypPlatce { get; set; }

        public string CisloDluznika { get; set; }

        public string Prijmeni { get; set; }

        public string Jmeno { get; set; }

        public DateTime DatumNarozeni { get; set; }

        public short Duch { get; set; }

        public short Ztp { get; set; }

        public int PrevReg { get; set; }

        public short AktDluznik { get; set; }

        public short IdZeme { get; set; }

        public string CisloProTrideni { get; set; }

        public string TitulPred { get; set; }

        public string TitulZa { get; set; }

        public string SpojovaciCisloSipo { get; set; }

        public string Aifo { get; set; }

        public string UlohaAifo { get; set; }

        public string KodAgendy { get; set; }

        public char Evidence { get; set; }

        public int AdresaId
        {
            get
            {
                return _adresaId;
            }

            set
            {
                // The same id keeps the cached Adresa; a different id drops it, so the next Adresa
                // get builds a new one.
                if (!value.Equals(AdresaId))
                {
                    _adresa = null;
                }

                _adresaId = value;
            }
        }

        public Adresa Adresa
        {
            get
            {
                // Built lazily only for ids above zero; for 0 or -1 the getter returns null.
                if (_adresa is null && AdresaId > 0)
                {
                    _adresa = new Adresa(this);
                }

                return _adresa;
            }

            set
            {
                // AdresaId is set first because its setter clears _adresa when the id changes.
                // Assigning _adresa afterwards keeps the object just passed in. A null value sets
                // the id to -1.
                AdresaId = value is null ? -1 : value.AdresaId;
                _adresa = value;
            }
        }

        /// <summary>
        /// Column names here, in _naplnit and in _fillStructureWithData must match, so a new column
        /// needs all three. Initial values come from a fresh Platce, so dluznik starts at -1.
        /// </summary>
        internal static ColumnValueList GetStructure()
        {
            Platce plat = new Platce();
            ColumnValueList sez = new ColumnValueList();
            sez.Add(new ColumnValue("dluznik", plat.PlatceId));
            sez.Add(new ColumnValue("ico", plat.Ico));
            sez.Add(new ColumnValue("cis_dluz", plat.CisloDluznika));
            sez.Add(new ColumnValue("jm_dluz", plat.JmenoDluznika));
            sez.Add(new ColumnValue("prijmeni", plat.Prijmeni));
            sez.Add(new ColumnValue("jmeno", plat.Jmeno));
            sez.Add(new ColumnValue("narozeni", plat.DatumNarozeni));
            sez.Add(new ColumnValue("typ_dluz", plat.TypPlatce));
            sez.Add(new ColumnValue("adresa", plat.AdresaId));
            sez.Add(new ColumnValue("evidence", plat.Evidence));
            sez.Add(new ColumnValue("duch", plat.Duch));
            sez.Add(new ColumnValue("ztp", plat.Ztp));
            sez.Add(new ColumnValue("prev_reg", plat.PrevReg));
            sez.Add(new ColumnValue("akt_dluznik", plat.AktDluznik));
            sez.Add(new ColumnValue("id_zeme", plat.IdZeme));
            sez.Add(new ColumnValue("cislo_pro_trideni", plat.CisloProTrideni));
            sez.Add(new ColumnValue("titul_pred", plat.TitulPred));
            sez.Add(new ColumnValue("titul_za", plat.TitulZa));
            sez.Add(new ColumnValue("spojcislo", plat.SpojovaciCisloSipo));
            sez.Add(new ColumnValue("aifo", plat.Aifo));
            sez.Add(new ColumnValue("uloha_aifo", plat.UlohaAifo));
            sez.Add(new ColumnValue("kod_agendy", plat.KodAgendy));
            return sez;
        }

        private void _naplnit(ColumnValueList col)
        {
            PlatceId = col.GetValue<int>("dluznik");
            Ico = col.GetValue<decimal>("ico");
            CisloDluznika = col.GetValue<string>("cis_dluz");
            JmenoDluznika = col.GetValue<string>("jm_dluz");
            Prijmeni = col.GetValue<string>("prijmeni");
            Jmeno = col.GetValue<string>("jmeno");
            DatumNarozeni = col.GetValue<DateTime>("narozeni");
            TypPlatce = col.GetValue<EnTypPlatce>("typ_dluz");
            // Goes through the AdresaId setter, so loading a different id drops any cached Adresa.
            AdresaId = col.GetValue<int>("adresa");
            Evidence = col.GetValue<char>("evidence");
            Duch = col.GetValue<short>("duch");
            Ztp = col.GetValue<short>("ztp");
            PrevReg = col.GetValue<int>("prev_reg");
            AktDluznik = col.GetValue<short>("akt_dluznik");
            IdZeme = col.GetValue<short>("id_zeme");
            CisloProTrideni = col.GetValue<string>("cislo_pro_trideni");
            TitulPred = col.GetValue<string>("titul_pred");
            TitulZa = col.GetValue<string>("titul_za");
            SpojovaciCisloSipo = col.GetValue<string>("spojcislo");
            Aifo = col.GetValue<string>("aifo");
            UlohaAifo = col.GetValue<string>("uloha_aifo");
            KodAgendy = col.GetValue<string>("kod_agendy");
        }

        /// <summary>
        /// Reads only the first row for platceId. With no row it throws PohlException, and the
        /// finally still closes the reader.
        /// </summary>
        private void _naplnit(int platceId)
        {
            ColumnValueList colVals = GetStructure();
            string sqlPrikaz = string.Format("Select {0} From poh_dluznik Where dluznik = {1}", colVals.GetSqlColumns(), platceId);
            IDataReader dataReader = DbServer.ProvestSqlDotaz(sqlPrikaz);
            try
            {
                if (!dataReader.Read())
                {
                    throw new PohlException("Nepodařilo se načíst dluzníka ID = {0}", platceId);
                }

                colVals.FillDataFromRecord(dataReader);
                _naplnit(colVals);
            }
            finally
            {
                if (dataReader != null)
                {
                    dataReader.Close();
                }
            }
        }

        /// <summary>
        /// Writes every property into the 22 columns GetStructure declares, the inverse of
        /// _naplnit(ColumnValueList).
        /// </summary>
        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue("dluznik", PlatceId);
            col.SetValue("ico", Ico);
            col.SetValue("cis_dluz", CisloDluznika);
            col.SetValue("jm_dluz", JmenoDluznika);
            col.SetValue("prijmeni", Prijmeni);
            col.SetValue("jmeno", Jmeno);
            col.SetValue("narozeni", DatumNarozeni);
            col.SetValue("typ_dluz", TypPlatce);
            col.SetValue("adresa", AdresaId);
            col.SetValue("evidence", Evidence);
            col.SetValue("duch", Duch);
            col.SetValue("ztp", Ztp);
            col.SetValue("prev_reg", PrevReg);
            col.SetValue("akt_dluznik", AktDluznik);
            col.SetValue("id_zeme", IdZeme);
            col.SetValue("cislo_pro_trideni", CisloProTrideni);
            col.SetValue("titul_pred", TitulPred);
            col.SetValue("titul_za", TitulZa);
            col.SetValue("spojcislo", SpojovaciCisloSipo);
            col.SetValue("aifo", Aifo);
            col.SetValue("uloha_aifo", UlohaAifo);
            col.SetValue("kod_agendy", KodAgendy);
        }

        /// <summary>
        /// Sets the caller's id before the values are built, so the inserted dluznik is that id.
        /// PlatceId keeps the id even if the insert fails.
        /// </summary>
        public void InsertWithId(int id)
        {
            PlatceId = id;
            ColumnValueList colVals = GetStructure();
            _fillStructureWithData(colVals);
            string sqlPrikaz = string.Format("Insert Into poh_dluznik ({0}) values ({1})", colVals.GetSqlColumns(), colVals.GetSqlValues());
            DbServer.ProvestSqlPrikaz(sqlPrikaz);
        }

        #region Construktors

        /// <summary>
        /// -1 marks an instance not read from or inserted into the table.
        /// </summary>
        public Platce() => PlatceId = -1;

        internal Platce(int platceId)
          : this()
        {
            _naplnit(platceId);
        }

        #endregion
    }
}
