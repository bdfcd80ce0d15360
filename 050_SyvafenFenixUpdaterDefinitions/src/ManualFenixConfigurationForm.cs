/*
 * Edits a FenixConfiguration: the installation folder, the version and the feature licence key.
 * The constructor uses the given configuration, or a new one when null, calls Read, and fills the
 * controls from it. ApplyChanges copies the control values back into that same instance, which
 * ManualConfigurationForm later collects through ConfigurationInstance and saves.
 */
using System;
using System.Windows.Forms;
using Syvafen.Fenix.Updater.Definitions.Fenix;

namespace Syvafen.Fenix.Updater.Definitions
{
    public partial class ManualFenixConfigurationForm : ManualProductConfigurationForm
    {
        private FenixConfiguration productConfigurationInstance;

        public ManualFenixConfigurationForm(FenixConfiguration configuration)
        {
            this.InitializeComponent();
            this.productConfigurationInstance = configuration;
            // Read runs in both cases, so even a passed-in instance is read before its values are
            // shown.
            if (this.productConfigurationInstance == null)
            {
                this.productConfigurationInstance = new FenixConfiguration();
            }

            this.productConfigurationInstance.Read();
            this.refreshControls();
        }

        public override Configuration ConfigurationInstance()
        {
            return this.productConfigurationInstance;
        }

        public override void ApplyChanges()
        {
            this.productConfigurationInstance.Folder = this.txtFolder.Text;
            // The text comes from a box with the "0.00" mask. It is passed through
            // FenixCommon.FormatProductVersion before System.Version parses it, and Version throws
            // on text it cannot parse.
            this.productConfigurationInstance.Version = new Version(FenixCommon.FormatProductVersion(this.mtxtVersion.Text));
            this.productConfigurationInstance.FeatureLicenseKey = this.txtFeatureLicenseKey.Text;
        }

        private void btnFolder_Click(object sender, EventArgs e)
        {
            // When the dialog is cancelled, the folder text stays as it was.
            if (this.folderBrowserDialog1.ShowDialog() == DialogResult.OK)
            {
                this.txtFolder.Text = this.folderBrowserDialog1.SelectedPath;
            }
        }

        private void btnFeatureLicenseKey_Click(object sender, EventArgs e)
        {
            FenixLicenseKeyReader fenixLicenceReader = new FenixLicenseKeyReader();
            // Whatever the reader returns replaces the current key text.
            this.txtFeatureLicenseKey.Text = fenixLicenceReader.ConnectAndReadLicensedFeaturesKey();
        }

        private void refreshControls()
        {
            this.txtFolder.Text = this.productConfigurationInstance.Folder;
            // A version that formats as "0.00" is shown as an empty mask instead of as zeros.
            if (FenixCommon.FormatProductVersion(this.productConfigurationInstance.Version) == "0.00")
            {
                this.mtxtVersion.Text = string.Empty;
            }
            else
            {
                this.mtxtVersion.Text = FenixCommon.FormatProductVersion(this.productConfigurationInstance.Version);
            }

            this.txtFeatureLicenseKey.Text = this.productConfigurationInstance.FeatureLicenseKey;
        }
    }
}
