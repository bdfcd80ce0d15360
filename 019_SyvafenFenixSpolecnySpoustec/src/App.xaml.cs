using System.Windows;

namespace Syvafen.Fenix.SpolecnySpoustec
{
    /// <summary>
    /// The launcher: signs in to the Fenix database and sets up the session (DbConnect), then shows the main
    /// window; a failed or refused sign-in or version check ends it.
    /// </summary>
    public partial class App : Application
    {
        protected override void OnStartup(StartupEventArgs e)
        {
            base.OnStartup(e);
            if (!DbConnect.ConnectToDb())
            {
                Shutdown();
                return;
            }
            MainWindow = new MainWindow();
            MainWindow.Show();
        }
    }
}
