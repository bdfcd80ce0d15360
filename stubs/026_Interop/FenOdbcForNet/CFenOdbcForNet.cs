// Stand-in for the host's FenOdbcForNet COM object (a VB6 ODBC helper of the host program, not in
// this repository and not to be had here). It does the helper's work over System.Data.Odbc
// (unixODBC): commands, queries into a [column, row] array, nested transactions and the count
// of open TransBegin calls. The host sets ConnectionString before handing it to CUniServer.
using System;
using System.Data;
using System.Data.Odbc;
using System.Runtime.InteropServices;

namespace FenOdbcForNet
{
    [ProgId("FenOdbcForNet.CFenOdbcForNet")]
    public class CFenOdbcForNetClass : Interop.FenOdbcForNet.CFenOdbcForNet
    {
        private OdbcConnection mConnection;
        private OdbcTransaction mTransakce;
        private int mPocetTransBegin;

        /// <summary>ODBC connection string of the host's database, e.g. "Driver={PostgreSQL Unicode};Server=localhost;...".</summary>
        public string ConnectionString { get; set; }

        /// <summary>The host's own code has a transaction open (its global g_trans).</summary>
        public bool GlobalniTransakce { get; set; }

        private OdbcConnection Spojeni()
        {
            if (mConnection == null)
            {
                // Kept only once open, so a failed Open is reported again by the next call.
                OdbcConnection spojeni = new OdbcConnection(ConnectionString);
                spojeni.Open();
                mConnection = spojeni;
            }
            return mConnection;
        }

        private OdbcCommand Prikaz(string sSql)
        {
            OdbcCommand cmd = Spojeni().CreateCommand();
            cmd.CommandText = sSql;
            cmd.Transaction = mTransakce;
            return cmd;
        }

        public void SpustitSqlPrikaz(string sSql)
        {
            using (OdbcCommand cmd = Prikaz(sSql))
                cmd.ExecuteNonQuery();
        }

        /// <summary>
        /// Runs the query into PoleVysledku[column, row], growing the array by the given number of
        /// rows at a time; returns the number of rows.
        /// </summary>
        public int SpustitSqlDotaz(string sSql, ref Array PoleVysledku, object PoKolikaZaznamechZvetsovatPoleVysledku, short DelkaBufferuProJedenUdaj = 500)
        {
            int krok = PoKolikaZaznamechZvetsovatPoleVysledku == null || PoKolikaZaznamechZvetsovatPoleVysledku is System.Reflection.Missing
                ? 1000 : Convert.ToInt32(PoKolikaZaznamechZvetsovatPoleVysledku);
            using (OdbcCommand cmd = Prikaz(sSql))
            using (OdbcDataReader reader = cmd.ExecuteReader())
            {
                object[,] pole = new object[reader.FieldCount, krok];
                int radku = 0;
                while (reader.Read())
                {
                    if (radku == pole.GetLength(1))
                    {
                        object[,] vetsi = new object[reader.FieldCount, radku + krok];
                        for (int s = 0; s < reader.FieldCount; s++)
                            for (int r = 0; r < radku; r++) vetsi[s, r] = pole[s, r];
                        pole = vetsi;
                    }
                    for (int s = 0; s < reader.FieldCount; s++)
                        pole[s, radku] = reader.IsDBNull(s) ? null : reader.GetValue(s);
                    radku++;
                }
                PoleVysledku = pole;
                return radku;
            }
        }

        public void TransBegin()
        {
            if (mPocetTransBegin == 0) mTransakce = Spojeni().BeginTransaction();
            mPocetTransBegin++;
        }

        public void TransCommit()
        {
            if (mPocetTransBegin <= 0) throw new InvalidOperationException("TransCommit bez TransBegin.");
            mPocetTransBegin--;
            if (mPocetTransBegin == 0)
            {
                mTransakce.Commit();
                mTransakce = null;
            }
        }

        public void TransRollback()
        {
            if (mTransakce != null) mTransakce.Rollback();
            mTransakce = null;
            mPocetTransBegin = 0;
        }

        public bool DatHodnotuGlobalniPromenne_g_trans() { return GlobalniTransakce; }

        public int DatPocetTransBegin_Minus_PocetTransCommit() { return mPocetTransBegin; }
    }
}
