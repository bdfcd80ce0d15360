namespace Syvafen.IDM.Data
{
    using Core.Data;

    /// <summary>
    ///     Address of an owner in the legacy user database (table kdf_adresa), keyed by adresa.
    /// </summary>
    [DbTable("kdf_adresa")]
    public class Fenix1Adresa : ClassDatabaseIO
    {
        public Fenix1Adresa() : base(SQLConfig.enUloziste.Fenix1)
        {
        }

        public Fenix1Adresa(int adresaId) : base(adresaId, SQLConfig.enUloziste.Fenix1)
        {
        }

        [DbColumn("adresa", true, false)]
        public int AdresaId { get; set; }

        [DbColumn("psc", false, false)]
        public int PSC { get; set; }

        [DbColumn("obec", false, false)]
        public string Obec { get; set; } = "";

        [DbColumn("nazco", false, false)]
        public string CastObce { get; set; } = "";

        [DbColumn("ulice", false, false)]
        public string Ulice { get; set; } = "";

        [DbColumn("cisdom", false, false)]
        public int CisloDomu { get; set; }

        [DbColumn("znakdc", false, false)]
        public string TypCislaDomu { get; set; } = "";

        [DbColumn("ciso", false, false)]
        public int CisloOrientacni { get; set; }

        [DbColumn("porc", false, false)]
        public string TyporientacnihoCisla { get; set; } = "";

        [DbColumn("nazmescast", false, false)]
        public string MestskaCast { get; set; } = "";

        [DbColumn("dodaci_posta", false, false)]
        public string DodaciPosta { get; set; } = "";
    }
}
