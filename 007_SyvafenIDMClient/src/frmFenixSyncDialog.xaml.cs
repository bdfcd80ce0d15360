/*
 * Lists the logins of the given Fenix users and, when the sync button is pressed, saves each user
 * as an employee record on a background worker, then closes the window. Users of AD type are
 * looked up in Active Directory by login, and a found employee is used as is. Anyone else,
 * including AD users not found, becomes a new employee built from the login and password, is
 * switched to manual type and gets an encrypted password. Null fields get defaults, the validity
 * period and reasons are read from the form on the UI thread, and each saved login is removed from
 * the list.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows;

using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.IDM.AD;
using Syvafen.IDM.Data;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Client
{   /// <summary>
    /// Formular pro import identit uživatelů z FENIXu
    /// Interakcia s uzivatelom.
    /// </summary>
    public partial class frmFenixSyncDialog : Window
    {
        #region private properties

        /// <summary>
        /// Filled once in the constructor and then read by the worker thread, so it must not change
        /// while an import runs.
        /// </summary>
        private List<UzivatelFenix> _seznamUzivatelu = new List<UzivatelFenix>();
        private BackgroundWorker _bckWorker = new BackgroundWorker();

        #endregion



        public frmFenixSyncDialog(IList seznamUzivatelu)
        {
            this.InitializeComponent();

            // Every item must be a UzivatelFenix, or the foreach cast throws. The list box holds
            // plain login strings, which UpdateUsersList later removes by value.
            foreach (UzivatelFenix uFenix in seznamUzivatelu)
            {
                this._seznamUzivatelu.Add(uFenix);
                this.listUzivatele.Items.Add(uFenix.Login);
            }

            _bckWorker.WorkerReportsProgress = true;
            _bckWorker.DoWork += _bckWorker_DoWork;
            _bckWorker.RunWorkerCompleted += _bckWorker_RunWorkerCompleted;
        }

        #region worker methods

        private void _bckWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            // ImportFenixUsers catches its own exceptions, so the completed handler runs normally
            // even after a failure.
            this.ImportFenixUsers();
        }

        /// <summary>
        /// pokud bylo zavedení uživatelů dokončeno, zavře se okno formuláře
        /// </summary>
        private void _bckWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Closes the window after every run, whether or not all users were imported.
            this.Dispatcher.Invoke(new Action(() => { this.Close(); }));
        }

        #endregion

        /// <summary>
        /// zavádění uživatelů z Fenixu spuštěné v novém threadu
        /// </summary>
        private void btnSync_Click(object sender, RoutedEventArgs e)
        {
            // Disabling both buttons stops a second RunWorkerAsync on the busy worker and stops
            // the window closing mid-import.
            btnSync.IsEnabled = false;
            btnZrusit.IsEnabled = false;
            _bckWorker.RunWorkerAsync();
        }

        /// <summary>
        /// Importace uživatele z Fenixu
        /// </summary>
        private void ImportFenixUsers()
        {
            // Counts only saved users. If the third save throws, the final message still reports
            // 2.
            int rows = 0;
            ActiveDirectoryUser ad = null;
            Zamestnanec newEmpl = null;
            Crypto pass = null;

            try
            {
                // Created once only to supply Domena for the AD lookups below.
                ad = new ActiveDirectoryUser();

                foreach (UzivatelFenix user in _seznamUzivatelu)
                {
                    // Reset so the previous user's employee is never saved again for this user.
                    newEmpl = null;

                    if (user.UsrType == UserType.AD)
                    {
                        //sekundární indentifikace zaměstnance zvolem sAMAccountName namísto home adresáře, který
                        //neni použitelný pro Import v hromadě a bez uživatelkého prostředí, kde probíhá import
                        newEmpl = ActiveDirectoryServices.NajdiZamestnance(new ActiveDirectoryUser(ad.Domena, user.Login));

                        if (newEmpl != null)
                        {
                            newEmpl.ADUzivatel = new ActiveDirectoryUser(ad.Domena, newEmpl.Login);
                        }
                    }

                    if (newEmpl == null)
                    {
                        newEmpl = new Zamestnanec(user.Login, user.Password);
                        newEmpl.ADUzivatel = new ActiveDirectoryUser(null, null);

                        //FENIXsync podmínka vyplňnení File2DB ADGUID
                        user.UsrType = UserType.Man;

                        pass = new Crypto();
                    }

                    //defaultní hodnoty nezadaných atributů
                    newEmpl.Jmeno = (newEmpl.Jmeno == null) ? "fenix_import" : newEmpl.Jmeno;
                    // Only null fields are filled, so data found in AD is kept. A new employee
                    // gets "fenix_import" as first name and the login as surname.
                    newEmpl.Login = (newEmpl.Login == null) ? user.Login : newEmpl.Login;
                    newEmpl.Prijmeni = (newEmpl.Prijmeni == null) ? user.Login : newEmpl.Prijmeni;

                    newEmpl.Lokalita = (newEmpl.Lokalita == null) ? string.Empty : newEmpl.Lokalita;
                    newEmpl.Telefon = (newEmpl.Telefon == null) ? string.Empty : newEmpl.Telefon;
                    newEmpl.Mail = (newEmpl.Mail == null) ? string.Empty : newEmpl.Mail;

                    // Employees found in AD keep their existing Heslo.
                    newEmpl.Heslo = ((user.UsrType == UserType.Man) ? pass.Crypt(user.Password) : newEmpl.Heslo);
                    // Every imported employee gets this fixed birth date, even one found in AD.
                    newEmpl.DatumNarozeni = new DateTime(2000, 12, 31);

                    //načtení období z formuláře
                    this.Dispatcher.Invoke(new Action(() =>
                    {
                        // The form controls belong to the UI thread. Invoke blocks until they are
                        // read, so these values are set before the save below.
                        newEmpl.DuvodDo = txtDetailDo.Text;
                        newEmpl.DuvodOd = txtDetailOd.Text;

                        newEmpl.PlatnostDo = dpDetailDo.SelectedDate;
                        newEmpl.PlatnostOd = dpDetailOd.SelectedDate;
                    }));

                    new TraceLog().TraceAction(string.Format(
                        "EmployeeID = {0}, Inserting employee from Fenix {1} {2} ",
                        Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                        newEmpl.Login, newEmpl.CeleJmeno),
                        "frmFenixSync", enTraceLineType.Info);

                    // Passed by ref, so the login later sent to UpdateUsersList is read from
                    // whatever instance Save leaves in newEmpl.
                    new ZamestnanecData().Save(ref newEmpl);

                    rows += 1;
                    this.UpdateUsersList(newEmpl.Login);
                }
            }
            catch (Exception exception)
            {
                // Any exception ends the loop, so the remaining users are not imported. The box is
                // shown from the worker thread.
                MessageBox.Show(
                    exception.Message,
                    "Import uživatele Fenix",
                    MessageBoxButton.OK, MessageBoxImage.Hand);
            }

            // Shown after both a full and a stopped run.
            MessageBox.Show(string.Format(
                "Bylo zavedeno celkem {0} nových zaměstnanců ze systému Fenix.", 
                    rows.ToString()), "Informace o zavedení uživatelů");
        }

        /// <summary>
        /// Aktualizace probíhá v main threadu, pokud se seznam pro 
        /// výběr uživatelů neaktualizuje v in-thread
        /// </summary>
        private void UpdateUsersList(string usrImported)
        {
            // Invoke is synchronous, so the list is updated before the next user is processed.
            this.Dispatcher.Invoke(new System.Action(() => 
            {
                this.listUzivatele.Items.Remove(usrImported);
            }));
        }

        private void btnZrusit_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }
    }

}
