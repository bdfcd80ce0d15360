using System;
using System.Data.Odbc;
using System.IO;
using Xunit;

/// <summary>
/// The Fenix database for the tests: PostgreSQL through its ODBC driver (started by .ci/run), the
/// part's schema script laid anew in a schema of its own. FENIX_ODBC may point at another server.
/// </summary>
static class FenixDb
{
    const string Schema = "rob023";

    static string Server =>
        Environment.GetEnvironmentVariable("FENIX_ODBC")
        ?? "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=fenix_registers;Uid=fenix;Pwd=fenix;";

    /// <summary>The connection string the host hands to the library.</summary>
    public static string ConnectString => Server + "ConnSettings={SET search_path TO " + Schema + "};";

    public static void Create(params string[] data)
    {
        using (OdbcConnection conn = new OdbcConnection(Server))
        {
            try { conn.Open(); }
            catch (Exception e) when (e is OdbcException || e is DllNotFoundException) { Skip.If(true, "PostgreSQL (ODBC) not reachable: " + e.Message); }
            Run(conn, "DROP SCHEMA IF EXISTS " + Schema + " CASCADE; CREATE SCHEMA " + Schema + "; SET search_path TO " + Schema);
            Run(conn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fenix_rob_postgresql.sql")));
            foreach (string sql in data)
                Run(conn, sql);
        }
    }

    static void Run(OdbcConnection conn, string sql)
    {
        using (OdbcCommand cmd = new OdbcCommand(sql, conn))
            cmd.ExecuteNonQuery();
    }
}
