/*
 * Maps one row of the poh_komodp table to a COM-visible object and writes it back. GetStructure
 * defines the column names and their order, _fillStructureWithData copies the properties into that
 * list for saving, and _naplnit copies a read row back into the properties, so all three must name
 * the same columns with matching types. Ulozit inserts when KomunalniOdpadId is -1 and otherwise
 * updates by that id. InsertWithId inserts under an id the caller picks, and CloneAsNew makes a
 * copy that Ulozit will insert as a new row.
 */
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Microsoft.VisualBasic;
using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.Business
{
    [ComClass("2CB044AD-CD98-483A-9B03-19CBADE42AA9", "1ADB1950-2DCA-4427-A7BD-0FC366E6C1A0", "7A38A200-FB55-4311-90BD-72994D4842E8")]
    [ComDefaultInterface(typeof(IKomunalniOdpad))]
    public class KomunalniOdpad : IKomunalniOdpad
    {
        /// <summary>
        /// Taken from CUniServer.DbServer() in the parameterless constructor and used for every id
        /// and SQL call; CloneAsNew copies this reference into the clone.
        /// </summary>
        private readonly CDbServer _dbServer;

        #region Properties

        public int KomunalniOdpadId { get; set; }
        public int PohledavkaId { get; set; }
        public int Nemov { get; set; }
        public short CisloBytu { get; set; }
        public short Skupina { get; set; }
        public short ZaSkupinu { get; set; }
        public string JmenoNajem { get; set; }
        public string IcRodne { get; set; }
        public int Dluznik { get; set; }
        public int Adresa { get; set; }
        public int PrevReg { get; set; }
        public DateTime PrihlDat1 { get; set; }
        public DateTime OdhlDat2 { get; set; }
        public int ZPobytId { get; set; }
        public string ZPobytKod { get; set; }
        public DateTime ZmeOdDat3 { get; set; }
        public DateTime ZmeDoDat4 { get; set; }
        public string Poznamka { get; set; }
        public short Zaplaceno { get; set; }
        public decimal ZaplKc { get; set; }
        public decimal Dluh { get; set; }
        public char Prohlaseni { get; set; }
        public string CisRekob { get; set; }

        /// <summary>
        /// Exposes the char property through the interface as a string. The setter accepts only a
        /// one-character string: "A" stores 'A', while "" or "AB" throws PohlException.
        /// </summary>
        string IKomunalniOdpad.Prohlaseni
        {
            get { return Prohlaseni.ToString(); }
            set
            {
                if (value.Length != 1)
                {
                    throw new PohlException("Prohlaseni může být pouze jeden znak");
                }
                Prohlaseni = value[0];
            }
        }
        #endregion

        #region Static Methods

        /// <summary>
        /// Builds the column list from a freshly constructed instance, so its values are only
        /// defaults, with komodp and pohl at -1. Callers use it as the schema for SELECT and INSERT
        /// text and then overwrite the values. Constructing that instance also calls
        /// CUniServer.DbServer().
        /// </summary>
        internal static ColumnValueList GetStructure()
        {
            KomunalniOdpad model = new KomunalniOdpad();
            ColumnValueList col = new ColumnValueList()
            {
                new ColumnValue("komodp", model.KomunalniOdpadId),
                new ColumnValue("pohl", model.PohledavkaId),
                new ColumnValue("nemov", model.Nemov),
                new ColumnValue("bytc", model.CisloBytu),
                new ColumnValue("skupina", model.Skupina),
                new ColumnValue("zaskupinu", model.ZaSkupinu),
                new ColumnValue("jm_najem", model.JmenoNajem),
                new ColumnValue("ico_rodne", model.IcRodne),
                new ColumnValue("dluznik", model.Dluznik),
                new ColumnValue("adresa", model.Adresa),
                new ColumnValue("prev_reg", model.PrevReg),
                new ColumnValue("prihldat1", model.PrihlDat1),
                new ColumnValue("odhldat2", model.OdhlDat2),
                new ColumnValue("id_zpobyt", model.ZPobytId),
                new ColumnValue("kodzpobyt", model.ZPobytKod),
                new ColumnValue("zmeoddat3", model.ZmeOdDat3),
                new ColumnValue("zmedodat4", model.ZmeDoDat4),
                new ColumnValue("pozn", model.Poznamka),
                new ColumnValue("zaplaceno", model.Zaplaceno),
                new ColumnValue("zapl_kc", model.ZaplKc),
                new ColumnValue("dluh", model.Dluh),
                new ColumnValue("prohlaseni", model.Prohlaseni),
                new ColumnValue("cis_rekob", model.CisRekob)
            };

            return col;

        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Copies every property into a list from GetStructure under the same keys, so SQL text
        /// built from the list carries the current values.
        /// </summary>
        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue("komodp", KomunalniOdpadId);
            col.SetValue("pohl", PohledavkaId);
            col.SetValue("nemov", Nemov);
            col.SetValue("bytc", CisloBytu);
            col.SetValue("skupina", Skupina);
            col.SetValue("zaskupinu", ZaSkupinu);
            col.SetValue("jm_najem", JmenoNajem);
            col.SetValue("ico_rodne", IcRodne);
            col.SetValue("dluznik", Dluznik);
            col.SetValue("adresa", Adresa);
            col.SetValue("prev_reg", PrevReg);
            col.SetValue("prihldat1", PrihlDat1);
            col.SetValue("odhldat2", OdhlDat2);
            col.SetValue("id_zpobyt", ZPobytId);
            col.SetValue("kodzpobyt", ZPobytKod);
            col.SetValue("zmeoddat3", ZmeOdDat3);
            col.SetValue("zmedodat4", ZmeDoDat4);
            col.SetValue("pozn", Poznamka);
            col.SetValue("zaplaceno", Zaplaceno);
            col.SetValue("zapl_kc", ZaplKc);
            col.SetValue("dluh", Dluh);
            col.SetValue("prohlaseni", Prohlaseni);
            col.SetValue("cis_rekob", CisRekob);
        }

        /// <summary>
        /// Reads each column with the CLR type of its property, so komodp comes back as int and
        /// prohlaseni as char. A column added to GetStructure needs a matching line here and in
        /// _fillStructureWithData.
        /// </summary>
        private void _naplnit(ColumnValueList row)
        {
            KomunalniOdpadId = row.GetValue<int>("komodp");
            PohledavkaId = row.GetValue<int>("pohl");
            Nemov = row.GetValue<int>("nemov");
            CisloBytu = row.GetValue<short>("bytc");
            Skupina = row.GetValue<short>("skupina");
            ZaSkupinu = row.GetValue<short>("zaskupinu");
            JmenoNajem = row.GetValue<string>("jm_najem");
            IcRodne = row.GetValue<string>("ico_rodne");
            Dluznik = row.GetValue<int>("dluznik");
            Adresa = row.GetValue<int>("adresa");
            PrevReg = row.GetValue<int>("prev_reg");
            PrihlDat1 = row.GetValue<DateTime>("prihldat1");
            OdhlDat2 = row.GetValue<DateTime>("odhldat2");
            ZPobytId = row.GetValue<int>("id_zpobyt");
            ZPobytKod = row.GetValue<string>("kodzpobyt");
            ZmeOdDat3 = row.GetValue<DateTime>("zmeoddat3");
            ZmeDoDat4 = row.GetValue<DateTime>("zmedodat4");
            Poznamka = row.GetValue<string>("pozn");
            Zaplaceno = row.GetValue<short>("zaplaceno");
            ZaplKc = row.GetValue<decimal>("zapl_kc");
            Dluh = row.GetValue<decimal>("dluh");
            Prohlaseni = row.GetValue<char>("prohlaseni");
            CisRekob = row.GetValue<string>("cis_rekob");
        }

        #endregion

        #region Public Methods

        /// <summary>
        /// -1, the value set by the constructor and by CloneAsNew, marks a row that is not stored
        /// yet.
        /// </summary>
        public void Ulozit()
        {
            ColumnValueList cols = GetStructure();
            _fillStructureWithData(cols);

            if (KomunalniOdpadId == -1)
            {
                // The id from GetNextId replaces the -1 already copied into the list. The property
                // is set only after the insert runs, so if ProvestSqlPrikaz throws, the object
                // keeps -1.
                int novyKomunalniOdpadId = _dbServer.GetNextId("poh_komodp", "komodp");
                cols.SetValue("komodp", novyKomunalniOdpadId);
                string sql = $"Insert Into poh_komodp ({cols.GetSqlColumns()}) values ({cols.GetSqlValues()})";
                _dbServer.ProvestSqlPrikaz(sql);
                KomunalniOdpadId = novyKomunalniOdpadId;
            }
            else
            {
                // Any other id rewrites every column of that row, pohl included.
                string sql = $"Update poh_komodp Set {cols.GetSqlUpdatePart()} Where komodp = {KomunalniOdpadId}";
                _dbServer.ProvestSqlPrikaz(sql);
            }
        }

        public void InsertWithId(int id)
        {
            // The id is set before the list is built so that it goes into the insert. GetNextId is
            // not called, and the insert runs for whatever id is passed.
            KomunalniOdpadId = id;
            ColumnValueList cols = GetStructure();
            _fillStructureWithData(cols);
            string sql = $"Insert Into poh_komodp ({cols.GetSqlColumns()}) values ({cols.GetSqlValues()})";
            _dbServer.ProvestSqlPrikaz(sql);
        }

        /// <summary>
        /// MemberwiseClone makes a shallow copy, so every property, PohledavkaId included, carries
        /// over. The id is reset to -1 so a later Ulozit inserts a new row instead of updating the
        /// source row.
        /// </summary>
        internal KomunalniOdpad CloneAsNew()
        {
            KomunalniOdpad newKomunalniOdpad = (KomunalniOdpad)MemberwiseClone();
            newKomunalniOdpad.KomunalniOdpadId = -1;
            return newKomunalniOdpad;
        }

        #endregion

        /// <summary>
        /// Both ids start at -1, and Ulozit reads a komodp of -1 as not stored yet.
        /// </summary>
        public KomunalniOdpad()
        {
            _dbServer = CUniServer.DbServer();
            KomunalniOdpadId = -1;
            PohledavkaId = -1;
        }

        /// <summary>
        /// this() runs first, so the row's values, including its stored komodp, replace the -1
        /// defaults.
        /// </summary>
        internal KomunalniOdpad(ColumnValueList data)
            : this()
        {
            _naplnit(data);
        }

    }
}
