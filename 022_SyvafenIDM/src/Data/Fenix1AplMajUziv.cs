namespace Syvafen.IDM.Data
{
    using System;
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1AplMajUziv.
    /// </summary>
    [DbTable("apl_maj_uziv")]
    public class Fenix1AplMajUziv : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1AplMajUziv" /> class.
        /// </summary>
        public Fenix1AplMajUziv() : base(SQLConfig.enUloziste.Wpka)
        {
        }

        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1AplMajUziv" /> class.
        /// </summary>
        /// <param name="login">The login.</param>
        /// <param name="prefApl">The pref apl.</param>
        public Fenix1AplMajUziv(string login, string prefApl) : base(SQLConfig.enUloziste.Wpka)
        {
            // Values are embedded as literals with single quotes doubled, and null becomes an
            // empty string, which matches no prefix or login.
            SqlCommand = string.Format(
                "SELECT DISTINCT apl_maj_uziv.id_apl, apl_maj_uziv.id_uziv, apl_maj_uziv.ico, majitel.naz_org " +
                "FROM apl_maj_uziv, aplikace, majitel, uzivatel " +
                "WHERE aplikace.id_apl = apl_maj_uziv.id_apl AND majitel.ico = apl_maj_uziv.ico AND uzivatel.id_uziv = apl_maj_uziv.id_uziv " +
                "AND aplikace.prefix_apl='{0}' AND uzivatel.login_uziv='{1}'",
                (prefApl ?? string.Empty).Replace("'", "''"), (login ?? string.Empty).Replace("'", "''"));
            // The ico column is shown under the caption "Číslo" and the owner name under "Název
            // aplikace".
            ItemsToGrid.Add("ico", new[] {"Číslo", "100", "150"});
            ItemsToGrid.Add("naz_org", new[] {"Název aplikace", "200"});
            IsEditable = false;
        }

        /// <summary>
        ///     Gets or sets the identifier aplikace.
        /// </summary>
        /// <value>The identifier aplikace.</value>
        [DbColumn("id_apl", false, false)]
        public int IdAplikace { get; set; }

        /// <summary>
        ///     Gets or sets the identifier uzivatel.
        /// </summary>
        /// <value>The identifier uzivatel.</value>
        [DbColumn("id_uziv", false, false)]
        public int IdUzivatel { get; set; }

        /// <summary>
        ///     Gets or sets the ico.
        /// </summary>
        /// <value>The ico.</value>
        [DbColumn("ico", true, false)]
        public decimal Ico { get; set; }

        /// <summary>
        ///     Gets the nazev.
        /// </summary>
        /// <value>The nazev.</value>
        public string Nazev
        {
            // naz_org comes only from the joined query of the second constructor; with the
            // parameterless constructor it is not selected.
            get { return GetValueByColumnName("naz_org").ToString(); }
        }
    }
}
