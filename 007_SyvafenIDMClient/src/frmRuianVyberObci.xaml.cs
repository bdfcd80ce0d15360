/*
 * Dialog in which the user checks or clears municipalities in a tree, then applies the changes in
 * the background. On OK, the tree is walked to collect codes whose check state changed, a
 * confirmation shows how many lose their parcels, and a BackgroundWorker updates each municipality
 * through RnObec inside a transaction. Progress is shown on a progress bar, a label and the
 * taskbar through ITaskbarList, whose setup in initTaskbar must run before the worker starts. The
 * code lists are built on the UI thread before the worker starts and only read by it; closing is
 * blocked while the worker runs, and the cancel button stops it after the current municipality.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmRuianVyberObci.xaml
    /// </summary>
    public partial class frmRuianVyberObci : Window
    {
        /// <summary>
        /// Every code whose check state changed, in the order found: children before their parent
        /// because the walk recurses first.
        /// </summary>
        IList<int> _seznamKodObec;
        /// <summary>
        /// Codes of changed municipalities that are newly checked; rebuilt together with _seznamKodObec.
        /// </summary>
        HashSet<int> _seznamKodObecZapnuto;
        /// <summary>
        /// Created only after the user confirms; stays null until then, which Window_Closing relies
        /// on.
        /// </summary>
        BackgroundWorker _bckWorker = null;
         /// <summary>
         /// Set in initTaskbar and used by the worker and the completion handler.
         /// </summary>
         ITaskbarList _taskbar;
        IntPtr _hwnd;

        public frmRuianVyberObci()
        {
            InitializeComponent();
            _setZpracovaniWorking(false);
            tree.Focus();
        }

        void _setZpracovaniWorking(bool zpracovanInProgress)
        {
            // Dispatcher.Invoke lets the worker thread call this as well as the UI thread.
            Dispatcher.Invoke(new Action(() =>
            {
                if (zpracovanInProgress)
                {
                    tree.IsEnabled = false;
                    prgZpracovani.Visibility = Visibility.Visible;
                    lblZpracovani.Visibility = Visibility.Visible;
                    btnStornoZpracovani.Visibility = Visibility.Visible;
                    btnStornoZpracovani.Content = "Přerušit zpracování";
                    btnStornoZpracovani.IsEnabled = true;
                    btnCancel.Visibility = Visibility.Hidden;
                    btnOK.Visibility = Visibility.Hidden;
                }
                else
                {
                    tree.IsEnabled = true;
                    prgZpracovani.Visibility = Visibility.Hidden;
                    lblZpracovani.Visibility = Visibility.Hidden;
                    btnStornoZpracovani.Visibility = Visibility.Hidden;
                    btnCancel.Visibility = Visibility.Visible;
                    btnOK.Visibility = Visibility.Visible;
                }
            }));
        }

        /// <summary>
        /// Naplění seznamu ID obci, pro které došlo ke změně hodnot na požadovaných parcel
        /// </summary>
        void zpracujPolozku(RuianViewModel polozka)
        {
            foreach (RuianViewModel ch in polozka.Children)
            {
                zpracujPolozku(ch);
            }

            // Only nodes with ObecKod and a changed state count: old false and new true adds the
            // code to both sets, old true and new false only to _seznamKodObec.
            if (polozka.ObecKod.HasValue && (!polozka.IsCheckedOldValue.Equals(polozka.IsChecked)))
            {
                //doslo ke zmene a jelikoz se jedna u obci rovnou o pridani, nebo odebrani....
                _seznamKodObec.Add(polozka.ObecKod.Value);
                if (polozka.IsChecked == true)
                    _seznamKodObecZapnuto.Add(polozka.ObecKod.Value);
            }
        }

        
        /// <summary>
        /// Uložení
        /// </summary>
        private void btnOK_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Both collections are rebuilt on each click, so an earlier cancelled attempt
                // leaves nothing behind.
                _seznamKodObec = new List<int>();
                _seznamKodObecZapnuto = new HashSet<int>();
                foreach (RuianViewModel item in tree.Items)
                {
                    zpracujPolozku(item);
                }

                if (_seznamKodObec.Count > 0)
                {
                    // The count shown is changed minus newly checked, that is the municipalities
                    // being cleared; for example 5 changed with 2 newly checked shows 3.
                    MessageBoxResult res = MessageBox.Show(
                                        String.Format("Změnil se výčet obcí, pro které se má provádět plnění/aktualizace parcel.\r\nTímto dojde k trvalému odstranění parcel, z lokálního úložiště registru RUIAN, pro obce, jejichž výběr jste v tomto přehledu zrušili.\r\n\r\nPočet obcí, pro které budou parcely odstraněny = {0}\r\n\r\n!!! Tato akce je nevratná !!!\r\n\r\nChcete pokračovat?", _seznamKodObec.Count - _seznamKodObecZapnuto.Count),
                                        "Výčet obcí pro plnění parcel",
                                        MessageBoxButton.YesNo,
                                        MessageBoxImage.Warning,
                                        MessageBoxResult.No);
                    if (res == MessageBoxResult.Yes)
                    {
                        //pokud se bude toto reportovat do Win7 TaskBaru, zpusobi to drobny problem
                        //v puvodnim forme (UzemniCelky) se instancuje TaskBar --> provede se kod v initTaskBar()
                        //takze nyni zde to byt nesmí, zde to lze provádět až před instancí nového komponentu. Tedy BackgroundWorker
                        initTaskbar();
                        _bckWorker = new BackgroundWorker();
                        _bckWorker.WorkerSupportsCancellation = true;
                        _bckWorker.WorkerReportsProgress = true;
                        _bckWorker.DoWork += new DoWorkEventHandler(_bckWorker_DoWork);
                        _bckWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(_bckWorker_RunWorkerCompleted);
                        // RunWorkerAsync returns at once; the window is closed later by the
                        // completion handler.
                        _bckWorker.RunWorkerAsync();

                    }
                }
                else
                {
                    // With no changed codes the dialog just closes.
                    Close();
                }

            }
            catch (Exception ex)
            {
                Dispatcher.Invoke(new Action(() =>
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }));
            }
            finally
            {
                // Runs after an error, a No answer or the worker start, returning the buttons to
                // their idle state.
                _setZpracovaniWorking(false);
            }
        }

        private void btnCancel_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void Window_Closing(object sender, CancelEventArgs e)
        {
            // Blocks closing, including through the title bar, while the worker is busy.
            if (_bckWorker != null)
            {
                if (_bckWorker.IsBusy)
                    e.Cancel = true;
            }
        }

        private void _bckWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            // Called from the worker thread; the UI change goes through the dispatcher inside.
            _setZpracovaniWorking(true);

            //0 .. Database
            //1 .. IDM
            //2 .. KZR
            //3 .. Ruian

            Core.Data.DataConnector cn = Core.Data.DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.RUIAN);
            // With a transaction already open on the connection, the loop joins it instead of
            // beginning and committing its own; otherwise each municipality gets its own
            // transaction, so earlier ones stay committed if a later one fails.
            Boolean isInTransaction = cn.IsTransactionStarted;


            int poradi = 0;

            foreach (var kodObce in _seznamKodObec)
            {
                poradi++;

                if (!isInTransaction)
                    cn.BeginTrans();

                try
                {
                    // The label first shows the bare code, then the name once RnObec has been
                    // loaded.
                    _notifyZpracovani(poradi, _seznamKodObec.Count, kodObce.ToString());

                    Syvafen.KZR.Business.RnObec rnObec = new Syvafen.KZR.Business.RnObec(kodObce);
                    _notifyZpracovani(poradi, _seznamKodObec.Count, String.Format("{0} ({1})", rnObec.Nazev, kodObce));
                    // Sets the import flag to the new check state (deleting the stored parcels when
                    // cleared); Ulozit persists the change in the current transaction.
                    rnObec.SetJeProImportThenDeleteSeznamParcela(_seznamKodObecZapnuto.Contains(kodObce));
                    rnObec.Ulozit();

                    if (!isInTransaction)
                        cn.CommitTrans();
                }
                catch (Exception ex)
                {
                    // On failure the change is rolled back, the taskbar turns to error, the error
                    // is shown, and rethrowing ends the loop and sets e.Error for the completion
                    // handler.
                    if (cn.IsTransactionStarted)
                        cn.RollbackTrans();

                    _taskbar.SetProgressState(_hwnd, TbpFlag.Error);

                    Dispatcher.Invoke(new Action(() =>
                    {
                        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                    }));
                    throw;
                }

                // Cancellation is checked only after a municipality is finished, so the current
                // one always completes.
                if (_bckWorker.CancellationPending)
                {
                    e.Cancel = true;
                    return;
                }
            }
        }


        /// <summary>
        /// The error case shows no message here because DoWork has already shown it; in every case
        /// the taskbar progress is cleared and the window closes.
        /// </summary>
        void _bckWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (e.Cancelled)
            {
                MessageBox.Show("Zpracování bylo přerušeno uživatelem.",
                                "Výčet obcí pro plnění parcel",
                                MessageBoxButton.OK,
                                MessageBoxImage.Warning);
            }
            else if (e.Error == null)
            {
                MessageBox.Show("Zpracování bylo úspěšně dokončeno.",
                                "Výčet obcí pro plnění parcel",
                                MessageBoxButton.OK,
                                MessageBoxImage.Information);
            }

            _taskbar.SetProgressState(_hwnd, TbpFlag.NoProgress);
            Close();
        }

        private void _notifyZpracovani(int poradi, int celkem, String napis)
        {
            Dispatcher.Invoke(() =>
            {
                prgZpracovani.Value = poradi;
                prgZpracovani.Maximum = celkem;
                // The percentage counts finished items as poradi - 1; for example item 3 of 8
                // shows 2/8, that is 25%.
                lblZpracovani.Content = String.Format("{0} ({1}/{2}) - {3}%", napis, poradi, celkem, Decimal.Round((Decimal.Divide(poradi - 1, celkem) * 100), 2));
            });
            _taskbar.SetProgressValue(_hwnd, (ulong)poradi, (ulong)celkem);
        }

        private void btnStornoZpracovani_Click(object sender, RoutedEventArgs e)
        {
            btnStornoZpracovani.IsEnabled = false;
            btnStornoZpracovani.Content = "... čekejte ...";
            // CancelAsync only sets CancellationPending; the button is disabled so the request is
            // not repeated.
            _bckWorker.CancelAsync();
        }

        void initTaskbar()
        {
            System.Windows.Interop.WindowInteropHelper wih = new System.Windows.Interop.WindowInteropHelper(Window.GetWindow(this));
            _hwnd = wih.Handle;

            Type taskBarListType = Type.GetTypeFromCLSID(new Guid("56FDF344-FD6D-11d0-958A-006097C9A090"), throwOnError: true);
            // Instantiate the coclass from the CLSID
            _taskbar = Activator.CreateInstance(taskBarListType) as ITaskbarList;

            // HrInit must run before the other taskbar calls; the progress state then starts as
            // Normal.
            _taskbar.HrInit();
            _taskbar.SetProgressState(_hwnd, TbpFlag.Normal);
        }
    }
}
