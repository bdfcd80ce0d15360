using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Třída pro datovou tabulku 'majitel_zal_jmeni'. Obsahuje základní metody pro natažení položek z této tabulky a jejich zápis, aktualizaci, mazání apod.
    /// V této třídě definujeme editovatelné a needitovatelné hodnoty z dané tabulky.
    /// </summary>
    [DbTable("majitel_zal_jmeni")]
    public class Fenix1MajitelZalJmeni : ClassDatabaseIO
    {
        /// <summary>
        /// maj_jmeni_id is the only column with the first DbColumn flag set.
        /// </summary>
        [DbColumn("maj_jmeni_id", true, false)]
        public int MajJmeniId { get; set; }

        [DbColumn("ico", false, false)]
        public decimal Ico { get; set; }

        [DbColumn("rok", false, false)]
        public int Rok { get; set; }

        [DbColumn("cr", false, false)]
        public int CR { get; set; }

        [DbColumn("poznamka", false, false)]
        public string Poznamka { get; set; }


        public Fenix1MajitelZalJmeni() : base(SQLConfig.enUloziste.SAUFenix1)
        {
            // The grid shows the row, year and text columns; maj_jmeni_id and ico are mapped but
            // not shown.
            this.ItemsToGrid.Add("cr", new string[] { "Řádek", "50", "100" });
            this.ItemsToGrid.Add("rok", new string[] { "Rok", "50", "100" });
            this.ItemsToGrid.Add("poznamka", new string[] { "Text", "250" });
            this.GridHeader = "Záznamy majitele";
        }
    }
}
