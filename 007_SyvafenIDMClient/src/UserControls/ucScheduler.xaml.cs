/*
 * Manages schedulers for one AIS through three tabs: a list, a scheduler detail and an
 * agenda/activity sub-detail, with only one tab visible at a time. Every screen change sets
 * _typZobrazeni and then calls zmenZobrazeni, which reloads the tab being shown. _schedulerDetail
 * is the scheduler open in the detail tab, and _schedulerAgendaDetail is the agenda row open in
 * the sub-detail, or null for a new row. The Aplikace and Zamestnanec picks are kept in the text
 * boxes' Tag properties and are copied into the scheduler only on save. Agenda rows are added or
 * changed in the scheduler's in-memory list, but a deleted row has Smazat called on it at once.
 */
using System.Collections.Generic;
using Syvafen.IDM.Business;
using System.Windows.Controls;
using Syvafen.IDM.Client.Business;
using System.Windows.Input;
using System.Windows;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucScheduler : UserControl
    {
        Ais _ais;
        Scheduler _schedulerDetail;
        SchedulerAgenda _schedulerAgendaDetail;
        SchedulerSeznam _schedulerSeznam;
        enTypZobrazeni _typZobrazeni;

        public ucScheduler(Ais ais)
        {
            InitializeComponent();
            _ais = ais;
            _typZobrazeni = enTypZobrazeni.Prehled;
            refreshSeznam();
            zmenZobrazeni();
        }

        /// <summary>
        /// Zmena zobrazeni v závislosti na _typZobrazeni
        /// </summary>
        private void zmenZobrazeni(bool neaktualizovatDetail = false)
        {
            switch (this._typZobrazeni)
            {
                case enTypZobrazeni.Prehled:
                    tabDetail.Visibility = Visibility.Collapsed;
                    tabAgendaCinnost.Visibility = Visibility.Collapsed;
                    tabList.Visibility = Visibility.Visible;
                    tabList.IsSelected = true;
                    break;

                case enTypZobrazeni.Detail:
                    if (!neaktualizovatDetail)
                        refreshDetail();
                    else
                        refreshSeznamAgend();
                    tabDetail.Visibility = Visibility.Visible;
                    tabList.Visibility = Visibility.Collapsed;
                    tabAgendaCinnost.Visibility = Visibility.Collapsed;
                    tabDetail.IsSelected = true;
                    break;

                case enTypZobrazeni.SubDetail:
                    refreshAgendaCinnost();
                    tabDetail.Visibility = Visibility.Collapsed;
                    tabList.Visibility = Visibility.Collapsed;
                    tabAgendaCinnost.Visibility = Visibility.Visible;
                    tabAgendaCinnost.IsSelected = true;
                    break;
            }
        }


        /// <summary>
        /// Načtení seznamu Scheduleru
        /// </summary>
        private void refreshSeznam()
        {
            // A new SchedulerSeznam is built for _ais on every call, so the grid shows newly
            // loaded data instead of the previous collection.
            _schedulerSeznam = new SchedulerSeznam(_ais);
            dgSchedulerSeznam.ItemsSource = _schedulerSeznam;
            dgSchedulerSeznam.UpdateLayout();
        }

        /// <summary>
        /// Naplnění detailu daty
        /// </summary>
        private void refreshDetail()
        {
            // For a null scheduler the detail is blanked; otherwise Registr is shown, and the Tags
            // take the stored Aplikace and Zamestnanec, which refreshVazby then shows as text.
            if (_schedulerDetail != null)
            {
                txtRegistr.Content = _schedulerDetail.Registr;
                txtAplikace.Tag = _schedulerDetail.Aplikace;
                txtZamestnanec.Tag = _schedulerDetail.Zamestnanec;
            }
            else
            {
                txtRegistr.Content = string.Empty;
                txtAplikace.Tag = null;
                txtZamestnanec.Tag = null;
                dgSchedulerAgendaSeznam.ItemsSource = null;
            }

            refreshSeznamAgend();
            refreshVazby();
        }

        /// <summary>
        /// Načtení seznamu SchedulerAgend
        /// </summary>
        private void refreshSeznamAgend()
        {
            if (_schedulerDetail != null)
            {
                // ItemsSource is cleared first so that the grid rebinds even when the same list
                // instance is assigned again after an Add or Remove.
                dgSchedulerAgendaSeznam.ItemsSource = null;
                dgSchedulerAgendaSeznam.ItemsSource = _schedulerDetail.SchedulerAgendaSeznam;
            }
            else
            {
                dgSchedulerAgendaSeznam.ItemsSource = null;
            }

            // The context menu depends on the grid's row count, so it is recomputed after every
            // rebind.
            vysedeniContextMenuAgendaCinnost();
        }

        /// <summary>
        /// Aktualizace výběrových prvků detailu
        /// </summary>
        private void refreshVazby()
        {
            // Each Tag holds the chosen object, and its ToString is the text shown; an empty Tag
            // shows an empty string.
            txtAplikace.Text = (txtAplikace.Tag == null ? string.Empty : ((Aplikace)txtAplikace.Tag).ToString());
            txtZamestnanec.Text = (txtZamestnanec.Tag == null ? string.Empty : ((Zamestnanec)txtZamestnanec.Tag).ToString());
        }

        /// <summary>
        /// Aktualizace detailu Scheduler Agenda
        /// </summary>
        private void refreshAgendaCinnost()
        {
            if (_schedulerAgendaDetail == null)
            {
                txtAgenda.Text = null;
                txtCinnost.Text = null;
            }
            else
            {
                txtAgenda.Text = _schedulerAgendaDetail.KodAgenda;
                txtCinnost.Text = _schedulerAgendaDetail.KodCinnosti;
            }
        }

        private void mnuUpravit_Click(object sender, System.Windows.RoutedEventArgs e)
        {
            if (dgSchedulerSeznam.SelectedItem != null)
            {
                _schedulerDetail = (Scheduler)this.dgSchedulerSeznam.SelectedItem;

                this._typZobrazeni = enTypZobrazeni.Detail;
                this.zmenZobrazeni();
            }
        }

        private void dgSchedulerSeznam_MouseDoubleClick(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            if (dgSchedulerSeznam.SelectedItem != null)
            {
                _schedulerDetail = (Scheduler)this.dgSchedulerSeznam.SelectedItem;

                this._typZobrazeni = enTypZobrazeni.Detail;
                this.zmenZobrazeni();
            }
        }

        private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
        {
            // Obnovit is called on the open scheduler's agenda list before returning to the
            // overview, which is the path taken when leaving without saving.
            _schedulerDetail.SchedulerAgendaSeznam.Obnovit();
            this._typZobrazeni = enTypZobrazeni.Prehled;
            this.zmenZobrazeni();
        }

        private void txtAplikace_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // Both pickers are filtered by _ais and report back to the same handler,
            // frmRelVybrano, which decides by the result's type which Tag to fill.
            var frmRel = new frmRelations(frmRelations.enSeznam.Aplikace, _ais);
            frmRel.UdalostDataVybrana += new RelationDataPickHandler(frmRelVybrano);
            frmRel.ShowDialog();
        }

        private void txtZamestnanec_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            var frmRel = new frmRelations(frmRelations.enSeznam.Zamestnanci, _ais);
            frmRel.UdalostDataVybrana += new RelationDataPickHandler(frmRelVybrano);
            frmRel.ShowDialog();
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            // The picks are copied into the scheduler before JeNaplneno is checked, because
            // completeness is judged on the scheduler object itself. After a failed check, those
            // picks remain on _schedulerDetail.
            _schedulerDetail.Aplikace = (Aplikace)txtAplikace.Tag;
            _schedulerDetail.Zamestnanec = (Zamestnanec)txtZamestnanec.Tag;

            if (!_schedulerDetail.JeNaplneno)
            {
                MessageBox.Show("Vyplněné údaje nejsou kompletní. Záznam nelze uložit.", "Nevyplněná data",
                    MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            _schedulerDetail.Ulozit();
            this._typZobrazeni = enTypZobrazeni.Prehled;
            // After a save the list is reloaded before switching to the overview, so the saved row
            // appears in it.
            this.refreshSeznam();
            this.zmenZobrazeni();
        }

        void frmRelVybrano(object returnObject)
        {
            // A result that is neither an Aplikace nor a Zamestnanec, including null, leaves both
            // Tags unchanged.
            if (returnObject is Aplikace)
                txtAplikace.Tag = returnObject;

            if (returnObject is Zamestnanec)
                txtZamestnanec.Tag = returnObject;

            refreshVazby();
        }

        private void btnObnovitListScheduler_Click(object sender, RoutedEventArgs e)
        {
            this.refreshSeznam();
        }

        private void vysedeniContextMenuAgendaCinnost()
        {
            // Rules for the agenda menu: Novy is on by default, and Upravit and Odstranit are on
            // only when rows exist. A ROB or ROS scheduler with exactly one row cannot add or
            // delete, so it keeps that single row. For example, ROS with 1 row gives Novy off,
            // Upravit on, Odstranit off; with 2 rows all three are on; with 0 rows only Novy is
            // on.
            mnuAgendaCinnostNovy.IsEnabled = true;
            mnuAgendaCinnostUpravit.IsEnabled = true;
            mnuAgendaCinnostOdstranit.IsEnabled = false;

            if (this.dgSchedulerAgendaSeznam.Items.Count == 0)
            {
                this.mnuAgendaCinnostUpravit.IsEnabled = false;
            }

            if(this.dgSchedulerAgendaSeznam.Items.Count > 0)
            {
                this.mnuAgendaCinnostUpravit.IsEnabled = true;
                this.mnuAgendaCinnostOdstranit.IsEnabled = true;
            }

            // Because the row count is tested first, Registr is read only when there is exactly
            // one row, so an empty grid with no scheduler open never reaches _schedulerDetail.
            if (this.dgSchedulerAgendaSeznam.Items.Count == 1 && 
                (this._schedulerDetail.Registr == enRegistr.ROB || this._schedulerDetail.Registr == enRegistr.ROS))
            {
                this.mnuAgendaCinnostNovy.IsEnabled = false;
                this.mnuAgendaCinnostOdstranit.IsEnabled = false;
            }
        }

        private void mnuAgendaCinnostNovy_Click(object sender, RoutedEventArgs e)
        {
            // A null agenda detail marks a new row; refreshAgendaCinnost then clears both code
            // fields.
            this._schedulerAgendaDetail = null;
            this._typZobrazeni = enTypZobrazeni.SubDetail;
            this.zmenZobrazeni();
        }

        private void btnAgendaCinnostZpet_Click(object sender, RoutedEventArgs e)
        {
            this._typZobrazeni = enTypZobrazeni.Detail;
            this.zmenZobrazeni();
        }

        private void mnuAgendaCinnostUpravit_Click(object sender, RoutedEventArgs e)
        {
            upravitAgendaCinnost();
        }

        private void btnAgendaCinnostSave_Click(object sender, RoutedEventArgs e)
        {
            bool jeNaplneno = true;
            // Both codes must contain text other than white space; if either is empty, nothing is
            // changed.
            if (string.IsNullOrWhiteSpace(txtAgenda.Text))
                jeNaplneno = false;

            if (string.IsNullOrWhiteSpace(txtCinnost.Text))
                jeNaplneno = false;

            if (!jeNaplneno)
            {
                MessageBox.Show("Vyplněné údaje nejsou kompletní. Záznam nelze uložit.", "Nevyplněná data",
                    MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            if (_schedulerAgendaDetail == null)
            {
                // A new row is created with the open scheduler as its parent and is added to the
                // list before its codes are set.
                _schedulerAgendaDetail = new SchedulerAgenda(_schedulerDetail);
                _schedulerDetail.SchedulerAgendaSeznam.Add(_schedulerAgendaDetail);
            }

            _schedulerAgendaDetail.KodAgenda = txtAgenda.Text;
            _schedulerAgendaDetail.KodCinnosti = txtCinnost.Text;

            this._typZobrazeni = enTypZobrazeni.Detail;
            // Passing true returns to the detail tab without refreshDetail, so unsaved Aplikace
            // and Zamestnanec picks are kept.
            this.zmenZobrazeni(true);
        }

        private void dgSchedulerAgendaSeznam_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            upravitAgendaCinnost();
        }

        private void upravitAgendaCinnost()
        {
            _schedulerAgendaDetail = (SchedulerAgenda)this.dgSchedulerAgendaSeznam.SelectedItem;

            // With no row selected, the view stays on the detail tab.
            if (_schedulerAgendaDetail != null)
            {
                this._typZobrazeni = enTypZobrazeni.SubDetail;
                this.zmenZobrazeni();
            }
        }

        private void mnuAgendaCinnostOdstranit_Click(object sender, RoutedEventArgs e)
        {
            var smazanyItem = (SchedulerAgenda)this.dgSchedulerAgendaSeznam.SelectedItem;
            if (smazanyItem != null)
            {
                // Smazat runs on the row itself before it is removed from the in-memory list, so
                // the deletion does not wait for the scheduler's save.
                smazanyItem.Smazat();
                _schedulerDetail.SchedulerAgendaSeznam.Remove(smazanyItem);
                // Re-entering Detail mode with true rebinds only the agenda list, keeping
                // unsaved Aplikace and Zamestnanec picks.
                this.zmenZobrazeni(true);
            }
        }
    }
}
