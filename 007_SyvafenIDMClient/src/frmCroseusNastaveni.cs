using Syvafen.Core.Data;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Creating this object opens the Croseus link settings (055's settings form) for the owner of
    /// the legacy user database (the first row of majitel), over the legacy database connection;
    /// the object itself has no further use.
    /// </summary>
    class frmCroseusNastaveni
    {
        public frmCroseusNastaveni()
        {
            Fenix1Majitel majitel = new Fenix1Majitel();
            majitel.Select();
            majitel.FocusRow(0);

            Syvafen.Fenix.Croseus.Connector connector = new Syvafen.Fenix.Croseus.Connector();
            connector.PripojitOledb(DataConnector.GetInstance(SQLConfig.enUloziste.Fenix1).Database.Connection, "IDM", Instance.ActiveSession.PrihlasenyZamestnanec.Login);
            connector.SetParams((double)majitel.Ico);
            bool zruseno = false;
            connector.ZobrazNastaveni(ref zruseno);
        }
    }
}
