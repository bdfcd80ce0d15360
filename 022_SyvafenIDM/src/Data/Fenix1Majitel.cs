namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1Majitel.
    /// </summary>
    [DbTable("majitel")]
    public class Fenix1Majitel : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Majitel" /> class.
        /// </summary>
        public Fenix1Majitel() : base(SQLConfig.enUloziste.Wpka)
        {
            // New owners default to "CZ" and "P" before any values are loaded or set.
            DicEU = "CZ";
            TypOsoby = "P";
            // ico is the key column, and it is decimal rather than int here and in the related
            // tables.
            ItemsToGrid.Add("ico", new[] {"IČO", "100", "150"});
            ItemsToGrid.Add("naz_org", new[] {"Název organizace", "250"});
            ItemsToGrid.Add("typ_os", new[] {"Typ osoby", "80", "130"});
            ItemsToGrid.Add("pldph", new[] {"Plátce DPH", "80", "130"});
            GridHeader = "Přehled majitelů";
        }

        /// <summary>
        ///     Gets or sets the ico.
        /// </summary>
        /// <value>The ico.</value>
        [DbColumn("ico", true, false)]
        public decimal Ico { get; set; }

        /// <summary>
        ///     Gets or sets the nazev.
        /// </summary>
        /// <value>The nazev.</value>
        [DbColumn("naz_org", false, false)]
        public string Nazev { get; set; }

        /// <summary>
        ///     Gets or sets the dic.
        /// </summary>
        /// <value>The dic.</value>
        [DbColumn("dic", false, false)]
        public int Dic { get; set; }

        /// <summary>
        ///     Gets or sets the dic eu.
        /// </summary>
        /// <value>The dic eu.</value>
        [DbColumn("dic_eu", false, false)]
        public string DicEU { get; set; }

        /// <summary>
        ///     Gets or sets the dic ico.
        /// </summary>
        /// <value>The dic ico.</value>
        [DbColumn("dic_ico", false, false)]
        public string DicIco { get; set; }

        /// <summary>
        ///     Gets or sets the type osoby.
        /// </summary>
        /// <value>The type osoby.</value>
        [DbColumn("typ_os", false, false)]
        public string TypOsoby { get; set; }

        /// <summary>
        ///     Gets or sets the pl DPH.
        /// </summary>
        /// <value>The pl DPH.</value>
        [DbColumn("pldph", false, false)]
        public string PlDph { get; set; }

        /// <summary>
        ///     Gets or sets the adresa identifier.
        /// </summary>
        /// <value>The adresa identifier.</value>
        [DbColumn("adresa", false, false)]
        public int AdresaId { get; set; }

        /// <summary>
        ///     Gets or sets the nazev1r.
        /// </summary>
        /// <value>The nazev1r.</value>
        [DbColumn("naz_org1r", false, false)]
        public string Nazev1r { get; set; }

        /// <summary>
        ///     Gets or sets the nazev2r.
        /// </summary>
        /// <value>The nazev2r.</value>
        [DbColumn("naz_org2r", false, false)]
        public string Nazev2r { get; set; }
    }
}
