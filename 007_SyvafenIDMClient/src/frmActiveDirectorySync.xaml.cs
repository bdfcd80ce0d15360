/*
 * Loads directory groups matching the text in txtSkupina into cmbSkupiny, then loads the users of
 * the chosen group into dgActiveDirectoryUzivatele, each lookup on its own BackgroundWorker. Both
 * click handlers disable btnRefreshGroups and btnZobrazit before starting a worker, and each
 * completion handler enables them again and restores the arrow cursor. btnSelect selects the rows
 * whose ExistujeVLU is false, and btnImport hands the grid selection to
 * frmActiveDirectorySyncDialog. Escape requests cancellation on whichever worker is busy.
 */
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmActiveDirectorySync.xaml
    /// </summary>
    public partial class frmActiveDirectorySync
    {
        /// <summary>
        /// One worker per lookup; the constructor wires DoWork and RunWorkerCompleted for each.
        /// </summary>
        private BackgroundWorker _bckWorkerGroups = new BackgroundWorker();
        private BackgroundWorker _bckWorkerUsers = new BackgroundWorker();
        public frmActiveDirectorySync()
        {
            this.InitializeComponent();

            // Without WorkerSupportsCancellation set to true, the CancelAsync calls in
            // Window_KeyDown would throw InvalidOperationException.
            _bckWorkerGroups.WorkerSupportsCancellation = true;
            _bckWorkerGroups.DoWork += new DoWorkEventHandler(_bckWorkerGroups_DoWork);
            _bckWorkerGroups.RunWorkerCompleted += new RunWorkerCompletedEventHandler(_bckWorkerGroups_RunWorkerCompleted);

            _bckWorkerUsers.WorkerSupportsCancellation = true;
            _bckWorkerUsers.DoWork += new DoWorkEventHandler(_bckWorkerUsers_DoWork);
            _bckWorkerUsers.RunWorkerCompleted += new RunWorkerCompletedEventHandler(_bckWorkerUsers_RunWorkerCompleted);
        }

        /// <summary>
        /// DoWork catches its own exceptions, so this runs after success and failure alike and
        /// always enables both buttons again.
        /// </summary>
        void _bckWorkerUsers_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            Dispatcher.Invoke(new Action(() =>
            {
                btnRefreshGroups.IsEnabled = true;
                btnZobrazit.IsEnabled = true;
                Cursor = Cursors.Arrow;
            }));
        }

        void _bckWorkerUsers_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                // The directory query runs on the worker thread; only control access goes
                // through the dispatcher, so the window stays responsive.
                string skupina = null;
                // Invoke is synchronous, so skupina is assigned before the query below reads it;
                // btnZobrazit_Click only starts this worker when a group is selected.
                Dispatcher.Invoke(new Action(() =>
                                      {
                                          Cursor = Cursors.Wait;
                                          skupina = cmbSkupiny.SelectedItem.ToString();
                                      }));
                var uzivatele = ActiveDirectoryServices.NactiUzivateleZeSkupiny(skupina);
                Dispatcher.Invoke(new Action(() =>
                                      {
                                          dgActiveDirectoryUzivatele.ItemsSource = uzivatele;
                                      }));
            }
            catch (Exception ex)
            {
                // On failure the error is shown on the UI thread and the grid keeps its previous
                // items; the completion handler still resets the cursor.
                Dispatcher.Invoke(new Action(() => msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba,
                                                                               "Chyba")));
            }
        }

        void _bckWorkerGroups_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            Dispatcher.Invoke(new Action(() =>
            {
                btnRefreshGroups.IsEnabled = true;
                btnZobrazit.IsEnabled = true;
                Cursor = Cursors.Arrow;
            }));
        }

        void _bckWorkerGroups_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                // As with users, the group lookup itself runs on the worker thread; controls are
                // accessed through the dispatcher.
                string filtr = null;
                // The filter text is read on the UI thread and is passed to the lookup exactly as
                // typed.
                Dispatcher.Invoke(new Action(() =>
                {
                    Cursor = Cursors.Wait;
                    filtr = txtSkupina.Text;
                }));
                var skupiny = ActiveDirectoryServices.NactiSeznamSkupin(null, filtr);
                Dispatcher.Invoke(new Action(() =>
                {
                    cmbSkupiny.ItemsSource = skupiny;
                    // Selecting the first group lets btnZobrazit be used at once; with no groups
                    // found nothing is selected, and btnZobrazit_Click then shows its message.
                    if (cmbSkupiny.Items.Count > 0)
                        cmbSkupiny.SelectedIndex = 0;
                }));
            }
            catch (Exception ex)
            {
                Dispatcher.Invoke(new Action(() => msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba,
                                                    "Chyba")));
            }
        }

        /// <summary>
        /// Both buttons are disabled first because RunWorkerAsync throws when the worker is already
        /// busy; _bckWorkerGroups_RunWorkerCompleted enables them again.
        /// </summary>
        private void btnRefreshGroups_Click(object sender, RoutedEventArgs e)
        {
            btnRefreshGroups.IsEnabled = false;
            btnZobrazit.IsEnabled = false;
            _bckWorkerGroups.RunWorkerAsync();
        }

        private void btnZobrazit_Click(object sender, RoutedEventArgs e)
        {
            if (cmbSkupiny.SelectedItem != null)
            {
                btnRefreshGroups.IsEnabled = false;
                btnZobrazit.IsEnabled = false;
                _bckWorkerUsers.RunWorkerAsync();
            }
            else
                MessageBox.Show("Je nutné zvolit skupinu, ze které se chcete načíst uživatele.", "Chyba!", MessageBoxButton.OK, MessageBoxImage.Hand);
        }

        /// <summary>
        /// Replaces the selection with every row whose ExistujeVLU is false; for rows A (true), B
        /// (false) and C (false), only B and C end up selected. The cast requires every row to be
        /// an ActiveDirectoryUser.
        /// </summary>
        private void btnSelect_Click(object sender, RoutedEventArgs e)
        {
            if (dgActiveDirectoryUzivatele.Items.Count == 0)
                return;

            dgActiveDirectoryUzivatele.SelectedItems.Clear();
            for(int i = 0; i < dgActiveDirectoryUzivatele.Items.Count ;i++)
            {
                if (!((ActiveDirectoryUser) dgActiveDirectoryUzivatele.Items[i]).ExistujeVLU)
                    dgActiveDirectoryUzivatele.SelectedItems.Add(dgActiveDirectoryUzivatele.Items[i]);
            }
        }

        private void btnImport_Click(object sender, RoutedEventArgs e)
        {
            // With an empty selection nothing happens; otherwise the dialog is modal and copies
            // the selected items in its constructor.
            if (dgActiveDirectoryUzivatele.SelectedItems.Count > 0)
            {
                frmActiveDirectorySyncDialog ads =
                    new frmActiveDirectorySyncDialog(dgActiveDirectoryUzivatele.SelectedItems);
                ads.ShowDialog();
            }
        }

        private void Window_KeyDown(object sender, KeyEventArgs e)
        {
            // The IsBusy checks limit the cancellation request to workers that are actually
            // running.
            if (e.Key == Key.Escape)
            {
                if (_bckWorkerUsers.IsBusy)
                    _bckWorkerUsers.CancelAsync();
                if (_bckWorkerGroups.IsBusy)
                    _bckWorkerGroups.CancelAsync();
            }
        }
    }
}
