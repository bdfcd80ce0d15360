namespace Syvafen.IDM.Data
{
    using Core;
    using Core.Data;

    /// <summary>
    ///     Class Fenix1Licence.
    /// </summary>
    [DbTable("sau_license")]
    public class Fenix1Licence : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1Licence" /> class.
        /// </summary>
        public Fenix1Licence() : base(SQLConfig.enUloziste.Wpka)
        {
        }

        /// <summary>
        ///     Gets or sets the license id.
        /// </summary>
        /// <value>The license id.</value>
        [DbColumn("license_id", true, false)]
        public int LicenseId { get; set; }

        /// <summary>
        ///     Gets or sets the name of the license.
        /// </summary>
        /// <value>The name of the license.</value>
        [DbColumn("license_name", false, false)]
        public string LicenseName { get; set; }

        /// <summary>
        ///     Gets or sets the license value.
        /// </summary>
        /// <value>The license value.</value>
        [DbColumn("license_value", false, false)]
        public string LicenseValue { get; set; }
    }
}
