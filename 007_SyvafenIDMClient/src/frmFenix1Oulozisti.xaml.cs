/*
 * Window that appends details of the configured file store to the text already in txbUloziste. It
 * builds a FileStore from the SharedModule.defUloziste connection string and adds the file count,
 * server, database and user name.
 */
using System.Windows;
using Syvafen.Fenix.File2Db;
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmFenix1Oulozisti.xaml
    /// </summary>

    public partial class frmFenix1Oulozisti : Window
    {
        public frmFenix1Oulozisti()
        {
            InitializeComponent();

            SQLConfig oSqlconf_ = new SQLConfig(SharedModule.defUloziste);

            FileStore fs = new FileStore(oSqlconf_.GetConnectStringFile2DB(), "SAU", "admin");

            txbUloziste.Text += "\n\nPočet souborů:  " + fs.GetNumberOfFilesInDb().ToString()
                                + "\nServer:  " + fs.StoreServer + "\nDatabáze:  " + fs.StoreDatabase + "\nUživatel:  " + fs.UserName;

        }
    }
}
