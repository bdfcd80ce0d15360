/*
 * Reads, saves and deletes rows of kzr_rn_zsj through the KZR DataConnector. An instance is loaded
 * from an RnKatastralniUzemi by selecting on katuz_kod with that object's Kod, so it takes a row
 * of that code rather than a row by its own key. Ulozit, by contrast, keys on Kod: it counts
 * matching rows, inserts when there are none and updates otherwise, with cmdZSJ supplying the
 * parameters for both statements. Save errors pass through ZpracujChybuUkladani, so a broken link
 * to the katastralni_uzemi table is reported with the offending KatuzKod. The parameterless
 * constructor leaves every property at its default.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    public sealed class RnZSJ
    {
        #region PROPERTIES

        public int Kod { get; set; }

        public int KatuzKod { get; set; }

        public int CharakterZSJKod { get; set; }

        public string Nazev { get; set; }

        public bool? Nespravny { get; set; }

        public string MluvCharPad2 { get; set; }

        public string MluvCharPad3 { get; set; }

        public string MluvCharPad4 { get; set; }

        public string MluvCharPad5 { get; set; }

        public string MluvCharPad6 { get; set; }

        public string MluvCharPad7 { get; set; }

        public decimal? Vymera { get; set; }

        public decimal idTransRuian { get; set; }

        public DateTime? PlatiOd { get; set; }

        public decimal? NzIdGlobalni { get; set; }
        #endregion

        /// <summary>
        /// Selects by katuz_kod and copies only the first row. The query has no Order By, so when
        /// several rows share the code, which one is taken is not fixed. kod, katuz_kod,
        /// charakter_zsj_kod and id_trans_ruian use .Value because their properties are
        /// non-nullable.
        /// </summary>
        private void Naplnit(int KatuzKod)
        {
            try
            {
                var dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dataConnector.GetNewCommand())
                {
                    cmd.CommandText = @"Select * From kzr_rn_zsj Where katuz_kod = ?";
                    cmd.Parameters.Add("@katuzKod", OleDbType.Integer).Value = KatuzKod;

                    var dataTable = dataConnector.GetData(cmd);

                    if (dataTable.Rows.Count > 0)
                    {
                        this.Kod = DAKonverze.ToInt32(dataTable.Rows[0], "kod").Value;
                        this.KatuzKod = DAKonverze.ToInt32(dataTable.Rows[0], "katuz_kod").Value;
                        this.CharakterZSJKod = DAKonverze.ToInt32(dataTable.Rows[0], "charakter_zsj_kod").Value;
                        this.Nazev = DAKonverze.ToString(dataTable.Rows[0], "nazev");
                        this.Nespravny = DAKonverze.ToBoolean(dataTable.Rows[0], "nespravny");
                        this.MluvCharPad2 = DAKonverze.ToString(dataTable.Rows[0], "mluv_char_pad_2");
                        this.MluvCharPad3 = DAKonverze.ToString(dataTable.Rows[0], "mluv_char_pad_3");
                        this.MluvCharPad4 = DAKonverze.ToString(dataTable.Rows[0], "mluv_char_pad_4");
                        this.MluvCharPad5 = DAKonverze.ToString(dataTable.Rows[0], "mluv_char_pad_5");
                        this.MluvCharPad6 = DAKonverze.ToString(dataTable.Rows[0], "mluv_char_pad_6");
                        this.MluvCharPad7 = DAKonverze.ToString(dataTable.Rows[0], "mluv_char_pad_7");
                        this.Vymera = DAKonverze.ToDecimal(dataTable.Rows[0], "vymera");
                        this.idTransRuian = DAKonverze.ToDecimal(dataTable.Rows[0], "id_trans_ruian").Value;
                        this.PlatiOd = DAKonverze.ToDateTime(dataTable.Rows[0], "plati_od");
                        // A NULL nz_id_globalni stays null, as the property itself
                        // is nullable.
                        this.NzIdGlobalni = DAKonverze.ToDecimal(dataTable.Rows[0], "nz_id_globalni");
                    }
                    else
                    {
                        // This not-found exception is thrown inside the try, so the catch below
                        // wraps it: the caller gets the generic load error with this one as its
                        // inner exception.
                        throw new DataException("Nenalezen ZSJ pro KatuzKod = " + KatuzKod.ToString());
                    }
                }
            }
            catch (Exception ex)
            {
                // Every failure, including the query, a conversion or the not-found case, ends as
                // a DataException naming KatuzKod.
                throw new DataException("Chyba při načítání dat z tabulky kzr_rn_zsj pro katuz_kod = " + KatuzKod.ToString(), ex);
            }
        }

        #region Get/Save/Delete

        /// <summary>
        /// Deletes by the current Kod, not by KatuzKod.
        /// </summary>
        public void Smazat()
        {
            SmazatDleID(this.Kod);
        }

        /// <summary>
        /// Upsert keyed by Kod: a count of 0 inserts, and any other count updates. With the
        /// parameterless constructor Kod stays 0 until it is set, so the row written is the one
        /// with kod 0.
        /// </summary>
        public void Ulozit()
        {
            var dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

            int radku;
            using (var cmd = dataConnector.GetNewCommand())
            {
                cmd.CommandText = @"Select count(*) From kzr_rn_zsj Where kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                radku = (int)dataConnector.GetScalar(cmd);
            }

            if (radku == 0)
            {
                try
                {
                    using (var cmd = cmdZSJ(dataConnector))
                    {
                        cmd.CommandText = @"Insert Into kzr_rn_zsj (katuz_kod, charakter_zsj_kod, nazev, nespravny, mluv_char_pad_2, mluv_char_pad_3, mluv_char_pad_4, mluv_char_pad_5, mluv_char_pad_6, mluv_char_pad_7, vymera, id_trans_ruian, plati_od, nz_id_globalni, kod) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    // Runs before the generic throw. In the foreign-key case it throws first, and
                    // the generic exception below is never created.
                    ZpracujChybuUkladani(ex);
                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_zsj.", ex);
                }
            }
            else
            {
                try
                {
                    using (var cmd = cmdZSJ(dataConnector))
                    {
                        cmd.CommandText = @"Update kzr_rn_zsj Set katuz_kod = ?, charakter_zsj_kod = ?, nazev = ?, nespravny = ?, mluv_char_pad_2 = ?, mluv_char_pad_3 = ?, mluv_char_pad_4 = ?, mluv_char_pad_5 = ?, mluv_char_pad_6 = ?, mluv_char_pad_7 = ?, vymera = ?, id_trans_ruian = ?, plati_od = ?, nz_id_globalni = ? Where kod = ?";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    ZpracujChybuUkladani(ex);
                    throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_zsj.", ex);
                }

            }
        }

        /// <summary>
        /// Looks in the provider's message for the name of the constraint between kzr_rn_zsj and
        /// the katastralni_uzemi table. On a match it throws a DataException naming KatuzKod, with
        /// no inner exception; otherwise it returns and the caller throws its own wrapper.
        /// </summary>
        private void ZpracujChybuUkladani(Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_zsj_kzr_rn_katastralni_uzemi"))
            {
                throw new DataException("Data nelze uložit - neplatný parametr KatastralniUzemiKod = " + KatuzKod.ToString());
            }
        }

        /// <summary>
        /// Adds fifteen parameters in the order of the ? marks. kod is last because the Insert
        /// column list ends with kod and the Update uses it in the Where clause. Every nullable
        /// value becomes DBNull.Value when null, while KatuzKod, CharakterZSJKod, idTransRuian and
        /// Kod are always sent as values.
        /// </summary>
        private OleDbCommand cmdZSJ(DataConnector DataConnector)
        {
            var cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@katuzKod", OleDbType.Integer).Value = this.KatuzKod;
            cmd.Parameters.Add("@charakterZSJKod", OleDbType.Integer).Value = this.CharakterZSJKod;
            // Size 48 is the declared maximum length of each text parameter.
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = (object)this.Nazev ?? DBNull.Value;
            cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)this.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add("@mluvCharPad2", OleDbType.VarChar, 48).Value = (object)this.MluvCharPad2 ?? DBNull.Value;
            cmd.Parameters.Add("@mluvCharPad3", OleDbType.VarChar, 48).Value = (object)this.MluvCharPad3 ?? DBNull.Value;
            cmd.Parameters.Add("@mluvCharPad4", OleDbType.VarChar, 48).Value = (object)this.MluvCharPad4 ?? DBNull.Value;
            cmd.Parameters.Add("@mluvCharPad5", OleDbType.VarChar, 48).Value = (object)this.MluvCharPad5 ?? DBNull.Value;
            cmd.Parameters.Add("@mluvCharPad6", OleDbType.VarChar, 48).Value = (object)this.MluvCharPad6 ?? DBNull.Value;
            cmd.Parameters.Add("@mluvCharPad7", OleDbType.VarChar, 48).Value = (object)this.MluvCharPad7 ?? DBNull.Value;
            cmd.Parameters.Add("@vymera", OleDbType.Numeric, 18).Value = (object)this.Vymera ?? DBNull.Value;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = this.idTransRuian;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)this.PlatiOd ?? DBNull.Value;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)this.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

            return cmd;
        }

        /// <summary>
        /// Static delete by kod. The affected-row count is not checked, so a missing code passes
        /// without error, while any failure is wrapped with the code in the message.
        /// </summary>
        public static void SmazatDleID(int Kod)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dataConnector.GetNewCommand())
                {
                    cmd.CommandText = @"Delete From kzr_rn_zsj Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

                    dataConnector.ExecuteNonQuery(cmd);

                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_zsj pro kod = " + Kod.ToString(), ex);
            }
        }
        #endregion
        
        /// <summary>
        /// Loads by KatUz.Kod, so construction throws a DataException when no row has that
        /// katuz_kod.
        /// </summary>
        internal RnZSJ(RnKatastralniUzemi KatUz)
        {
            Naplnit(KatUz.Kod);
        }

        /// <summary>
        /// Leaves every property at its type default, Kod 0 included.
        /// </summary>
        internal RnZSJ()
        {
        }
    }
}
