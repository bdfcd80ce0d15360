/*
 * Pairs an application id with a decimal ico in table apl_maj, read through ClassDatabaseIO on the
 * SAUFenix1 storage.
 */
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    [DbTable("apl_maj")]
    public class Fenix1AplMaj : ClassDatabaseIO
    {
        [DbColumn("id_apl", true, false)]

        public int IdAplikace { get; set; }

        [DbColumn("ico", false, false)]
        public decimal Ico { get; set; }


        public Fenix1AplMaj() : base(SQLConfig.enUloziste.SAUFenix1)
        {
        }
    }
}
