using System;
using Syvafen.Core;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// od_kdy is the key, so each lock period is identified by its start time.
    /// </summary>
    [DbTable("sau_zamek")]
    public class Fenix1SauZamek : ClassDatabaseIO
    {
        /// <summary>
        ///     Initializes a new instance of the <see cref="Fenix1SauZamek" /> class.
        /// </summary>
        public Fenix1SauZamek() : base(SQLConfig.enUloziste.Wpka)
        {
        }

        /// <summary>
        /// Gets or sets the od.
        /// </summary>
        /// <value>
        /// The od.
        /// </value>
        [DbColumn("od_kdy", true, false)]
        public DateTime Od { get; set; }

        /// <summary>
        /// Gets or sets the duvod.
        /// </summary>
        /// <value>
        /// The duvod.
        /// </value>
        [DbColumn("duvod", false, false)]
        public string Duvod { get; set; }

        /// <summary>
        /// Gets or sets the do.
        /// </summary>
        /// <value>
        /// The do.
        /// </value>
        [DbColumn("do_kdy", false, false)]
        public DateTime Do { get; set; }
    }
}
