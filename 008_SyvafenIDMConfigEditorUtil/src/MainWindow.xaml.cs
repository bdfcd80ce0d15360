using System.Windows;
using Syvafen.Core.Data;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Main window of the configuration editor: the SQL settings of the Fenix and Fenix/Pantheon stores, the ROR
    /// settings with its organisations and the scheduled task, filled from the application's configuration.
    /// </summary>
    public partial class MainWindow : Window
    {
        public ApplicationConfig _appConfig;
        private readonly Config _config = new Config();

        public MainWindow()
        {
            InitializeComponent();
            _appConfig = new ApplicationConfig();
            UcSqlFenix.Fill(SQLConfig.enUloziste.Fenix, _config);
            UcSqlFenixPantheon.Fill(SQLConfig.enUloziste.FenixPantheon, _config);
            ucRorKonfig.Fill(_appConfig);
        }

        /// <summary>
        /// After one store's connection test, the other store with the same server, login, password and database
        /// shows the same result.
        /// </summary>
        public void CheckOtherConnectionsBySelected(ucSqlSettings selected)
        {
            foreach (var uc in new[] { UcSqlFenix, UcSqlFenixPantheon })
                if (uc != selected)
                    uc.IsSameAs(selected, true);
        }

        private void BtnCopy_Click(object sender, RoutedEventArgs e)
        {
            UcSqlFenixPantheon.Fill(UcSqlFenix);
        }

        private void BtnUlozit_Click(object sender, RoutedEventArgs e)
        {
            UcSqlFenix.SaveConfiguration();
            UcSqlFenixPantheon.SaveConfiguration();
            ucRorKonfig.SaveConfiguration(_appConfig.DbUdajuRor == "PNT");
        }

        private void BtnUkoncit_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
