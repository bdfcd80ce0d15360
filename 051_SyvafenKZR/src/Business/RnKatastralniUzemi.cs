/*
 * Loads, inserts, updates and deletes one cadastral-area row of table kzr_rn_katastralni_uzemi in
 * the Ruian storage, keyed by the integer kod. The constructor taking an RnParcela reads its
 * KatuzKod and fills the properties from the matching row. The parameterless constructor leaves
 * them for the caller to set before Ulozit. Ulozit counts rows with the current Kod to choose
 * INSERT or UPDATE, and both statements use the one parameter list built by cmdKatastralniUzemi.
 * Database failures come back as DataException naming the table.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Data.OleDb;
using DataTable = System.Data.DataTable;

namespace Syvafen.KZR.Business
{
    #region Katastrální území
    /// <summary>
    /// Katastrální území
    /// </summary>
    public class RnKatastralniUzemi
    {
        #region Atributy

        #region Přímé vlastnosti

        /// <summary>
        /// Primary key; Naplnit, Ulozit, Smazat and SmazatDleID all match rows on this value in
        /// column kod.
        /// </summary>
        public int Kod { get; set; }
        /// <summary>
        /// Nullable, so Ulozit writes DBNull to obec_kod when no municipality is set.
        /// </summary>
        public int? ObecKod { get; set; }
        public decimal IdTransRuian { get; set; }
        public string Nazev { get; set; }
        public bool? Nespravny { get; set; }
        public bool ExistujeDigitalniMapa { get; set; }
        public string MluvCharPad2 { get; set; }
        public string MluvCharPad3 { get; set; }
        public string MluvCharPad4 { get; set; }
        public string MluvCharPad5 { get; set; }
        public string MluvCharPad6 { get; set; }
        public string MluvCharPad7 { get; set; }
        public decimal? NzIdGlobalni { get; set; }
        public DateTime? PlatiOd { get; set; }
        public decimal? RizeniId { get; set; }

        #endregion

        #region Navigation properties

        /// <summary>
        /// Backing field for Obec; it stays null until the getter first runs, and later reads
        /// return that same instance.
        /// </summary>
        private RnObec _Obec;
        public RnObec Obec
        {
            get
            {
                if (_Obec == null)
                {
                    // Built from this instance on first access only, so changing Kod or ObecKod
                    // afterwards does not rebuild it.
                    _Obec = new RnObec(this);
                }
                return _Obec;
            }
        }

        /// <summary>
        /// Cache for ZSJ, filled lazily in the same way as _Obec.
        /// </summary>
        private RnZSJ _ZSJ;
        public RnZSJ ZSJ
        {
            get
            {
                if (_ZSJ == null)
                {
                    _ZSJ = new RnZSJ(this);
                }
                return _ZSJ;
            }
        }
        #endregion

        #endregion

        #region Konstruktory

        /// <summary>
        /// Delegates to the code-based overload using the parcel's KatuzKod.
        /// </summary>
        private void Naplnit(RnParcela RnParcela)
        {
            Naplnit(RnParcela.KatuzKod); return;
        }

        /// <summary>
        /// Reads the row whose kod equals KatuzKod and copies its columns into the properties. If
        /// no row matches, nothing is assigned and the instance keeps its defaults (Kod 0, strings
        /// null), so a missing row raises no error.
        /// </summary>
        private void Naplnit(int KatuzKod)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);
                using (OleDbCommand Cmd = DataConnector.GetNewCommand())
                {
                    Cmd.CommandText = "Select * " +
                                      "From kzr_rn_katastralni_uzemi " +
                                      "Where kod = ?";
                    // The OLE DB provider binds ? placeholders by position, so the parameter name
                    // serves only as a label.
                    Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = KatuzKod;

                    DataTable DataTable = DataConnector.GetData(Cmd);
                    if (DataTable.Rows.Count > 0)
                    {
                        // Key, name and id_trans_ruian use Convert and need non-null values, while
                        // the optional columns go through DAKonverze into nullable properties.
                        Kod = Convert.ToInt32(DataTable.Rows[0]["kod"]);
                        ObecKod = DAKonverze.ToInt32(DataTable.Rows[0]["obec_kod"]);
                        IdTransRuian = Convert.ToDecimal(DataTable.Rows[0]["id_trans_ruian"]);
                        Nazev = Convert.ToString(DataTable.Rows[0]["nazev"]);
                        Nespravny = DAKonverze.ToBoolean(DataTable.Rows[0]["nespravny"]);
                        // The helper's result is unwrapped with .Value because
                        // ExistujeDigitalniMapa is a plain bool, unlike Nespravny.
                        ExistujeDigitalniMapa = DAKonverze.ToBoolean(DataTable.Rows[0], "existuje_digitalni_mapa").Value;
                        MluvCharPad2 = DAKonverze.ToString(DataTable.Rows[0]["mluv_char_pad_2"]);
                        MluvCharPad3 = DAKonverze.ToString(DataTable.Rows[0]["mluv_char_pad_3"]);
                        MluvCharPad4 = DAKonverze.ToString(DataTable.Rows[0]["mluv_char_pad_4"]);
                        MluvCharPad5 = DAKonverze.ToString(DataTable.Rows[0]["mluv_char_pad_5"]);
                        MluvCharPad6 = DAKonverze.ToString(DataTable.Rows[0]["mluv_char_pad_6"]);
                        MluvCharPad7 = DAKonverze.ToString(DataTable.Rows[0]["mluv_char_pad_7"]);
                        NzIdGlobalni = DAKonverze.ToDecimal(DataTable.Rows[0]["nz_id_globalni"]);
                        PlatiOd = DAKonverze.ToDateTime(DataTable.Rows[0]["plati_od"]);
                        RizeniId = DAKonverze.ToDecimal(DataTable.Rows[0]["rizeni_id"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // Keeps the original as inner exception; for example, loading code 42 reports "pro
                // kod = 42".
                throw new DataException("Chyba při načítání dat z tabulky kzr_rn_katastralni_uzemi pro kod = " + KatuzKod.ToString(), ex);
            }
        }

        #endregion

        #region Metody

        public void Smazat()
        {
            SmazatDleID(this.Kod); return;
        }

        /// <summary>
        /// Upserts by Kod. It runs a count, then an insert or update as a separate command from the
        /// same connector.
        /// </summary>
        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);

            int? Pocet;
            using (OleDbCommand Cmd = DataConnector.GetNewCommand())
            {
                Cmd.CommandText =
                    "Select count(*) " +
                    "From kzr_rn_katastralni_uzemi " +
                    "Where kod = ?";
                Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                Pocet = DataConnector.GetScalar(Cmd);
            }

            // Null becomes -1, so both null and 0 take the INSERT branch, while a count of 1 goes
            // to UPDATE.
            if ((Pocet ?? -1) < 1)
            {
                try
                {
                    using (OleDbCommand Cmd = cmdKatastralniUzemi(DataConnector, this))
                    {
                        // The column list ends with kod, so the fifteen placeholders line up with
                        // the fifteen parameters cmdKatastralniUzemi adds in that order.
                        Cmd.CommandText =
                            "Insert Into kzr_rn_katastralni_uzemi (" +
                            "obec_kod, id_trans_ruian, nazev, nespravny, existuje_digitalni_mapa, mluv_char_pad_2, " +
                            "mluv_char_pad_3,  mluv_char_pad_4, mluv_char_pad_5, mluv_char_pad_6, mluv_char_pad_7,  " +
                            "nz_id_globalni, plati_od, rizeni_id, kod) " +
                            "Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

                        DataConnector.ExecuteNonQuery(Cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_katastralni_uzemi", ex);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand Cmd = cmdKatastralniUzemi(DataConnector, this))
                    {
                        // SET takes the first fourteen parameters and WHERE kod = ? takes the
                        // last, which is why the builder adds kod last.
                        Cmd.CommandText =
                            "Update kzr_rn_katastralni_uzemi " +
                            "Set obec_kod = ?," +
                            "    id_trans_ruian = ?," +
                            "    nazev = ?," +
                            "    nespravny = ?," +
                            "    existuje_digitalni_mapa = ?," +
                            "    mluv_char_pad_2 = ?," +
                            "    mluv_char_pad_3 = ?," +
                            "    mluv_char_pad_4 = ?," +
                            "    mluv_char_pad_5 = ?," +
                            "    mluv_char_pad_6 = ?," +
                            "    mluv_char_pad_7 = ?," +
                            "    nz_id_globalni = ?," +
                            "    plati_od = ?," +
                            "    rizeni_id = ? " +
                            "Where kod = ?";

                        DataConnector.ExecuteNonQuery(Cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_katastralni_uzemi", ex);
                }
            }
        }

        /// <summary>
        /// Builds a command with parameters only; callers set CommandText and dispose it. The order
        /// of Add calls is the placeholder order for both INSERT and UPDATE, so reordering needs
        /// both statements changed. Nullable properties become DBNull.Value, while IdTransRuian,
        /// Nazev, ExistujeDigitalniMapa and Kod pass as they are.
        /// </summary>
        private OleDbCommand cmdKatastralniUzemi(DataConnector DataConnector, RnKatastralniUzemi KatastralniUzemi)
        {
            OleDbCommand Cmd = DataConnector.GetNewCommand();

            Cmd.CommandType = System.Data.CommandType.Text;
            // The object cast lets ?? fall back to DBNull when the nullable has no value.
            Cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = (object)KatastralniUzemi.ObecKod ?? DBNull.Value;
            Cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = KatastralniUzemi.IdTransRuian;
            Cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = KatastralniUzemi.Nazev;
            Cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)KatastralniUzemi.Nespravny ?? DBNull.Value;
            Cmd.Parameters.Add("@existujeDigitalniMapa", OleDbType.Boolean).Value = KatastralniUzemi.ExistujeDigitalniMapa;
            Cmd.Parameters.Add("@mluvCharPad2", OleDbType.VarChar, 48).Value = (object)KatastralniUzemi.MluvCharPad2 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad3", OleDbType.VarChar, 48).Value = (object)KatastralniUzemi.MluvCharPad3 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad4", OleDbType.VarChar, 48).Value = (object)KatastralniUzemi.MluvCharPad4 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad5", OleDbType.VarChar, 48).Value = (object)KatastralniUzemi.MluvCharPad5 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad6", OleDbType.VarChar, 48).Value = (object)KatastralniUzemi.MluvCharPad6 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad7", OleDbType.VarChar, 48).Value = (object)KatastralniUzemi.MluvCharPad7 ?? DBNull.Value;
            Cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)KatastralniUzemi.NzIdGlobalni ?? DBNull.Value;
            Cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)KatastralniUzemi.PlatiOd ?? DBNull.Value;
            Cmd.Parameters.Add("@rizeniId", OleDbType.Numeric, 18).Value = (object)KatastralniUzemi.RizeniId ?? DBNull.Value;
            Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = KatastralniUzemi.Kod;

            return Cmd;
        }

        /// <summary>
        /// Static, so a row can be removed by code without loading it first. A code with no row
        /// simply matches nothing in the DELETE.
        /// </summary>
        public static void SmazatDleID(int Kod)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);
                using (OleDbCommand Cmd = DataConnector.GetNewCommand())
                {
                    Cmd.CommandText = "Delete " +
                        "From kzr_rn_katastralni_uzemi " +
                        "Where kod = ?";
                    Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

                    DataConnector.ExecuteNonQuery(Cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_katastralni_uzemi pro kod = " + Kod.ToString(), ex);
            }
        }

        #endregion

        #region Konstruktory

        /// <summary>
        /// Loads the area that the parcel points to through KatuzKod.
        /// </summary>
        public RnKatastralniUzemi(RnParcela RnParcela)
        {
            Naplnit(RnParcela);
        }
        /// <summary>
        /// Empty instance for building a new row before calling Ulozit.
        /// </summary>
        public RnKatastralniUzemi()
        { }

        #endregion
    }
    #endregion
}
