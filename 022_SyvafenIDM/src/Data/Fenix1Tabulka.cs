namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1Tabulka.
    /// </summary>
    [DbTable("tabulka")]
    public class Fenix1Tabulka : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Tabulka" /> class.
        /// </summary>
        public Fenix1Tabulka() : base(SQLConfig.enUloziste.Wpka)
        {
            // Only the name, description and version columns are shown, and id_tab stays hidden.
            ItemsToGrid.Add("jmeno_tab", new[] {"Název", "200", "300"});
            ItemsToGrid.Add("popis_tab", new[] {"Popis", "200"});
            ItemsToGrid.Add("verze_tab", new[] {"Verze", "100", "100"});
            GridHeader = "Seznam Tabulek";
        }

        /// <summary>
        ///     Gets or sets the identifier.
        /// </summary>
        /// <value>The identifier.</value>
        [DbColumn("id_tab", true, false)]
        public int Id { get; set; }

        /// <summary>
        ///     Gets or sets the nazev.
        /// </summary>
        /// <value>The nazev.</value>
        [DbColumn("jmeno_tab", false, false)]
        public string Nazev { get; set; }

        /// <summary>
        ///     Gets or sets the verze.
        /// </summary>
        /// <value>The verze.</value>
        [DbColumn("verze_tab", false, false)]
        public int Verze { get; set; }

        /// <summary>
        ///     Gets or sets the unl.
        /// </summary>
        /// <value>The unl.</value>
        [DbColumn("unl_tab", false, false)]
        public string Unl { get; set; }

        /// <summary>
        ///     Gets or sets the popis.
        /// </summary>
        /// <value>The popis.</value>
        [DbColumn("popis_tab", false, false)]
        public string Popis { get; set; }
    }
}
