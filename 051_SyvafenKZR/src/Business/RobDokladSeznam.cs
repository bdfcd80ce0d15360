/*
 * Loads all documents of one person with one SELECT on id_rob_osoba, adding a RobDoklad built from
 * each row and tied to the same person object; no rows give an empty list, and DataConnector
 * errors reach the caller unwrapped.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Informace o dokladech osoby z RŽP
    /// </summary>
    public class RobDokladSeznam : List<RobDoklad>
    {
        #region private implements...

        private void naplnit(RobOsoba osoba)
        {
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            using (var cmd = dc.GetNewCommand())
            {
                cmd.CommandText = "Select * From kzr_rob_doklad Where id_rob_osoba = ?";
                cmd.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = osoba.IdRobOsoba;

                DataTable dt = dc.GetData(cmd);
                foreach (DataRow row in dt.Rows)
                {
                    this.Add(new RobDoklad(osoba, row));
                }
            }
        }
        #endregion

        internal RobDokladSeznam(RobOsoba robOsoba) 
        {
            naplnit(robOsoba);
        }
    }
}
