Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol
Imports Xunit

Public Class DbServerTests
    Private Enum enUdaj As Short
        <FenDataAtr_Int32("id", False), FenDataAtr_SlozkaUnikatnihoKlice> id = 0
        <FenDataAtr_StringFix("nazev", mbytNull:=True, mintDelkaRetezce:=20)> nazev = 1
        <FenDataAtr_DatumCas("datum", False)> datum = 2
        <FenDataAtr_Decimal("castka")> castka = 3
        ' another name of a described column: no column of its own
        cislo = id
    End Enum

    Private Shared ReadOnly mPopis As New CPolePopisuDbHodnot("t", GetType(enUdaj))

    Private Enum enTyp As Short
        <FenDataAtr_Int32("typ", False), FenDataAtr_SlozkaUnikatnihoKlice> typ = 0
    End Enum

    ' a list of table t joined to table u, defined as the receivables lists are
    Private Class Definice
        Implements IDefinicePostupneNacitanehoSeznamu, IObjektPostupneNacitanehoSeznamu
        Public Popis As CPopisTabulky
        Public Function DatPopisTabulky() As CPopisTabulky Implements IDefinicePostupneNacitanehoSeznamu.DatPopisTabulky
            Return Popis
        End Function
        Public Function DatNovyObjektPostupneNacitanehoSeznamu() As IObjektPostupneNacitanehoSeznamu Implements IDefinicePostupneNacitanehoSeznamu.DatNovyObjektPostupneNacitanehoSeznamu
            Return New Definice
        End Function
        Public Function DatRazeneUdajeSez() As IRazeneUdajeSez Implements IDefinicePostupneNacitanehoSeznamu.DatRazeneUdajeSez
            Return Nothing
        End Function
        Public Sub NaplnitSePodleSeznamuPoliHodnot(aSeznamPoliHodnot As CPoleDbHodnotRozsireneSez) Implements IObjektPostupneNacitanehoSeznamu.NaplnitSePodleSeznamuPoliHodnot
        End Sub
    End Class

    Private Shared Function Server(ByVal aFenOdbc As FenOdbc) As CDbServer
        Return New CDbServer(New CFenOdbcPripojeni(aFenOdbc))
    End Function

    <Fact>
    Public Sub DescriptionComesFromTheEnumAttributes()
        Assert.Equal(4, mPopis.DatPocetHodnot)
        Assert.Equal("t.id,t.nazev,t.datum,t.castka", mPopis.DatSeznamSloupcuTabulky(True))
        Assert.Equal("id", mPopis.DatNazvySloupcuUnikatnihoKlice(False))
        Assert.IsType(Of CPopisDbHodnotySlozkaUnikatnihoKlice)(mPopis.DatPopis(0))
        Assert.Equal(enTypDbHodnoty.enTypDbHodnoty_Int32, mPopis.DatPopis(0).TypHodnoty)
        Assert.Equal(20, CType(mPopis.DatPopis(1), CPopisDbHodnotyStringFix).MaxDelka)
        Assert.True(mPopis.DatNovePoleDbHodnot.DatHodnotu(1).HodnotaJeNull)
        Assert.False(mPopis.DatNovePoleDbHodnot.DatHodnotu(3).HodnotaJeNull)
    End Sub

    <Fact>
    Public Sub ValuesBecomeLiteralsOfTheDatabaseDialect()
        Dim lMsSql As CDbServer = Server(New FenOdbc With {.MaDual = False})
        Dim lOracle As CDbServer = Server(New FenOdbc With {.MaDual = True})
        Assert.Equal(CDbServer.enTypDatabaze.enTypDatabaze_OdbcMsSql, lMsSql.DatTypDatabaze)
        Assert.Equal(CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra, lOracle.DatTypDatabaze)

        Dim lDatum As New CDbHodnotaDatumCas With {.Hodnota = #1/31/2024 1:05:00 PM#}
        Assert.Equal("'2024-01-31T13:05:00'", lDatum.DatHodnotuProSqlDotaz(lMsSql, mPopis.DatPopis(2)))
        Assert.Equal("TO_DATE('2024-01-31 13:05:00','YYYY-MM-DD HH24:MI:SS')", lDatum.DatHodnotuProSqlDotaz(lOracle, mPopis.DatPopis(2)))
        Assert.Equal("'O''Neil'", New CDbHodnotaStringFix("O'Neil").DatHodnotuProSqlDotaz(lMsSql, mPopis.DatPopis(1)))
        Assert.Equal("(t.castka=12.5)", New CDbHodnotaDecimal With {.Hodnota = 12.5D}.DatSqlPodminku_Rovno(lMsSql, mPopis.DatPopisSTabulkou(3)))
        Dim lNull As CDbHodnota = mPopis.DatPopis(1).DatDbHodnotu
        Assert.Equal("NULL", lNull.DatHodnotuProSqlDotaz(lMsSql, mPopis.DatPopis(1)))
        Assert.Equal("(t.nazev IS NULL)", lNull.DatSqlPodminku_Rovno(lMsSql, mPopis.DatPopisSTabulkou(1)))
        Assert.Equal("(t.nazev<>'x')", New CDbHodnotaStringFix("x").DatSqlPodminku_NeniRovno(lMsSql, mPopis.DatPopisSTabulkou(1)))
    End Sub

    <Fact>
    Public Sub ObjectIsInsertedUpdatedAndDeletedByItsState()
        Dim lFenOdbc As New FenOdbc With {.Vysledek = New Object(,) {{41}}}
        Dim lDb As CDbServer = Server(lFenOdbc)
        Dim lHodnoty As CPoleDbHodnot = mPopis.DatNovePoleDbHodnot
        CType(lHodnoty.DatHodnotu(2), CDbHodnotaDatumCas).Hodnota = #1/31/2024#
        CType(lHodnoty.DatHodnotu(3), CDbHodnotaDecimal).Hodnota = 12.5D
        Dim lStav As enStavDbObjektu = enStavDbObjektu.Novy

        lDb.ZapsatDoDbPodleStavu(lHodnoty, mPopis, lStav)
        Assert.Equal("INSERT INTO t(id,nazev,datum,castka) VALUES (42,NULL,'2024-01-31T00:00:00',12.5)", lFenOdbc.Prikazy.Last)
        Assert.Equal(enStavDbObjektu.enStavDbObjektu_JeVDb, lStav)

        Funkce.ZmenitDbStavPriZmeneObjektu(lStav)
        CType(lHodnoty.DatHodnotu(1), CDbHodnotaStringFix).Hodnota = "pes"
        lDb.ZapsatDoDbPodleStavu(lHodnoty, mPopis, lStav)
        Assert.Equal("UPDATE t SET nazev='pes', datum='2024-01-31T00:00:00', castka=12.5 WHERE (id=42)", lFenOdbc.Prikazy.Last)

        Funkce.NastavitStavKeSmazani(lStav)
        lDb.ZapsatDoDbPodleStavu(lHodnoty, mPopis, lStav)
        Assert.Equal("DELETE FROM t WHERE (id=42)", lFenOdbc.Prikazy.Last)
        Assert.Equal(enStavDbObjektu.enStavDbObjektu_NeniVDb, lStav)

        lDb.ZapsatDoDbPodleStavu(lHodnoty, mPopis, lStav)
        Assert.Equal(3, lFenOdbc.Prikazy.Count)
        Assert.Throws(Of ArgumentException)(Sub() lDb.ZapsatDoDbPodleStavu(lHodnoty, mPopis, enStavDbObjektu.NULL))
    End Sub

    <Fact>
    Public Sub ListKeysAndSortedValuesAreReadUnderTheSimpleConditionAndTheJoin()
        ' simple condition, WHERE of the keys, WHERE of the sorted values
        For Each lPripad As String() In {New String() {"", "(t.id=u.typ)", "((t.id=u.typ))"},
                                         New String() {"t.id=1 OR t.id=2", "(t.id=1 OR t.id=2) AND (t.id=u.typ)", "((t.id=u.typ) AND (t.id=1 OR t.id=2))"}}
            Dim lTabulka As New CPopisTabulky(mPopis)
            Dim lTypy As New CPopisTabulky(New CPolePopisuDbHodnot("u", GetType(enTyp)))
            Dim lVazba As New CPopisVazbyMeziTabulkami(lTabulka, lTypy)
            lVazba.AddVazbaMeziUdaji(enUdaj.id, enTyp.typ)
            lTabulka.PridatVazbuNaTabulku(lTypy, lVazba)
            lTabulka.SqlPodminkaJednoducha = lPripad(0)
            Dim lFenOdbc As New FenOdbc
            Dim lSez As New CPostupneNacitanySeznam(Of Definice)(New Definice With {.Popis = lTabulka}, Server(lFenOdbc))

            lSez.PocatecniNaplneniVlastnichKlicu()
            Assert.EndsWith(" WHERE " & lPripad(1), lFenOdbc.Dotazy.Last)
            lSez.Seradit(New List(Of CPopisDbHodnotySTabulkou) From {mPopis.DatPopisSTabulkou(enUdaj.nazev)})
            Assert.EndsWith(" WHERE " & lPripad(2), lFenOdbc.Dotazy.Last)
        Next
    End Sub

    <Fact>
    Public Sub NestedTransactionsCommitOnceAndLeaveTheHostsTransactionAlone()
        Dim lFenOdbc As New FenOdbc
        Dim lDb As CDbServer = Server(lFenOdbc)
        lDb.TransakceStart()
        lDb.TransakceStart()
        lDb.TransakceCommit()
        Assert.Equal(1, lFenOdbc.PocetTransakci)
        lDb.TransakceCommit()
        Assert.Equal(0, lFenOdbc.PocetTransakci)
        Assert.Equal(1, lFenOdbc.PocetCommitu)
        Assert.ThrowsAny(Of Exception)(Sub() lDb.TransakceCommit())

        Dim lHost As New FenOdbc With {.GTrans = True}
        Dim lDbHost As CDbServer = Server(lHost)
        lDbHost.TransakceStart()
        lDbHost.TransakceRollback()
        Assert.Equal(0, lHost.PocetBeginu)
        Assert.Equal(0, lHost.PocetRollbacku)

        ' the outermost commit fails: the caller's rollback still ends the transaction
        Dim lChyba As New FenOdbc With {.ChybaCommitu = True}
        Dim lDbChyba As CDbServer = Server(lChyba)
        lDbChyba.TransakceStart()
        Assert.ThrowsAny(Of Exception)(Sub() lDbChyba.TransakceCommit())
        lDbChyba.TransakceRollback()
        Assert.Equal(1, lChyba.PocetRollbacku)
    End Sub
End Class

''' <summary>The host's ODBC helper as the tests need it: records commands, answers queries.</summary>
Friend Class FenOdbc
    Implements Interop.FenOdbcForNet.CFenOdbcForNet
    Public MaDual As Boolean
    Public GTrans As Boolean
    Public ChybaCommitu As Boolean
    Public Vysledek As Object(,)
    Public Prikazy As New List(Of String)
    Public Dotazy As New List(Of String)
    Public PocetTransakci, PocetBeginu, PocetCommitu, PocetRollbacku As Integer

    Public Sub SpustitSqlPrikaz(sSql As String) Implements Interop.FenOdbcForNet._CFenOdbcForNet.SpustitSqlPrikaz
        Prikazy.Add(sSql)
    End Sub
    Public Function SpustitSqlDotaz(sSql As String, ByRef PoleVysledku As Array, Optional PoKolika As Object = 1000S, Optional DelkaBufferu As Short = 500) As Integer Implements Interop.FenOdbcForNet._CFenOdbcForNet.SpustitSqlDotaz
        Dotazy.Add(sSql)
        If sSql.Contains("dual") AndAlso Not MaDual Then Throw New Exception("relation ""dual"" does not exist")
        PoleVysledku = If(Vysledek, New Object(0, 0) {})
        Return If(Vysledek Is Nothing, 0, Vysledek.GetLength(1))
    End Function
    Public Sub TransBegin() Implements Interop.FenOdbcForNet._CFenOdbcForNet.TransBegin
        PocetTransakci += 1 : PocetBeginu += 1
    End Sub
    Public Sub TransCommit() Implements Interop.FenOdbcForNet._CFenOdbcForNet.TransCommit
        If ChybaCommitu Then Throw New Exception("deadlock detected")
        PocetTransakci -= 1 : PocetCommitu += 1
    End Sub
    Public Sub TransRollback() Implements Interop.FenOdbcForNet._CFenOdbcForNet.TransRollback
        PocetTransakci = 0 : PocetRollbacku += 1
    End Sub
    Public Function DatHodnotuGlobalniPromenne_g_trans() As Boolean Implements Interop.FenOdbcForNet._CFenOdbcForNet.DatHodnotuGlobalniPromenne_g_trans
        Return GTrans
    End Function
    Public Function DatPocetTransBegin_Minus_PocetTransCommit() As Integer Implements Interop.FenOdbcForNet._CFenOdbcForNet.DatPocetTransBegin_Minus_PocetTransCommit
        Return PocetTransakci
    End Function
End Class
