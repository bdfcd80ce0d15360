/*
 * Represents one expected payment row of the poh_ocplat table as a COM-visible business object. It
 * is loaded either from an already read ColumnValueList or by id, and written back through insert,
 * update, delete or a copy into poh_predpis. GetStructure supplies the shared column list that
 * _naplnit reads from and _fillStructureWithData writes into, so all three must name the same
 * columns. The balance properties run their own SQL on first read, filtered by PlatnostKDatu fixed
 * at construction, and cache the result for the object's lifetime. Zustatek combines these cached
 * amounts with the sum of matched splatky and, as a side effect, sets DatumPosledniSplatky and
 * with it IsPaidOverdue.
 */
using System;
using System.Data;
using System.Diagnostics;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;

using Constants = Syvafen.Fenix.Pohl.Core.Constants;
namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// Očakávaná platba - operuje s Oceky 
    /// </summary>
    [ComClass("D1193623-461B-4BAA-BFB3-F4182077ACD7", "D23FF04D-6A00-4AC3-81D3-66120BD6F996", "6F8CF47F-DFF7-49D8-9BEC-954CD9B845DE"),
     ComDefaultInterface(typeof(IOcplat)),
     DebuggerDisplay("Id = {OcplatId}, Typ = {TypOcplat}, JeZůst={JeZustatekZMinulychLet} ,Splatnost = {DatumSplatnosti}, ZustVyp = {ZustatekVypocitany}")]
    public class Ocplat : BoInstance, IOcplat
    {
        /// <summary>
        /// Cached Zůstatek 
        /// </summary>
        private decimal? _zustatek;

        /// <summary>
        /// Cached JeNaPodrozvaze
        /// </summary>
        private bool? _jeNaPodrozvaze;

        /// <summary>
        /// Cached JeUpustenNaPodrozvaze
        /// </summary>
        private bool? _jeUpusteniNaPodrozvaze;

        /// <summary>
        /// Cached NaparovanoNaKladnePredpisy
        /// </summary>
        private decimal? _naparovanoNaKladnePredpisy;

        /// <summary>
        /// Cached SnizeniZapornymiPredpisi
        /// </summary>
        private decimal? _snizeniZapornymiPredpisy;

        /// <summary>
        /// Datum k jakému platí dotaz na ocplat
        /// </summary>
        public DateTime PlatnostKDatu { get; private set; }

        /// <summary>
        /// Id pohl
        /// </summary>
        public int PohledavkaId { get; set; }

        /// <summary>
        /// Id ocplat
        /// </summary>
        public int OcplatId { get; set; }

        /// <summary>
        /// Datum splatnosti
        /// </summary>
        public DateTime DatumSplatnosti { get; set; }

        /// <summary>
        /// Očekávaná platba
        /// </summary>
        public decimal PlatbaOc { get; set; }

        /// <summary>
        /// Penále
        /// </summary>
        public decimal Penale { get; set; }

        /// <summary>
        /// Posunut splatnosti dnů
        /// </summary>
        public int PosuvSplatnosti { get; set; }

        /// <summary>
        /// VYDANO
        /// </summary>
        public int Vydano { get; set; }

        /// <summary>
        /// Počítat penále 0-NE, 1-ANO
        /// </summary>
        public int PocPenal { get; set; }

        /// <summary>
        /// Účetní rok
        /// </summary>
        public int RokUc { get; set; }

        /// <summary>
        /// Účetní období
        /// </summary>
        public short ObdobiUc { get; set; }

        /// <summary>
        /// Id předpisu po zaučtování
        /// </summary>
        public int CID { get; set; }

        /// <summary>
        /// Datum zaučtování
        /// </summary>
        public DateTime DatumZauctovani { get; set; }

        /// <summary>
        /// Váhy vstupu - Internal reference
        /// </summary>
        public int JVystup { get; set; }

        /// <summary>
        /// Váhy vstupu - Internal reference
        /// </summary>
        public int KVystup { get; set; }

        /// <summary>
        /// Váhy složky - Internal reference
        /// </summary>
        public int JScast { get; set; }

        /// <summary>
        /// Váhy složky - Internal reference
        /// </summary>
        public int KScast { get; set; }

        /// <summary>
        /// Datum vydání dokladu předpisu
        /// </summary>
        public DateTime DatumVydani { get; set; }

        /// <summary>
        /// Vymáhat 
        /// </summary>
        public string Vymahat { get; set; }

        /// <summary>
        /// Nepromlčeno do
        /// </summary>
        public DateTime DatNpm { get; set; }

        /// <summary>
        /// Nemá vliv na výpočet zůstatku OCP
        /// </summary>
        public Boolean JeBlokaceUhrad { get; set; }

        /// <summary>
        /// Typ očekávaně platby
        /// </summary>
        public char TypOcplat { get; set; }

        /// <summary>
        /// The COM interface exposes the type as a string while the class stores a single char, so
        /// this explicit implementation converts between the two.
        /// </summary>
        string IOcplat.TypOcplat
        {
            get { return TypOcplat.ToString(); }
            set
            {
                // Rejects any string that is not exactly one character, e.g. "PP" or "", rather
                // than silently taking its first character.
                if (value.Length != 1)
                    throw new PohlException("TypOcplat může být pouze jeden znak");
                TypOcplat = value[0];
            }
        }

        /// <summary>
        /// Text předpisu
        /// </summary>
        public string Text { get; set; }

        /// <summary>
        /// Datum vytvoření
        /// </summary>
        public DateTime DatumVytvoreni { get; set; }

        /// <summary>
        /// UserName uživatele, který porizoval předpis
        /// </summary>
        public string LoginUzivatele { get; set; }

        /// <summary>
        /// true - je zustatek z minulych let
        /// </summary>
        public bool JeZustatekZMinulychLet
        {
            // True only when Vydano is 2 and Vymahat, after trimming, is anything but "!"; with
            // the constructor default Vymahat of " " and Vydano 2 this yields true.
            get { return this.Vydano == 2 && !this.Vymahat.Trim().Equals("!"); }
        }

        /// <summary>
        /// Default je false
        /// </summary>
        public bool JeZapocitatelnyZustatek
        {
            get
            {
                // Both this and JeZustatekZMinulychLet require Vydano 2 and differ only in whether
                // trimmed Vymahat equals "!", so at most one of them is true for any row.
                return this.Vydano == 2 && this.Vymahat.Trim().Equals("!");
            }
            // The value is derived from Vydano and Vymahat, so assignment is refused with
            // NotSupportedException.
            set { throw new NotSupportedException(); }
        }

        /// <summary>
        /// Je OCplat s hodnotou typu upuštění/odpisu
        /// </summary>
        public bool JeUpusteni
        {
            // Only the sign decides, and zero counts as not upuštění; Zustatek uses this to choose
            // which pairing amount it adds.
            get { return this.PlatbaOc < 0m; }
        }

        /// <summary>
        /// determine if Ocplat should be included in calculating overall reszidual amount
        /// when calculating total residual we skip old residual
        /// </summary>
        public bool NezahrnovatDoZustatku
        {
            // Same condition as JeZustatekZMinulychLet, so rows with Vydano 2 and a Vymahat other
            // than "!" are the ones reported as excluded.
            get { return this.JeZustatekZMinulychLet; }
        }

        /// <summary>
        /// Each member's value is the character code of the letter stored in typ_ocplat, so a
        /// TypOcplat char can be cast to this enum directly, with ' ' mapping to Bezny.
        /// </summary>
        public enum EnTypOcplat
        {
            Bezny = (int)' ',
            D_BeznaPlatba2 = (int)'D',
            E_ExekucniNaklady = (int)'E',
            /// <summary>
            /// A char constant converts implicitly to int, so this member gets the code of 'K' just
            /// like the explicitly cast members.
            /// </summary>
            K = 'K',
            N_NakladyRizeni = (int)'N',
            O_SnizeniOdpis = (int)'O',
            P_Penale = (int)'P',
            Q_OpravnyPredpis = (int)'Q',
            U_Upusteni = (int)'U',
            Z_Zvyseni = (int)'Z',
        }

        /// <summary>
        /// Persisted as column stav; the parameterless constructor starts it at PorizenoRucne.
        /// </summary>
        public EnOcplatStav Stav { get; set; }

        /// <summary>
        /// Returns value of ocplat overpaid by asigned kladny predpis x.
        /// </summary>
        public decimal NaparovanoNaKladnePredpisy
        {
            get
            {
                // Queried only once; later reads return the cached value even if the linked rows
                // change in the database afterwards.
                if (_naparovanoNaKladnePredpisy == null)
                {
                    // Oracle connections, native or through ODBC, use NVL and every other server
                    // type uses IsNull, so a Sum over no rows comes back as 0 instead of NULL.
                    string nvlFnc = DbServer.DatTypDatabaze() == Syvafen.Fenix.Data.CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                                    DbServer.DatTypDatabaze() == Syvafen.Fenix.Data.CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra ? "NVL" : "IsNull";
                    // Sums the amounts of links where this ocplat is on the uhrada side, counting
                    // only those whose paired predpis ocplat falls due on or before PlatnostKDatu.
                    string sql =
                        String.Format(
                            "Select {1}(Sum(uhrazena_castka),0) From poh_as_ocplat_ocplat_uhrady " +
                            "Join poh_ocplat on poh_as_ocplat_ocplat_uhrady.predpis_ocplat_id = poh_ocplat.ocplat " +
                            "Where uhrada_ocplat_id = {0} And poh_ocplat.dat_spl <= {2}",
                            OcplatId, nvlFnc, DbConvert.DateTimeToSql(PlatnostKDatu));
                    using (IDataReader dr = DbServer.ProvestSqlDotaz(sql))
                    {
                        // An aggregate query yields one row; getting no row at all is reported as
                        // a PohlException.
                        if (dr.Read())
                        {
                            decimal tmp;
                            // The cache stays null if the value cannot be converted, which makes
                            // the check below throw.
                            if (DbConvert.DBValueToDecimal(dr[0], out tmp, -1))
                                _naparovanoNaKladnePredpisy = tmp;
                        }
                        else
                            throw new PohlException($"Nepodařilo se načíst data o snížení záporného předpisu pro ocplat = {OcplatId}");
                    }
                }
                // A null cache here means the conversion failed, so callers get an exception
                // rather than a default of zero.
                if (_naparovanoNaKladnePredpisy == null)
                    throw new InvalidOperationException("Nepodařilo se zjistit napárovanou částu na kladné předpisy u ocplat");
                return _naparovanoNaKladnePredpisy.Value;
            }
        }

        /// <summary>
        /// Returns value amount of ocplat decreased with asigned zaporny predpis x. 
        /// </summary>
        public decimal SnizeniZapornymiPredpisy
        {
            get
            {
                if (_snizeniZapornymiPredpisy == null)
                {
                    string nvlFnc = DbServer.DatTypDatabaze() == Syvafen.Fenix.Data.CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                                    DbServer.DatTypDatabaze() == Syvafen.Fenix.Data.CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra ? "NVL" : "IsNull";
                    // Mirrors NaparovanoNaKladnePredpisy: this ocplat is now on the predpis side,
                    // and the date filter applies to the due date of the paired uhrada ocplat.
                    string sql =
                        String.Format(
                            "Select {1}(Sum(uhrazena_castka),0) From poh_as_ocplat_ocplat_uhrady " +
                            "Join poh_ocplat on poh_as_ocplat_ocplat_uhrady.uhrada_ocplat_id = poh_ocplat.ocplat " +
                            "Where predpis_ocplat_id = {0} And poh_ocplat.dat_spl <= {2}",
                            OcplatId, nvlFnc, DbConvert.DateTimeToSql(PlatnostKDatu));
                    using (IDataReader dr = DbServer.ProvestSqlDotaz(sql))
                    {
                        if (dr.Read())
                        {
                            decimal tmp;
                            if (DbConvert.DBValueToDecimal(dr[0], out tmp, -1))
                                _snizeniZapornymiPredpisy = tmp;
                        }
                        else
                            throw new PohlException($"Nepodařilo se načíst data o snížení předpisu pro ocplat = {OcplatId}");
                    }
                }
                // As above, a null cache means the summed value could not be converted, and an
                // exception is thrown instead of returning zero.
                if (_snizeniZapornymiPredpisy == null)
                    throw new InvalidOperationException("Nepodařilo se zjistit napárovaná snížení částky předpisu.");
                return _snizeniZapornymiPredpisy.Value;
            }
        }


        /// <summary>
        /// Zůstatek OC spočítaný z OC mínus počtu splátek napárovaných na OC
        /// </summary>
        public decimal Zustatek
        {
            get
            {
                // Computed once per object; the pairing amounts it reads are cached too, so none
                // of the three queries is repeated.
                if (_zustatek == null)
                {
                    string nvlFnc = DbServer.DatTypDatabaze() == Syvafen.Fenix.Data.CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                                    DbServer.DatTypDatabaze() == Syvafen.Fenix.Data.CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra ? "NVL" : "IsNull";
                    //Compute zustatek of predpis and his deductions
                    _zustatek = 0m;
                    // A negative ocplat adds what has been matched to positive predpisy; any other
                    // ocplat subtracts what negative predpisy have reduced it by. Example:
                    // PlatbaOc -400 with 150 matched gives 150 before the splatky step.
                    if (this.JeUpusteni)
                        _zustatek += this.NaparovanoNaKladnePredpisy;
                    else
                        _zustatek -= this.SnizeniZapornymiPredpisy;

                    // Sums the splatky matched to this ocplat that are due on or before
                    // PlatnostKDatu and takes the latest of their due dates in the same query.
                    string sql =
                        String.Format(
                            "Select {2}(Sum(castka),0) as celkem, Max(poh_splat.dat_spl) as max_dat_spl From poh_as_splat_ocplat " +
                            "Join poh_splat On poh_as_splat_ocplat.splatka_id = poh_splat.splatka " +
                            "Where dat_spl <= {0} And ocplat_id = {1}",
                            DbConvert.DateTimeToSql(PlatnostKDatu), OcplatId, nvlFnc);
                    using (IDataReader dr = DbServer.ProvestSqlDotaz(sql))
                    {
                        if (dr.Read())
                        {
                            decimal uhrazeno;
                            if (DbConvert.DBValueToDecimal(dr[0], out uhrazeno, -1))
                            {
                                // Worked example: PlatbaOc 1000, SnizeniZapornymiPredpisy 200 and
                                // 300 paid gives 0 - 200 + (1000 - 300) = 500; for the negative
                                // case above with nothing paid, 150 + (-400 - 0) = -250.
                                _zustatek += PlatbaOc - uhrazeno;
                                // The latest due date is taken only when something was paid, so
                                // DatumPosledniSplatky keeps its previous value when the summed
                                // payments are zero.
                                if (!uhrazeno.Equals(0m))
                                {
                                    DatumPosledniSplatky = DbConvert.DateTimeFromSql(dr[1]);
                                }
                            }
                            else
                                _zustatek += this.PlatbaOc; //Kdyz nejsou zadne splatky natoho predpisu je zustatek roven hodnote predepsane platby.
                        }
                        else
                            throw new PohlException($"Nepodařilo se načíst data o napárování splátek na očekávané platby pro ocplat = {OcplatId}");
                    }
                }
                // _zustatek is set to zero before the sub-queries run, so after that block it
                // holds a value and this check only guards the Value read.
                if (_zustatek == null)
                    throw new InvalidOperationException("Nepodařilo se zjistit zůstatek u ocplat");
                return _zustatek.Value;
            }
        }

        /// <summary>
        /// Not computed in this class; the constructor initialises it to -1 and only code in the
        /// same assembly can set it.
        /// </summary>
        public Decimal ZustatekVypocitany { get; internal set; }

        /// <summary>
        /// True pokud je OC na a v této podrozvaze
        /// </summary>
        public Boolean JeNaPodrozvaze
        {
            get
            {
                // Cached after the first query, like the balance properties.
                if (_jeNaPodrozvaze == null)
                {
                    String sql = string.Format(
                        @"Select Count(*) From poh_as_ocplat_podrozvaha Where oc_plat_master = {0}", OcplatId);
                    // True when at least one poh_as_ocplat_podrozvaha row has this ocplat as
                    // oc_plat_master.
                    this._jeNaPodrozvaze = (DbServer.GetScalar(sql) > 0);
                }
                return _jeNaPodrozvaze.Value;
            }
        }

        /// <summary>
        /// True pokud je upuštění napárované na OC na podrozvaze
        /// </summary>
        public Boolean JeUpusteniNaPodrozvaze
        {
            get
            {
                if (_jeUpusteniNaPodrozvaze == null)
                {
                    // Looks for any ocplat paired with this one on the uhrada side that is itself
                    // a master in poh_as_ocplat_podrozvaha.
                    String sql = string.Format(
                        @"Select count(*) From poh_as_ocplat_ocplat_uhrady uhr " +
                        "Join poh_as_ocplat_podrozvaha p On uhr.uhrada_ocplat_id = p.oc_plat_master " +
                        "Where uhr.predpis_ocplat_id = {0}", OcplatId);
                    this._jeUpusteniNaPodrozvaze = (DbServer.GetScalar(sql) > 0);
                }
                return _jeUpusteniNaPodrozvaze.Value;
            }
        }


        /// <summary>
        /// Backing field, so that the setter below can compare each new date with DatumSplatnosti.
        /// </summary>
        private DateTime _datumPosledniSplatky;
        /// <summary>
        /// datum posledni pokud Ok je uz zaplaceny
        /// </summary>
        public DateTime DatumPosledniSplatky
        {
            get { return _datumPosledniSplatky; }
            internal set
            {
                _datumPosledniSplatky = value;
                // The flag is only ever raised here, never cleared; e.g. DatumSplatnosti on the
                // 10th and a last splatka on the 12th sets IsPaidOverdue, and a later, earlier
                // date leaves it set.
                if (_datumPosledniSplatky.CompareTo(this.DatumSplatnosti) > 0)
                    this.IsPaidOverdue = true;
            }
        }


        private AsSplatkaOcplatSez _asSplatkaOcplatSez;
        /// <summary>
        /// Seznam vazeb OCplatky splatka
        /// </summary>
        /// <remarks>Needs to be like this due to correct field accounting on screens (namely Vydej Platby made for alows desplay multiple records)</remarks>
        public AsSplatkaOcplatSez AsSplatkaOcplatSez
        {
            // Created on first access with this ocplat as owner and reused afterwards, so every
            // caller sees the same list instance.
            get { return _asSplatkaOcplatSez ?? (_asSplatkaOcplatSez = new AsSplatkaOcplatSez(this)); }
        }

        /// <summary>
        /// A negative id marks an object not loaded from or saved to the database, such as a new
        /// instance or one whose id lookup found no row.
        /// </summary>
        public Boolean IsNull => OcplatId < 0;


        public Boolean IsPaidOverdue { get; set; }


        /// <summary>
        /// Structure of ocplat with defaults
        /// </summary>
        /// <returns></returns>
        internal static ColumnValueList GetStructure()
        {
            // A freshly constructed instance supplies each column's default value, e.g. ocplat -1,
            // vymahat " " and stav PorizenoRucne.
            Ocplat demoObj = new Ocplat();
            // These names define the SELECT list used when loading and the column and value lists
            // used by Ulozit and InsertWithId.
            ColumnValueList colVList = new ColumnValueList
            {
                new ColumnValue("ocplat", demoObj.OcplatId),
                new ColumnValue("pohl", demoObj.PohledavkaId),
                new ColumnValue("dat_spl", demoObj.DatumSplatnosti),
                new ColumnValue("platba_oc", demoObj.PlatbaOc),
                new ColumnValue("penale", demoObj.Penale),
                new ColumnValue("posuv_spl", demoObj.PosuvSplatnosti),
                new ColumnValue("vydano", demoObj.Vydano),
                new ColumnValue("poc_penal", demoObj.PocPenal),
                new ColumnValue("rok_uc", demoObj.RokUc),
                new ColumnValue("obd_uc", demoObj.ObdobiUc),
                new ColumnValue("cid", demoObj.CID),
                new ColumnValue("dat_zauc", demoObj.DatumZauctovani),
                new ColumnValue("jvystup", demoObj.JVystup),
                new ColumnValue("kvystup", demoObj.KVystup),
                new ColumnValue("j_scast", demoObj.JScast),
                new ColumnValue("k_scast", demoObj.KScast),
                new ColumnValue("dat_vyd", demoObj.DatumVydani),
                new ColumnValue("vymahat", demoObj.Vymahat),
                new ColumnValue("dat_npm", demoObj.DatNpm),
                new ColumnValue("typ_ocplat", demoObj.TypOcplat),
                new ColumnValue("text", demoObj.Text),
                new ColumnValue("dat_vytvor", demoObj.DatumVytvoreni),
                new ColumnValue("login_uziv", demoObj.LoginUzivatele),
                new ColumnValue("stav", demoObj.Stav),
                new ColumnValue("je_blokace_uhrad", demoObj.JeBlokaceUhrad)
            };
            return colVList;
        }

        /// <summary>
        /// Copies the current property values into the list from GetStructure; a column added there
        /// must also be set here or it is written with its default.
        /// </summary>
        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue("ocplat", OcplatId);
            col.SetValue("pohl", PohledavkaId);
            col.SetValue("dat_spl", DatumSplatnosti);
            col.SetValue("platba_oc", PlatbaOc);
            col.SetValue("penale", Penale);
            col.SetValue("posuv_spl", PosuvSplatnosti);
            col.SetValue("vydano", Vydano);
            col.SetValue("poc_penal", PocPenal);
            col.SetValue("rok_uc", RokUc);
            col.SetValue("obd_uc", ObdobiUc);
            col.SetValue("cid", CID);
            col.SetValue("dat_zauc", DatumZauctovani);
            col.SetValue("jvystup", JVystup);
            col.SetValue("kvystup", KVystup);
            col.SetValue("j_scast", JScast);
            col.SetValue("k_scast", KScast);
            col.SetValue("dat_vyd", DatumVydani);
            col.SetValue("vymahat", Vymahat);
            col.SetValue("dat_npm", DatNpm);
            col.SetValue("typ_ocplat", TypOcplat);
            col.SetValue("text", Text);
            col.SetValue("dat_vytvor", DatumVytvoreni);
            col.SetValue("login_uziv", LoginUzivatele);
            col.SetValue("stav", Stav);
            col.SetValue("je_blokace_uhrad", JeBlokaceUhrad);
        }

        /// <summary>
        /// Reads every column by name with its matching type, so the row must contain every column
        /// listed in GetStructure.
        /// </summary>
        private void _naplnit(ColumnValueList row)
        {
            OcplatId = row.GetValue<int>("ocplat");
            PohledavkaId = row.GetValue<int>("pohl");
            DatumSplatnosti = row.GetValue<DateTime>("dat_spl");
            PlatbaOc = row.GetValue<decimal>("platba_oc");
            Penale = row.GetValue<decimal>("penale");
            PosuvSplatnosti = row.GetValue<int>("posuv_spl");
            Vydano = row.GetValue<int>("vydano");
            PocPenal = row.GetValue<int>("poc_penal");
            RokUc = row.GetValue<int>("rok_uc");
            ObdobiUc = row.GetValue<short>("obd_uc");
            CID = row.GetValue<int>("cid");
            DatumZauctovani = row.GetValue<DateTime>("dat_zauc");
            JVystup = row.GetValue<int>("jvystup");
            KVystup = row.GetValue<int>("kvystup");
            JScast = row.GetValue<int>("j_scast");
            KScast = row.GetValue<int>("k_scast");
            DatumVydani = row.GetValue<DateTime>("dat_vyd");
            Vymahat = row.GetValue<string>("vymahat");
            DatNpm = row.GetValue<DateTime>("dat_npm");
            TypOcplat = row.GetValue<char>("typ_ocplat");
            Text = row.GetValue<string>("text");
            DatumVytvoreni = row.GetValue<DateTime>("dat_vytvor");
            LoginUzivatele = row.GetValue<string>("login_uziv");
            Stav = row.GetValue<EnOcplatStav>("stav");
            JeBlokaceUhrad = row.GetValue<bool>("je_blokace_uhrad");
        }


        /// <summary>
        /// Naplni ocplat daty z DB zadane id
        /// </summary>
        /// <param name="ocplatId">poh_ocplat.ocplat</param>
        /// <param name="kDatu">Datum, k němuž platí dotaz na ocplat</param>
        private void _naplnitDleId(int ocplatId, DateTime kDatu)
        {

            if (this.OcplatId.Equals(0))
                throw new PohlException("Parametr ocplatId nesmí být nula");

            // The time of day is dropped, so e.g. 15:30 on a given day becomes midnight of that
            // day before it reaches the date filters of the balance queries.
            PlatnostKDatu = kDatu.Date;

            ColumnValueList row = GetStructure();
            // Selects exactly the columns of GetStructure so that FillDataFromRecord can map the
            // reader into the same list.
            string sql = String.Format("Select {0} From poh_ocplat Where ocplat = {1}", row.GetSqlColumns(), ocplatId);
            using (IDataReader dr = DbServer.ProvestSqlDotaz(sql))
            {
                // A missing id raises RecordNotFoundException, which the id-based constructor
                // catches and ignores.
                if (!dr.Read())
                    throw new RecordNotFoundException("Nepodařilo se načíst očekávanou platbu pro Id = {0}", ocplatId);
                row.FillDataFromRecord(dr);
                _naplnit(row);
            }
        }


        /// <summary>
        /// Uloží očekávanou platbu podle nastaveného Id
        /// </summary>
        public void Ulozit()
        {
            // Builds the column list and fills it from the current properties before choosing
            // between insert and update.
            var col = GetStructure();
            _fillStructureWithData(col);

            // -1 is the constructor's default id, so a new object is inserted under the next id
            // taken from poh_ocplat; any other id updates the existing row.
            if (OcplatId == -1)
            {
                int newId = DbServer.GetNextId("poh_ocplat", "ocplat");
                // The new id is written into the column list before building the insert, because
                // the list was filled while OcplatId was still -1.
                col.SetValue("ocplat", newId);
                string insSql = string.Format("Insert Into poh_ocplat ({0}) values ({1})", col.GetSqlColumns(), col.GetSqlValues());
                DbServer.ProvestSqlPrikaz(insSql);
                // Storing the id afterwards makes a second Ulozit on the same object update this
                // row instead of inserting another one.
                OcplatId = newId; //Musi byt
            }
            else
            {
                string updSql = string.Format("Update poh_ocplat Set {0} Where ocplat = {1}", col.GetSqlUpdatePart(), OcplatId);
                DbServer.ProvestSqlPrikaz(updSql);
            }
        }

        /// <summary>
        /// Unlike Ulozit, this always inserts and takes the id from the caller without calling
        /// GetNextId, so the caller must supply an id not yet present in poh_ocplat.
        /// </summary>
        public void InsertWithId(int id)
        {
            OcplatId = id;
            var col = GetStructure();
            this._fillStructureWithData(col);
            string sql = $"Insert Into poh_ocplat ({col.GetSqlColumns()}) values ({col.GetSqlValues()})";
            DbServer.ProvestSqlPrikaz(sql);
        }


        internal void Smazat()
        {
            string sql = string.Format("Delete From poh_ocplat Where ocplat = {0}", OcplatId);

            // The delete runs in its own transaction; any exception rolls it back and is rethrown
            // unchanged.
            DbServer.TransakceStart();
            try
            {
                DbServer.ProvestSqlPrikaz(sql);

                DbServer.TransakceCommit();
            }
            catch (Exception)
            {
                DbServer.TransakceRollback();
                throw;
            }
        }

        /// <summary>
        /// Vloží se to do tabulky poh_predpis
        /// </summary>
        public void InsertForAcounting()
        {
            // INSERT ... SELECT copies this ocplat into poh_predpis, joined to poh_pohl for
            // typ_pohl and ico, and fills penalizace and the accounting columns with 0. A row with
            // Vydano 2, Vymahat '!' or a non-zero cid is not selected, so nothing is inserted and
            // no error is raised.
            string sql = string.Format(
                "Insert Into poh_predpis (ocplat, typ_pohl, ico, dat_pohl, var_sym, spec_sym, dat_ocplat, predpis, penalizace, " +
                "rok_uc, obd_uc, kod_ucto, odl_prac, cid) Select ocplat, p.typ_pohl, p.ico, dat_pohl, var_sym, spec_sym, dat_spl, " +
                "platba_oc, 0, 0, 0, 0, 0, 0 From poh_ocplat op Join poh_pohl p on op.pohl = p.pohl " +
                "Where vydano <> 2 And vymahat <> '!' And cid = 0  And ocplat = {0}"
                , OcplatId);
            DbServer.ProvestSqlPrikaz(sql);
        }


        /// <summary>
        /// Vrátí typ ocekavané platby jako text
        /// </summary>
        /// <param name="prvniVelke"></param>
        /// <returns></returns>
        public String TypOcplatSlovy(Boolean prvniVelke)
        {
            // Types without a case here, such as 'K' and 'Q' from EnTypOcplat, fall through to the
            // raw character.
            string retVal = string.Empty;
            switch (TypOcplat)
            {
                case ' ': retVal = "běžný předpis"; break;
                case 'D': retVal = "běžný předpis 2"; break;
                case 'E': retVal = "exekuční náklady"; break;
                case 'N': retVal = "náklady řízení"; break;
                case 'O': retVal = "snížení"; break;
                case 'P': retVal = "penále,úroky"; break;
                case 'U': retVal = "upuštění,odpis"; break;
                case 'Z': retVal = "zvýšení(MPO)"; break;

                default:
                    retVal = TypOcplat.ToString();
                    break;
            }
            // E.g. 'P' with prvniVelke true gives "Penále,úroky"; for an unlisted type only the
            // single character itself is upper-cased.
            if (prvniVelke)
                retVal = UppercaseFirst(retVal);
            return retVal;
        }


        private String UppercaseFirst(String value)
        {
            // Null or empty input yields an empty string, so the index below is reached only when
            // there is at least one character.
            if (String.IsNullOrEmpty(value))
                return string.Empty;

            char[] letters = value.ToCharArray();
            // Only the first character changes; the rest keep their case.
            letters[0] = char.ToUpper(letters[0]);
            return new string(letters);
        }


        /// <summary>
        /// Vrací true pokud existuje předpis s daným Id
        /// </summary>
        /// <param name="idOcplat"></param>
        /// <returns></returns>
        public Boolean CheckExistById(int idOcplat)
        {
            string sql = string.Format("Select ocplat From poh_ocplat Where ocplat = {0}", idOcplat);
            using (IDataReader dr = DbServer.ProvestSqlDotaz(sql))
            {
                // True when the query returns at least one row; the reader is disposed either way.
                return dr.Read();
            }
        }

        /// <summary>
        /// Sets the markers other members rely on: id -1 for Ulozit and IsNull, and PlatnostKDatu
        /// at Constants.ConMaxDate so the balance queries take everything due up to that date until
        /// a constructor narrows it.
        /// </summary>
        public Ocplat()
        {
            PohledavkaId = -1;
            OcplatId = -1;
            ZustatekVypocitany = -1;
            PlatnostKDatu = Constants.ConMaxDate;
            // Assigning through the property may raise IsPaidOverdue, which is why the flag is
            // reset to false at the end.
            DatumPosledniSplatky = Constants.ConMinDate;
            DatumVytvoreni = DateTime.Now;
            Stav = EnOcplatStav.PorizenoRucne;
            // A non-null default lets JeZustatekZMinulychLet and JeZapocitatelnyZustatek call Trim
            // on a new object.
            Vymahat = " ";
            IsPaidOverdue = false;
        }

        /// <summary>
        /// Takes the date as given, without the truncation to midnight that the id-based load
        /// applies, and fills from a row the caller has already read.
        /// </summary>
        internal Ocplat(ColumnValueList dataRow, DateTime platnostKDatu)
            : this()
        {
            PlatnostKDatu = platnostKDatu;
            _naplnit(dataRow);
        }


        internal Ocplat(int ocplatId, DateTime platnostKDatu)
            : this()
        {
            try
            {
                // If no row matches, the exception is swallowed and the object keeps its
                // constructor defaults with OcplatId -1, so IsNull reports true; PlatnostKDatu has
                // already been set to the requested date.
                _naplnitDleId(ocplatId, platnostKDatu);
            }
            catch (RecordNotFoundException)
            {
            }
        }

    }
}
