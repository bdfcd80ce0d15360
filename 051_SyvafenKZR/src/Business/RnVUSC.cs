/*
 * Loads, saves and deletes rows of the kzr_rn_vusc table, keyed by kod, through the KZR
 * DataConnector instance, and lists all of them. The public constructors take the code from an
 * RnOkres or an RnORP and pass it to naplnit(int), which queries by kod and copies the first row
 * through naplnit(DataRow). DejSeznamVUSC builds instances straight from rows. Ulozit chooses
 * insert or update by counting rows with the current Kod, and both statements get one parameter
 * list from cmdVUSC. The RnRegionSoudrznosti object is built lazily from this instance and then
 * cached.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using System.Xml.Serialization;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Vyšší územně správní celek
    /// </summary>
    public class RnVUSC
    {
        /// <summary>
        /// Loads the row whose kod equals Okres.VuscKod; if no such row exists, the properties keep
        /// their defaults.
        /// </summary>
        public RnVUSC(RnOkres Okres)
        {
            naplnit(Okres);
        }

        public RnVUSC(RnORP ORP)
        {
            naplnit(ORP);
        }

        internal RnVUSC(int kod)
        {
            naplnit(kod);
        }

        /// <summary>
        /// DejSeznamVUSC is the only caller in this class, and it already holds the rows, so no
        /// query runs here.
        /// </summary>
        private RnVUSC(DataRow row)
        {
            naplnit(row);
        }

        public int Kod { get; set; }

        public int? RegSoudrKod { get; set; }

        public decimal IdTransRuian { get; set; }

        public string Nazev { get; set; }

        public bool? Nespravny { get; set; }

        public string NutsLau { get; set; }

        public decimal? NzIdGlobalni { get; set; }

        public DateTime? PlatiOd { get; set; }

        /// <summary>
        /// Created on first access from this instance and kept afterwards, so later reads return
        /// the same object even if RegSoudrKod changes.
        /// </summary>
        private RnRegionSoudrznosti _RnRegionSoudrznosti;
        public RnRegionSoudrznosti RnRegionSoudrznosti
        {
            get
            {
                if (_RnRegionSoudrznosti == null)
                {
                    _RnRegionSoudrznosti = new RnRegionSoudrznosti(this);
                }
                return _RnRegionSoudrznosti;
            }
        }


        /// <summary>
        /// kod, id_trans_ruian and nazev go through Convert; the other columns go through
        /// DAKonverze, whose results feed the nullable properties.
        /// </summary>
        private void naplnit(DataRow row)
        {
            this.Kod = Convert.ToInt32(row["kod"]);
            this.RegSoudrKod = DAKonverze.ToInt32(row["reg_soudr_kod"]);
            this.IdTransRuian = Convert.ToDecimal(row["id_trans_ruian"]);
            this.Nazev = Convert.ToString(row["nazev"]);
            this.Nespravny = DAKonverze.ToBoolean(row["nespravny"]);
            this.NutsLau = DAKonverze.ToString(row["nuts_lau"]);
            this.NzIdGlobalni = DAKonverze.ToDecimal(row["nz_id_globalni"]);
            this.PlatiOd = DAKonverze.ToDateTime(row["plati_od"]);
        }

        private void naplnit(RnOkres Okres)
        {
            naplnit(Okres.VuscKod);
        }

        private void naplnit(RnORP ORP)
        {
            naplnit(ORP.VuscKod);
        }

        /// <summary>
        /// Only the first row is used, and kod is expected to be unique. If no row matches, nothing
        /// is assigned and the instance keeps its defaults (Kod 0, Nazev null). Any failure is
        /// rethrown as a DataException that names the code and keeps the original as its inner
        /// exception.
        /// </summary>
        private void naplnit(int VuscKod)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dataConnector.GetNewCommand())
                {
                    // OleDb binds ? placeholders by position, not by parameter name.
                    cmd.CommandText = @"Select * From kzr_rn_vusc Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = VuscKod;

                    DataTable dataTable = dataConnector.GetData(cmd);

                    if (dataTable.Rows.Count > 0)
                    {
                        naplnit(dataTable.Rows[0]);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_rn_vusc pro kod = " + VuscKod.ToString(), ex);
            }
        }

        public void Smazat()
        {
            SmazatDleID(this.Kod);
        }

        /// <summary>
        /// Upsert keyed by Kod: count the matching rows, insert when there are none, otherwise
        /// update. The count and the write run as separate commands.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

            int? radku;
            using (var cmd = dataConnector.GetNewCommand())
            {
                cmd.CommandText = @"Select count(*) From kzr_rn_vusc Where kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                // A null scalar becomes -1, which the radku < 1 test treats like 0, so that case
                // goes down the insert path. For example, a Kod already stored gives a count of 1
                // and an update.
                radku = dataConnector.GetScalar(cmd) ?? -1;
            }

            if (radku < 1)
            {
                try
                {
                    using (var cmd = cmdVUSC(dataConnector, this))
                    {
                        cmd.CommandText = @"Insert Into kzr_rn_vusc (reg_soudr_kod, id_trans_ruian, nazev, nespravny, nuts_lau, nz_id_globalni, plati_od, kod) Values (?, ?, ?, ?, ?, ?, ?, ?)";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    // This call may throw its own DataException for the foreign-key case; the
                    // generic insert error below is thrown only when it returns.
                    zpracujChybuUkladani(ex);
                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_vusc", ex);
                }
            }
            else
            {
                try
                {
                    using (var cmd = cmdVUSC(dataConnector, this))
                    {
                        cmd.CommandText = @"Update kzr_rn_vusc Set reg_soudr_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, nuts_lau = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    zpracujChybuUkladani(ex);
                    throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_vusc", ex);
                }
            }
        }

        /// <summary>
        /// Looks for the foreign-key constraint name in the provider's message text and replaces
        /// the error with one that names RegSoudrKod. That exception carries no inner exception.
        /// Any other error makes the method return, so the caller throws its own.
        /// </summary>
        private void zpracujChybuUkladani(Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_vusc_kzr_rn_region_soudrznosti"))
            {
                throw new DataException("Data nelze uložit - neplatný parametr RegSoudrKod = " + RegSoudrKod.ToString());
            }
        }


        /// <summary>
        /// Parameters are added in the exact order of the ? marks. kod comes last, so the same list
        /// fits the Insert, whose column list also ends with kod, and the Update, where kod fills
        /// the Where clause. Null values are sent as DBNull.Value, and the values come from the
        /// VUSC argument.
        /// </summary>
        private OleDbCommand cmdVUSC(DataConnector DataConnector, RnVUSC VUSC)
        {
            var cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@regSoudrKod", OleDbType.Integer).Value = (object)VUSC.RegSoudrKod ?? DBNull.Value;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = VUSC.IdTransRuian;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 32).Value = VUSC.Nazev;
            cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)VUSC.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add("@nutsLau", OleDbType.VarChar, 6).Value = (object)VUSC.NutsLau ?? DBNull.Value;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)VUSC.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)VUSC.PlatiOd ?? DBNull.Value;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = VUSC.Kod;

            return cmd;
        }

        /// <summary>
        /// Returns every row ordered by nazev, or an empty list for an empty table. Errors here are
        /// not wrapped.
        /// </summary>
        static public List<RnVUSC> DejSeznamVUSC()
        {
            var retValue = new List<RnVUSC>();
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

            using (var cmd = dataConnector.GetNewCommand())
            {
                cmd.CommandText = @"Select * From kzr_rn_vusc Order By nazev";

                var dataTable = dataConnector.GetData(cmd);

                foreach (DataRow Row in dataTable.Rows)
                {
                    retValue.Add(new RnVUSC(Row));
                }

            }

            return retValue;
        }

        /// <summary>
        /// Deletes by kod without loading the row first. The affected-row count is not checked, so
        /// a missing code raises no error, while any failure is wrapped in a DataException naming
        /// the code.
        /// </summary>
        public static void SmazatDleID(int Kod)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dataConnector.GetNewCommand())
                {
                    cmd.CommandText = @"Delete From kzr_rn_vusc Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

                    dataConnector.ExecuteNonQuery(cmd);

                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_vusc pro kod = " + Kod.ToString(), ex);
            }
        }
    }
}
