/*
 * Checks whether the poh_pohl table can be queried through the shared database server and reports
 * the running assembly's file version and location. Test returns false and the exception text
 * instead of letting a database error escape.
 */
using System;
using System.Diagnostics;
using System.Reflection;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Properties;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Com.UniServer;

namespace Syvafen.Fenix.Pohl.Business
{
    [Microsoft.VisualBasic.ComClass("031C67AD-A79A-49CF-9121-74A997EE41AA", "798536DE-F18B-47A2-A6CF-E18DC2274F69", "9DC731D1-3E76-4C81-AEE8-AC72DA9BC9E1")]
    [
        ComDefaultInterface(typeof(IConnectionTest))
    ]
    public class ConnectionTest : IConnectionTest
    {
        private readonly CDbServer _dbServer;

        public bool Test(out string result)
        {
            bool isOk = true;
            result = string.Empty;

            try
            {
                // The 1=0 condition returns no rows, so the query only proves that the statement
                // runs against poh_pohl; the empty using block just disposes the reader.
                using (var reader = _dbServer.ProvestSqlDotaz("select 0 from poh_pohl where 1=0"))
                {
                }
            }
            catch (Exception ex)
            {
                isOk = false;
                // ToString includes the exception type, message and stack trace, which the caller
                // receives in result.
                result = ex.ToString();
            }

            return isOk;
        }

        public string GetVersion()
        {
            var myAssembly = Assembly.GetExecutingAssembly();
            FileVersionInfo myVersion = FileVersionInfo.GetVersionInfo(myAssembly.Location);
            // Yields the file version followed by the assembly's path in parentheses.
            return $"{myVersion.FileVersion} ({myAssembly.Location})";
        }

        public ConnectionTest()
        {
            _dbServer = CUniServer.DbServer();
        }
    }
}
