/*
 * Loads every Fenix user through a DataConnector for the OKHDB store, separate from the
 * DataConnection the other data classes use, and turns each row into a UzivatelFenix.
 */
using System.Collections.Generic;
using System.Data;

using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    public class UzivatelFenixData:BaseDataObject
    {
        public UzivatelFenixData() : base() { }

        /// <summary>
        /// Načte všechny uživatele systému Fenix
        /// </summary>
        /// <returns>Seznam uživatelů</returns>
        public List<UzivatelFenix> GetListAllFenixUsers()
        {
            List<UzivatelFenix> okhUsers = new List<UzivatelFenix>();
            // This connector is closed in the finally block whether GetData succeeds or throws,
            // and the finally block runs after the return value is set.
            DataConnector dbConn = DataConnector.GetInstance(SQLConfig.enUloziste.OKHDB);
            System.Data.OleDb.OleDbCommand objCommand = dbConn.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            // ORDER BY 1 sorts by login_uziv, the first selected column.
            objCommand.CommandText = "SELECT login_uziv, popis_uziv FROM fenix.uzivatel ORDER BY 1";
            try
            {
                DataTable dt = dbConn.GetData(objCommand);
                // A null table gives an empty list rather than an exception.
                if (dt != null)
                {
                    foreach (DataRow dr in dt.Rows)
                    {
                        okhUsers.Add(new UzivatelFenix(dr));
                    }
                }
                return okhUsers;
            }
            finally
            {
                dbConn.CloseDatabase();
            }
        }
    }
}
