/*
 * Shows one employee's access to an AIS and lets it be edited, saved or invalidated, then hands
 * the host DockPanel back to the AIS detail view. The Uzivatel constructor fills the Detail form
 * and keeps the user's AIS in _aisDetail. The Ais constructor only stores the AIS in Novy mode,
 * for which zmenZobrazeni changes nothing. Save and invalidate write a trace entry, call the
 * business method and then reuse btnZpet_Click to navigate back.
 */
using System;
using Syvafen.IDM.Business;
using System.Windows.Controls;
using Syvafen.IDM.Client.Business;
using System.Windows.Input;
using System.Windows;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucPristupyZamestnancu : UserControl
    {
        Ais _aisDetail;
        Uzivatel _uzivatelDetail;
        enTypZobrazeni _typZobrazeni;

        public ucPristupyZamestnancu(Ais ais)
        {
            InitializeComponent();

            _typZobrazeni = enTypZobrazeni.Novy;

            if (ais != null)
                _aisDetail = ais;

            zmenZobrazeni();
        }

        public ucPristupyZamestnancu(Uzivatel uzivatel)
        {
            InitializeComponent();

            _typZobrazeni = enTypZobrazeni.Detail;
            _uzivatelDetail = uzivatel;
            
            if (_uzivatelDetail != null)
            {
                _aisDetail = _uzivatelDetail.Ais;
                txtDetailAis.Text = _uzivatelDetail.Ais.Nazev;
                txtDetailZamestnanec.Text = _uzivatelDetail.Zamestnanec.Jmeno + " " + _uzivatelDetail.Zamestnanec.Prijmeni;
                dpDetailOd.SelectedDate = _uzivatelDetail.PlatnostOd;
                txtDetailOd.Text = _uzivatelDetail.DuvodOd;
                dpDetailDo.SelectedDate = _uzivatelDetail.PlatnostDo;
                txtDetailDo.Text = _uzivatelDetail.DuvodDo;
                checkDetailJeAdmin.IsChecked = _uzivatelDetail.JeAdmin;
            }

            zmenZobrazeni();
        }

        /// <summary>
        /// Zmena zobrazeni v závislosti na _typZobrazeni
        /// </summary>
        private void zmenZobrazeni()
        {
            if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;

                // A negative IdUzivatel makes the record read-only: the save and invalidate
                // buttons are hidden and every input is disabled. This block reads
                // _uzivatelDetail, so Detail mode needs a user to have been passed in.
                if (_uzivatelDetail.IdUzivatel < 0)
                {
                    btnDetailSave.Visibility = btnZneplatnit.Visibility = Visibility.Collapsed;
                    txtDetailOd.IsEnabled = txtDetailDo.IsEnabled = dpDetailOd.IsEnabled = dpDetailDo.IsEnabled = txtDetailOd.IsEnabled = checkDetailJeAdmin.IsEnabled = false;
                }

                // The audit log is loaded by calling the refresh handler directly; it ignores both
                // arguments, so passing null is enough.
                btnRefreshAuditLog_Click(null, null);
            }
        }

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.Uzivatel, _uzivatelDetail.IdUzivatel);
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // The control replaces itself: the parent DockPanel is emptied and given a new ucAis
            // detail for _aisDetail. If another AIS was picked by double-click, that AIS is the
            // one shown.
            var pnl = this.Parent as DockPanel;
            pnl.Children.Clear();
            pnl.Children.Add(new ucAis(enTypZobrazeni.Detail, _aisDetail.Ovm, _aisDetail, false));

            e.Handled = true;
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // IsChecked is a nullable bool; an indeterminate (null) box leaves JeAdmin as it
                // was.
                if (checkDetailJeAdmin.IsChecked != null)
                    _uzivatelDetail.JeAdmin = checkDetailJeAdmin.IsChecked.Value;
                _uzivatelDetail.PlatnostOd = dpDetailOd.SelectedDate;
                _uzivatelDetail.DuvodOd = txtDetailOd.Text;
                _uzivatelDetail.PlatnostDo = dpDetailDo.SelectedDate;
                _uzivatelDetail.DuvodDo = txtDetailDo.Text;


                // The trace entry is written before Ulozit. It holds the logged-in employee's id
                // and the user, employee and AIS ids, so the attempt is logged even when the save
                // fails.
                new Syvafen.Core.TraceLog().TraceAction(
                    $"EmployeeID = {Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec}, Saving user access {_uzivatelDetail.IdUzivatel} {_uzivatelDetail.IdZamestnanec} {_uzivatelDetail.IdAIS}",
                    "ucPristupyZamestnance.Save");
                _uzivatelDetail.Ulozit();

                // Navigation back happens only after Ulozit returns. If Ulozit throws, the catch
                // shows the error and the form stays open with its values.
                btnZpet_Click(this, e);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
        }

        private void txtAddAis_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            var frmRel = new frmRelations(frmRelations.enSeznam.AgendoveInformacniSystemy, _aisDetail.Ovm);
            frmRel.UdalostDataVybrana += frmRel_UdalostDataVybranaAis;
            frmRel.ShowDialog();
        }

        void frmRel_UdalostDataVybranaAis(object returnObject)
        {
            // A null result, such as a closed picker, keeps the current AIS.
            if (returnObject != null)
                _aisDetail = (Ais)returnObject;
        }

        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            new Syvafen.Core.TraceLog().TraceAction(
                $"EmployeeID = {Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec}, Disabling user access {_uzivatelDetail.IdUzivatel} {_uzivatelDetail.IdZamestnanec} {_uzivatelDetail.IdAIS}",
                "ucPristupyZamestnance.Save");

            _uzivatelDetail.Zneplatnit();
            btnZpet_Click(this, e);
        }
    }
}
