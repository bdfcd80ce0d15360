/*
 * A WPF window that refreshes agendas, activities and permission lists for one AIS from the RPP
 * register through ISZR services. The constructor prefills the agenda and activity codes from the
 * AIS scheduler and records which service variant to use. Clicking OK shows the progress box,
 * disables the button and starts a background worker. The worker reads the inputs through the
 * Dispatcher, authenticates the logged-in employee for the AIS and runs the selected updates,
 * relaying progress through NotifyZpracovani. The completion handler resets the window and logs
 * the end.
 */
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using Syvafen.Core;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.ISZR;

namespace Syvafen.IDM.Client.UserControls
{
    ///<summary>
    /// Interakční logika pro ucAktualizaceZRPP.xaml
    ///</summary>
    public partial class ucAktualizaceZRPP : Window
    {
        private Ais _ais;
        private BackgroundWorker _bckWorker = new BackgroundWorker();
        /// <summary>
        /// Copied from the scheduler; when true, DoWork calls the _2023 service variants. It stays
        /// false when no scheduler exists.
        /// </summary>
        private bool sluzby_2023 = false;
        /// <summary>
        /// Also copied from the scheduler, and passed only to AktualizaceAgendACinnosti_2023.
        /// </summary>
        private bool synchroneAgendy = false;

        public ucAktualizaceZRPP(Ais ais)
        {
            this._ais = ais;
            InitializeComponent();
            // Must run after InitializeComponent, because it writes into txtAgenda, txtCinnost and
            // the group box header.
            this.naplnZeScheduleru();
            grbProgress.Visibility = Visibility.Hidden;

            // The worker cannot be cancelled, so once started the run goes on until it finishes or
            // throws.
            _bckWorker.WorkerSupportsCancellation = false;
            _bckWorker.WorkerReportsProgress = true;
            _bckWorker.DoWork += this._bckWorker_DoWork;
            _bckWorker.RunWorkerCompleted += this._bckWorker_RunWorkerCompleted;
        }

        #region Metody

        /// <summary>
        /// Do pole txtAgenda a txtCinnost se vyplni hodnota pokud existuje alespon jeden scheduler, v opacnem pripade zustane pole prazdne a uzivatel si do nej musi vepsat kod sluzby
        /// Pokud je nejake scheduler nalezen, pak se pocita s tim, ze je uspesne vyplnen i popisek groupboxu, takze se do nej prida, ze bylo pouzito vyplneni scheduleru.
        /// </summary>
        private void naplnZeScheduleru()
        {

            try
            {
                // Throws NoSchedulerException when the AIS has no RPP scheduler; the catch below
                // then leaves the fields empty and both flags false.
                Scheduler scheduler = new Scheduler(this._ais.KodAis, enRegistr.RPP); //v tomto pripade se neupravuje vystup scheduleru, protoze se bude stejne pouzivat jen jedna agenda ve scheduleru

                sluzby_2023 = scheduler.sluzby_2023;
                synchroneAgendy = scheduler.synchroneAgendy;

                if (scheduler.SchedulerAgendaSeznam.Count > 0)
                {
                    //chci pouze prvni nalezeny zaznam
                    this.txtAgenda.Text = scheduler.SchedulerAgendaSeznam[0].KodAgenda;
                    this.txtCinnost.Text = scheduler.SchedulerAgendaSeznam[0].KodCinnosti;
                    // If Header is null, the null-conditional call gives null and the result is
                    // just the suffix text.
                    this.grbParametryISZR.Header = this.grbParametryISZR.Header?.ToString() + " (předvyplněno ze scheduleru)";
                }
            }
            catch (NoSchedulerException)
            {
                //pokud neexistuje scheduler pro danou AIS, pak se chova OK, protoze je mozne, ze je pozadovana jina sluzba, nez v scheduleru
            }
        }

        #endregion

        #region Event Handler

        private void _bckWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                string _kodAgendy = "";
                string _kodCinnosti = "";
                bool _aktualizaceAgend = false;
                bool _aktualizaceMaticeOpravneni = false;

                // The controls belong to the UI thread, so the worker reads them through
                // synchronous Invoke calls; each local holds its value before the next step runs.
                this.txtAgenda.Dispatcher.Invoke(() =>
                {
                    _kodAgendy = this.txtAgenda.Text;
                });

                this.txtCinnost.Dispatcher.Invoke(() =>
                {
                    _kodCinnosti = this.txtCinnost.Text;
                });

                this.chkAktualizovatAgendy.Dispatcher.Invoke(() =>
                {
                    // IsChecked is nullable; if it were null, Value would throw and the catch
                    // block below would show the error.
                    _aktualizaceAgend = this.chkAktualizovatAgendy.IsChecked.Value;
                });

                // The first checkbox's Dispatcher is used to read the second one; both controls
                // share the window's UI thread.
                this.chkAktualizovatAgendy.Dispatcher.Invoke(() =>
                {
                    _aktualizaceMaticeOpravneni = this.chkAktualizovatMaticiOpravneni.IsChecked.Value;
                });

