/*
 * Stores a named licence value from table sau_license as strings, addressed by an int license_id,
 * on the SAUFenix1 storage.
 */
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    [DbTable("sau_license")]
    public class Fenix1LicencniZaznam : ClassDatabaseIO
    {
        /// <summary>
        /// license_id alone sets the second DbColumn flag.
        /// </summary>
        [DbColumn("license_id", true, false)]
        public int LicenseId { get; set; }

        [DbColumn("license_name", false, false)]
        public string LicenseName { get; set; }

        [DbColumn("license_value", false, false)]
        public string LicenseValue { get; set; }

        public Fenix1LicencniZaznam() : base(SQLConfig.enUloziste.SAUFenix1)
        {
        }
    }
}
