namespace Syvafen.IDM.Data
{
    using System;
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1Aplikace.
    /// </summary>
    [DbTable("aplikace")]
    public class Fenix1Aplikace : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Aplikace" /> class.
        /// </summary>
        public Fenix1Aplikace() : base(SQLConfig.enUloziste.Wpka)
        {
            // Each grid entry holds a caption, a width and an optional second width; the first
            // mapped column is the key.
            ItemsToGrid.Add("id_apl", new[] {"Číslo", "100", "150"});
            ItemsToGrid.Add("prefix_apl", new[] {"Zkratka", "100", "150"});
            ItemsToGrid.Add("nazev_apl", new[] {"Název aplikace", "200"});
            ItemsToGrid.Add("verze_apl", new[] {"Verze aplikace", "100", "150"});
            // Rows from this legacy table are shown for reading only.
            IsEditable = false;
            GridHeader = "Přehled aplikací";
        }

        /// <summary>
        ///     Gets or sets the identifier aplikace.
        /// </summary>
        /// <value>The identifier aplikace.</value>
        [DbColumn("id_apl", true, false)]
        public int IdAplikace { get; set; }

        /// <summary>
        ///     Gets or sets the prefix.
        /// </summary>
        /// <value>The prefix.</value>
        [DbColumn("prefix_apl", false, false)]
        public string Prefix { get; set; }

        /// <summary>
        ///     Gets or sets the nazev.
        /// </summary>
        /// <value>The nazev.</value>
        [DbColumn("nazev_apl", false, false)]
        public string Nazev { get; set; }

        /// <summary>
        ///     Gets or sets the verze.
        /// </summary>
        /// <value>The verze.</value>
        [DbColumn("verze_apl", false, false)]
        public int Verze { get; set; }

        /// <summary>
        ///     Gets or sets the verze datasoubor pocatek.
        /// </summary>
        /// <value>The verze datasoubor pocatek.</value>
        [DbColumn("ver_dat_poc", false, false)]
        public int VerzeDatPocatek { get; set; }

        /// <summary>
        ///     Gets or sets the verze datasoubor konec.
        /// </summary>
        /// <value>The verze datasoubor konec.</value>
        [DbColumn("ver_dat_kon", false, false)]
        public int VerzeDatKonec { get; set; }

        /// <summary>
        ///     Gets or sets the typ.
        /// </summary>
        /// <value>The typ.</value>
        [DbColumn("typ_apl", false, false)]
        public string Typ { get; set; }

        /// <summary>
        ///     Gets or sets the datum instalace.
        /// </summary>
        /// <value>The datum instalace.</value>
        [DbColumn("datum_inst", false, false)]
        public DateTime DatumInstalace { get; set; }

        /// <summary>
        ///     Gets or sets the information.
        /// </summary>
        /// <value>The information.</value>
        [DbColumn("info_apl", false, false)]
        public string Info { get; set; }

        /// <summary>
        ///     Gets or sets the spousteci prikaz.
        /// </summary>
        /// <value>The spousteci prikaz.</value>
        [DbColumn("spousteci_prik", false, false)]
        public string SpousteciPrikaz { get; set; }

        /// <summary>
        /// Gets or sets the serial no.
        /// </summary>
        /// <value>
        /// The serial no.
        /// </value>
        [DbColumn("serial_num", false, false)]
        public string SerialNo { get; set; }
    }
}
