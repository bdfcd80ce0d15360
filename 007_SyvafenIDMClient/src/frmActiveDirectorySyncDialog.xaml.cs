/*
 * Takes the directory users selected in the calling window and shows its own copy of them. On
 * btnSync it builds one Zamestnanec per user from that user's data plus the validity dates and
 * reasons entered in the dialog, logs the insertion and saves it through ZamestnanecData. Each
 * user is saved independently, so one failure does not stop the rest. Failures are collected by
 * login and reported after the success count, and then the dialog closes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;
using Syvafen.Core.Data;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Media.Animation;
using Syvafen.IDM.Data;
using SW.Controls;
using Syvafen.Core;
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmActiveDirectorySyncDialog.xaml
    /// </summary>
    public partial class frmActiveDirectorySyncDialog
    {
        /// <summary>
        /// A private copy, so the list stays fixed even if the caller's selection changes later.
        /// </summary>
        private List<ActiveDirectoryUser> _seznamUzivatelu = new List<ActiveDirectoryUser>();

        public frmActiveDirectorySyncDialog(IList seznamUzivatelu)
        {
            this.InitializeComponent();


            // Every element must be an ActiveDirectoryUser, or the cast throws and the dialog is
            // not built.
            for (int i = 0; i < seznamUzivatelu.Count; i++)
                _seznamUzivatelu.Add((ActiveDirectoryUser)seznamUzivatelu[i]);
 
            // nazacatek nastavime view controly
            this.listUzivatele.ItemsSource = this._seznamUzivatelu;
        }

        private void btnSync_Click(object sender, RoutedEventArgs e)
        {
            int i = 0;
            List<string> chyby = new List<string>();

            foreach (ActiveDirectoryUser adUser in _seznamUzivatelu)
            {
                try
                {
                    Zamestnanec zam = new Zamestnanec();

                    // Only the domain and login are carried into a new ActiveDirectoryUser; the
                    // name and contact fields are copied separately below.
                    zam.ADUzivatel = new ActiveDirectoryUser(adUser.Domena, adUser.Login);
                    zam.Jmeno = adUser.Jmeno;
                    zam.Login = "";
                    zam.Prijmeni = adUser.Prijmeni;
                    zam.Lokalita = adUser.Lokalita;
                    zam.Telefon = adUser.Telefon;
                    zam.Mail = adUser.Email;
                    // The same reasons and validity dates from the dialog are applied to every
                    // imported employee.
                    zam.DuvodDo = txtDetailDo.Text;
                    zam.DuvodOd = txtDetailOd.Text;
                    // SelectedDate is nullable and stays null when no date is picked in the date
                    // picker.
                    zam.PlatnostDo = dpDetailDo.SelectedDate;
                    zam.PlatnostOd = dpDetailOd.SelectedDate;
                    zam.DatumNarozeni = new DateTime(2000, 12, 31);

                    // The trace entry is written before saving, so it is logged even for employees
                    // whose save then throws.
                    TraceLog log = new TraceLog();
                    log.TraceAction(string.Format("EmployeeID = {0}, Inserting employee from Active Directory {1} {2} ", Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, zam.ADUzivatel.CelyLogin, zam.CeleJmeno), "frmActiveDirectorySync.Sync", enTraceLineType.Informational);

                    ZamestnanecData zamData = new ZamestnanecData();
                    // Save takes the employee by reference and may replace the zam instance.
                    zamData.Save(ref zam);
                    i++;
                }
                catch (Exception ex)
                {
                    // Each failure is recorded as "login: message", for example "user1: message
                    // text", and the loop moves on to the next user.
                    chyby.Add(string.Format("{0}: {1}", adUser.Login, ex.Message));
                }
            }

            // The count includes only employees whose save returned without an exception; others
            // are listed to the operator afterwards.
            MessageBox.Show(string.Format("Bylo zavedeno celkem {0} nových zaměstnanců z Active Directory.", i.ToString()), "Informace o zavedení uživatelů");
            if (chyby.Count > 0)
                MessageBox.Show("Nepodařilo se zavést tyto uživatele:" + Environment.NewLine + string.Join(Environment.NewLine, chyby.ToArray()), "Informace o zavedení uživatelů");
            // The dialog closes whether or not any saves failed.
            this.Close();
        }

        private void btnZrusit_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }
    }

}
