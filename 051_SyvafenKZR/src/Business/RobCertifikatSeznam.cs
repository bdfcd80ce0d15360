/*
 * Loads every certificate of one person with a single SELECT on id_rob_osoba and turns each
 * returned row into a RobCertifikat tied to that same person object; no rows give an empty list,
 * and errors from DataConnector reach the caller unwrapped.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Informace o certifikátech osoby z RŽP
    /// </summary>
    public class RobCertifikatSeznam : List<RobCertifikat>
    {
        #region private implements...

        private void naplnit(RobOsoba osoba)
        {
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            using (var cmd = dc.GetNewCommand())
            {
                cmd.CommandText = "Select * From kzr_rob_certifikat Where id_rob_osoba = ?";
                cmd.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = osoba.IdRobOsoba;

                DataTable dt = dc.GetData(cmd);
                foreach (DataRow row in dt.Rows)
                {
                    // Each item shares the osoba instance, so its IdRobOsoba follows that object.
                    this.Add(new RobCertifikat(osoba, row));
                }
            }
        }
        #endregion

        internal RobCertifikatSeznam(RobOsoba robOsoba)
        {
            naplnit(robOsoba);
        }
    }
}
