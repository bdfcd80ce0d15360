namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1UcSor.
    /// </summary>
    [DbTable("uc_sor")]
    public class Fenix1UcSor : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1UcSor" /> class.
        /// </summary>
        public Fenix1UcSor() 
            : base(SQLConfig.enUloziste.Wpka)
        {
            // The grouping removes duplicates caused by joining owners; the result is sorted by
            // text through its column position.
            SqlCommand = "SELECT s.skup_org1 AS skup_org1, s.txt_org1 AS txt_org1 " +
                         "FROM uc_sor s, uc_skupina sk, uc_majitel um " +
                         "WHERE s.skup_org1 = sk.skup_org1 AND sk.ico = um.ico " +
                         "GROUP BY s.skup_org1, s.txt_org1 " +
                         "ORDER BY 2";
        }
        

        /// <summary>
        /// Initializes a new instance of the <see cref="Fenix1UcSor"/> class.
        /// </summary>
        /// <param name="idApl">The identifier application.</param>
        /// <param name="idUziv">The identifier uziv.</param>
        public Fenix1UcSor(int idApl, int idUziv) : base(SQLConfig.enUloziste.Wpka)
        {
            // The ids are ints inserted with Format, so no quoting is needed. The mark 'X' is set
            // only when the group has a matching row for every ico in the subquery.
            SqlCommand = string.Format
                (
                    "SELECT DISTINCT s.skup_org1 AS skup_org1, s.txt_org1 AS txt_org1, " +
                    "CASE WHEN skupIcoSet.skup_org1 != 0 THEN 'X' ELSE '' END as priznak " +
                    "FROM uc_sor s " +
                    "INNER JOIN uc_skupina sk ON s.skup_org1 = sk.skup_org1 " +
                    "LEFT JOIN (SELECT s.skup_org1 FROM uc_sor s " +
                        "INNER JOIN uc_skupina sk ON (s.skup_org1 = sk.skup_org1) " +
                        "INNER JOIN uc_majitel um ON (sk.ico = um.ico) " +
                        "LEFT JOIN apl_maj_uziv amu ON (amu.ico =  sk.ico " +
                        "AND amu.id_apl = {0} AND amu.id_uziv = {1}) " +
                        "GROUP BY s.skup_org1 HAVING COUNT(sk.ico) = COUNT(amu.ico) ) skupIcoSet ON skupIcoSet.skup_org1 = s.skup_org1 " +
                    " ORDER BY 2",
                    idApl, idUziv
                );
            // Only this constructor defines grid columns, including the computed priznak column.
            PrepareListItems();
        }

        /// <summary>
        ///     Gets or sets the skupina organizací.
        /// </summary>
        /// <value>The skupina organizací.</value>
        [DbColumn("skup_org1", false, false)]
        public int SkupOrg1 { get; set; }

        /// <summary>
        ///     Gets or sets the text skupiny organizací.
        /// </summary>
        /// <value>The text skupiny organizací.</value>
        [DbColumn("txt_org1", false, false)]
        public string TextOrg1 { get; set; }

        /// <summary>
        /// Prepares the list items.
        /// </summary>
        private void PrepareListItems()
        {
            ItemsToGrid.Add("skup_org1", new[] { "Kód", "100", "100" });
            ItemsToGrid.Add("txt_org1", new[] { "Název", "250" });
            ItemsToGrid.Add("priznak", new[] { "Výběr", "70", "70" });
            GridHeader = "Skupiny organizací";
        }
    }
}
