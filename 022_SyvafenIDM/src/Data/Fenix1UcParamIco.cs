namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1UcParamIco.
    /// </summary>
    [DbTable("uc_param_ico")]
    public class Fenix1UcParamIco : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1UcParamIco" /> class.
        /// </summary>
        public Fenix1UcParamIco() : base(SQLConfig.enUloziste.Wpka)
        {
        }

        /// <summary>
        ///     Gets or sets the identifier par.
        /// </summary>
        /// <value>The identifier par.</value>
        [DbColumn("id_par", true, false)]
        public int IdPar { get; set; }

        /// <summary>
        ///     Gets or sets the ico.
        /// </summary>
        /// <value>The ico.</value>
        [DbColumn("ico", false, false)]
        public decimal Ico { get; set; }

        /// <summary>
        ///     Gets or sets the rok od.
        /// </summary>
        /// <value>The rok od.</value>
        [DbColumn("rok_od", false, false)]
        public int RokOd { get; set; }

        /// <summary>
        ///     Gets or sets the rok do.
        /// </summary>
        /// <value>The rok do.</value>
        [DbColumn("rok_do", false, false)]
        public int RokDo { get; set; }

        /// <summary>
        ///     Gets or sets the name of the nazev par.
        /// </summary>
        /// <value>The name of the nazev par.</value>
        [DbColumn("nazev_par", false, false)]
        public string Nazev { get; set; }

        /// <summary>
        ///     Gets or sets the hodnota par.
        /// </summary>
        /// <value>The hodnota par.</value>
        [DbColumn("hodnota_par", false, false)]
        public string Hodnota { get; set; }
    }
}
