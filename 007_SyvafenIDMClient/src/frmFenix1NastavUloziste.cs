using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Core.Data;
using Syvafen.Fenix.File2Db;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Creating this object opens the file-store settings for the SAU store as admin; the object
    /// itself has no further use.
    /// </summary>
    class frmFenix1NastavUloziste
    {
        public frmFenix1NastavUloziste()
        {
            SQLConfig oSqlconf_ = new SQLConfig(SharedModule.defUloziste);

            FileStore fs = new FileStore(oSqlconf_.GetConnectStringFile2DB(), "SAU", "admin");

            fs.ShowSettings();
        }
    }
}
