/*
 * Lets the user pick Active Directory users and hands the choice to the caller through the
 * UdalostDataVybrana event, then closes. Groups can be listed by a name filter, and members of the
 * chosen group can be loaded. These two loads each run on their own BackgroundWorker. Both workers
 * perform the directory call and the control updates inside Dispatcher.Invoke on the UI thread.
 * Both buttons are disabled before a worker starts, and its completed handler re-enables them and
 * resets the cursor. A separate first-name and surname search runs directly in the click handler
 * and keeps its result in seznamUzivateluAD, which the import step consults. An optional
 * single-selection mode changes the grid and the buttons for picking exactly one user.
 */
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Logika interakce pro frmFenix2ActiveDirectory.xaml
    /// </summary>
    public partial class frmFenix2ActiveDirectory : Window
    {
        /// <summary>
        /// Raised by btnImportAD_Click with a list holding one selected user, just before the
        /// window closes.
        /// </summary>
        public event UdalostVyberuDat UdalostDataVybrana;

        /// <summary>
        /// Only the name search replaces this list; group loading binds the grid directly and
        /// leaves it unchanged.
        /// </summary>
        List<ActiveDirectoryUser> seznamUzivateluAD = new List<ActiveDirectoryUser>();
        private BackgroundWorker _bckFenix2WorkerGroups = new BackgroundWorker();
        private BackgroundWorker _bckFenix2WorkerUsers = new BackgroundWorker();

        /// <summary>
        /// pouzeJedenVybrat switches the grid to single selection, relabels the import button and
        /// hides the button that selects every user not yet present.
        /// </summary>
        public frmFenix2ActiveDirectory(bool pouzeJedenVybrat = false)
        {
            InitializeComponent();

            _bckFenix2WorkerGroups.WorkerSupportsCancellation = true;
            _bckFenix2WorkerGroups.DoWork += new DoWorkEventHandler(_bckFenix2WorkerGroups_DoWork);
            _bckFenix2WorkerGroups.RunWorkerCompleted += new RunWorkerCompletedEventHandler(_bckFenix2WorkerGroups_RunWorkerCompleted);

            _bckFenix2WorkerUsers.WorkerSupportsCancellation = true;
            _bckFenix2WorkerUsers.DoWork += new DoWorkEventHandler(_bckFenix2WorkerUsers_DoWork);
            _bckFenix2WorkerUsers.RunWorkerCompleted += new RunWorkerCompletedEventHandler(_bckFenix2WorkerUsers_RunWorkerCompleted);

            if (pouzeJedenVybrat)
            {
                dgActiveDirectoryUzivatele.SelectionMode = DataGridSelectionMode.Single;
                btnImportAD.Content = "Převzít označeného uživatele";
                btnSelectAD.Visibility = Visibility.Collapsed;
            }
        }

        private void _bckFenix2WorkerUsers_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Runs after either a completed or a failed load, so the buttons are always
            // re-enabled.
            Dispatcher.Invoke(new Action(() =>
            {
                btnRefreshGroupsAD.IsEnabled = true;
                btnZobrazitAD.IsEnabled = true;
                Cursor = System.Windows.Input.Cursors.Arrow;
            }));            
        }

        private void _bckFenix2WorkerUsers_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                Dispatcher.Invoke(new Action(() =>
                {
                    Cursor = System.Windows.Input.Cursors.Wait;
                    // Both the query and the grid binding run on the UI thread through Invoke; an
                    // exception raised inside is rethrown to this caller and shown by the catch
                    // below.
                    dgActiveDirectoryUzivatele.ItemsSource = ActiveDirectoryServices.NactiUzivateleZeSkupiny(cmbSkupiny.SelectedItem.ToString());
                }));
            }
            catch(Exception ex)
            {
                Dispatcher.Invoke(new Action(() =>
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }));                
            }                        
        }

        private void _bckFenix2WorkerGroups_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            Dispatcher.Invoke(new Action(() =>
            {
                btnRefreshGroupsAD.IsEnabled = true;
                btnZobrazitAD.IsEnabled = true;
                Cursor = System.Windows.Input.Cursors.Arrow;                
            }));            
        }

        private void _bckFenix2WorkerGroups_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                Dispatcher.Invoke(new Action(() =>
                {
                    Cursor = System.Windows.Input.Cursors.Wait;

                    // The group list is filtered by the text in txtSkupina, and the first group is
                    // preselected so btnZobrazitAD can load members without a manual choice.
                    cmbSkupiny.ItemsSource = ActiveDirectoryServices.NactiSeznamSkupin(null, txtSkupina.Text);
                    if (cmbSkupiny.Items.Count > 0) cmbSkupiny.SelectedIndex = 0;             
                }));
            }
            catch (Exception ex)
            {
                Dispatcher.Invoke(new Action(() =>
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }));                
            }
        }

        private void btnRefreshGroupsAD_Click(object sender, RoutedEventArgs e)
        {
            btnRefreshGroupsAD.IsEnabled = false;
            btnZobrazitAD.IsEnabled = false;
            _bckFenix2WorkerGroups.RunWorkerAsync();
        }

        private void btnZobrazitAD_Click(object sender, RoutedEventArgs e)
        {
            // Loading members needs a selected group, because the worker reads
            // cmbSkupiny.SelectedItem.
            if (cmbSkupiny.SelectedItem != null)
            {
                btnRefreshGroupsAD.IsEnabled = false;
                btnZobrazitAD.IsEnabled = false;
                _bckFenix2WorkerUsers.RunWorkerAsync();
            }
            else
            {
                System.Windows.MessageBox.Show("Je nutné zvolit skupinu, ze které se chcete načíst uživatele.", "Chyba!", MessageBoxButton.OK, MessageBoxImage.Hand);
            }
        }

        private void btnSelectAD_Click(object sender, RoutedEventArgs e)
        {
            if (dgActiveDirectoryUzivatele.Items.Count == 0)
                return;

            // Clears the earlier selection, then selects each row whose ExistujeVLU is false; the
            // cast expects every grid item to be an ActiveDirectoryUser.
            dgActiveDirectoryUzivatele.SelectedItems.Clear();

            for (int i = 0; i < dgActiveDirectoryUzivatele.Items.Count; i++)
            {
                if (!((ActiveDirectoryUser)dgActiveDirectoryUzivatele.Items[i]).ExistujeVLU)
                {
                    dgActiveDirectoryUzivatele.SelectedItems.Add(dgActiveDirectoryUzivatele.Items[i]);
                }
            }
        }

        private void WindowAD_KeyDown(object sender, KeyEventArgs e)
        {
            // Escape only asks a busy worker to cancel through CancelAsync.
            if (e.Key == Key.Escape)
            {
                if (_bckFenix2WorkerUsers.IsBusy)
                {
                    _bckFenix2WorkerUsers.CancelAsync();
                }

                if (_bckFenix2WorkerGroups.IsBusy)
                {
                    _bckFenix2WorkerGroups.CancelAsync();
                }
            }
        }

        private void btnUzivatelHledatAD_Click(object sender, RoutedEventArgs e)
        {
            if (seznamUzivateluAD != null)
            {
                seznamUzivateluAD.Clear();
            }

            seznamUzivateluAD = ActiveDirectoryServices.NajdiUzivateleAD(txtJmeno.Text, txtPrijmeni.Text);

            // ItemsSource must be cleared before Items.Clear, because WPF throws
            // InvalidOperationException when Items is modified while ItemsSource is in use; an
            // empty or null result leaves the grid empty.
            dgActiveDirectoryUzivatele.ItemsSource = null;
            dgActiveDirectoryUzivatele.Items.Clear();
            if (seznamUzivateluAD != null && seznamUzivateluAD.Count > 0)
            {
                dgActiveDirectoryUzivatele.ItemsSource = seznamUzivateluAD;
            }                        
        }

        private void btnImportAD_Click(object sender, RoutedEventArgs e)
        {
            if (dgActiveDirectoryUzivatele.SelectedItems.Count > 0)
            {
                List<ActiveDirectoryUser> vybranyUzivatel;

                // The duplicate-login check runs only when the last name search returned exactly
                // one user; ExistujeLoginUzivateleFenix2 returning more than zero stops the import
                // with a message.
                if (seznamUzivateluAD.Count == 1)
                {
                    ActiveDirectoryUser uzivatel = (ActiveDirectoryUser)dgActiveDirectoryUzivatele.SelectedItem;
                    int p = FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(uzivatel.Login, false);

                    if (uzivatel != null)
                    {
                        if (p > 0)
                        {
                            System.Windows.MessageBox.Show("Uživatel se stejnou hodnotou pro Login už ve Fenix .NET existuje.", "Kontrola uživatele z AD", MessageBoxButton.OK, MessageBoxImage.Hand);
                            return;
                        }
                    }
                }
                vybranyUzivatel = new List<ActiveDirectoryUser>();
                // Only the first selected row is handed back, even when several are selected in
                // extended selection mode.
                vybranyUzivatel.Add((ActiveDirectoryUser)dgActiveDirectoryUzivatele.SelectedItems[0]);

                UdalostDataVybrana(vybranyUzivatel);
                Close();
            }
        }

        private void btnZavrit_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }
    }
}
