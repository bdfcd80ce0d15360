/*
 * Drives a WPF view for managing user groups: a list tab, a detail tab for the open group, and an
 * add tab for building a new group with its first members. The detail tab covers the group's
 * users, its audit log and its per-application permissions. Handlers set _typZobrazeni and then
 * call zmenZobrazeni, which shows the matching tabs and reloads the list whenever it returns to
 * the overview. Opening a group runs SkupinaEditace, which stores the group in _skupinaDetail,
 * loads its users and fills the combo of Fenix instances. Selecting an instance in that combo
 * stores it in the static _detailFenix2 and loads the group's applications, then the permission
 * panel of the first one. Detail and permission handlers read _skupinaDetail, and the application
 * handlers also read _detailFenix2, so both must be set by that path first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Documents;
using System.Windows.Input;
using Syvafen.IDM.Client.Classes;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucFenix2Skupiny : UserControl
    {
        /// <summary>
        /// IDs of users picked for a group being created. They are passed to the selection dialog,
        /// kept in step with the rows of dgAddUzivatele by the add and remove handlers, and emptied
        /// whenever the Novy view opens.
        /// </summary>
        private int[] seznamIdUzivateluNovaSkupina = new int[0];
        /// <summary>
        /// Current view mode; handlers assign it before calling zmenZobrazeni, which reads it to
        /// choose the visible tabs.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode restored by both the Loaded and the Unloaded handlers.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Group currently open in the detail tab, set by naplnDetail. refreshUzivatele,
        /// LoadAuditLog and the application handlers dereference it without a null check.
        /// </summary>
        private FenixIISkupina _skupinaDetail;
        /// <summary>
        /// Holds the user last processed by the loops that assign users to a group.
        /// </summary>
        private FenixIIUzivatel _uzivatelDetail;
        private bool _vratitZpetNaDetail = false;
        /// <summary>
        /// When non-null, returning to Prehled replaces this whole control with a fresh instance
        /// inside the parent DockPanel instead of switching tabs.
        /// </summary>
        private int? _strukturaId = null;

        /// <summary>
        /// Typ values of the open group's applications, rebuilt by refreshSeznamAplikaciSkupiny and
        /// handed to the application selection dialog.
        /// </summary>
        private int[] seznamTypyAplikaciUzivateleF2 = new int[0];
        /// <summary>
        /// Static, so it is shared by every instance of this control. It holds the Fenix instance
        /// chosen in cbF2Fenixy, and the application add and remove handlers read its IdFenix.
        /// </summary>
        private static Fenix2Fenix _detailFenix2;

        #region Konstruktor a procedury vlastni tridy 


            public ucFenix2Skupiny()
            {
                InitializeComponent();
            }

            /// <summary>
            /// Resets to the default mode and loads the group list with the flag false, regardless
            /// of the checkbox state.
            /// </summary>
            private void UserControl_Loaded(object sender, RoutedEventArgs e)
            {
                _typZobrazeni = _defaultZobrazeni;
                zmenZobrazeni();
                refreshSkupiny(false);
            }

            /// <summary>
            /// Resets the view on unload so the control does not keep a detail or add tab selected.
            /// </summary>
            private void UserControl_Unloaded(object sender, RoutedEventArgs e)
            {
                _typZobrazeni = _defaultZobrazeni;
                zmenZobrazeni();
            }

            /// <summary>
            /// Double-clicking a row opens the selected group in the detail tab; Handled stops the
            /// event from bubbling further.
            /// </summary>
            private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
            {
                SkupinaEditace();
                e.Handled = true;
            }
        
    #endregion

        //// START ---- Seznam skupin //////

            #region Obsluha daného nabídkového prvku
            private void checkSkupinyPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
            {
                // Checked and Unchecked both pass the checkbox's current state; Convert.ToBoolean
                // turns a null IsChecked into false.
                refreshSkupiny(Convert.ToBoolean(checkSkupinyPlatneZaznamy.IsChecked));
            }

            private void checkSkupinyPlatneZaznamy_Unchecked(object sender, RoutedEventArgs e)
            {
                refreshSkupiny(Convert.ToBoolean(checkSkupinyPlatneZaznamy.IsChecked));
            }

            private void btnObnovit_Click(object sender, RoutedEventArgs e)
            {
                refreshSkupiny(Convert.ToBoolean(checkSkupinyPlatneZaznamy.IsChecked));
            }

            /// <summary>
            /// Switching to Novy also clears the add form and its member list inside zmenZobrazeni.
            /// </summary>
            private void btnPridat_Click(object sender, RoutedEventArgs e)
            {
                _typZobrazeni = enTypZobrazeni.Novy;
                zmenZobrazeni();
            }
        #endregion

        #region Naplnění seznamu dat

        /// <summary>
        /// Replaces the grid's source with a freshly loaded list; the second argument is always
        /// null here.
        /// </summary>
        private void refreshSkupiny(bool zobrazitNeplatneZaznamy)
        {
            dgSkupiny.ItemsSource = FenixIISkupinaData.SeznamSkupin(zobrazitNeplatneZaznamy, null);
        }

        /// <summary>
        /// Loads the members and mirrors their IDs into _skupinaDetail.SeznamIdUzivateluSkupiny,
        /// which the add-user dialog receives. For example, members with IDs 4 and 9 give the array
        /// {4, 9}. _skupinaDetail must already be set, which SkupinaEditace ensures by calling
        /// naplnDetail first.
        /// </summary>
        private void refreshUzivatele(int idSkupina, bool zobrazitNeplatneZaznamy)
        {
            List<FenixIIUzivatel> seznam = FenixIISkupinaData.SeznamUzivateluSkupiny(idSkupina, zobrazitNeplatneZaznamy);
            dgUzivatele.ItemsSource = seznam;
            List<int> idUzivatelu = new List<int>();
            foreach(FenixIIUzivatel u in seznam)
            {
                idUzivatelu.Add(u.IdUzivatel);
            }
            _skupinaDetail.SeznamIdUzivateluSkupiny = idUzivatelu.ToArray();
            idUzivatelu.Clear();
        }

        #endregion 

        #region Detail skupiny //////
        private void btnDetailUzivatelePridat_Click(object sender, RoutedEventArgs e)
        {
        }

        private void btnDetailUzivateleObnovit_Click(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// After a confirmation whose default is No, removes each selected user from the open
        /// group. It then reloads the members with the flag false, which also rebuilds the ID
        /// array.
        /// </summary>
        private void btnDetailUzivatelZeSkupinyOdebrat_Click(object sender, RoutedEventArgs e)
        {
            if (dgUzivatele.SelectedItems.Count > 0)
            {
                if (MessageBox.Show("Vyřadit ze seznamu označené uživatele ?", "Vyřazení uživatele ze skupiny", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    for (int i = 0; i < dgUzivatele.SelectedItems.Count; i++)
                    {
                        ((FenixIIUzivatel)dgUzivatele.SelectedItems[i]).VyraditUzivateleZeSkupiny(_skupinaDetail.IdSkupina);
                    }
                    refreshUzivatele(_skupinaDetail.IdSkupina, false);
                }
            }
        }

        private void btnDetailUzivatelPridat_Click(object sender, RoutedEventArgs e)
        {
            // The dialog receives the current member IDs; its choice comes back through the event
            // handler below, and ShowDialog blocks until the dialog closes.
            frmFenix2Seznam formulare = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2Uzivatele, _skupinaDetail.SeznamIdUzivateluSkupiny);
            formulare.UdalostDataVybrana += new UdalostVyberuDat(frmFenix2Uzivatele_UdalostDataVybranaProDetail);
            formulare.ShowDialog();
        }


        /// <summary>
        /// The returned object is cast to a list of users, so any other type throws
        /// InvalidCastException. Each user is assigned to the open group, and the member grid
        /// reloads with the flag true only when at least one user was chosen.
        /// </summary>
        private void frmFenix2Uzivatele_UdalostDataVybranaProDetail(object returnObject)
        {
            List<FenixIIUzivatel> vybrano = new List<FenixIIUzivatel>();
            vybrano = (List<FenixIIUzivatel>)returnObject;

            for (int i = 0; i < vybrano.Count; i++)
            {
                _uzivatelDetail = vybrano[i];
                _uzivatelDetail.ZaraditUzivateleDoSkupiny(_skupinaDetail.IdSkupina);
            }

            if (vybrano.Count > 0)
            {
                refreshUzivatele(_skupinaDetail.IdSkupina, true);
            }

        }

        private void OnUzivateleGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
        }

        #endregion

        #region Zmena Zobrazeni //////
        /// <summary>
        /// Shows the tab set for _typZobrazeni and selects it. In Prehled mode with _strukturaId
        /// set, the parent must be a DockPanel, because the as-cast yields null otherwise and
        /// Children would then throw.
        /// </summary>
        private void zmenZobrazeni()
        {
            if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId != null)
            {
                DockPanel panel = (Parent as DockPanel);
                panel.Children.Clear();
                panel.Children.Add(new ucFenix2Skupiny());
            }
            else
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabOpravneniFenixII.Visibility = Visibility.Collapsed;

                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
                txtDetailNazev.Text = "";
                txtDetailPoznamka.Text = "";
                // Focus is deferred through the Dispatcher at Input priority, which runs after the
                // pending render of the newly visible tab, so the text box can actually take
                // focus.
                this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input, new System.Threading.ThreadStart(() => { txtAddNazev.Focus(); }));

                // Emptying the ID array together with the grid keeps both in step. Items.Clear
                // works here because rows are added through Items rather than ItemsSource.
                Array.Resize<int>(ref seznamIdUzivateluNovaSkupina, 0);
                dgAddUzivatele.Items.Clear();
            }
            else
            if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;

                tabDetail.Visibility = Visibility.Visible;
                tabOpravneniFenixII.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                
                tabDetail.IsSelected = true;
            }
            else
            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabOpravneniFenixII.Visibility = Visibility.Collapsed;

                tabList.Visibility = Visibility.Visible;
                // Reloading on every return to the list makes saves and invalidations visible
                // immediately.
                refreshSkupiny(Convert.ToBoolean(checkSkupinyPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// A null group leaves the form unchanged. Editing controls are enabled only when StavHist
        /// equals 3, and the users tab control follows the same state. A name such as "
        /// Administrators " matches after Trim and ToLower, so that group's name box stays locked.
        /// The audit log is reloaded last.
        /// </summary>
        private void naplnDetail(FenixIISkupina skupina)
        {

            bool zaznamNeniPlatny = true;

            if (skupina != null)
            {
                _skupinaDetail = skupina;
                txtDetailNazev.Text = _skupinaDetail.Nazev;
                txtDetailPoznamka.Text = _skupinaDetail.Poznamka;
                zaznamNeniPlatny = (_skupinaDetail.StavHist == 3);
                txtDetailPoznamka.IsEnabled = txtDetailNazev.IsEnabled = btnDetailSave.IsEnabled = btnZneplatnit.IsEnabled = zaznamNeniPlatny;
                tcDetailSkupinaUzivatele.IsEnabled = txtDetailPoznamka.IsEnabled;
                if (_skupinaDetail.Nazev.Trim().ToLower() == "administrators")
                {
                    txtDetailNazev.IsEnabled = false;
                }
                LoadAuditLog();
            }
        }

        private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        #endregion

        #region Vlastni operace s daty //////
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            // Does nothing unless a group is open.
            if (_skupinaDetail != null)
            {
                // An empty name is rejected, but a whitespace-only name passes IsNullOrEmpty and
                // is saved.
                if (string.IsNullOrEmpty(txtDetailNazev.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }
                else
                {
                    _skupinaDetail.Nazev = txtDetailNazev.Text;
                    _skupinaDetail.Poznamka = txtDetailPoznamka.Text;
                    _skupinaDetail.Ulozit();

                    // The view returns to the list whether or not akceOk is set; only the success
                    // message depends on it.
                    if (_skupinaDetail.akceOk)
                    {
                        MessageBox.Show("Skupina byla uložena.", "Uložení skupiny", MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                    _typZobrazeni = enTypZobrazeni.Prehled;
                    zmenZobrazeni();
                    e.Handled = true;
                }
            }
        }

        /// <summary>
        /// Creates a group from the add form. The duplicate check uses the trimmed name, while
        /// Nazev keeps the text as typed. Any exception is shown through msgBoxWithDetails instead
        /// of propagating.
        /// </summary>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                if (string.IsNullOrEmpty(txtAddNazev.Text))
                {
                    MessageBox.Show("Objekt, který chcete uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }
                FenixIISkupina skupina = new FenixIISkupina();
                skupina.Nazev = txtAddNazev.Text;
                skupina.Poznamka = txtAddPoznamka.Text;
                if (skupina.ExistujeSkupinaPodlenazvu(txtAddNazev.Text.Trim()))
                {
                    MessageBox.Show("Název skupiny uživatelů už existuje.", "Skupinu nelze uložit", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }
                skupina.UlozitNovyZaznam();

                // Users are assigned only when saving returned a positive IdSkupina; either way
                // the form is cleared and the list is shown.
                if (skupina.IdSkupina > 0)
                {
                    for (int i = 0; i < dgAddUzivatele.Items.Count; i++)
                    {
                        _uzivatelDetail = (FenixIIUzivatel)dgAddUzivatele.Items[i];
                        _uzivatelDetail.ZaraditUzivateleDoSkupiny(skupina.IdSkupina);
                    }
                }

                txtAddNazev.Text = string.Empty;
                txtAddPoznamka.Text = string.Empty;

                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Cancelling clears the text fields; the member grid and ID array are cleared the next
        /// time the Novy view opens.
        /// </summary>
        private void btnPridatZpet_Click(object sender, RoutedEventArgs e)
        {
            txtAddNazev.Text = string.Empty;
            txtAddPoznamka.Text = string.Empty;
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }



        /// <summary>
        /// Needs a selected row in the list grid. A MenuItem sender gets plural wording in the
        /// question, while a Button sender additionally switches back to the list afterwards.
        /// </summary>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            if (dgSkupiny.SelectedItem != null)
            {
                string nazevSpravce = (sender.GetType() == typeof(MenuItem)) ? "označené skupiny " : "skupinu";
                if (MessageBox.Show("Chcete skutečně zneplatnit " + nazevSpravce + "?", "Zneplatnění skupiny", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    // Every selected group that is currently valid is invalidated, except one
                    // named administrators after Trim and ToLower, which only gets a message.
                    // Already invalid groups are skipped silently.
                    for (int i = 0; i < dgSkupiny.SelectedItems.Count; i++)
                    {
                        FenixIISkupina skupina = (FenixIISkupina)dgSkupiny.SelectedItems[i];
                        if (skupina.JeAktualnePlatny && skupina.Nazev.Trim().ToLower() != "administrators")
                        {
                            skupina.Zneplatnit(skupina.IdSkupina);
                        }
                        if (skupina.JeAktualnePlatny && skupina.Nazev.Trim().ToLower() == "administrators")
                        {
                            MessageBox.Show("Skupinu " + skupina.Nazev + " nelze zneplatnit.", "Zneplatnění skupiny", MessageBoxButton.OK, MessageBoxImage.Information);
                        }
                    }
                    
                    refreshSkupiny(Convert.ToBoolean(checkSkupinyPlatneZaznamy.IsChecked));

                    if (sender is Button)
                    {
                        _typZobrazeni = enTypZobrazeni.Prehled;
                        zmenZobrazeni();
                    }
                }
            }
        }
        #endregion

        #region Audit Log 

        /// <summary>
        /// Loads the audit entries of class FenixII_Skupina for the open group's ID, so
        /// _skupinaDetail must be set.
        /// </summary>
        private void LoadAuditLog()
        {
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.FenixII_Skupina, _skupinaDetail.IdSkupina);
        }

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            LoadAuditLog();
        }
        #endregion

        #region Pro správce - skupiny //////
        private void mnuUpravitSkupinu_Click(object sender, RoutedEventArgs e)
        {
            SkupinaEditace();
        }

        /// <summary>
        /// The view switches to Detail before naplnDetail stores the group, and refreshUzivatele
        /// reads that stored group, so this order must hold. The users use the list checkbox's
        /// state. NaplnitKomboFenixu then selects the first Fenix, which triggers the selection
        /// handler that loads applications.
        /// </summary>
        private void SkupinaEditace()
        {
            if (dgSkupiny.SelectedItem != null)
            {
                FenixIISkupina skupina = (FenixIISkupina)dgSkupiny.SelectedItem;
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                naplnDetail(skupina);
                refreshUzivatele(skupina.IdSkupina, Convert.ToBoolean(checkSkupinyPlatneZaznamy.IsChecked));

                NaplnitKomboFenixu();
                lblNeniUzivatelF2.Content = "";
                lblF2Zamestnanec.Content = "Oprávnění skupiny "+ _skupinaDetail.Nazev;
                btnAplikaceOdebratFenix2.IsEnabled = btnAplikacePridatFenix2.IsEnabled = true;
            }

        }

        #region Přidání uživatelů

        private void btnAddUzivatelDoSkupinyPridat_Click(object sender, RoutedEventArgs e)
        {
            // The dialog receives the IDs already picked for the new group.
            frmFenix2Seznam formulare = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2Uzivatele, seznamIdUzivateluNovaSkupina);
            formulare.UdalostDataVybrana += new UdalostVyberuDat(frmFenix2Uzivatele_UdalostDataVybrana);
            formulare.ShowDialog();
        }

        /// <summary>
        /// Rebuilds the grid columns on each call and appends the chosen users to both the grid
        /// rows and the ID array. For example, picking user 5 and later user 7 gives {5, 7}.
        /// </summary>
        private void frmFenix2Uzivatele_UdalostDataVybrana(object returnObject)
        {
            List<FenixIIUzivatel> vybrano2 = new List<FenixIIUzivatel>();
            vybrano2 = (List<FenixIIUzivatel>)returnObject;
            dgAddUzivatele.Columns.Clear();

            DataGridTextColumn detailSkupinyUzivatelPrijmeni = new DataGridTextColumn();
            detailSkupinyUzivatelPrijmeni.Header = "Příjmení";
            detailSkupinyUzivatelPrijmeni.Binding = new Binding("Prijmeni");
            detailSkupinyUzivatelPrijmeni.Width = 200;
            // SortDirection on a column only sets the header arrow; the rows are actually ordered
            // by the SortDescription on Prijmeni added after the loop.
            detailSkupinyUzivatelPrijmeni.SortDirection = System.ComponentModel.ListSortDirection.Ascending;
            detailSkupinyUzivatelPrijmeni.CanUserSort = false;

            detailSkupinyUzivatelPrijmeni.SortDirection = System.ComponentModel.ListSortDirection.Ascending;
            dgAddUzivatele.Columns.Add(detailSkupinyUzivatelPrijmeni);

            DataGridTextColumn detailSkupinyUzivatelJmeno = new DataGridTextColumn();
            detailSkupinyUzivatelJmeno.Header = "Jméno";
            detailSkupinyUzivatelJmeno.Binding = new Binding("Jmeno");
            detailSkupinyUzivatelJmeno.MinWidth = 300;
            detailSkupinyUzivatelJmeno.CanUserSort = false;
            dgAddUzivatele.Columns.Add(detailSkupinyUzivatelJmeno);

            DataGridTextColumn detailSkupinyUzivatelPoznamka = new DataGridTextColumn();
            detailSkupinyUzivatelPoznamka.Header = "Poznámka";
            detailSkupinyUzivatelPoznamka.Binding = new Binding("Poznamka");
            detailSkupinyUzivatelPoznamka.MinWidth = 300;
            detailSkupinyUzivatelPoznamka.CanUserSort = false;
            dgAddUzivatele.Columns.Add(detailSkupinyUzivatelPoznamka);

            foreach (FenixIIUzivatel uzivatel in vybrano2)
            {
                dgAddUzivatele.Items.Add(uzivatel);

                Array.Resize<int>(ref seznamIdUzivateluNovaSkupina, seznamIdUzivateluNovaSkupina.Length + 1);
                seznamIdUzivateluNovaSkupina[seznamIdUzivateluNovaSkupina.Length - 1] = uzivatel.IdUzivatel;
            }
            dgAddUzivatele.Items.SortDescriptions.Add(new SortDescription("Prijmeni", ListSortDirection.Ascending));
        }

        /// <summary>
        /// IDs are collected first, so removing rows does not alter the selection being iterated.
        /// Each ID is then removed from the grid rows and from the ID array; List.Remove drops only
        /// its first occurrence.
        /// </summary>
        private void btnAdduzivatelZeSkupinyOdebrat_Click(object sender, RoutedEventArgs e)
        {
            if (dgAddUzivatele.SelectedItems.Count > 0)
            {
                if (MessageBox.Show("Vyřadit ze seznamu označené uživatele ?", "Vyřazení uživatelů ze skupiny", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    List<int> odhlasit = new List<int>();
                    for (int i = 0; i < dgAddUzivatele.SelectedItems.Count; i++)
                    {
                        FenixIIUzivatel uzivatel = (FenixIIUzivatel)dgAddUzivatele.SelectedItems[i];
                        odhlasit.Add(uzivatel.IdUzivatel);
                    }
                    foreach (var idOdhlasit in odhlasit)
                    {
                        for (int i = 0; i < dgAddUzivatele.Items.Count; i++)
                        {
                            if (((FenixIIUzivatel)dgAddUzivatele.Items[i]).IdUzivatel == idOdhlasit)
                            {
                                dgAddUzivatele.Items.Remove(dgAddUzivatele.Items[i]);

                                if (Array.IndexOf(seznamIdUzivateluNovaSkupina, idOdhlasit) >= 0)
                                {
                                    List<int> seznamIdUzivatelu = new List<int>(seznamIdUzivateluNovaSkupina);
                                    seznamIdUzivatelu.Remove(idOdhlasit);
                                    seznamIdUzivateluNovaSkupina = seznamIdUzivatelu.ToArray();
                                }
                            }
                        }
                    }
                }

            }
        }

        #endregion  
        #region Oprava Fenk II //////
        /// <summary>
        /// Removes the open group from each selected application, then reloads the list for the
        /// Fenix in _detailFenix2, which must be set by the combo.
        /// </summary>
        private void btnAplikaceOdebratFenix2_Click(object sender, RoutedEventArgs e)
        {
            if (lvAplikace.SelectedItems.Count > 0)
            {
                // Picks singular or plural wording from the number of selected applications.
                string oznaceneAplikace = (lvAplikace.SelectedItems.Count > 1) ? "označeným aplikacím ?" : "označené aplikaci ?"; 
                if (MessageBox.Show("Odebrat skupině přístup k " + oznaceneAplikace, "Odebrání uživatele z aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    for (int i = 0; i < lvAplikace.SelectedItems.Count; i++)
                    {
                        Fenix2Aplikace aplikace = (Fenix2Aplikace)lvAplikace.SelectedItems[i];
                        Fenix2SubjektAplikace odebrani = new Fenix2SubjektAplikace();
                            odebrani.IdAplikace = aplikace.IdAplikace;
                            odebrani.Id = _skupinaDetail.IdSkupina;
                        odebrani.SubjektOdebratZAplikace();
                    }
                    refreshSeznamAplikaciSkupiny(_detailFenix2.IdFenix, _skupinaDetail.IdSkupina);
                }
            }
        }

        private void btnAplikacePridatFenix2_Click(object sender, RoutedEventArgs e)
        {
            // The dialog receives the selected Fenix ID and the types of the applications the
            // group already has.
            frmFenix2Seznam formulare = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2AplikaceUzivateleF2, _detailFenix2.IdFenix, seznamTypyAplikaciUzivateleF2);
            formulare.UdalostDataVybranaOpravneniF2 += new UdalostVyberuDatOpravneniF2(frmFenix2AplikaceUzivatele_UdalostDataVybranaProDetail);
            formulare.ShowDialog();
        }


        /// <summary>
        /// Assigns the group to each chosen application with the admin flag returned by the dialog.
        /// </summary>
        private void frmFenix2AplikaceUzivatele_UdalostDataVybranaProDetail(object returnObject, bool jeAdministrator)
        {
            List<Fenix2Aplikace> vybrano = new List<Fenix2Aplikace>();
            vybrano = (List<Fenix2Aplikace>)returnObject;

            foreach (var item in vybrano)
            {
                Fenix2SubjektAplikace novyUzivatel = new Fenix2SubjektAplikace();
                    novyUzivatel.Id = _skupinaDetail.IdSkupina;
                    novyUzivatel.IdAplikace = item.IdAplikace;
                    novyUzivatel.NazevAplikace = item.Nazev;
                    novyUzivatel.JeAdmin = jeAdministrator;
                novyUzivatel.SubjektPridatKAplikaci();
            }

            // The refresh runs once for each chosen application, and not at all when nothing was
            // chosen.
            for (int i = 0; i < vybrano.Count; i++)
            {
                if (vybrano.Count > 0)
                {
                    refreshSeznamAplikaciSkupiny(_detailFenix2.IdFenix, _skupinaDetail.IdSkupina);
                }
            }
        }

        private void tabOpravneniFenixII_MouseUp(object sender, MouseButtonEventArgs e)
        {
            // Marks the mouse-up as handled so it does not bubble past the permissions tab.
            e.Handled = true;
        }

        /// <summary>
        /// The zero check uses the idSkupina parameter, but the query uses
        /// _skupinaDetail.IdSkupina. The type array gets one slot more than the application count,
        /// so three applications give {t1, t2, t3, 0}. When the list is non-empty, the first
        /// application is selected and its permissions are shown.
        /// </summary>
        private void refreshSeznamAplikaciSkupiny(int idFenix, int idSkupina)
        {
            if (idSkupina != 0)
            {
                List<Fenix2Aplikace> seznamAplikaci = Fenix2AplikaceData.SeznamAplikaciSkupiny(idFenix, _skupinaDetail.IdSkupina);
                seznamTypyAplikaciUzivateleF2 = new int[0];
                Array.Resize<int>(ref seznamTypyAplikaciUzivateleF2, seznamAplikaci.Count + 1);
                int i = 0;
                foreach (Fenix2Aplikace itemAplikace in seznamAplikaci)
                {
                    seznamTypyAplikaciUzivateleF2[i] = itemAplikace.Typ;
                    i++;
                }
                lvAplikace.ItemsSource = seznamAplikaci;
                dockOpravneni.Children.Clear();
                if (seznamAplikaci.Count > 0)
                {
                    lvAplikace.SelectedIndex = 0;
                    Fenix2Aplikace seznamAplikaciZvolena = (Fenix2Aplikace)lvAplikace.SelectedItem;
                    if (seznamAplikaciZvolena != null)
                        ZobrazitOpravneniAplikace(seznamAplikaciZvolena);
                }
            }
        }

        private void CbF2FenixySelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // The wait cursor covers the reload and is reset after it, including when no group is
            // open.
            Mouse.OverrideCursor = Cursors.Wait;
            if (_skupinaDetail != null)
            {
                if (cbF2Fenixy.Items.Count > 0)
                {
                    // The selection is stored in the static field, where the application handlers
                    // read it.
                    _detailFenix2 = (Fenix2Fenix)cbF2Fenixy.SelectedItem;
                    if (_detailFenix2 != null)
                    {
                        refreshSeznamAplikaciSkupiny(_detailFenix2.IdFenix, _skupinaDetail.IdSkupina);
                    }
                }
            }
            Mouse.OverrideCursor = null;
        }


        #region Opravneni aplikace
        /// <summary>
        /// Hosts a new ucFenix2Opravneni for the group and the given application in dockOpravneni,
        /// replacing any previous panel. A group ID of 0 returns early after restoring the arrow
        /// cursor, without touching the panel.
        /// </summary>
        private void ZobrazitOpravneniAplikace(Fenix2Aplikace aplikace)
        {
            if (aplikace == null)
                return;

            this.Cursor = Cursors.Wait;
            {
                if (_skupinaDetail != null)
                {
                    int idSkupina = _skupinaDetail.IdSkupina;

                    if (idSkupina == 0)
                    {
                        Label lblNodata = new Label();
                        lblNodata.Content = "Skupina není přiřazena k aplikaci " + aplikace.Nazev + ".";
                        this.Cursor = Cursors.Arrow;
                        return;
                    }

                    {
                        Fenix2SubjektAplikace uzivatelSkupinaAplikace = new Fenix2SubjektAplikace();
                        uzivatelSkupinaAplikace.Id = idSkupina;
                        uzivatelSkupinaAplikace.IdAplikace = aplikace.IdAplikace;
                        uzivatelSkupinaAplikace.IdFenix = aplikace.IdFenix;

                        lblF2Opravneni.Content = "Oprávnění skupiny k aplikaci " + aplikace.Nazev + ":";
                        dockOpravneni.Children.Clear();
                        dockOpravneni.Children.Add(new ucFenix2Opravneni(aplikace, _detailFenix2, uzivatelSkupinaAplikace, true, false));
                    }
                }
            }
            this.Cursor = Cursors.Arrow;
        }
        #endregion

        #region Interní procedury objektu //////
        /// <summary>
        /// Acts only when the sender is a ListViewItem; otherwise it returns without marking the
        /// event handled. It then shows the permissions of the list's current selection.
        /// </summary>
        private void lvAplikace_MouseUp(object sender, MouseButtonEventArgs e)
        {
            ListViewItem Klik = (sender as ListViewItem);
            if (Klik == null)
                return;


            Fenix2Aplikace uzivatelAplikace = (Fenix2Aplikace)lvAplikace.SelectedItem;
            if (uzivatelAplikace != null)
            {
                ZobrazitOpravneniAplikace(uzivatelAplikace);
            }

            e.Handled = true;
        }

        /// <summary>
        /// Loads the Fenix list with the flag false. Setting index 0 fires
        /// CbF2FenixySelectionChanged, which loads the open group's applications; a null list
        /// leaves the combo unchanged.
        /// </summary>
        private void NaplnitKomboFenixu()
        {
            Mouse.OverrideCursor = Cursors.Wait;
            List<Fenix2Fenix> fenixy = Fenix2FenixyData.SeznamFenixu(false);
            if (fenixy != null)
            {
                cbF2Fenixy.ItemsSource = fenixy;
                if (fenixy.Count > 0)
                {
                    cbF2Fenixy.SelectedIndex = 0;
                }
            }
            Mouse.OverrideCursor = null;
        }
        #endregion

        #endregion

        #endregion
    }
}
