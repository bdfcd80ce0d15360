/*
 * Each row ties a named string value to a login id and an application id, so the same item name
 * can carry different values per login and application.
 */
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    // Třída mapoující tabulku 'sau_uziv_nast', která ukládá nastavení uživatelů ÚIR klienta.
    [DbTable("sau_uziv_nast")]
    public class Fenix1SauNastaveni : ClassDatabaseIO
    {
        [DbColumn("id_nastaveni", true, false)]
        public int IdNastaveni { get; set; }

        [DbColumn("id_login", false, false)]
        public int IdLogin { get; set; }

        [DbColumn("id_apl", false, false)]
        public int IdAplikace { get; set; }

        [DbColumn("nazev_polozky", false, false)]
        public string NazevPolozky { get; set; }

        /// <summary>
        /// Hodnota is kept as a string whatever kind of value the setting holds.
        /// </summary>
        [DbColumn("hodnota_polozky", false, false)]
        public string Hodnota { get; set; }

        public Fenix1SauNastaveni() : base(SQLConfig.enUloziste.SAUFenix1)
        {
        }
    }
}
