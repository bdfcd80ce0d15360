/*
 * A WPF control for browsing the agendas of an OVM chosen in a combo box and the activities of the
 * agenda picked in a grid, and for exporting that OVM's permission matrix to a CSV file. On load
 * the OVM list is filled, the first entry is selected and the agenda grid is filled; selecting an
 * agenda fills the activity grid. The filter buttons and the show-all checkbox all go through
 * Aktualizuj, which reloads both lists and keeps the selected index. The export is confirmed on
 * the UI thread and then run on a BackgroundWorker. Progress comes back through NotifyZpracovani,
 * and the completion handler restores the button, the progress controls and the cursor.
 */
namespace Syvafen.IDM.Client.UserControls
{
    using System;
    using System.ComponentModel;
    using System.IO;
    using System.Windows;
    using System.Windows.Controls;
    using System.Windows.Input;
    using Syvafen.IDM.Business;
    using Syvafen.IDM.Data;
    using Microsoft.Win32;

    /// <summary>
    /// Interakční logika pro UcAgendoveCinnosti.xaml
    /// </summary>
    public partial class ucAgendoveCinnosti : UserControl
    {
        /// <summary>
        /// Runs the permission-matrix export off the UI thread; its handlers are attached once in
        /// init.
        /// </summary>
        private BackgroundWorker _bckWorkerExportRPP = new BackgroundWorker();
        private Syvafen.IDM.Business.Aplikace _aplDetail;
        public ucAgendoveCinnosti(Syvafen.IDM.Business.Aplikace apl)
        {
            this.InitializeComponent();
            this._aplDetail = apl;
            this.init();
        }
        /// <summary>
        /// With this constructor _aplDetail stays null.
        /// </summary>
        public ucAgendoveCinnosti()
        {
            this.InitializeComponent();
            this.init();
        }

        /// <summary>
        /// Both constructors call this after InitializeComponent, so the named controls exist. The
        /// progress bar and its label start hidden.
        /// </summary>
        private void init()
        {
            this._bckWorkerExportRPP.WorkerSupportsCancellation = true;
            this._bckWorkerExportRPP.DoWork += new DoWorkEventHandler(this._bckWorkerExportRPP_DoWork);
            this._bckWorkerExportRPP.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this._bckWorkerExportRPP_RunWorkerCompleted);

            this.prgCelkovy.Visibility = Visibility.Hidden;
            this.lblCelkovy.Visibility = Visibility.Hidden;
        }

