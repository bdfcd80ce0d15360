/*
 * Represents one city-district row of kzr_rn_momc in the Ruian storage, with the same load,
 * count-then-upsert and delete scheme as the neighbouring classes, plus flag and emblem texts and
 * images. A shared row mapper fills the properties, either from a query by code or from a DataRow
 * the caller supplies. When the caller asks for associations, the mapper also reads the
 * municipality name, district name and district code. The row must then come from a query that
 * returns those extra columns. Ulozit writes all nineteen table columns through positional
 * parameters built by cmdMOMC.
 */
using Syvafen.Core.Data;
using System;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.KZR.Business
{
    #region Městská část/obvod
    /// <summary>
    /// Městská část/obvod
    /// </summary>
    public class RnMOMC
    {
        #region Atributy

        /// <summary>
        /// Key used by load, save and delete.
        /// </summary>
        public int Kod { get; set; }
        /// <summary>
        /// Non-nullable: the mapper unwraps it with .Value and the builder never sends DBNull for
        /// it, unlike MOPKod and SpravObvKod.
        /// </summary>
        public int ObecKod { get; set; }
        public int? MOPKod { get; set; }
        public int? SpravObvKod { get; set; }
        public decimal IdTransRuian { get; set; }
        public string Nazev { get; set; }
        public bool? Nespravny { get; set; }
        public string MluvCharPad2 { get; set; }
        public string MluvCharPad3 { get; set; }
        public string MluvCharPad4 { get; set; }
        public string MluvCharPad5 { get; set; }
        public string MluvCharPad6 { get; set; }
        public string MluvCharPad7 { get; set; }
        public string VlajkaText { get; set; }
        public string ZnakText { get; set; }
        public decimal? NzIdGlobalni { get; set; }
        public DateTime? PlatiOd { get; set; }
        /// <summary>
        /// Raw image bytes, and a null array is saved as NULL.
        /// </summary>
        public byte[] VlajkaObrazek { get; set; }
        public byte[] ZnakObrazek { get; set; }

        #region Navigation properties 

        /// <summary>
        /// Lazy cache for RnObec, created from this instance on first read.
        /// </summary>
        private RnObec _rnObec;
        public RnObec RnObec
        {
            get
            {
                if (_rnObec == null)
                {
                    _rnObec = new RnObec(this);
                }
                return _rnObec;
            }
        }

        /// <summary>
        /// NazevObce, OkresKod and NazevOkresu are filled only when the mapper runs with
        /// naplnitAsociace true, and they stay null otherwise. Ulozit never writes them.
        /// </summary>
        public string NazevObce { get; set; }
        public int? OkresKod { get; set; }
        public string NazevOkresu { get; set; }

        #endregion

        #endregion

        #region Konstruktory

        /// <summary>
        /// Loads by code through the shared mapper without associations, because SELECT * on
        /// kzr_rn_momc alone has no nazev_obce, nazev_okresu or kod_okresu. A code with no row
        /// leaves the defaults. Any failure becomes DataException naming the code.
        /// </summary>
        private void Naplnit(int kod)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);
                using (OleDbCommand Cmd = DataConnector.GetNewCommand())
                {
                    Cmd.CommandText = "Select * " +
                                      "From kzr_rn_momc " +
                                      "Where kod = ?";
                    Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = kod;

                    DataTable DataTable = DataConnector.GetData(Cmd);
                    if (DataTable.Rows.Count > 0)
                    {
                        Naplnit(DataTable.Rows[0], false);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new global::Syvafen.Core.Exceptions.DataException(
                    "Chyba při načítání dat z tabulky kzr_rn_momc pro kod = " + kod.ToString(), ex);
            }
        }

        /// <summary>
        /// Maps one row onto the properties. When the DataRow constructor calls it, errors are not
        /// wrapped, so a missing column or DBNull in kod, id_trans_ruian or an association column
        /// surfaces as the framework's own exception. Called through Naplnit(int), the same errors
        /// become DataException.
        /// </summary>
        private void Naplnit(DataRow row, bool naplnitAsociace)
        {
            Kod = Convert.ToInt32(row["kod"]);
            ObecKod = DAKonverze.ToInt32(row, "obec_kod").Value;
            MOPKod = DAKonverze.ToInt32(row, "mop_kod");
            SpravObvKod = DAKonverze.ToInt32(row, "spravobv_kod");
            IdTransRuian = Convert.ToDecimal(row["id_trans_ruian"]);
            Nazev = Convert.ToString(row["nazev"]);
            Nespravny = DAKonverze.ToBoolean(row["nespravny"]);
            MluvCharPad2 = DAKonverze.ToString(row["mluv_char_pad_2"]);
            MluvCharPad3 = DAKonverze.ToString(row["mluv_char_pad_3"]);
            MluvCharPad4 = DAKonverze.ToString(row["mluv_char_pad_4"]);
            MluvCharPad5 = DAKonverze.ToString(row["mluv_char_pad_5"]);
            MluvCharPad6 = DAKonverze.ToString(row["mluv_char_pad_6"]);
            MluvCharPad7 = DAKonverze.ToString(row["mluv_char_pad_7"]);
            VlajkaText = DAKonverze.ToString(row["vlajka_text"]);
            ZnakText = DAKonverze.ToString(row["znak_text"]);
            NzIdGlobalni = DAKonverze.ToDecimal(row["nz_id_globalni"]);
            PlatiOd = DAKonverze.ToDateTime(row["plati_od"]);
            // Image columns use the name-based overload that yields a byte array.
            VlajkaObrazek = DAKonverze.ToByteArray(row, "vlajka_obrazek");
            ZnakObrazek = DAKonverze.ToByteArray(row, "znak_obrazek");

            // The association columns are read with Convert, so kod_okresu must be present and
            // non-null when this flag is true.
            if (naplnitAsociace)
            {
                NazevObce = Convert.ToString(row["nazev_obce"]);
                NazevOkresu = Convert.ToString(row["nazev_okresu"]);
                OkresKod = Convert.ToInt32(row["kod_okresu"]);
            }
        }

        #endregion

        #region Metody

        public void Smazat()
        {
            SmazatDleID(this.Kod);
        }

        /// <summary>
        /// Static delete by code. Unlike Ulozit, it passes a failure on as the caught exception
        /// itself rather than a DataException.
        /// </summary>
        public static void SmazatDleID(int Kod)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);
                using (OleDbCommand Cmd = DataConnector.GetNewCommand())
                {
                    Cmd.CommandText = "Delete " +
                        "From kzr_rn_momc " +
                        "Where kod = ?";
                    Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

                    DataConnector.ExecuteNonQuery(Cmd);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }



        #region Ulož vše

        /// <summary>
        /// Upserts by Kod: it counts matching rows, then inserts for null or 0 and updates for 1 or
        /// more. Only the table's own columns are saved, and NazevObce, NazevOkresu and OkresKod
        /// are left out.
        /// </summary>
        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);

            int? Pocet;
            using (OleDbCommand Cmd = DataConnector.GetNewCommand())
            {
                Cmd.CommandText =
                    "Select count(*) " +
                    "From kzr_rn_momc " +
                    "Where kod = ?";
                Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                Pocet = DataConnector.GetScalar(Cmd);
            }

            if ((Pocet ?? -1) < 1)
            {
                try
                {
                    using (OleDbCommand Cmd = cmdMOMC(DataConnector, this))
                    {
                        // Nineteen columns with kod last, matching the nineteen parameters cmdMOMC
                        // adds in the same order.
                        Cmd.CommandText =
                            "Insert Into kzr_rn_momc (" +
                            "obec_kod, mop_kod, spravobv_kod, id_trans_ruian, nazev, nespravny, " +
                            "mluv_char_pad_2, mluv_char_pad_3,  mluv_char_pad_4, mluv_char_pad_5, mluv_char_pad_6, mluv_char_pad_7,  " +
                            "vlajka_text, znak_text, nz_id_globalni, plati_od, vlajka_obrazek, znak_obrazek, kod) " +
                            "Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

                        DataConnector.ExecuteNonQuery(Cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new global::Syvafen.Core.Exceptions.DataException("Chyba při vkládání dat do tabulky kzr_rn_momc", ex);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand Cmd = cmdMOMC(DataConnector, this))
                    {
                        // Eighteen SET placeholders and then the key, so the same parameter list
                        // serves the UPDATE as well.
                        Cmd.CommandText =
                            "Update kzr_rn_momc " +
                            "Set obec_kod = ?," +
                            "    mop_kod = ?," +
                            "    spravobv_kod = ?," +
                            "    id_trans_ruian = ?," +
                            "    nazev = ?," +
                            "    nespravny = ?," +
                            "    mluv_char_pad_2 = ?," +
                            "    mluv_char_pad_3 = ?," +
                            "    mluv_char_pad_4 = ?," +
                            "    mluv_char_pad_5 = ?," +
                            "    mluv_char_pad_6 = ?," +
                            "    mluv_char_pad_7 = ?," +
                            "    vlajka_text = ?," +
                            "    znak_text = ?," +
                            "    nz_id_globalni = ?," +
                            "    plati_od = ?," +
                            "    vlajka_obrazek = ?, " +
                            "    znak_obrazek = ? " +
                            "Where kod = ?";

                        DataConnector.ExecuteNonQuery(Cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new global::Syvafen.Core.Exceptions.DataException("Chyba při aktualizaci dat v tabulce kzr_rn_momc", ex);
                }
            }
        }

        /// <summary>
        /// Builds the positional parameter list, so any reordering must be mirrored in both
        /// statements. ObecKod, IdTransRuian, Nazev and Kod go in as they are, while the rest map
        /// null to DBNull. Flag and emblem texts are sized 4000 and names 48.
        /// </summary>
        private OleDbCommand cmdMOMC(DataConnector DataConnector, RnMOMC momc)
        {
            OleDbCommand Cmd = DataConnector.GetNewCommand();

            Cmd.CommandType = System.Data.CommandType.Text;
            Cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = momc.ObecKod;
            Cmd.Parameters.Add("@mopKod", OleDbType.Integer).Value = (object)momc.MOPKod ?? DBNull.Value;
            Cmd.Parameters.Add("@spravObvKod", OleDbType.Integer).Value = (object)momc.SpravObvKod ?? DBNull.Value;
            Cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = momc.IdTransRuian;
            Cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = momc.Nazev;
            Cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)momc.Nespravny ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad2", OleDbType.VarChar, 48).Value = (object)momc.MluvCharPad2 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad3", OleDbType.VarChar, 48).Value = (object)momc.MluvCharPad3 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad4", OleDbType.VarChar, 48).Value = (object)momc.MluvCharPad4 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad5", OleDbType.VarChar, 48).Value = (object)momc.MluvCharPad5 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad6", OleDbType.VarChar, 48).Value = (object)momc.MluvCharPad6 ?? DBNull.Value;
            Cmd.Parameters.Add("@mluvCharPad7", OleDbType.VarChar, 48).Value = (object)momc.MluvCharPad7 ?? DBNull.Value;
            Cmd.Parameters.Add("@vlajkaText", OleDbType.VarChar, 4000).Value = (object)momc.VlajkaText ?? DBNull.Value;
            Cmd.Parameters.Add("@znakText", OleDbType.VarChar, 4000).Value = (object)momc.ZnakText ?? DBNull.Value;
            Cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)momc.NzIdGlobalni ?? DBNull.Value;
            Cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)momc.PlatiOd ?? DBNull.Value;
            // Images are bound as OleDbType.Binary with no size given.
            Cmd.Parameters.Add("@VlajkaObrazek", OleDbType.Binary).Value = (object)momc.VlajkaObrazek ?? DBNull.Value;
            Cmd.Parameters.Add("@ZnakObrazek", OleDbType.Binary).Value = (object)momc.ZnakObrazek ?? DBNull.Value;
            Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = momc.Kod;

            return Cmd;
        }
        #endregion

        #endregion
        #region Konstruktory

        /// <summary>
        /// Loads the district referenced by the building object. It reads MOMCKod.Value, so the
        /// object must carry an MOMC code.
        /// </summary>
        public RnMOMC(RnStavebniObjekt rnStavebniObjekt)
        {
            Naplnit(rnStavebniObjekt.MOMCKod.Value);
        }


        /// <summary>
        /// For callers that already hold a row, such as one from a list query; pass true only if
        /// the row includes the association columns.
        /// </summary>
        public RnMOMC(DataRow row, bool naplnitAsociace)
        {
            Naplnit(row, naplnitAsociace);
        }

        /// <summary>
        /// Internal load by raw code, without associations.
        /// </summary>
        internal RnMOMC(int kod)
        {
            Naplnit(kod);
        }

        #endregion
    }
    #endregion

}
