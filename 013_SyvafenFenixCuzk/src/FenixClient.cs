/*
 * Tests a database connection string by opening an OLE DB connection and running a query that
 * returns no rows. The outcome is reported in a Result rather than thrown. The only exception is a
 * null or empty string, which throws ArgumentNullException.
 */
using System;
using System.Data.OleDb;
using System.ServiceModel;

using Syvafen.Fenix.SpolecneKlient;
using System.Data.SqlClient;
using System.Data;
using ToolFile;

namespace Syvafen.Fenix.Cuzk
{
    public static class FenixClient
    {
        public static Result InitializeConnectionsToDB(string conStringFx)
        {
            if (string.IsNullOrEmpty(conStringFx))
            {
                throw new ArgumentNullException("conStringFx");
            }

            // State stays Undefined if Open returns without the connection reaching the Open
            // state, because no branch then sets it.
            Result resultFx = new Result() ;

             
            // The using block disposes the connection on every path, so the explicit Close call
            // runs only on success.
            using (OleDbConnection connection = new OleDbConnection(conStringFx))
            {
                try
                {
                    
                    connection.Open();

                    if (connection.State == System.Data.ConnectionState.Open)
                    {
                        
                        // The condition 1=2 matches no rows, so the query only proves that the
                        // connection works and that rkn_log_ws can be queried.
                        OleDbCommand command = new OleDbCommand("SELECT 1 FROM rkn_log_ws WHERE 1=2", connection);
                        if (command != null) { command.ExecuteScalar(); }
                        resultFx.State = EnResultState.Ok;
                        
                        connection.Close();
                    }
                }
                catch (Exception e)
                {
                    // Failures from both Open and the query land here.
                    resultFx.State = EnResultState.UnspeciffiedError;
                    // The error description includes the data source of the connection, along with the
                    // exception message only, not its stack trace.
                    resultFx.Description = "Nepodařilo se připojit k DB,  data source :" + connection.DataSource;
                    resultFx.Description = resultFx.Description + System.Environment.NewLine + e.Message;
                }
            }


             
             return resultFx ;
        }
    }
}
