using System;
using System.Data;
using Interop.FenOdbcForNet;

namespace Syvafen.Fenix.Spol
{
    /// <summary>
    /// An IDbConnection over the host's FenOdbcForNet object: commands run through SpustitSqlPrikaz,
    /// queries through SpustitSqlDotaz (results in a [column, row] array), transactions through
    /// TransBegin/TransCommit/TransRollback. The host owns and opens the ODBC connection.
    /// </summary>
    public class CFenOdbcPripojeni : IDbConnection
    {
        private readonly _CFenOdbcForNet mFenOdbc;

        public CFenOdbcPripojeni(_CFenOdbcForNet aFenOdbc)
        {
            if (aFenOdbc == null) throw new ArgumentNullException("aFenOdbc");
            mFenOdbc = aFenOdbc;
        }

        /// <summary>A transaction begun through this library (TransBegin) is still open.</summary>
        public bool TransakceBylaZahajenaPomociKnihovnyFenOdbcForNet
        {
            get { return mFenOdbc.DatPocetTransBegin_Minus_PocetTransCommit() > 0; }
        }

        /// <summary>The host's own code opened a transaction (its global g_trans is set).</summary>
        public bool TransakceBylaZahajenaVeStaremKodu
        {
            get { return mFenOdbc.DatHodnotuGlobalniPromenne_g_trans(); }
        }

        public string ConnectionString { get { return ""; } set { } }
        public int ConnectionTimeout { get { return 0; } }
        public string Database { get { return ""; } }
        public ConnectionState State { get { return ConnectionState.Open; } }

        public IDbTransaction BeginTransaction() { return BeginTransaction(IsolationLevel.Unspecified); }

        public IDbTransaction BeginTransaction(IsolationLevel il)
        {
            mFenOdbc.TransBegin();
            return new Transakce(this, il);
        }

        public void ChangeDatabase(string databaseName) { throw new NotSupportedException(); }
        public void Open() { }
        public void Close() { }
        public void Dispose() { }
        public IDbCommand CreateCommand() { return new Prikaz(this); }

        private class Transakce : IDbTransaction
        {
            private readonly CFenOdbcPripojeni mPripojeni;
            private readonly IsolationLevel mIsolationLevel;
            private bool mUkoncena;

            public Transakce(CFenOdbcPripojeni aPripojeni, IsolationLevel aIsolationLevel)
            {
                mPripojeni = aPripojeni;
                mIsolationLevel = aIsolationLevel;
            }

            public IDbConnection Connection { get { return mPripojeni; } }
            public IsolationLevel IsolationLevel { get { return mIsolationLevel; } }

            public void Commit()
            {
                if (mUkoncena) throw new InvalidOperationException("Transakce uz byla ukoncena.");
                mPripojeni.mFenOdbc.TransCommit();
                mUkoncena = true;
            }

            public void Rollback()
            {
                if (mUkoncena) throw new InvalidOperationException("Transakce uz byla ukoncena.");
                mPripojeni.mFenOdbc.TransRollback();
                mUkoncena = true;
            }

            public void Dispose() { }
        }

        private class Prikaz : IDbCommand
        {
            private readonly CFenOdbcPripojeni mPripojeni;

            public Prikaz(CFenOdbcPripojeni aPripojeni) { mPripojeni = aPripojeni; }

            public string CommandText { get; set; }
            public int CommandTimeout { get; set; }
            public CommandType CommandType { get { return CommandType.Text; } set { } }
            public IDbConnection Connection { get { return mPripojeni; } set { } }
            public IDataParameterCollection Parameters { get { throw new NotSupportedException(); } }
            public IDbTransaction Transaction { get; set; }
            public UpdateRowSource UpdatedRowSource { get; set; }

            public void Cancel() { }
            public IDbDataParameter CreateParameter() { throw new NotSupportedException(); }
            public void Dispose() { }
            public void Prepare() { }

