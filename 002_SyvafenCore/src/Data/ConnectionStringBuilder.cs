/*
 * Builds an OLE DB connection string from an ISQLConfig. MSSQL uses the sqloledb provider with a
 * 15-second connect timeout and the configured catalog, Oracle uses OraOLEDB.Oracle, and any other
 * database type throws NotImplementedException.
 */
using System;

using Syvafen.Core.Data;
namespace Syvafen.Core.Data {
    /// <summary>
    /// Objekt vytvořený pro založení connection stringu.
    /// </summary>
    public class ConnectionStringBuilder {
        public static string Build(ISQLConfig configuration) {
            string result = "";

            switch (configuration.TypDatabaze) {
                case enDatabaze.MSSQL: {
                    result = "Provider=sqloledb; Connect Timeout=15; Data Source=" + configuration.Server + "; Initial Catalog=" + configuration.Database + "; User ID=" + configuration.Login + "; Password=" + configuration.Password;
                    break;
                }
                case enDatabaze.Oracle: {
                    // Database is not used for Oracle; the server value alone becomes the data
                    // source.
                    result = "Provider=OraOLEDB.Oracle;Data Source=" + configuration.Server + ";User Id=" + configuration.Login + ";Password=" + configuration.Password
                        + ";OLEDB.NET=True;";
                    break;
                }
                default: { throw new NotImplementedException(); }
            }
            return result;
        }
    }
}
