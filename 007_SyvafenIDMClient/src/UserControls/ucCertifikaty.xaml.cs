/*
 * Manages certificates assigned to agenda information systems in one control with three tabs (add
 * form, detail and list), and only one tab is visible at a time. The field _typZobrazeni holds the
 * current mode. Handlers change that field and then call zmenZobrazeni, which hides the other tabs
 * and reloads the grid whenever the list is shown. Double-clicking a grid row fills the detail
 * tab, and saving or deleting from there returns to the list. The add form needs a file path and
 * an information system chosen in a relation picker, which rejects systems that already hold a
 * certificate. Save, insert, delete and display each write a trace-log line before the business
 * call.
 */
using Microsoft.Win32;
using System;
using System.Security.Cryptography.X509Certificates;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucCertifikaty.xaml
    /// </summary>
    public partial class ucCertifikaty : UserControl
    {
        /// <summary>
        /// Certificate shown in the detail tab. It is set by naplnDetail, read by save, display and
        /// delete, and set to null after a delete.
        /// </summary>
        Certifikat _certDetail;
        /// <summary>
        /// Information system chosen for the add form. It stays null until a pick passes the
        /// duplicate-certificate check, and btnPridatNovy_Click refuses to insert while it is null.
        /// </summary>
        Ais _aisDetail;
        /// <summary>
        /// Current mode, which zmenZobrazeni turns into tab visibility and selection.
        /// </summary>
        Business.enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode given to the constructor, kept so that UserControl_Unloaded can reset _typZobrazeni
        /// to it.
        /// </summary>
        Business.enTypZobrazeni _defaultZobrazeni;

        #region .ctor
        /// <summary>
        /// The mode is applied before the certificate is filled in, so a Detail control built with
        /// a certificate opens on the detail tab with its fields populated.
        /// </summary>
        public ucCertifikaty(Business.enTypZobrazeni typZobrazeni, Certifikat certifikat)
        {
            InitializeComponent();
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            // In Prehled mode this loads the grid, and UserControl_Loaded calls zmenZobrazeni
            // again, so the list is fetched here and again when the control loads.
            zmenZobrazeni();

            if (certifikat != null)
                naplnDetail(certifikat);
        }
        #endregion .ctor

        #region Methods
        void obnovDataGrid()
        {
            // The wait cursor is set on the control and through Mouse.OverrideCursor, so it shows
            // over the whole application while the list loads synchronously.
            this.Cursor = System.Windows.Input.Cursors.Wait;
            Mouse.OverrideCursor = Cursors.Wait;

            // The grid gets a freshly fetched list on every call, which replaces the previous
            // source and its selection.
            dgCert.ItemsSource = Data.Seznamy.DejSeznamCertifikatu();

            this.Cursor = System.Windows.Input.Cursors.Arrow;
            Mouse.OverrideCursor = Cursors.Arrow;
        }

        void naplnDetail(Certifikat certifikat)
        {
            if (certifikat != null)
            {
                _certDetail = certifikat;
                txtDetailAis.Text = _certDetail.Ais.ToString();
                txtDetailPopis.Text = certifikat.Popis;
                // Label text and colour both follow JePlatny (red when invalid, black otherwise).
                // The colour is set in both branches because the label is reused for each
                // certificate shown.
                txtPlatnost.Content = _certDetail.JePlatny ? "certifikát je platný" : "certifikát není platný";
                if (!_certDetail.JePlatny)
                    txtPlatnost.Foreground = Brushes.Red;
                else
                    txtPlatnost.Foreground = Brushes.Black;
            }
        }

        void zmenZobrazeni()
        {
            // Each branch hides the other two tabs and selects the visible one. A mode matching
            // none of the three branches leaves the tabs unchanged.
            if (_typZobrazeni == Business.enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
            }
            else if (_typZobrazeni == Business.enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == Business.enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Visible;
                // The grid reloads before the list tab is selected, so returning after a save,
                // insert or delete shows current data.
                obnovDataGrid();
                tabList.IsSelected = true;
            }
        }

        #endregion Methods
        #region EventHandlers
        void OnGridRowDoubleClick(object sender, RoutedEventArgs e)
        {
            // SelectedItem is null when the double-click lands outside any row, and then nothing
            // changes.
            Certifikat certificate = (Certifikat)dgCert.SelectedItem;
            if (certificate != null)
            {
                naplnDetail(certificate);
                _typZobrazeni = Business.enTypZobrazeni.Detail;
                zmenZobrazeni();
                e.Handled = true;
            }
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Only the mode is reset here. UserControl_Loaded reapplies it the next time the
            // control loads. For example, a control created in Prehled mode and left on the detail
            // tab reopens on the list.
            _typZobrazeni = _defaultZobrazeni;
        }

        private void btnCert_Click(object sender, RoutedEventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            // The path is copied only in Novy mode. A cancelled dialog leaves FileName empty, and
            // that empty value replaces the field's text.
            dlg.ShowDialog();
            if (_typZobrazeni == Business.enTypZobrazeni.Novy)
                txtAddCert.Text = dlg.FileName;
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Any exception from the trace call, the save or the list reload goes to the
                // catch, and the error dialog is shown.
                new Core.TraceLog().TraceAction(string.Format("EmployeeID = {0}, Saving certificate {1} {2}", Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _certDetail.IdCertifikat, _certDetail.Ais.Nazev), "ucCertifikat.Save", Core.enTraceLineType.Action);
                // Only the description is taken from the form. The certificate data and the
                // assigned system are saved as they are.
                _certDetail.Popis = txtDetailPopis.Text;
                _certDetail.Ulozit();
                _typZobrazeni = Business.enTypZobrazeni.Prehled;
                zmenZobrazeni();
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            obnovDataGrid();
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = Business.enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = Business.enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Both a certificate file path and a picked system are required. The password is
                // optional.
                if (string.IsNullOrEmpty(txtAddCert.Text) || _aisDetail == null)
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                }
                else
                {
                    Certifikat cert = new Certifikat();
                    cert.SetAis(_aisDetail.IdAis);
                    cert.Popis = txtAddPopis.Text;
                    // An empty password box is passed as null, not as an empty string.
                    cert.SetCertifikat(txtAddCert.Text, string.IsNullOrEmpty(txtAddCertHeslo.Text) ? null : txtAddCertHeslo.Text);
                    // The log line is written after SetAis and SetCertifikat and before Ulozit. An
                    // exception from those setup calls therefore skips both the log entry and the
                    // save.
                    new Core.TraceLog().TraceAction(string.Format("EmployeeID = {0}, Inserting certificate {1} {2}", Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, cert.Ais.Nazev, cert.Popis), "ucCertifikat.Insert", Core.enTraceLineType.Action);
                    cert.Ulozit();
                    _typZobrazeni = Business.enTypZobrazeni.Prehled;
                    zmenZobrazeni();
                    e.Handled = true;
                }
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        private void txtAddAis_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // The picked item comes back through the UdalostDataVybrana event, not through the
            // dialog's return value.
            frmRelations frm = new frmRelations(frmRelations.enSeznam.AgendoveInformacniSystemy);
            frm.UdalostDataVybrana += new RelationDataPickHandler(frmRels_UdalostDataVybrana);
            frm.ShowDialog();
        }

        void frmRels_UdalostDataVybrana(object returnObject)
        {
            // A probe Certifikat is queried by the picked system's id. When Existuje reports a
            // certificate, the pick is rejected.
            _aisDetail = (Ais)returnObject;
            Certifikat cert = new Certifikat();
            cert.DejCertifikatAisu(_aisDetail.IdAis);
            if (cert.Existuje())
            {
                MessageBox.Show(string.Format("K orgánu veřejné moci {0} a agendovému informačnímu systému {1} již je přiřazen certifikát a nelze k němu přiřadit další.", _aisDetail.Ovm.NazevOVM, _aisDetail.Nazev), "Chyba!", MessageBoxButton.OK, MessageBoxImage.Hand);
                // The pick is cleared and the picker reopens with this same handler, nested inside
                // the current call. This repeats until a system without a certificate is chosen or
                // the picker closes without a choice. txtAddAis keeps its earlier text meanwhile.
                _aisDetail = null;
                frmRelations frm = new frmRelations(frmRelations.enSeznam.AgendoveInformacniSystemy);
                frm.UdalostDataVybrana += new RelationDataPickHandler(frmRels_UdalostDataVybrana);
                frm.ShowDialog();
            }
            else
            {
                txtAddAis.Text = _aisDetail.ToString();
            }
        }

        private void btnDetailPodrobnosti_Click(object sender, RoutedEventArgs e)
        {
            new Core.TraceLog().TraceAction(string.Format("EmployeeID = {0}, Trying to display {1} {2}", Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _certDetail.IdCertifikat, _certDetail.Ais.Nazev), "ucCertifikat.ShowCertificate", Core.enTraceLineType.Action);
            // cert stays null when GetCertifikat throws, so after the message nothing is
            // displayed.
            X509Certificate2 cert = null;
            try
            {
                cert = _certDetail.GetCertifikat();
            }
            catch (Exception)
            {
                MessageBox.Show("Certifikát nelze zobrazit. " + Environment.NewLine + Environment.NewLine + "Buď není správné heslo, nebo jsou data certifikátu v databázi poškozena."
                    , "Zobrazení certifikátu", MessageBoxButton.OK, MessageBoxImage.Exclamation, MessageBoxResult.OK);
            }
            
            if (cert != null)
            {
                // Opens the standard Windows certificate viewer for the loaded certificate.
                X509Certificate2UI.DisplayCertificate(cert);
            }
        }

        private void btnSmazat_Click(object sender, RoutedEventArgs e)
        {
            //Logika mazání
            if (MessageBox.Show("Opravdu chcete odstranit tento certifikát z databáze ?","Odstranění certifikátu", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No)== MessageBoxResult.Yes)
            {
                new Core.TraceLog().TraceAction(string.Format("EmployeeID = {0}, Deleting certificate {1} {2}", Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _certDetail.IdCertifikat, _certDetail.Ais.Nazev), "ucCertifikat.Delete", Core.enTraceLineType.Action);
                _certDetail.Smazat();
                // The reference is dropped after Smazat, and the switch to Prehled reloads the
                // grid without the deleted row.
                _certDetail = null;
                _typZobrazeni = Business.enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }
        
        #endregion EventHandlers
    }
}
