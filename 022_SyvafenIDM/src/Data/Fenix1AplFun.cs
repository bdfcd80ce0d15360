/*
 * Declares the aplfun columns as typed properties of a ClassDatabaseIO record bound to the
 * SAUFenix1 storage.
 */
using Syvafen.Core.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    [DbTable("aplfun")]
    public class Fenix1AplFun : ClassDatabaseIO
    {
        [DbColumn("id_apl", false, false)]
        public int IdAplikace { get; set; }

        [DbColumn("id_fun", false, false)]
        public int IdFunkce { get; set; }

        [DbColumn("kod_fun", false, false)]
        public int KodFunkce { get; set; }

        [DbColumn("str_popis_fun", false, false)]
        public string PopisFunkce { get; set; }

        [DbColumn("cel_popis_fun", false, false)]
        public string PopisFunkceCely { get; set; }

        /// <summary>
        /// Unlike some sibling records, it adds no grid columns and only selects the storage.
        /// </summary>
        public Fenix1AplFun() : base(SQLConfig.enUloziste.SAUFenix1)
        {
        }
    }
}
