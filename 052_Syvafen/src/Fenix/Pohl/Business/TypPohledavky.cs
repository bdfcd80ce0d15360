/*
 * Maps one row of the poh_typpoh table onto a COM-visible object with one property per column, and
 * loads that row by its typ_pohl key. GetStructure lists the column names with their value types.
 * _naplnit(short) uses that list to build the select, fills it from the reader and hands it to
 * _naplnit(ColumnValueList), which copies the values into the properties. _fillStructureWithData
 * goes the other way, from the properties into a list. All four of these members must use the same
 * column names, so a new column has to be added to each of them.
 */
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Data;
using System.Data;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Pohl.ComInterfaces;
using System.Diagnostics;
using Microsoft.VisualBasic;

namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// The three GUIDs fix the COM identity of the class, its interface and its events for COM
    /// clients, and ITypPohledavky is the interface those clients get by default.
    /// </summary>
    [ComClass("205C5851-50B7-4077-B816-7C48DF647EF4", "A2B55C2D-4F09-4B23-BB5A-B348231A828B", "3B278D74-7E64-40F0-9EDD-827ABE5F2712")]
    [ComDefaultInterface(typeof(ITypPohledavky))]
    [DebuggerDisplay("{ZkratkaPohledavky} - {TxtTypPoh}")]
    public class TypPohledavky : ITypPohledavky
    {
        /// <summary>
        /// Set once by the public constructor and used only by _naplnit(short) to run the select.
        /// </summary>
        private readonly CDbServer _dbServer;
        
        /// <summary>
        /// Key of the row in poh_typpoh. It is -1 until a row has been loaded.
        /// </summary>
        public short TypPohledavkyId { get; set; }
        
        public decimal Ico { get; set; }
        
        public string TxtTypPoh { get; set; }

        /// <summary>
        /// zkratka pohledavky
        /// </summary>
        public short ZkratkaPohledavky { get; set; }

        /// <summary>
        /// sablona preddefinice
        /// </summary>
        public short SablPre { get; set; }

        public short SablSpl { get; set; }

        /// <summary>
        /// sablona pokud neni pohledavka splacena
        /// </summary>
        public short SablPokSpl { get; set; }

        /// <summary>
        /// sablona pokud je pohledavka splacena
        /// </summary>
        public short SablPokVSpl { get; set; }
        
        public short SablUpust { get; set; }

        public short SablPrepl { get; set; }

        /// <summary>
        /// Typ sumace typu pohledavky (pro evidenci v databazi 0, pro ucetni soulad 1)
        /// </summary>
        public short SumTyp { get; set; }

        /// <summary>
        /// Stored as short, unlike UcMaj, which is read as int.
        /// </summary>
        public short RokBezny { get; set; }

        public int UcMaj { get; set; }

        public short KSPoh { get; set; }
        public short IsPopl { get; set; }
        public short EvidencniTyp { get; set; }
        public short MaxGenup { get; set; }
        public short IsSpoplat { get; set; }
        public short PorizZu { get; set; }
        public short platbaRC { get; set; }
        public short KonstrVs { get; set; }
        public short PkSym { get; set; }
        public short TiskSym { get; set; }
        public string txtPk { get; set; }
        public short NastSSymb { get; set; }
        public string KodPopl { get; set; }
        public short UctoPredp { get; set; }
        public short UctoRPlat { get; set; }
        public short SablZvyseni { get; set; }
        public short Stav { get; set; }
        
        /// <summary>
        /// Builds the list from a fresh instance, so each value has its property's default: -1 for
        /// typ_pohl, null for the three strings and 0 for the rest. Those values also carry each
        /// column's .NET type. Creating that instance runs the public constructor, so every call
        /// also fetches a server object from CUniServer.DbServer().
        /// </summary>
        internal static ColumnValueList GetStructure()
        {
            var item = new TypPohledavky();
            
            return new ColumnValueList
                {
                    { new ColumnValue("typ_pohl", item.TypPohledavkyId) },
                    { new ColumnValue("ico", item.Ico) },
                    { new ColumnValue("txt_typpoh", item.TxtTypPoh) },
                    { new ColumnValue("zkr_pohl", item.ZkratkaPohledavky) },
                    { new ColumnValue("sabl_pre", item.SablPre) },
                    { new ColumnValue("sabl_spl", item.SablSpl) },
                    { new ColumnValue("sabl_pokspl", item.SablPokSpl) },
                    { new ColumnValue("sabl_pokvspl", item.SablPokVSpl) },
                    { new ColumnValue("sabl_upust", item.SablUpust) },
                    { new ColumnValue("sabl_prepl", item.SablPrepl) },
                    { new ColumnValue("sum_typ", item.SumTyp) },
                    { new ColumnValue("rok_bezny", item.RokBezny) },
                    { new ColumnValue("uc_maj", item.UcMaj) },
                    { new ColumnValue("ks_poh", item.KSPoh) },
                    { new ColumnValue("is_popl", item.IsPopl) },
                    { new ColumnValue("evityp", item.EvidencniTyp) },
                    { new ColumnValue("max_genup", item.MaxGenup) },
                    { new ColumnValue("is_spoplat", item.IsSpoplat) },
                    { new ColumnValue("poriz_zu", item.PorizZu) },
                    { new ColumnValue("platba_rc", item.platbaRC) },
                    { new ColumnValue("konstr_vs", item.KonstrVs) },
                    { new ColumnValue("pk_sym", item.PkSym) },
                    { new ColumnValue("tisk_sym", item.TiskSym) },
                    { new ColumnValue("txt_pk", item.txtPk) },
                    { new ColumnValue("nast_ssymb", item.NastSSymb) },
                    { new ColumnValue("kodpopl", item.KodPopl) },
                    { new ColumnValue("ucto_predp", item.UctoPredp) },
                    { new ColumnValue("ucto_rplat", item.UctoRPlat) },
                    { new ColumnValue("sabl_zvyseni", item.SablZvyseni) },
                    { new ColumnValue("stav", item.Stav) } };
        }

        /// <summary>
        /// Writes the current property values into an existing list by column name, the reverse of
        /// _naplnit(ColumnValueList).
        /// </summary>
        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue("typ_pohl", TypPohledavkyId);
            col.SetValue("ico", Ico);
            col.SetValue("txt_typpoh", TxtTypPoh);
            col.SetValue("zkr_pohl", ZkratkaPohledavky);
            col.SetValue("sabl_pre", SablPre);
            col.SetValue("sabl_spl", SablSpl);
            col.SetValue("sabl_pokspl", SablPokSpl);
            col.SetValue("sabl_pokvspl", SablPokVSpl);
            col.SetValue("sabl_upust", SablUpust);
            col.SetValue("sabl_prepl", SablPrepl);
            col.SetValue("sum_typ", SumTyp);
            col.SetValue("rok_bezny", RokBezny);
            col.SetValue("uc_maj", UcMaj);
            col.SetValue("ks_poh", KSPoh);
            col.SetValue("is_popl", IsPopl);
            col.SetValue("evityp", EvidencniTyp);
            col.SetValue("max_genup", MaxGenup);
            col.SetValue("is_spoplat", IsSpoplat);
            col.SetValue("poriz_zu", PorizZu);
            col.SetValue("platba_rc", platbaRC);
            col.SetValue("konstr_vs", KonstrVs);
            col.SetValue("pk_sym", PkSym);
            col.SetValue("tisk_sym", TiskSym);
            col.SetValue("txt_pk", txtPk);
            col.SetValue("nast_ssymb", NastSSymb);
            col.SetValue("kodpopl", KodPopl);
            col.SetValue("ucto_predp", UctoPredp);
            col.SetValue("ucto_rplat", UctoRPlat);
            col.SetValue("sabl_zvyseni", SablZvyseni);
            col.SetValue("stav", Stav);
        }

        /// <summary>
        /// Each GetValue type must match the property's type: short for most columns, decimal for
        /// ico, int for uc_maj and string for the text columns.
        /// </summary>
        private void _naplnit(ColumnValueList col)
        {
            TypPohledavkyId = col.GetValue<short>("typ_pohl");
            Ico = col.GetValue<decimal>("ico");
            TxtTypPoh = col.GetValue<string>("txt_typpoh");
            ZkratkaPohledavky = col.GetValue<short>("zkr_pohl");
            SablPre = col.GetValue<short>("sabl_pre");
            SablSpl = col.GetValue<short>("sabl_spl");
            SablPokSpl = col.GetValue<short>("sabl_pokspl");
            SablPokVSpl = col.GetValue<short>("sabl_pokvspl");
            SablUpust = col.GetValue<short>("sabl_upust");
            SablPrepl = col.GetValue<short>("sabl_prepl");
            SumTyp = col.GetValue<short>("sum_typ");
            RokBezny = col.GetValue<short>("rok_bezny");
            UcMaj = col.GetValue<int>("uc_maj");
            KSPoh = col.GetValue<short>("ks_poh");
            IsPopl = col.GetValue<short>("is_popl");
            EvidencniTyp = col.GetValue<short>("evityp");
            MaxGenup = col.GetValue<short>("max_genup");
            IsSpoplat = col.GetValue<short>("is_spoplat");
            PorizZu = col.GetValue<short>("poriz_zu");
            platbaRC = col.GetValue<short>("platba_rc");
            KonstrVs = col.GetValue<short>("konstr_vs");
            PkSym = col.GetValue<short>("pk_sym");
            TiskSym = col.GetValue<short>("tisk_sym");
            txtPk = col.GetValue<string>("txt_pk");
            NastSSymb = col.GetValue<short>("nast_ssymb");
            KodPopl = col.GetValue<string>("kodpopl");
            UctoPredp = col.GetValue<short>("ucto_predp");
            UctoRPlat = col.GetValue<short>("ucto_rplat");
            SablZvyseni = col.GetValue<short>("sabl_zvyseni");
            Stav = col.GetValue<short>("stav");
        }

        /// <summary>
        /// Loads the row whose typ_pohl equals the given key and overwrites every property with its
        /// values.
        /// </summary>
        private void _naplnit(short typPohledavkyId)
        {
            var col = GetStructure();
            // The column list comes from GetSqlColumns of the structure list. The key is a short,
            // so it is formatted as an integer literal, for example 5 gives "... Where typ_pohl =
            // 5".
            string sql = string.Format("Select {0} From poh_typpoh Where typ_pohl = {1}", col.GetSqlColumns(), typPohledavkyId);
            IDataReader dataReader = _dbServer.ProvestSqlDotaz(sql);
            try
            {
                // Only the first row is read. If no row matches, a PohlException carrying the key
                // is thrown and the properties keep their prior values, with TypPohledavkyId still
                // -1 when called from the constructor.
                if (dataReader.Read() == false)
                    throw new PohlException("Pro typ_pohl = {0} nebyl nalezen žádný typ poplatku.", typPohledavkyId);
                // Fills the structure list from the current record. Only after that are the values
                // copied into the properties.
                col.FillDataFromRecord(dataReader);
                _naplnit(col);
            }
            finally
            {
                // Runs on success and on the exception above, so the reader is closed in both
                // cases.
                if (dataReader != null)
                    dataReader.Close();
            }
        }

        /// <summary>
        /// The parameterless constructor is public so that COM clients can create the object. It
        /// loads no data.
        /// </summary>
        public TypPohledavky()
        {
            _dbServer = CUniServer.DbServer();
            // -1 marks an object whose key has not been set or loaded.
            TypPohledavkyId = -1;
        }
        /// <summary>
        /// Runs the public constructor first, so _dbServer is set before _naplnit queries the
        /// database.
        /// </summary>
        internal TypPohledavky(short typPohledavkyId)
            : this()
        {
            // An unknown key makes construction fail with the PohlException thrown by _naplnit.
            _naplnit(typPohledavkyId);
        }
    }
}
