/*
 * Persists one row of kzr_rn_kraj_1960 in the Ruian storage, keyed by kod, with the same load,
 * count-then-upsert and delete scheme as the cadastral-area class. It is loaded either from an
 * RnOkres through its Kraj1960Kod or, inside the assembly, straight from a code. Ulozit picks
 * INSERT or UPDATE from a row count. When a save fails with an error naming the foreign key to the
 * state table, it throws a message about StatKod instead of the generic one. RnStat is created
 * lazily from this instance.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Data.OleDb;
using DataTable = System.Data.DataTable;

namespace Syvafen.KZR.Business
{
    public class RnKraj1960
    {
        #region Atributy

        #region Přímé vlastnosti

        /// <summary>
        /// Primary key used by every select, update and delete in this class.
        /// </summary>
        public int Kod { get; set; }
        public int StatKod { get; set; }
        public decimal IdTransRuian { get; set; }
        public string Nazev { get; set; }
        public bool? Nespravny { get; set; }
        public decimal? NzIdGlobalni { get; set; }
        public DateTime? PlatiOd { get; set; }

        #endregion

        #region Navigační vlastnosti

        /// <summary>
        /// Lazy cache, created on the first RnStat read and reused afterwards.
        /// </summary>
        private RnStat _RnStat;
        public RnStat RnStat
        {
            get
            {
                if (_RnStat == null)
                {
                    _RnStat = new RnStat(this);
                }
                return _RnStat;
            }
        }

        #endregion
        #endregion
        #region Konstruktory

        /// <summary>
        /// Copies the row with kod = KrajKod into the properties, and an unmatched code leaves the
        /// defaults. Every column goes through the DAKonverze overloads that take row and column
        /// name. The non-nullable properties unwrap the result with .Value.
        /// </summary>
        private void Naplnit(int KrajKod)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);
                using (OleDbCommand Cmd = DataConnector.GetNewCommand())
                {
                    Cmd.CommandText = "Select * " +
                                      "From kzr_rn_kraj_1960 " +
                                      "Where kod = ?";
                    Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = KrajKod;

                    DataTable DataTable = DataConnector.GetData(Cmd);
                    if (DataTable.Rows.Count > 0)
                    {
                        Kod = DAKonverze.ToInt32(DataTable.Rows[0], "kod").Value;
                        StatKod = DAKonverze.ToInt32(DataTable.Rows[0], "stat_kod").Value;
                        IdTransRuian = DAKonverze.ToDecimal(DataTable.Rows[0], "id_trans_ruian").Value;
                        Nazev = DAKonverze.ToString(DataTable.Rows[0], "nazev");
                        Nespravny = DAKonverze.ToBoolean(DataTable.Rows[0], "nespravny");
                        NzIdGlobalni = DAKonverze.ToDecimal(DataTable.Rows[0], "nz_id_globalni");
                        PlatiOd = DAKonverze.ToDateTime(DataTable.Rows[0], "plati_od");
                    }
                }
            }
            catch (Exception ex)
            {
                // Wraps any failure, including a conversion error, in DataException with the
                // requested code and the original as inner exception.
                throw new DataException(
                    "Chyba při načítání dat z tabulky kzr_rn_kraj_1960 pro kod = " + KrajKod.ToString(), ex);
            }
        }

        /// <summary>
        /// Loads the region referenced by the district's Kraj1960Kod.
        /// </summary>
        public RnKraj1960(RnOkres Okres)
        {
            Naplnit(Okres.Kraj1960Kod);
        }

        /// <summary>
        /// Internal, so only code in the same assembly can load by raw code.
        /// </summary>
        internal RnKraj1960(int kod)
        {
            Naplnit(kod);
        }

        #endregion
        #region Metody

        public void Smazat()
        {
            SmazatDleID(this.Kod);
        }

        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);

            int? Pocet;
            using (OleDbCommand Cmd = DataConnector.GetNewCommand())
            {
                Cmd.CommandText =
                    "Select count(*) " +
                    "From kzr_rn_kraj_1960 " +
                    "Where kod = ?";
                Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                Pocet = DataConnector.GetScalar(Cmd);
            }

            // A count of null or 0 leads to INSERT; 1 or more leads to UPDATE.
            if ((Pocet ?? -1) < 1)
            {
                try
                {
                    using (OleDbCommand Cmd = cmdKraj(DataConnector, this))
                    {
                        // kod comes last, so the seven placeholders match the seven parameters of
                        // cmdKraj in order.
                        Cmd.CommandText =
                            "Insert Into kzr_rn_kraj_1960 (" +
                            "stat_kod, " +
                            "id_trans_ruian, " +
                            "nazev, " +
                            "nespravny, " +
                            "nz_id_globalni, " +
                            "plati_od, " +
                            "kod) " +
                            "Values (?, ?, ?, ?, ?, ?, ?)";

                        DataConnector.ExecuteNonQuery(Cmd);
                    }
                }
                catch (Exception ex)
                {
                    // May throw its own DataException; when it does, the generic throw below is
                    // not reached.
                    ZpracujChybuUkladani(ex);

                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_kraj_1960", ex);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand Cmd = cmdKraj(DataConnector, this))
                    {
                        // Six SET placeholders and then WHERE kod, the same order cmdKraj uses, so
                        // one builder fits both statements.
                        Cmd.CommandText =
                            "Update kzr_rn_kraj_1960 " +
                            "Set stat_kod = ?, " +
                            "    id_trans_ruian = ?, " +
                            "    nazev = ?, " +
                            "    nespravny = ?, " +
                            "    nz_id_globalni = ?, " +
                            "    plati_od = ? " +
                            "Where kod = ?";

                        DataConnector.ExecuteNonQuery(Cmd);
                    }
                }
                catch (Exception ex)
                {
                    ZpracujChybuUkladani(ex);

                    throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_kraj_1960", ex);
                }
            }
        }

        /// <summary>
        /// Turns a foreign-key failure into a readable message. Only exception text containing the
        /// constraint name fk_kzr_rn_kraj_1960_kzr_rn_stat triggers it, and any other message
        /// returns quietly to the caller's generic throw. The new exception states the value, e.g.
        /// StatKod = 999, and carries no inner exception.
        /// </summary>
        private void ZpracujChybuUkladani(Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_kraj_1960_kzr_rn_stat"))
            {
                throw new DataException("Data nelze uložit - neplatný parametr StatKod = " + StatKod.ToString());
            }
        }

        /// <summary>
        /// Adds parameters only, in the order stat_kod, id_trans_ruian, nazev, nespravny,
        /// nz_id_globalni, plati_od, kod, on which positional ? binding depends. StatKod,
        /// IdTransRuian and Nazev pass as they are, and the other nullables become DBNull.
        /// </summary>
        private OleDbCommand cmdKraj(DataConnector DataConnector, RnKraj1960 Kraj)
        {
            OleDbCommand Cmd = DataConnector.GetNewCommand();

            Cmd.CommandType = System.Data.CommandType.Text;
            Cmd.Parameters.Add("@statKod", OleDbType.Integer).Value = Kraj.StatKod;
            Cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = Kraj.IdTransRuian;
            Cmd.Parameters.Add("@nazev", OleDbType.VarChar, 32).Value = Kraj.Nazev;
            Cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)Kraj.Nespravny ?? DBNull.Value;
            Cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)Kraj.NzIdGlobalni ?? DBNull.Value;
            Cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)Kraj.PlatiOd ?? DBNull.Value;
            Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

            return Cmd;
        }

        /// <summary>
        /// Static delete by code; failures are rewrapped as DataException naming the code.
        /// </summary>
        public static void SmazatDleID(int Kod)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Ruian);
                using (OleDbCommand Cmd = DataConnector.GetNewCommand())
                {
                    Cmd.CommandText = "Delete " +
                        "From kzr_rn_kraj_1960 " +
                        "Where kod = ?";
                    Cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

                    DataConnector.ExecuteNonQuery(Cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_kraj_1960 pro kod = " + Kod.ToString(), ex);
            }
        }

        #endregion
    }
}
