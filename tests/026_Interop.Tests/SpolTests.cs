using System;
using System.Data;
using Interop.FenOdbcForNet;
using Syvafen.Fenix.Spol;
using Xunit;

public class SpolTests
{
    [Fact]
    public void ChangesAndDeletionMoveTheStateThatSavingWritesBy()
    {
        enStavDbObjektu stav = enStavDbObjektu.NULL;
        Funkce.ZmenitDbStavPriZmeneObjektu(ref stav);
        Assert.Equal(enStavDbObjektu.Novy, stav);
        Funkce.ZmenitDbStavPriZmeneObjektu(ref stav);
        Assert.Equal(enStavDbObjektu.Novy, stav);

        stav = enStavDbObjektu.Nacteny;
        Assert.False(Funkce.JeTrebaZapsatDoDb(stav));
        Funkce.ZmenitDbStavPriZmeneObjektu(ref stav);
        Assert.Equal(enStavDbObjektu.enStavDbObjektu_ZmenenyJeVDb, stav);
        Funkce.NastavitStavKeSmazani(ref stav);
        Assert.Equal(enStavDbObjektu.enStavDbObjektu_SmazanyJeVDb, stav);
        Assert.True(Funkce.JeTrebaZapsatDoDb(stav));

        stav = enStavDbObjektu.Novy;
        Funkce.NastavitStavKeSmazani(ref stav);
        Assert.Equal(enStavDbObjektu.enStavDbObjektu_NeniVDb, stav);
        Assert.False(Funkce.JeTrebaZapsatDoDb(stav));
    }

    [Fact]
    public void ConnectionRunsSqlThroughTheHostsHelperAndReadsItsResultArray()
    {
        var fenOdbc = new FenOdbc { Vysledek = new object[,] { { 5, 7, 0 }, { "a", null, null } }, Radku = 2 };
        var pripojeni = new CFenOdbcPripojeni(fenOdbc);

        IDbCommand cmd = pripojeni.CreateCommand();
        cmd.CommandText = "SELECT id, nazev FROM t";
        using (IDataReader reader = cmd.ExecuteReader())
        {
            Assert.True(reader.Read());
            Assert.Equal(5, reader.GetInt32(0));
            Assert.Equal("a", reader.GetString(1));
            Assert.True(reader.Read());
            Assert.Equal(7m, reader.GetDecimal(0));
            Assert.True(reader.IsDBNull(1));
            Assert.False(reader.Read());
        }
        Assert.Equal("SELECT id, nazev FROM t", fenOdbc.PosledniSql);

        IDbTransaction trans = pripojeni.BeginTransaction();
        Assert.True(pripojeni.TransakceBylaZahajenaPomociKnihovnyFenOdbcForNet);
        cmd.CommandText = "DELETE FROM t";
        cmd.ExecuteNonQuery();
        trans.Rollback();
        Assert.Equal("DELETE FROM t", fenOdbc.PosledniSql);
        Assert.Equal(0, fenOdbc.PocetTransakci);
        Assert.Equal(1, fenOdbc.PocetRollbacku);
        Assert.Throws<InvalidOperationException>(() => trans.Commit());
    }

    /// <summary>Records the calls; queries answer with Vysledek.</summary>
    private class FenOdbc : CFenOdbcForNet
    {
        public object[,] Vysledek;
        public int Radku, PocetTransakci, PocetRollbacku;
        public string PosledniSql;

        public void SpustitSqlPrikaz(string sSql) { PosledniSql = sSql; }
        public int SpustitSqlDotaz(string sSql, ref Array PoleVysledku, object PoKolika, short DelkaBufferu = 500)
        {
            PosledniSql = sSql;
            PoleVysledku = Vysledek;
            return Radku;
        }
        public void TransBegin() { PocetTransakci++; }
        public void TransCommit() { PocetTransakci--; }
        public void TransRollback() { PocetTransakci = 0; PocetRollbacku++; }
        public bool DatHodnotuGlobalniPromenne_g_trans() { return false; }
        public int DatPocetTransBegin_Minus_PocetTransCommit() { return PocetTransakci; }
    }
}
