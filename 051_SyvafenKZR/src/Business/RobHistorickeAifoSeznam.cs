/*
 * Loads every kzr_rob_historicke_aifo row whose id_rob_osoba equals the given person's id and adds
 * one RobHistorickeAifo per row. Items are built from the row alone and keep only the numeric
 * IdRobOsoba, not the RobOsoba object.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Informace o neplatných AIFO z RŽP
    /// </summary>
    public class RobHistorickeAifoSeznam : List<RobHistorickeAifo>
    {
        #region private implements...

        /// <summary>
        /// No rows give an empty list; errors from DataConnector are not wrapped here.
        /// </summary>
        private void Naplnit(int idRobOsoba)
        {
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            using (var cmd = dc.GetNewCommand())
            {
                cmd.CommandText = "Select * From kzr_rob_historicke_aifo Where id_rob_osoba = ?";
                cmd.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = idRobOsoba;

                DataTable dt = dc.GetData(cmd);
                foreach (DataRow row in dt.Rows)
                {
                    this.Add(new RobHistorickeAifo(row));
                }
            }
        }

        #endregion

        #region Structor
        public RobHistorickeAifoSeznam(RobOsoba robOsoba)
        {
            Naplnit(robOsoba.IdRobOsoba);
        }

        #endregion
    }
}
