using Syvafen.Fenix.Users.Data;

/// <summary>
/// PermissionsData over rows made here instead of the database (through its own test hook), with
/// keys handed out from 700.
/// </summary>
public class TestPermissionsData : PermissionsData
{
    public readonly PermissionsDataSet Rows = new PermissionsDataSet();

    private class Keys : TableKeyGenerator
    {
        public override int SelectNewKey(string tableName, string columnName) => 700;
    }

    public TestPermissionsData()
    {
        PermissionsDataSet d = Rows;
        d.EnforceConstraints = false;
        var ucr = d.aplikace.AddaplikaceRow(1, "UCR ", "Účetnictví ");
        var mzd = d.aplikace.AddaplikaceRow(2, "MZD", "Mzdy");
        var novak = d.uzivatel.AdduzivatelRow(10, "novak", 1, "Jan Novák");
        d.uzivatel.AdduzivatelRow(11, "svoboda", 0, "Eva Svobodová");
        var obecA = d.majitel.AddmajitelRow(12345678m, "Obec A");
        var obecB = d.majitel.AddmajitelRow(87654321m, "Obec B");
        var ucetni = d.aplskup.AddaplskupRow(ucr, 100, "Účetní", "Zápis dokladů");
        var ctenar = d.aplskup.AddaplskupRow(ucr, 101, "Čtenář", "Jen čtení");
        d.aplskup.AddaplskupRow(mzd, 200, "Mzdová", "Mzdy");
        d.uzivsk.AdduzivskRow(novak, ucetni);
        d.uzivsk.AdduzivskRow(novak, ctenar);
        var doklady = d.aplfun.AddaplfunRow(1, 1000, 5, "Doklady", "Pořízení dokladů");
        var sestavy = d.aplfun.AddaplfunRow(1, 1001, 6, "Sestavy", "Tisk sestav");
        d.skupfun.AddskupfunRow(ucetni, doklady);
        d.skupfun.AddskupfunRow(ucetni, sestavy);
        d.skupfun.AddskupfunRow(ctenar, sestavy);
        var stredisko = d.aplsel.AddaplselRow(ucr, 300, "Středisko", "stred", 1, 4, "Omezení středisek");
        d.uzivsel.AdduzivselRow(500, novak, stredisko, "0001", "0099", obecA);
        d.apl_maj_uziv.Addapl_maj_uzivRow(ucr, novak, obecA);
        d.apl_maj_uziv.Addapl_maj_uzivRow(ucr, novak, obecB);
        d.AcceptChanges();
        ReplaceInstanceDataForTesting(d);
        KeyGenerator = new Keys();
    }
}
