/*
 * Shows the permission records of one application in a WPF grid, lets the user switch each
 * record's access, and edits a record's validity dates and reasons along with its change history.
 * The current view mode in _typZobrazeni drives everything: handlers set it, then call
 * zmenZobrazeni, which shows or hides the list, detail and audit-log tabs and reloads data. Grid
 * rows come from _aplDetail, and the record open for editing or history is kept in _oprDetail. The
 * mode is first applied on Loaded and is reset to the constructor's value on Unloaded.
 */
using Syvafen.IDM.Business;
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using Syvafen.Core.Misc;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Misc;
using Syvafen.IDM.Data;


namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for UCOpravneni.xaml
    /// </summary>
    public partial class ucOpravneni : UserControl
    {
        /// <summary>
        /// Current view mode, read by zmenZobrazeni to decide which tabs are visible.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode passed to the constructor, restored on Unloaded so that reloading the control
        /// starts in that view again.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Application whose permissions are listed; naplnDetail replaces it with the opened
        /// record's own application.
        /// </summary>
        private Aplikace _aplDetail;
        /// <summary>
        /// Record currently open in the detail or audit-log view; null when nothing is selected.
        /// </summary>
        private Opravneni _oprDetail;
        public ucOpravneni(enTypZobrazeni typZobrazeni, Aplikace apl)
        {
            InitializeComponent();
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _aplDetail = apl;
        }

        #region "Eventy
        /// <summary>
        /// Double-clicking a row flips that record's access flag and saves it at once, with no
        /// confirmation.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            var selected = (Opravneni)dgOpravneni.SelectedItem;

            if (selected != null)
            {
                selected.JePovolenPristup = !selected.JePovolenPristup;
                selected.Ulozit();

                // Replacing ItemsSource drops the selection, so it is restored by position: if row
                // 3 was toggled, row 3 is selected again, which is the same record only if the
                // reloaded order is unchanged.
                int tmpIndex = dgOpravneni.SelectedIndex;
                dgOpravneni.Cursor = Cursors.Wait;
                // Convert.ToBoolean on a null IsChecked gives false, so an indeterminate checkbox
                // loads the same rows as an unchecked one.
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                dgOpravneni.SelectedIndex = tmpIndex;
                dgOpravneni.Cursor = Cursors.Arrow;

                e.Handled = true;
            }
            else
            {
                tabDetail.IsEnabled = false;
                tabDetail.IsSelected = false;
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Copies the date pickers and reason boxes into the open record, saves it, then returns to
        /// the list, which reloads the grid. If saving throws, the error is shown and the view
        /// stays where it was.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {


                if (_oprDetail != null)
                {
                    _oprDetail.PlatnostOd = dpDetailOd.SelectedDate;
                    _oprDetail.PlatnostDo = dpDetailDo.SelectedDate;
                    _oprDetail.DuvodOd = txtDetailOd.Text;
                    _oprDetail.DuvodDo = txtDetailDo.Text;

                    _oprDetail.Ulozit();

                    _typZobrazeni = enTypZobrazeni.Prehled;
                    zmenZobrazeni();
                }

            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        #endregion

        /// <summary>
        /// The controls are filled only when Existuje() reports the record as existing. For a new,
        /// unsaved record they keep whatever they showed before, but _oprDetail and _aplDetail are
        /// still replaced.
        /// </summary>
        private void naplnDetail(Opravneni opr)
        {
            if (opr != null)
            {
                _oprDetail = opr;
                _aplDetail = _oprDetail.Aplikace;

                if (_oprDetail.Existuje())
                {
                    txtDetailOrgan.Text = _oprDetail.Ovm.NazevOVM;
                    txtDetailAis.Text = _oprDetail.Ais.Nazev;
                    txtDetailAgenda.Text = _oprDetail.Agenda.Nazev;
                    txtDetailAplikace.Text = _oprDetail.Aplikace.NazevAplikace;
                    dpDetailOd.SelectedDate = _oprDetail.PlatnostOd;
                    txtDetailOd.Text = _oprDetail.DuvodOd;
                    dpDetailDo.SelectedDate = _oprDetail.PlatnostDo;
                    txtDetailDo.Text = _oprDetail.DuvodDo;

                    //AKTUALIZACE HISTORIE ZMEN
                    btnRefreshAuditLog_Click(null, null);
                }
            }
        }

        /// <summary>
        /// The flag is passed straight to DejOpravneni and its result becomes the grid's whole item
        /// list.
        /// </summary>
        private void obnovDataGrid(bool zobrazitNeplatneZaznamy)
        {
            List<Opravneni> seznamOpravneni = _aplDetail.DejOpravneni(zobrazitNeplatneZaznamy);

            dgOpravneni.ItemsSource = seznamOpravneni;
        }

        private void zmenZobrazeni()
        {
            // The new-record mode hides all three tabs.
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
            }
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.Visibility = Visibility.Collapsed;

                tabAuditLog.IsSelected = true;
                // The audit log is tied to the grid's current selection. With no selected row,
                // _oprDetail becomes null and the log is cleared.
                _oprDetail = (Opravneni)dgOpravneni.SelectedItem;
                //AKTUALIZACE HISTORIE ZMEN
                btnRefreshAuditLog_Click(null, null);
            }
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Visible;

                // The grid is reloaded only when an application is set, because DejOpravneni is
                // called on it.
                if (_aplDetail != null)
                {
                    obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                }

                tabList.IsSelected = true;
            }
        }


        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = _defaultZobrazeni;
        }

        private void txtAddAgenda_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // The event handler is attached before ShowDialog, since ShowDialog blocks until the
            // picker window closes.
            frmRelations frmRels = new frmRelations(frmRelations.enSeznam.Agendy, _aplDetail.Ais.Ovm);
            frmRels.UdalostDataVybrana += frmRels_UdalostDataVybrana;
            frmRels.ShowDialog();
        }
        private void frmRels_UdalostDataVybrana(object returnObject)
        {
            // The picked agenda's id is stored on the open record only. Nothing is saved until the
            // detail save button is clicked.
            Agenda tmpAgenda = (Agenda)returnObject;
            _oprDetail.IdAgenda = tmpAgenda.IdAgenda;
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // The new record takes its OVM id from the application's AIS and is linked to the
            // current application before it is shown.
            Opravneni opr = new Opravneni();
            opr.IdOVM = _aplDetail.Ais.IdOvm;
            opr.IdAplikace = _aplDetail.IdAplikace;

            _typZobrazeni = enTypZobrazeni.Novy;
            naplnDetail(opr);
            zmenZobrazeni();
        }
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }


        /// <summary>
        /// Also called directly with null arguments, whenever the open record changes.
        /// </summary>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            if (_oprDetail != null)
            {
                dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.Opravneni, _oprDetail.IdOpravneni);
            }
            else
            {
                dgAuditLog.ItemsSource = null;
            }
        }

        private void MenuItem_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Detail;
            zmenZobrazeni();
        }

        private void DisableAll_Click(object sender, RoutedEventArgs e)
        {
            DisableAll();
        }

        private void AllowAll_Click(object sender, RoutedEventArgs e)
        {
            AllowAll();
        }

        private void btnPovolitVse_Click(object sender, RoutedEventArgs e)
        {
            AllowAll();
        }

        private void btnZakazatVse_Click(object sender, RoutedEventArgs e)
        {
            DisableAll();
        }



        private void AllowAll()
        {
            if(MessageBox.Show("Opravdu chcete povolit pro přístup všechny zaregistrované agendy u aplikace " + _aplDetail.NazevAplikace  + " ?",
                "Změna přístupu aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
            {
                // Iterates the rows now shown in the grid, so the checkbox filter decides which
                // records change, and saves each record one by one.
                foreach (Opravneni opr in dgOpravneni.Items)
                {
                    opr.JePovolenPristup = true;
                    opr.Ulozit();
                }

                // Reloads with false no matter what the checkbox shows.
                obnovDataGrid(false);
                MessageBox.Show("Přístup byl povolen pro všechny zaregistrované agendy.");
            }
        }

        private void DisableAll()
        {

            if (MessageBox.Show("Opravdu chcete zakázat pro přístup všechny zaregistrované agendy u aplikace " + _aplDetail.NazevAplikace + " ?",
                "Změna přístupu aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
            {
                // Same loop as AllowAll but clears the flag, again covering only the rows shown in
                // the grid.
                foreach (Opravneni opr in dgOpravneni.Items)
                {
                    opr.JePovolenPristup = false;
                    opr.Ulozit();
                }

                obnovDataGrid(false);
                MessageBox.Show("Přístup byl zakázán pro všechny zaregistrované agendy.");
            }
        }
    }
}
