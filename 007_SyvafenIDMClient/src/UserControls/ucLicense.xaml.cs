/*
 * Shows and replaces the application's license key. The typed key is checked on each text change
 * by a new feature-license checker, which turns the save button on or off, sets the status label
 * and lists the key's licensed features. Saving asks for confirmation and hands the key to
 * LicenseHolder. Only when that reports success does it confirm and reload the stored key into the
 * box.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;

using Syvafen.Core.License;
using Syvafen.Fenix.SpolecneKlient.Licensing;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary> Interakční logika pro ucLicense.xaml </summary>
    public partial class ucLicense : UserControl, Syvafen.Core.Data.IUserControl
    {
        /// <summary> Konstruktor UserControl </summary>
        public ucLicense()
        {
            InitializeComponent();
            // Labels are filled from resources after InitializeComponent, since the named controls
            // exist only once it has run.
            OverrideTextsInFormByResources();
        }

        #region LOAD

        private void UserControlLoaded(object sender, RoutedEventArgs e)
        {
            // Shows the key currently held by LicenseHolder; it is called again after a successful
            // save to show the stored key.
            txtLicenseNo.Text = LicenseHolder.LicenseKey;
        }

        #endregion

        #region CONTROL EVENTS

        private void BtnSaveClick(object sender, RoutedEventArgs e)
        {
            var res = System.Windows.MessageBox.Show(Syvafen.IDM.Client.Properties.Resources.msgLicenseNoBeforeChange
                                , Syvafen.IDM.Client.Properties.Resources.msgLicenseNoBeforeChangeTitle
                                , MessageBoxButton.YesNo
                                , MessageBoxImage.Question, MessageBoxResult.No);
            // The dialog defaults to No, so anything but an explicit Yes leaves the license
            // unchanged.
            if (res != MessageBoxResult.Yes)
                return;

            bool licensed = LicenseHolder.SetNewLicenseKey(txtLicenseNo.Text);
            // A rejected key ends here without any message from this control.
            if (!licensed)
                return;

            System.Windows.MessageBox.Show(Syvafen.IDM.Client.Properties.Resources.msgLicenseNoAfterChange
                                , Syvafen.IDM.Client.Properties.Resources.msgLicenseNoAfterChangeTitle
                                , MessageBoxButton.OK
                                , MessageBoxImage.Information);

            //re-init
            UserControlLoaded(null, null);
        }

        #endregion

        #region EVENTS

        private void TxtLicenseNoTextChanged(object sender, TextChangedEventArgs e)
        {
            string key = txtLicenseNo.Text;
            // A new checker is built on every text change, so the result reflects the whole
            // current text rather than earlier input.
            License license = new LicenseFactory().CreateFeatureLicense();
            bool isLicenseValid = license.Checker.IsValidKey(key);
            // Cleared first because the features are appended line by line below.
            txtLicenseFeatures.Text = "";

            if (isLicenseValid)
            {
                btnSave.IsEnabled = true;
                lblLicenseStatus.Content = Syvafen.IDM.Client.Properties.Resources.txtLicenseStatusOk;
                lblLicenseStatus.Foreground = Brushes.Green;
                foreach (Syvafen.Fenix.SpolecneKlient.Licensing.Feature oFeature in license.Checker.GetLicensedFeatures(key))
                {
                    txtLicenseFeatures.Text += oFeature.Description + System.Environment.NewLine;
                }
            }
            else
            {
                btnSave.IsEnabled = false;
                lblLicenseStatus.Content = Syvafen.IDM.Client.Properties.Resources.txtLicenseStatusWrongNo;
                lblLicenseStatus.Foreground = Brushes.Red;
                // A dash marks that no features apply to an invalid key.
                txtLicenseFeatures.Text = "-";
            }
        }

        #endregion

        /// <summary> Přepsání textů na formuláři z resource </summary>
        public void OverrideTextsInFormByResources()
        {
            lblTitle.Content = Properties.Resources.ucLicenseTitle;
            tabMain.Header = Properties.Resources.ucLicenseTabMainTitle;
            lblLicenseNo.Content = Properties.Resources.ucLicenseLabLicenseNo;            
            lblLicenseFeatures.Content = Properties.Resources.ucLicenseLabLicenseFeatures;
            btnSave.Content = Properties.Resources.ucLicenseBtnSave;
        }
    }

}
