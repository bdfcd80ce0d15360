using System.Windows;
using System.Windows.Input;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    /// <summary>
    /// Ends the launcher: refuses while a database backup or restore runs, otherwise runs the command queued to
    /// run before the end (e.g. opening the updates page) once and lets the main window close.
    /// </summary>
    public class ClosingDevice
    {
        /// <summary>True while the queued command runs; a main window closing then is held back.</summary>
        public bool AppIsInClosingProcess { get; private set; }

        /// <summary>The last attempt was refused; the main window stays open.</summary>
        public bool CancelMainWindowClosing { get; private set; }

        public ICommand CmdToRunBrforeClosingApp { get; set; }

        public void CloseAppIfPossible()
        {
            if (AppIsInClosingProcess)
                return;
            CancelMainWindowClosing = Globals.Instance.BackupDbIsRunning || Globals.Instance.RestoreDbIsRunning;
            if (CancelMainWindowClosing)
            {
                MessageBox.Show("Probíhá záloha nebo obnova databáze, aplikaci nyní nelze ukončit.", Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }
            AppIsInClosingProcess = true;
            try
            {
                var command = CmdToRunBrforeClosingApp;
                CmdToRunBrforeClosingApp = null;
                if (command != null && command.CanExecute(null))
                    command.Execute(null);
            }
            finally
            {
                AppIsInClosingProcess = false;
            }
            var application = Application.Current;
            application?.Dispatcher.BeginInvoke(new System.Action(application.Shutdown));
        }
    }
}
