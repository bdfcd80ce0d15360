/*
 * Stores license keys in the idm_license table through a lazily created IDM DataConnector. LoadKey
 * selects by key_name and returns license_key only when exactly one row matches. SaveKey updates
 * the key for a name and traces the query with the key masked. DeleteKey always throws.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient.Licensing;

namespace Syvafen.Core.License
{
    /// <summary>
    /// Class is used to persist license to database.
    /// </summary>
    public class LicensePersistor : LicenseKeyPersistor
    {
        private DataConnector _dataConnector;

        private DataConnector DataConnection
        {
            // Created on first use from the IDM storage setting, then reused for every later
            // command of this instance.
            get { return _dataConnector ?? (_dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM)); }
        }


        /// <summary>
        /// Loads license key from database.
        /// </summary>
        /// <param name="keyName">Key name.</param>
        /// <returns>Key value.</returns>
        public override string LoadKey(string keyName)
        {
            TraceLog trLog = new TraceLog();
            OleDbCommand cmd = DataConnection.GetNewCommand();

            cmd.CommandType = CommandType.Text;
            // OleDb binds parameters by position, not by name, so the single ? receives keyName;
            // the @ name only labels the parameter.
            cmd.Parameters.Add("@keyName", OleDbType.VarChar).Value = keyName;
            cmd.CommandText = "SELECT * from idm_license WHERE key_name=?";
            DataTable dt = DataConnection.GetData(cmd);
            trLog.TraceSqlQuery(cmd, "LicensePersistor.LoadKey", dt.Rows.Count, enTraceLineType.Information);

            // Zero rows and duplicate rows both yield an empty string, so callers cannot tell a
            // missing key from an ambiguous one.
            if (dt.Rows.Count != 1)
            {
                return String.Empty;
            }
            return Convert.ToString(dt.Rows[0]["license_key"]);
        }

        /// <summary>
        /// Saves license key to database.
        /// </summary>
        /// <param name="keyName">Key name.</param>
        /// <param name="keyValue">Key value.</param>
        public override void SaveKey(string keyName, string keyValue)
        {
            TraceLog trLog = new TraceLog();
            OleDbCommand cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            // The order of these Adds matters: with positional binding, the key must come first to
            // match SET before WHERE.
            cmd.Parameters.Add("@licenseKey", OleDbType.VarChar).Value = keyValue;
            cmd.Parameters.Add("@keyName", OleDbType.VarChar).Value = keyName;
            cmd.CommandText = "UPDATE idm_license SET license_key=? WHERE key_name=?";
            DataConnection.ExecuteNonQuery(cmd);
            // Masked after execution because TraceSqlQuery writes every parameter value, so the
            // log shows *** instead of the key.
            cmd.Parameters["@licenseKey"].Value = "***";
            // DefaultInt makes the trace leave out the row count.
            trLog.TraceSqlQuery(cmd, "LicensePersistor.SaveKey", Defaults.DefaultInt, enTraceLineType.Information);
        }


        /// <summary>
        /// Deleting license from database is not supported.
        /// </summary>
        public override void DeleteKey(string keyName)
        {
            throw new NotSupportedException();
        }
    }
}
