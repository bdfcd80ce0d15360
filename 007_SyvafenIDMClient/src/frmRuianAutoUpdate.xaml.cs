/*
 * Warns that the local RUIAN store must be updated and runs
 * RuianAutoUpdateDatabase.ExecuteUpdateIfNeeded on a background worker when the user starts it.
 * The constructor hides the progress controls and fills the rich text box with the warning and the
 * RUIAN database display text. The update object's progress and command-count callbacks reach the
 * UI through Dispatcher.Invoke. On error the update button is re-enabled; on success a message is
 * shown and the window closes. Closing is refused while the worker is busy.
 */
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.KZR.Business;
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Documents;
using System.Windows.Media;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmRuianAutoUpdate.xaml
    /// </summary>
    public partial class frmRuianAutoUpdate : Window
    {

        #region privatni promenne
        /// <summary>
        /// Created anew on each update start and null until then, which WindowClosing checks before
        /// reading IsBusy.
        /// </summary>
        private BackgroundWorker _bcWork;
        #endregion

        #region konstruktor
        /// <summary>
        /// Konstruktor
        /// </summary>
        public frmRuianAutoUpdate()
        {
            InitializeComponent();
            // Progress bar, its label and the cancel button stay hidden until an update is
            // started.
            prgMain.Visibility = Visibility.Hidden;
            lblMain.Visibility = Visibility.Hidden;
            btnDoCancel.Visibility = Visibility.Hidden;
            lblCommandsExecuted.Content = string.Empty;
            FillCaption();
        }
        #endregion

        #region [Gui metody]
        /// <summary>
        /// Builds a fresh FlowDocument: a centred red bold heading, then a paragraph describing the
        /// download, a red POZOR note and the display text of the database behind the ruian storage
        /// connection.
        /// </summary>
        private void FillCaption()
        {
            FlowDocument flowDoc = new FlowDocument();
            rtfMain.Document = flowDoc;
            Paragraph para;
            Inline inline;

            para = new Paragraph();
            para.TextAlignment = System.Windows.TextAlignment.Center;
            inline = new Bold(new Run("Je nutné provést update lokálního úložiště RUIAN!"));
            inline.Foreground = Brushes.Red;
            para.Inlines.Add(inline);
            flowDoc.Blocks.Add(para);

            para = new Paragraph();
            para.Inlines.Add("Po spuštění updatu se program připojí k internetu, stáhne si updatovací data, která následně aplikuje na lokální úložiště RUIAN.");
            para.Inlines.Add(new LineBreak());
            para.Inlines.Add(new LineBreak());
            inline = new Bold(new Run("POZOR"));
            inline.Foreground = Brushes.Red;
            para.Inlines.Add(new Bold(inline));
            para.Inlines.Add(" Aktualizace může běžet delší dobu, avšak bez provedení aktualizace není možné lokální úložiště RUIAN používat.");
            para.Inlines.Add(new LineBreak());
            para.Inlines.Add(new LineBreak());
            para.Inlines.Add("DB RUIAN: ");
            // Reads the ruian connection while the constructor runs, so an exception here
            // propagates out of the constructor.
            para.Inlines.Add(DataConnector.GetInstance(SQLConfig.enUloziste.ruian).Database.DisplayText);
            flowDoc.Blocks.Add(para);
        }

        private void BtnDoCancelClick(object sender, RoutedEventArgs e)
        {
            btnDoCancel.IsEnabled = false;
        }

        private void btnDoUpdateClick(object sender, RoutedEventArgs e)
        {
            try
            {
                // Disabled before the worker starts so a second click cannot launch another run;
                // the catch re-enables it if setup throws.
                btnDoUpdate.IsEnabled = false;
                prgMain.Visibility = Visibility.Visible;
                lblMain.Visibility = Visibility.Visible;
                // A new worker per click means the handlers belong to that instance only and never
                // accumulate.
                _bcWork = new BackgroundWorker();
                _bcWork.WorkerSupportsCancellation = true;
                _bcWork.WorkerReportsProgress = true;
                _bcWork.DoWork += bcWorkDoWork;
                _bcWork.RunWorkerCompleted += BckWorkerRunWorkerCompleted;
                _bcWork.RunWorkerAsync();
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba při běhu asynchronního procesu");
                btnDoUpdate.IsEnabled = true;
            }
        }
        #endregion

        /// <summary>
        /// Runs on the worker thread; the update object's notifications arrive on this thread, and
        /// any exception it throws reaches RunWorkerCompleted as e.Error.
        /// </summary>
        private void bcWorkDoWork(object sender, DoWorkEventArgs e)
        {
            RuianAutoUpdateDatabase updt = new RuianAutoUpdateDatabase();
            updt.NotifyProgress += NotifyProgress;
            updt.NotifyCommandsExecuted += NotifyCommandsExecuted;
            updt.ExecuteUpdateIfNeeded();
        }

        /// <summary>
        /// Sets value, maximum and label in one UI-thread call; Invoke blocks the update until the
        /// UI has applied them.
        /// </summary>
        private void NotifyProgress(int step, int maxSteps, string labelText)
        {
            this.Dispatcher.Invoke(() =>
            {
                prgMain.Value = step;
                prgMain.Maximum = maxSteps;
                lblMain.Content = labelText;
            });
        }

        private void NotifyCommandsExecuted(int commandsExecuted)
        {
            this.Dispatcher.Invoke(() =>
            {
                // Shows the count multiplied by 500: 4 executed commands reads as 2000 inserted
                // records.
                lblCommandsExecuted.Content = string.Format("Vloženo {0} záznamů", commandsExecuted * 500);
            });
        }

        /// <summary>
        /// Runs on the UI thread. On error the progress controls stay visible and only the update
        /// button is re-enabled so the user can retry; otherwise the progress UI is hidden before
        /// the result is reported.
        /// </summary>
        private void BckWorkerRunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                msgBoxWithDetails.ShowError(e.Error, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                btnDoUpdate.IsEnabled = true;
                return;
            }

            prgMain.Visibility = Visibility.Hidden;
            lblMain.Visibility = Visibility.Hidden;
            lblCommandsExecuted.Content = string.Empty;
            // A cancelled run leaves the window open; a successful one shows the confirmation and
            // then closes it.
            if (e.Cancelled)
            {
                MessageBox.Show("Zpracování bylo přerušeno uživatelem.", "Varování", MessageBoxButton.OK, MessageBoxImage.Warning);
            }
            else
            {
                MessageBox.Show("Databáze byla úspěšně aktualizována.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
                Close();
            }
        }

        /// <summary>
        /// Cancels the close while a run is in progress; before the first start the field is null
        /// and the window closes normally.
        /// </summary>
        private void WindowClosing(object sender, CancelEventArgs e)
        {
            if (_bcWork != null && _bcWork.IsBusy)
            {
                MessageBox.Show("V průběhu zpracování nelze formulář ukončit!", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                e.Cancel = true;
            }
        }
    }
}
