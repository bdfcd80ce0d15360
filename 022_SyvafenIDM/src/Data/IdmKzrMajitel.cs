/*
 * Maps rows of the majitel table onto properties through DbTable and DbColumn attributes for
 * ClassDatabaseIO. The constructor sets defaults and defines the grid listing.
 */
using System.Data.OleDb;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data {
    [DbTable("majitel")]
    public class IdmKzrMajitel: ClassDatabaseIO {
        [DbColumn("ico", true, false)]
        public decimal Ico { get; set; }

        [DbColumn("naz_org")]
        public string Nazev { get; set; }

        [DbColumn("dic")]
        public int Dic { get; set; }

        [DbColumn("dic_eu")]
        public string DicEU { get; set; }

        [DbColumn("dic_ico")]
        public string DicIco { get; set; }

        [DbColumn("typ_os")]
        public string TypOsoby { get; set; }

        [DbColumn("pldph")]
        public string PlDph { get; set; }

        [DbColumn("adresa")]
        public int AdresaId { get; set; }

        [DbColumn("naz_org1r")]
        public string Nazev1r { get; set; }

        [DbColumn("naz_org2r")]
        public string Nazev2r { get; set; }

        /// <summary>
        /// New owners default to DicEU "CZ" and TypOsoby "P". Each ItemsToGrid entry is keyed by a
        /// DbColumn name and holds the header text followed by numeric strings.
        /// </summary>
        public IdmKzrMajitel() : base() {
            this.DicEU = "CZ";
            this.TypOsoby = "P";
            /* Nastavení sloupců pro zobrazení seznamu na formuláři */
            this.ItemsToGrid.Add("ico", new string[] { "IČO", "100", "150" });
            this.ItemsToGrid.Add("naz_org", new string[] { "Název organizace", "250" });
            this.ItemsToGrid.Add("typ_os", new string[] { "Typ osoby", "80", "130" });
            this.ItemsToGrid.Add("pldph", new string[] { "Plátce DPH", "80", "130" });

            this.GridHeader = "Přehled majitelů pro IDM/KZR";
        }
    }
}
