/*
 * Holds one row of kzr_rn_vo, loaded by kod and written back by Ulozit. Instances are created only
 * internally: the parameterless constructor sets Kod, ObecKod and Cislo through Init, and the
 * RnAdresniMisto constructor then loads the row named by its VoKod. Ulozit counts rows with the
 * current Kod to choose between insert and update, and both statements use one parameter list from
 * _getAndFillCommand.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    public sealed class RnVolebniOkrsek
    {
        #region Properties

        public int Kod { get; set; }

        public int Cislo { get; set; }

        public int ObecKod { get; set; }

        public int? MomcKod { get; set; }

        public string Poznamka { get; set; }

        public DateTime PlatiOd { get; set; }

        public DateTime? PlatiDo { get; set; }

        public decimal IdTransRuian { get; set; }

        public decimal NzIdGlobalni { get; set; }
        #endregion


        /// <summary>
        /// Parameters follow the ? order of both statements. The Insert column list and the Update
        /// both end with kod, so it is added last. Null MomcKod, Poznamka and PlatiDo are sent as
        /// DBNull.Value.
        /// </summary>
        private OleDbCommand _getAndFillCommand(DataConnector dataConnector)
        {
            var cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = ObecKod;
            cmd.Parameters.Add("@momcKod", OleDbType.Integer).Value = (object)MomcKod ?? DBNull.Value;
            cmd.Parameters.Add("@cislo", OleDbType.Integer).Value = Cislo;
            cmd.Parameters.Add("@poznamka", OleDbType.VarChar).Value = (object)Poznamka ?? DBNull.Value;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = PlatiOd;
            cmd.Parameters.Add("@platiDo", OleDbType.Date).Value = (object)PlatiDo ?? DBNull.Value;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Decimal).Value = IdTransRuian;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Decimal).Value = NzIdGlobalni;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

            return cmd;
        }

        #region Save/Delete/Fill

        /// <summary>
        /// A null count becomes -1 and, like 0, leads to an insert; any positive count leads to an
        /// update. A failure in either statement is wrapped in a DataException with the original as
        /// its inner exception.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

            int radku;
            using (var cmd = dataConnector.GetNewCommand())
            {
                cmd.CommandText = @"Select count(*) From kzr_rn_vo Where kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;

                radku = dataConnector.GetScalar(cmd) ?? -1;
            }

            if (radku < 1)
            {
                try
                {
                    using (var cmd = _getAndFillCommand(dataConnector))
                    {
                        cmd.CommandText = @"Insert Into kzr_rn_vo (obec_kod, momc_kod, cislo, poznamka, plati_od, plati_do, id_trans_ruian, nz_id_globalni, kod) Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_vo", ex);
                }
            }
            else
            {
                try
                {
                    using (var cmd = _getAndFillCommand(dataConnector))
                    {
                        cmd.CommandText = @"Update kzr_rn_vo Set obec_kod = ?, momc_kod = ?, cislo = ?, poznamka = ?, plati_od = ?, plati_do = ?, id_trans_ruian = ?, nz_id_globalni = ? Where kod = ?";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_vo", ex);
                }
            }
        }

        /// <summary>
        /// Falls back to Init when no row matches, so a VoKod that names a missing row gives the
        /// same defaults as the parameterless constructor. Query errors are not caught here.
        /// </summary>
        private void Naplnit(int kod)
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

            using (var cmd = dataConnector.GetNewCommand())
            {
                cmd.CommandText = @"Select * From kzr_rn_vo Where kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = kod;

                var dataTable = dataConnector.GetData(cmd);

                if (dataTable.Rows.Count > 0)
                {
                    //Naplnime instanci pouze v pripade, ze okrsek existuje
                    Naplnit(dataTable.Rows[0]);
                }
                else
                {
                    Init();
                }
            }
        }

        /// <summary>
        /// .Value is taken for kod, obec_kod, cislo, plati_od, id_trans_ruian and nz_id_globalni
        /// because their properties are non-nullable, so those columns need a value in the row.
        /// momc_kod, poznamka and plati_do may stay null.
        /// </summary>
        private void Naplnit(DataRow row)
        {
            this.Kod = DAKonverze.ToInt32(row, "kod").Value;
            this.ObecKod = DAKonverze.ToInt32(row, "obec_kod").Value;
            this.MomcKod = DAKonverze.ToInt32(row, "momc_kod");
            this.Cislo = DAKonverze.ToInt32(row, "cislo").Value;
            this.Poznamka = DAKonverze.ToString(row, "poznamka");
            this.PlatiOd = DAKonverze.ToDateTime(row, "plati_od").Value;
            this.PlatiDo = DAKonverze.ToDateTime(row, "plati_do");
            this.IdTransRuian = DAKonverze.ToDecimal(row, "id_trans_ruian").Value;
            this.NzIdGlobalni = DAKonverze.ToDecimal(row, "nz_id_globalni").Value;
        }
        #endregion Save/Delete/Fill

        #region Constructors
        /// <summary>
        /// Only these three fields are reset; PlatiOd, the decimals and the nullable fields keep
        /// their type defaults.
        /// </summary>
        private void Init()
        {
            this.Kod = Core.Defaults.DefaultInt;
            this.ObecKod = Core.Defaults.DefaultInt;
            this.Cislo = Core.Defaults.DefaultInt;
        }

        internal RnVolebniOkrsek()
        {
            Init();
        }

        /// <summary>
        /// this() runs Init first, so when VoKod is null the instance keeps those defaults and no
        /// query is made.
        /// </summary>
        internal RnVolebniOkrsek(RnAdresniMisto adresniMisto): this()
        {
            if (adresniMisto.VoKod.HasValue)
            {
                Naplnit(adresniMisto.VoKod.Value);
            }
        }
        #endregion

    }
}