                new TraceLog().TraceAction(String.Format("EmployeeID = {0}, Starting to update from RPP {1} {2} {3} {4}", Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _kodAgendy, _kodCinnosti, _aktualizaceAgend, _aktualizaceMaticeOpravneni), "ucAktualizaceRpp.DoWork");
                                                 
                AuthService service = new AuthService();                

                PrihlasovaciToken prihlasovaciToken = null;

                // Authentication follows how the session was opened, by domain account or by login
                // and password, and the token is issued for this AIS code.
                if(Core.Data.Instance.ActiveSession.PrihlasenDomenove)
                {
                    prihlasovaciToken = service.AutentizacePodleActiveDir(Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.ADUzivatel.Domena,
                                                                        Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.ADUzivatel.Login,
                                                                        this._ais.KodAis);
                }
                else
                {
                    prihlasovaciToken = service.AutentizacePodleJmenaHesla(Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.Login,
                                                  Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.Heslo,
                                                  this._ais.KodAis);
                }

                ZpracovaniSluzebISZR zprSluzeb = new ZpracovaniSluzebISZR(prihlasovaciToken);
                // Progress reported by the service calls reaches NotifyZpracovani, which moves it
                // onto the UI thread.
                zprSluzeb.ProgressEvent += new ZpracovaniSluzebISZR.Notify(NotifyZpracovani);

                // The two updates are independent: if both boxes are checked, agendas run first
                // and then permissions; if neither is checked, only the final message is shown.
                if (_aktualizaceAgend)
                {
                    this.Dispatcher.Invoke(() =>
                    {
                        this.grbProgress.Header = "Zpracování - aktualizace agend a činností";
                    });

                    string kod_chyby = string.Empty;
                    string popis_chyby = string.Empty;

                    if (sluzby_2023)
                    {
                        zprSluzeb.AktualizaceAgendACinnosti_2023(synchroneAgendy, _kodAgendy, _kodCinnosti, ref kod_chyby, ref popis_chyby);
                    }
                    else
                    {
                        zprSluzeb.AktualizaceAgendACinnosti(_kodAgendy, _kodCinnosti, ref kod_chyby);
                    }
                }

                // The permission update has two phases, and the header shows 1/2 and 2/2. Only the
                // first phase depends on sluzby_2023.
                if (_aktualizaceMaticeOpravneni)
                {
                    this.Dispatcher.Invoke(() =>
                    {
                        this.grbProgress.Header = "Zpracování (1/2) - aktualizace seznamu oprávnění";
                    });

                    if (this.sluzby_2023)
                    {
                        zprSluzeb.AktualizaceOpravneni_2023(_kodAgendy, _kodCinnosti);
                    }
                    else
                    {
                        zprSluzeb.AktualizaceOpravneni(_kodAgendy, _kodCinnosti);
                    }
                    this.Dispatcher.Invoke(() =>
                    {
                        this.grbProgress.Header = "Zpracování (2/2) - aktualizace matice oprávnění";
                    });

                    zprSluzeb.AktualizaceMaticeOpravneni(_kodAgendy, _kodCinnosti);
                }

                // Reached only when every selected step returned without throwing.
                MessageBox.Show("Operace byla dokončena.");
            }
            catch (Exception ex)
            {
                // Any exception, including a failed authentication, is shown on the UI thread.
                // DoWork then ends normally, so RunWorkerCompleted still resets the window.
                this.Dispatcher.Invoke(() =>
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                });
            }
        }

        ///<summary>
        /// Kliknuti na OK
        ///</summary>
        ///<param name="sender"></param>
        ///<param name="e"></param>
        private void btnOK_Click(object sender, RoutedEventArgs e)
        {
            grbProgress.Visibility = Visibility.Visible;
            // Disabling OK keeps a second RunWorkerAsync from being called while the worker is
            // busy, which BackgroundWorker rejects with an exception.
            this.btnOK.IsEnabled = false;
            _bckWorker.RunWorkerAsync();
        }

        private void _bckWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Restores the state the constructor leaves: OK enabled, progress box hidden, label
            // empty and the header back to its default title.
            this.Dispatcher.Invoke(() =>
            {
                this.btnOK.IsEnabled = true;
                this.grbProgress.Visibility = Visibility.Hidden;
                this.lblProgress.Content = "";
                this.grbProgress.Header = "Průběh zpracování";

                new TraceLog().TraceAction(String.Format("EmployeeID = {0}, Update from RPP finished.", Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec), "ucAktualizaceRpp.WorkCompleted");
            });
        }

        /// <summary>
        /// Poradi is the current step and Celkem the total, so Poradi 5 with Celkem 20 fills a
        /// quarter of the bar. The box is made visible again on each call.
        /// </summary>
        private void NotifyZpracovani(int Poradi, int Celkem, string Napis)
        {
            this.Dispatcher.Invoke(() =>
            {
                this.grbProgress.Visibility = Visibility.Visible;
                this.progressBar.Value = Poradi;
                this.progressBar.Maximum = Celkem;
                this.lblProgress.Content = Napis;
            });
        }

        #endregion
    }
}
