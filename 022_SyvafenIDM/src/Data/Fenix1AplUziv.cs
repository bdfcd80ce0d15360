/*
 * Holds a user's apluziv entry (application, user type, global rights and description) on the
 * SAUFenix1 storage.
 */
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    [DbTable("apluziv")]
    public class Fenix1AplUziv : ClassDatabaseIO
    {
        /// <summary>
        /// id_apl is the only column here with the second DbColumn flag set.
        /// </summary>
        [DbColumn("id_apl", true, false)]
        public int IdAplikace { get; set; }

        [DbColumn("id_uziv", false, false)]
        public int IdUzivatel { get; set; }

        [DbColumn("typ_uziv_apl", false, false)]
        public int TypUzivatele { get; set; }

        [DbColumn("glob_prava_apl", false, false)]
        public int GlobalniPrava { get; set; }

        [DbColumn("popis_uziv_apl", false, false)]
        public string PopisUzivatele { get; set; }

        public Fenix1AplUziv() : base(SQLConfig.enUloziste.SAUFenix1)
        {
        }
    }
}