            public int ExecuteNonQuery()
            {
                mPripojeni.mFenOdbc.SpustitSqlPrikaz(CommandText);
                return -1;
            }

            public IDataReader ExecuteReader() { return ExecuteReader(CommandBehavior.Default); }

            public IDataReader ExecuteReader(CommandBehavior behavior)
            {
                Array pole = null;
                int pocet = mPripojeni.mFenOdbc.SpustitSqlDotaz(CommandText, ref pole, (short)1000, 500);
                return new Cteni(pole, pocet);
            }

            public object ExecuteScalar()
            {
                using (IDataReader reader = ExecuteReader())
                    return reader.Read() ? reader.GetValue(0) : null;
            }
        }

        /// <summary>Reads a [column, row] result array row by row.</summary>
        private class Cteni : IDataReader
        {
            private readonly Array mPole;
            private readonly int mPocetRadku;
            private int mRadek = -1;

            public Cteni(Array aPole, int aPocetRadku)
            {
                mPole = aPole;
                mPocetRadku = aPole == null ? 0 : aPocetRadku;
            }

            public bool Read() { return ++mRadek < mPocetRadku; }
            public int FieldCount { get { return mPole == null ? 0 : mPole.GetLength(0); } }

            public object GetValue(int i)
            {
                if (mRadek < 0 || mRadek >= mPocetRadku) throw new InvalidOperationException("Zadny radek neni nacten.");
                object hodnota = mPole.GetValue(mPole.GetLowerBound(0) + i, mPole.GetLowerBound(1) + mRadek);
                return hodnota ?? DBNull.Value;
            }

            public bool IsDBNull(int i) { return GetValue(i) is DBNull; }
            public object this[int i] { get { return GetValue(i); } }
            public object this[string name] { get { throw new NotSupportedException(); } }
            public bool GetBoolean(int i) { return Convert.ToBoolean(GetValue(i)); }
            public byte GetByte(int i) { return Convert.ToByte(GetValue(i)); }
            public char GetChar(int i) { return Convert.ToChar(GetValue(i)); }
            public DateTime GetDateTime(int i) { return Convert.ToDateTime(GetValue(i)); }
            public decimal GetDecimal(int i) { return Convert.ToDecimal(GetValue(i)); }
            public double GetDouble(int i) { return Convert.ToDouble(GetValue(i)); }
            public float GetFloat(int i) { return Convert.ToSingle(GetValue(i)); }
            public Guid GetGuid(int i) { return (Guid)GetValue(i); }
            public short GetInt16(int i) { return Convert.ToInt16(GetValue(i)); }
            public int GetInt32(int i) { return Convert.ToInt32(GetValue(i)); }
            public long GetInt64(int i) { return Convert.ToInt64(GetValue(i)); }
            public string GetString(int i) { return Convert.ToString(GetValue(i)); }
            public Type GetFieldType(int i) { return typeof(object); }
            public string GetDataTypeName(int i) { return "VARIANT"; }
            public string GetName(int i) { return ""; }
            public int GetOrdinal(string name) { throw new NotSupportedException(); }
            public int GetValues(object[] values)
            {
                int n = Math.Min(values.Length, FieldCount);
                for (int i = 0; i < n; i++) values[i] = GetValue(i);
                return n;
            }
            public long GetBytes(int i, long fieldOffset, byte[] buffer, int bufferoffset, int length) { throw new NotSupportedException(); }
            public long GetChars(int i, long fieldoffset, char[] buffer, int bufferoffset, int length) { throw new NotSupportedException(); }
            public IDataReader GetData(int i) { throw new NotSupportedException(); }
            public int Depth { get { return 0; } }
            public bool IsClosed { get; private set; }
            public int RecordsAffected { get { return -1; } }
            public void Close() { IsClosed = true; }
            public DataTable GetSchemaTable() { return null; }
            public bool NextResult() { return false; }
            public void Dispose() { Close(); }
        }
    }
}