        /// <summary>
        /// Runs after every export, including a cancelled save dialog or a caught exception,
        /// because DoWork handles its own errors. Re-enables the button that the click handler
        /// disabled.
        /// </summary>
        private void _bckWorkerExportRPP_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            this.Dispatcher.Invoke(() =>
            {
                this.btnExportMaticeOpravneni.IsEnabled = true;

                this.prgCelkovy.Visibility = Visibility.Hidden;
                this.lblCelkovy.Visibility = Visibility.Hidden;

                this.Cursor = Cursors.Arrow;
            });
        }
        private void _bckWorkerExportRPP_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                // The matrix is built on the worker thread; only the selected OVM, the save dialog
                // and the file write go through Dispatcher.Invoke to the UI thread.
                OVM ovm = (OVM)this.Dispatcher.Invoke(() => this.cbOvm.SelectedItem);
                // The OVM's progress callbacks go to NotifyZpracovani, which marshals them to the
                // UI thread.
                ovm.Notify += this.NotifyZpracovani;

                string csv = ovm.GetMaticeOpravneniForCsv();

                this.Dispatcher.Invoke(() =>
                {
                    SaveFileDialog dlg = new SaveFileDialog();
                    dlg.FileName = "MaticeRPP";
                    dlg.DefaultExt = ".csv";
                    dlg.Filter = "CSV soubor (.csv)|*.csv";
                    
                    // ShowDialog returns true only when the user confirms a file name; on null or
                    // false the built CSV is discarded.
                    Nullable<bool> result = dlg.ShowDialog();
                    
                    if (result == true)
                    {
                        string filename = dlg.FileName;

                        // Any existing file is deleted before the new text is written.
                        if (System.IO.File.Exists(filename))
                        {
                            System.IO.File.Delete(filename);
                        }
                        System.IO.File.WriteAllText(filename, csv);
                    }
                });
            }
            catch(Exception ex)
            {
                this.Dispatcher.Invoke(() =>
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                });
            }
        }

        /// <summary>
        /// Poradi is the current step and Celkem the total. For example, 3 and 10 set the bar to 3
        /// of a maximum of 10 and the label to "3/10".
        /// </summary>
        private void NotifyZpracovani(int Poradi, int Celkem)
        {
            this.Dispatcher.Invoke(() =>
            {
                this.prgCelkovy.Value = Poradi;
                this.prgCelkovy.Maximum = Celkem;
                this.lblCelkovy.Content = Poradi.ToString() + "/" + Celkem.ToString();
            });
        }

        /// <summary>
        /// Assumes an OVM is selected, because the cast result is used directly. With show-all on,
        /// the grid gets the full agenda list, and only the agendas that Contains finds in the
        /// OVM's list are flagged JeSoucastiOVM. With it off, the grid gets just the OVM's agendas,
        /// all flagged.
        /// </summary>
        private void nactiAgendy()
        {
            System.Collections.Generic.List<IDM.Business.Agenda> agObvodu = ((OVM)cbOvm.SelectedItem).GetAllAgendaList();

            if (chkShowAll.IsChecked == true)
            {
                System.Collections.Generic.List<IDM.Business.Agenda> ags = Data.Seznamy.DejSeznamAgend();

                foreach(IDM.Business.Agenda ag in ags)
                {
                    if (agObvodu.Contains(ag) == true)
                    {
                        ag.JeSoucastiOVM = true;
                    }
                }

                dgAgendy.ItemsSource = ags;
            }
            else
            {
                foreach (IDM.Business.Agenda ag in agObvodu)
                {
                    ag.JeSoucastiOVM = true;
                }

                dgAgendy.ItemsSource = agObvodu;
            }            
        }
        private void nactiOrgany()
        {
            System.Collections.Generic.List<IDM.Business.OVM> ovms = Data.Seznamy.DejSeznamOVM(false);
            
            // An empty list leaves the combo's previous items in place.
            if(ovms.Count > 0)
            {
                cbOvm.ItemsSource = ovms;
            }
        }
        /// <summary>
        /// Keeps the selected position across a reload. For example, with index 2 and five items, 5
        /// &gt; 1, so index 2 is selected again before the agendas are reloaded.
        /// </summary>
        private void Aktualizuj()
        {
            int aktualni_index = cbOvm.SelectedIndex;
            
            nactiOrgany();

            if (cbOvm.Items.Count > aktualni_index - 1)
            {
                cbOvm.SelectedIndex = aktualni_index;
            }

            nactiAgendy();
        }
        /// <summary>
        /// Selects the first OVM only when the list is not empty, then fills the agenda grid.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            nactiOrgany();
            
            if (cbOvm.Items.Count > 0)
            {
                cbOvm.SelectedIndex = 0;
            }

            nactiAgendy();
        }
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            Aktualizuj();
        }
        private void btnFilterOk_Click(object sender, RoutedEventArgs e)
        {
            Aktualizuj();
        }

        /// <summary>
        /// Resets the filter to the first OVM with show-all off, then reloads.
        /// </summary>
        private void btnFilterZrusit_Click(object sender, RoutedEventArgs e)
        {
            cbOvm.SelectedIndex = 0;
            chkShowAll.IsChecked = false;
            Aktualizuj();
        }
        /// <summary>
        /// The activity grid is cleared first, so a missing selection or an item whose exact type
        /// is not Agenda leaves it empty.
        /// </summary>
        private void dgAgendy_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            dgCinnosti.ItemsSource = null;

            if (dgAgendy.SelectedItem == null)
            {
                return;
            }
            if (dgAgendy.SelectedItem.GetType() != typeof(IDM.Business.Agenda))
            {
                return;
            }
            dgCinnosti.ItemsSource = ((IDM.Business.Agenda)dgAgendy.SelectedItem).DejCinnosti();
        }

        private void chkShowAll_Checked(object sender, RoutedEventArgs e)
        {
            Aktualizuj();
        }

        /// <summary>
        /// Disabling the button keeps RunWorkerAsync from being called while the worker is busy.
        /// After Yes, the cursor and the button are restored by RunWorkerCompleted; after No they
        /// are restored here.
        /// </summary>
        private void BtnExportMaticeOpravneni_Click(object sender, RoutedEventArgs e)
        {
            string orgName = string.Empty;
            try
            {
                this.Cursor = Cursors.Wait;

                orgName = this.txtExportovatMaticiOpravneniRPP.Text;
                this.btnExportMaticeOpravneni.IsEnabled = false;

                OVM tmpOVM = (OVM)this.cbOvm.SelectedItem;

                if (MessageBox.Show("Operace exportu matice oprávnění pro OVM " + tmpOVM.NazevOVM +" může trvat dlouho. Pokud chcete pokračovat, stiskněte tlačítko Ano.", "Upozornění", MessageBoxButton.YesNo, MessageBoxImage.Exclamation) == MessageBoxResult.Yes)
                {
                    this.txtExportovatMaticiOpravneniRPP.Text = "Provádím export...";
                    this._bckWorkerExportRPP.RunWorkerAsync();
                }
                else
                {
                    this.btnExportMaticeOpravneni.IsEnabled = true;
                    this.Cursor = Cursors.Arrow;
                }
            }
            finally
            {
                // Puts back the text read at the start on every path, including an exception.
                this.txtExportovatMaticiOpravneniRPP.Text = orgName;
            }            
            
        }
    }
}
