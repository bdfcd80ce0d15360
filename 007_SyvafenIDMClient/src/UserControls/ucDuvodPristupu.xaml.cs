/*
 * Lists access reasons in a grid and edits one reason at a time on a detail tab, switching tabs
 * through _typZobrazeni and zmenZobrazeni. Double-clicking a row loads the selected reason into
 * _duvodDetail, and the add button loads a new one. Either way the text boxes are filled and the
 * detail tab is shown. Its save and delete buttons are then enabled from the logged-in employee's
 * rights to the reason's information system. Back, save and delete each rebind the grid to a new
 * DuvodPristupuSeznam before returning to the list tab.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucDuvodPristupu.xaml
    /// </summary>
    public partial class ucDuvodPristupu : UserControl
    {
        /// <summary>
        /// Only Prehled and Detail are handled by zmenZobrazeni. Any other value leaves the tabs as
        /// they are.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;

        private DuvodPristupuSeznam _duvodSeznam;
        private DuvodPristupu _duvodDetail;

        private void zmenZobrazeni(bool neaktualizovatDetail = false)
        {
            switch (_typZobrazeni)
            {
                case enTypZobrazeni.Prehled:
                    tabList.Visibility = Visibility.Visible;
                    tabDetail.Visibility = Visibility.Hidden;
                    tabList.IsSelected = true;
                    break;
                case enTypZobrazeni.Detail:
                    tabDetail.Visibility = Visibility.Visible;
                    tabList.Visibility = Visibility.Hidden;
                    tabDetail.IsSelected = true;
                    // The button state is recomputed on every entry to Detail, because
                    // _duvodDetail may be a different reason each time.
                    SetButtonPermmission();
                    break;
            }
        }


        private void SetButtonPermmission()
        {
            Zamestnanec employee = (Zamestnanec)Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec;

            // Without access to the reason's information system both buttons are disabled, whoever
            // wrote the reason.
            if (!employee.GetUserAccessToAis(_duvodDetail.IdAis))
            {
                btnDuvodDetailDelete.IsEnabled = false;
                btnDuvodDetailSave.IsEnabled = false;
                return;
            }

            // The reason's author or an active admin of its system may save. Delete also requires
            // IdDuvod to differ from Defaults.DefaultInt.
            if (Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec == _duvodDetail.IdZamestnanec
                || IsAdmin())
            {
                btnDuvodDetailSave.IsEnabled = true;
                this.btnDuvodDetailDelete.IsEnabled = _duvodDetail.IdDuvod == Syvafen.Core.Defaults.DefaultInt ? false : true;
            }
            else
            {
                btnDuvodDetailSave.IsEnabled = false;
                btnDuvodDetailDelete.IsEnabled = false;
            }
        }
        private bool IsAdmin()
        {
            Zamestnanec employee = (Zamestnanec)Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec;
            // Returns true at the first active access for the same system id that has JeAdmin and
            // JeAktualnePlatny. An employee with no such access gets false.
            foreach (Uzivatel o in employee.GetUserActiveAccesses())
            {
                if (o.IdAIS == _duvodDetail.IdAis && o.JeAdmin && o.JeAktualnePlatny)
                {
                    return true;
                }
            }

            return false;
        }

        private void refreshSeznam()
        {
            // A new list object is bound on every call, and UpdateLayout forces a layout pass so
            // the grid redraws at once.
            _duvodSeznam = new DuvodPristupuSeznam();
            dGDuvodSeznam.ItemsSource = _duvodSeznam;
            dGDuvodSeznam.UpdateLayout();
        }

        private void btnObnovitListDuvod_Click(object sender, RoutedEventArgs e)
        {
            refreshSeznam();
        }

        private void dGDuvodSeznam_MouseDoubleClick(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            if (dGDuvodSeznam.SelectedItem != null)
            {
                _duvodDetail = (DuvodPristupu)dGDuvodSeznam.SelectedItem;
                FillDetail();
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
            }
        }

        private void FillDetail()
        {
            if (_duvodDetail != null)
            {
                txtDuvod.Text = _duvodDetail.Duvod;
                txtZamestnanec.Text = _duvodDetail.Zamestnanec.CeleJmeno;
                txtDatumAktualizace.Text = _duvodDetail.DatumAktualizace.ToString();
            }            
        }

        private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
        {
            refreshSeznam();
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        private void btnPridatDuvod_Click(object sender, RoutedEventArgs e)
        {
            // The new reason's IdAis and IdZamestnanec are what SetButtonPermmission checks when
            // the detail tab opens.
            _duvodDetail = new DuvodPristupu();
            FillDetail();
            _typZobrazeni = enTypZobrazeni.Detail;
            zmenZobrazeni();
        }

        private void btnSmazatDuvod_Click(object sender, RoutedEventArgs e)
        {
            _duvodDetail.Smazat();
            refreshSeznam();
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        private void btnDuvodDetailSave_Click(object sender, RoutedEventArgs e)
        {
            // Empty or whitespace-only text is rejected. Nothing is saved and the detail tab stays
            // open.
            if (string.IsNullOrWhiteSpace(txtDuvod.Text))
            {
                MessageBox.Show("Vyplněné údaje nejsou kompletní. Záznam nelze uložit.", "Nevyplněná data", MessageBoxButton.OK, MessageBoxImage.Exclamation);
                return;
            }

            _duvodDetail.Duvod = txtDuvod.Text;
            // The update time is the local clock of this client at the moment of saving.
            _duvodDetail.DatumAktualizace = DateTime.Now;
            _duvodDetail.Ulozit();

            refreshSeznam();
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }




        public ucDuvodPristupu()
        {
            InitializeComponent();
            // Starts in list mode and binds the list before the first tab switch, so the grid is
            // populated when the control is first shown.
            _typZobrazeni = enTypZobrazeni.Prehled;
            refreshSeznam();
            zmenZobrazeni();
        }
    }
}
