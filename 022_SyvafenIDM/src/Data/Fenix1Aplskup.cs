using System;

namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1Aplskup.
    /// </summary>
    [DbTable("aplskup")]
    public class Fenix1Aplskup : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Aplskup" /> class.
        /// </summary>
        public Fenix1Aplskup() : base(SQLConfig.enUloziste.Wpka)
        {
            // Ids and widths are given as strings; a single width entry has no second value.
            ItemsToGrid.Add("id_skup", new[] {"Id", "50", "150"});
            ItemsToGrid.Add("prefix_apl", new[] {"Úloha", "100", "200"});
            ItemsToGrid.Add("nazev_skup", new[] {"Název skupiny", "200"});
            ItemsToGrid.Add("popis_skup", new[] {"Popis", "200"});
            GridHeader = "Seznam skupin";
            // The default query joins the application so that the grid can show prefix_apl, which
            // aplskup does not contain itself.
            SqlCommand = string.Format(
                "SELECT sk.*, apl.prefix_apl, apl.nazev_apl  FROM aplskup sk " +
                " INNER JOIN aplikace apl ON sk.id_apl = apl.id_apl ");
        }

        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Aplskup" /> class.
        /// </summary>
        /// <param name="prefApl">The pref apl.</param>
        public Fenix1Aplskup(string prefApl) : base(SQLConfig.enUloziste.Wpka)
        {
            // This constructor and the next set no grid columns or header, so they serve lookups
            // rather than display.
            SqlCommand = string.Format(
                "SELECT sk.*, apl.prefix_apl, apl.nazev_apl  FROM aplskup sk " +
                " INNER JOIN aplikace apl ON sk.id_apl = apl.id_apl " +
                " WHERE apl.prefix_apl = '{0}' ", (prefApl ?? string.Empty).Replace("'", "''"));
        }

        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Aplskup" /> class.
        /// </summary>
        /// <param name="prefApl">The pref apl.</param>
        /// <param name="nazevSkupiny">The nazev skupiny.</param>
        public Fenix1Aplskup(string prefApl, string nazevSkupiny) : base(SQLConfig.enUloziste.Wpka)
        {
            // Both values are embedded as literals with quotes doubled; null matches only an empty
            // value.
            SqlCommand = string.Format(
                "SELECT sk.*, apl.prefix_apl, apl.nazev_apl  FROM aplskup sk " +
                " INNER JOIN aplikace apl ON sk.id_apl = apl.id_apl " +
                " WHERE apl.prefix_apl = '{0}' AND nazev_skup = '{1}'",
                (prefApl ?? string.Empty).Replace("'", "''"), (nazevSkupiny ?? string.Empty).Replace("'", "''"));
        }

        /// <summary>
        ///     Gets or sets the identifier aplikace.
        /// </summary>
        /// <value>The identifier aplikace.</value>
        [DbColumn("id_apl", false, false)]
        public int IdAplikace { get; set; }

        /// <summary>
        ///     Gets or sets the identifier skupiny.
        /// </summary>
        /// <value>The identifier skupiny.</value>
        [DbColumn("id_skup", true, false)]
        public int IdSkupiny { get; set; }

        /// <summary>
        ///     Gets or sets the kod skupiny.
        /// </summary>
        /// <value>The kod skupiny.</value>
        [DbColumn("kod_skup", false, false)]
        public int KodSkupiny { get; set; }

        /// <summary>
        ///     Gets or sets the name of the nazev skupiny.
        /// </summary>
        /// <value>The name of the nazev skupiny.</value>
        [DbColumn("nazev_skup", false, false)]
        public string NazevSkupiny { get; set; }

        /// <summary>
        ///     Gets or sets the typ.
        /// </summary>
        /// <value>The typ.</value>
        [DbColumn("typ_skup", false, false)]
        public int Typ { get; set; }

        /// <summary>
        ///     Gets or sets the glob prava skup.
        /// </summary>
        /// <value>The glob prava skup.</value>
        [DbColumn("glob_prava_skup", false, false)]
        public int GlobalPrava { get; set; }

        /// <summary>
        ///     Gets or sets the popis.
        /// </summary>
        /// <value>The popis.</value>
        [DbColumn("popis_skup", false, false)]
        public string Popis { get; set; }

        /// <summary>
        ///     Gets the name of the nazev aplikace.
        /// </summary>
        /// <value>The name of the nazev aplikace.</value>
        public string NazevAplikace
        {
            // nazev_apl exists only in the joined query; Convert.ToString turns a null into an
            // empty string instead of throwing.
            get { return Convert.ToString(GetValueByColumnName("nazev_apl")); }
        }

        /// <summary>
        ///     Smaže skupinu spolu se všemi jejími funkcemi.
        /// </summary>
        /// <returns>Boolean.</returns>
        public override bool Delete()
        {
            // The functions of the group are removed first; the group itself is deleted only if
            // that step reports success.
            var fenix1SkupFun = new Fenix1SkupFun();
            var deleted = fenix1SkupFun.Delete(IdSkupiny); //Vymažu všechny funkce v dané skupině. 

            // If the function delete fails, the group is kept and false is returned.
            return deleted && base.Delete(); //Jestli se vymazaly funkce, pak ještě vymažu skupinu samotnou
        }
    }
}
