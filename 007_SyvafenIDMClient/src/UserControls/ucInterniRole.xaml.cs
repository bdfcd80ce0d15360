using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucInterniRole.xaml
    /// </summary>
    public partial class ucInterniRole : UserControl
    {
        private Aplikace _aplDetail = null;
        private InterniRole _inrDetail = null;
        private OkruhPusobnosti _okruhPusobnosti = null;

        private enTypZobrazeni _typZobrazeni = enTypZobrazeni.Prehled;
        private enTypZobrazeni _defaultZobrazeni = enTypZobrazeni.Prehled;

        public ucInterniRole(enTypZobrazeni zobrazeni, Aplikace aplikace, InterniRole interniRole)
        {
            InitializeComponent();

            _typZobrazeni = zobrazeni;
            // Keep the starting mode so that UserControl_Unloaded can restore it; _typZobrazeni
            // changes as the user moves between tabs.
            _defaultZobrazeni = _typZobrazeni;

            //pokud je aplikace zadana, pak ji nactu (v opacnem pripade se jedna o hlavicku a ne o aplikaci)
            if (aplikace != null)
            {
                _aplDetail = aplikace;
            }

            if (interniRole != null)
            {
                _inrDetail = interniRole;
            }
        }

        /// <summary>
        /// Metoda slouzi k naplneni detailu interni role
        /// </summary>
        /// <param name="interniRole"></param>
        private void naplnDetail(InterniRole interniRole)
        {
            if (interniRole != null)
            {
                // Store the role first, because the audit log refresh at the end of this method
                // reads _inrDetail.IdInterniRole.
                _inrDetail = interniRole;
                _okruhPusobnosti = null;

                txtDetailOkruhPusobnosti.Text = _inrDetail.OkruhPusobnosti.ToString();
                dpDetailOd.SelectedDate = _inrDetail.PlatnostOd;
                txtDetailOd.Text = _inrDetail.DuvodOd;
                dpDetailDo.SelectedDate = _inrDetail.PlatnostDo;
                txtDetailDo.Text = _inrDetail.DuvodDo;

                //nacteni auditniho logu
                btnRefreshAuditLog_Click(null, null);
            }
        }

        /// <summary>
        /// Metoda slouz k obnoveni seznamu internich roli v dataGridu. V zavislosti na vstupni aplikaci
        /// se do seznamu nactou role aplikace, potazmo vsechny interni role
        /// </summary>
        private void obnovDataGrid(bool zobrazitNeplatneZaznamy)
        {
            //pokud je aplikace zadana, pak nactu role v ramci aplikace, v opacnem pripade nactu vsechny role
            if (_aplDetail != null)
            {
                // With an application, only that application's roles are listed; otherwise all
                // internal roles are listed.
                List<InterniRole> interniRole = _aplDetail.DejInterniRole(zobrazitNeplatneZaznamy);
                dgInterniRole.ItemsSource = interniRole;
            }
            else
            {
                dgInterniRole.ItemsSource = Seznamy.DejSeznamInternichRoli(zobrazitNeplatneZaznamy);
            }
        }

        /// <summary>
        /// Metoda slouzi ke zmene viditelnost tabu v zavislosti na typu zobrazeni
        /// </summary>
        private void zmenZobrazeni()
        {
            switch (_typZobrazeni)
            {
                case enTypZobrazeni.Novy:

                    tabDetail.Visibility = Visibility.Collapsed;
                    tabAuditLog.Visibility = Visibility.Collapsed;
                    tabList.Visibility = Visibility.Collapsed;

                    tabAdd.Visibility = Visibility.Visible;
                    tabAdd.IsSelected = true;

                    break;
                case enTypZobrazeni.Detail:

                    tabAdd.Visibility = Visibility.Collapsed;
                    tabList.Visibility = Visibility.Collapsed;

                    tabDetail.Visibility = Visibility.Visible;
                    tabAuditLog.Visibility = Visibility.Visible;
                    tabDetail.IsSelected = true;

                    break;
                case enTypZobrazeni.Prehled:

                    tabAdd.Visibility = Visibility.Collapsed;
                    tabDetail.Visibility = Visibility.Collapsed;
                    tabAuditLog.Visibility = Visibility.Collapsed;

                    tabList.Visibility = Visibility.Visible;
                    // The Prehled view reloads the grid every time it is shown. IsChecked is a
                    // nullable bool, and Convert.ToBoolean turns null into false, so invalid
                    // records stay hidden.
                    obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                    tabList.IsSelected = true;

                    break;
            }
        }

        /// <summary>
        /// Metoda zajistujici na zaklade dvojkliku zobrazeni detailu vybrane role
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // Double-clicking a row selects it first, so SelectedItem is the clicked role; it can
            // still be null, which is checked below.
            InterniRole interniRole = (InterniRole)dgInterniRole.SelectedItem;

            if (interniRole != null)
            {
                naplnDetail(interniRole);
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();

                // Mark the double-click as handled so that it goes no further once the detail is
                // open.
                e.Handled = true;
            }

        }

        /// <summary>
        /// Metoda pridá záznam o interní roli s definovaným okruhem působnosti.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                //kontrola na nevyplneny vstupni parametr
                if (_okruhPusobnosti == null)
                {
                    // No area of competence was picked in the dialog, so stop before anything is
                    // traced or saved.
                    MessageBox.Show(
                        "Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.",
                        "Chybně vyplněný formulář",
                        MessageBoxButton.OK,
                        MessageBoxImage.Hand);
                    return;
                }


                InterniRole novaRole = new InterniRole();
                novaRole.IdOkruhPusobnosti = _okruhPusobnosti.IdOkruhPusobnosti;
                novaRole.IdAplikace = _aplDetail.IdAplikace;
                novaRole.PlatnostOd = dpAddOd.SelectedDate;
                novaRole.DuvodOd = txtAddOd.Text;
                novaRole.PlatnostDo = dpAddDo.SelectedDate;
                novaRole.DuvodDo = txtAddDo.Text;

                string message = String.Format("EmployeeID = {0}, Inserting internal roles {1} {2}",
                    Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, novaRole.IdInterniRole, novaRole.OkruhPusobnosti.Popis);

                // The trace is written before Ulozit, so the attempt is logged even when the save
                // throws and the catch block shows the error.
                new Core.TraceLog().TraceAction(message, "ucInterniRole.Insert");

                novaRole.Ulozit();

                // The form is cleared only after a successful save; on an exception the entered
                // values stay so the user can correct them. txtAddOkruhPusobnosti is cleared by
                // btnPridat_Click instead.
                txtAddOd.Clear();
                txtAddDo.Clear();
                dpAddOd.SelectedDate = null;
                dpAddDo.SelectedDate = null;

                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
                e.Handled = true;
            }
            catch (Exception error)
            { msgBoxWithDetails.ShowError(error, msgBoxWithDetails.eIconStyle.Chyba, "Chyba"); }
        }

        /// <summary>
        /// Metoda zajistuje navrat na hlavni rozhrani
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        /// <summary>
        /// Metoda slouzi k naplneni aktualni informaci pro auditni log
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {

            // This relies on _inrDetail being set, which happens only through naplnDetail; the
            // audit tab is visible only in Detail mode.
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Core.Data.enTrida.InterniRole, _inrDetail.IdInterniRole);
        }

        /// <summary>
        /// Metoda ktera slouzi k aktualizaci roli v TAB DETAIL
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // The scope id is taken from the scope picked in the dialog, if any, together
                // with the application and the validity values from the detail form.
                _inrDetail.IdOkruhPusobnosti = _okruhPusobnosti != null ? _okruhPusobnosti.IdOkruhPusobnosti : _inrDetail.OkruhPusobnosti.IdOkruhPusobnosti;
                _inrDetail.IdAplikace = _aplDetail.IdAplikace;
                _inrDetail.PlatnostOd = dpDetailOd.SelectedDate;
                _inrDetail.DuvodOd = txtDetailOd.Text;
                _inrDetail.PlatnostDo = dpDetailDo.SelectedDate;
                _inrDetail.DuvodDo = txtDetailDo.Text;

                //trace log:                
                string message = String.Format("EmployeeID = {0}, Saving internal roles {1} {2}",
                    Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _inrDetail.IdInterniRole, _inrDetail.OkruhPusobnosti.Popis);

                new Core.TraceLog().TraceAction(message, "ucInterniRole.Insert");
                //konec traceLogu                

                _inrDetail.Ulozit();

                // Reload before switching back, so the overview shows the saved values.
                this.obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
                e.Handled = true;
            }
            catch (Exception error)
            { msgBoxWithDetails.ShowError(error, msgBoxWithDetails.eIconStyle.Chyba, "Chyba"); }
        }

        /// <summary>
        /// Metoda, která zajišťuje zobrazení formuláře Přidat před zobrazení jednotlivých
        /// formulářů. Všechna textboxy a datepickery zůstanou prázdné na místo původních, nebo prázdných
        /// hodnot.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            //Nastaveni vsech textboxu a checkboxu ketere se nachazi na formulari "Pridat"

            txtAddOkruhPusobnosti.Text = String.Empty;
            // Clear the scope chosen earlier so that a new role never inherits it; the null check
            // in btnPridatNovy_Click depends on this reset.
            _okruhPusobnosti = null;

            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        /// <summary>
        /// Metoda zajistujici obnoveni seznamu informaci dle vybrane polozky ve filtru.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }       

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            if (_inrDetail != null)
            {
                // Fill the detail before zmenZobrazeni so that the Detail tab already holds data
                // when it is selected.
                naplnDetail(_inrDetail);
            }
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Put the view back to the mode given to the constructor, so that a later Loaded shows
            // that mode again and not the last tab the user opened.
            _typZobrazeni = _defaultZobrazeni;
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Metoda slouží pro doubleclick pro okruh pusobnosti.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtOkruhPusobnosti_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            TextBox txtBoxTag = (TextBox)sender;
            // A disabled text box does not open the picker.
            if (txtBoxTag.IsEnabled)
            {
                // The list in the dialog is built for _aplDetail, which is null when the control
                // is used without an application.
                frmRelations frmRels = new frmRelations(frmRelations.enSeznam.OkruhyPusobnosti, _aplDetail);
                frmRels.UdalostDataVybrana += new RelationDataPickHandler(frmRels_UdalostDataVybrana);
                // ShowDialog is modal, so frmRels_UdalostDataVybrana runs before this call
                // returns.
                frmRels.ShowDialog();
            }
        }

        /// <summary>
        /// Metoda přebírá data z události udalostDataVybrana, která se spouští z formuláře
        /// frmRelations a následně je nastavuje dle aktuálně zvoleného zobrazení
        /// </summary>
        /// <param name="returnObject"></param>
        private void frmRels_UdalostDataVybrana(object returnObject)
        {
            // A null result is ignored and the previous choice is kept.
            if (returnObject != null)
            {
                _okruhPusobnosti = (OkruhPusobnosti)returnObject;

                // The picked scope is shown only in the text box of the view that is current; in
                // Prehled it is stored but not displayed.
                if (_typZobrazeni == enTypZobrazeni.Detail)
                {
                    txtDetailOkruhPusobnosti.Text = _okruhPusobnosti.ToString();
                }
                else if (_typZobrazeni == enTypZobrazeni.Novy)
                {
                    txtAddOkruhPusobnosti.Text = _okruhPusobnosti.ToString();
                }
            }
        }

        /// <summary>
        /// Metoda slouží pro znepatlnění interní role.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            //Sledování operací v traceLogu
            string message = String.Format("EmployeeID = {0}, Disabling internal roles {1} {2}",
                Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _inrDetail.IdInterniRole, _inrDetail.OkruhPusobnosti.Popis);

            // Log the invalidation before calling Zneplatnit on the role.
            new Core.TraceLog().TraceAction(message, "ucInterniRole.Insert");

            //Samotné znepaltnění interní role       
            _inrDetail.Zneplatnit();

            //Návrat na předchozí přehled a tabulku výsledků interních rolí.
            _typZobrazeni = enTypZobrazeni.Prehled;
            // Returning to Prehled reloads the grid, so the invalidated role disappears unless
            // invalid records are shown.
            zmenZobrazeni();

        }

        private void btnOdebrat_Click(object sender, RoutedEventArgs e)
        {
            // Removal works on the grid selection without asking for confirmation; the grid is
            // then reloaded with the current filter.
            if (dgInterniRole.SelectedItem != null)
            {
                InterniRole role = (InterniRole)dgInterniRole.SelectedItem;
                role.Smazat();
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
            }
        }
    }
}
