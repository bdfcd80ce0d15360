namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1AplSel.
    /// </summary>
    [DbTable("aplsel")]
    public class Fenix1AplSel : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1AplSel" /> class.
        /// </summary>
        public Fenix1AplSel() : base(SQLConfig.enUloziste.Wpka)
        {
        }

        /// <summary>
        ///     Gets or sets the identifier aplikace.
        /// </summary>
        /// <value>The identifier aplikace.</value>
        [DbColumn("id_apl", false, false)]
        public int IdAplikace { get; set; }

        /// <summary>
        ///     Gets or sets the identifier sel.
        /// </summary>
        /// <value>The identifier sel.</value>
        [DbColumn("id_sel", true, false)]
        public int IdSel { get; set; }

        /// <summary>
        ///     Gets or sets the name of the jmeno sel.
        /// </summary>
        /// <value>The name of the jmeno sel.</value>
        [DbColumn("jmeno_sel", false, false)]
        public string JmenoSel { get; set; }

        /// <summary>
        ///     Gets or sets the name of the tabulka sel.
        /// </summary>
        /// <value>The name of the tabulka sel.</value>
        [DbColumn("tabulka_sel", false, false)]
        public string TabulkaSel { get; set; }

        /// <summary>
        ///     Gets or sets the typ sel.
        /// </summary>
        /// <value>The typ sel.</value>
        [DbColumn("typ_sel", false, false)]
        public int TypSel { get; set; }

        /// <summary>
        ///     Gets or sets the length sel.
        /// </summary>
        /// <value>The length sel.</value>
        [DbColumn("delka_sel", false, false)]
        public int DelkaSel { get; set; }

        /// <summary>
        ///     Gets or sets the indikace sel.
        /// </summary>
        /// <value>The indikace sel.</value>
        [DbColumn("indikace_sel", false, false)]
        public string IndikaceSel { get; set; }

        /// <summary>
        ///     Gets or sets the dol mez.
        /// </summary>
        /// <value>The dol mez.</value>
        [DbColumn("dmez_apl", false, false)]
        public string DolMez { get; set; }

        /// <summary>
        ///     Gets or sets the horni mez.
        /// </summary>
        /// <value>The horni mez.</value>
        [DbColumn("hmez_apl", false, false)]
        public string HorniMez { get; set; }

        /// <summary>
        ///     Gets or sets the popis.
        /// </summary>
        /// <value>The popis.</value>
        [DbColumn("popis_sel", false, false)]
        public string Popis { get; set; }
    }
}
