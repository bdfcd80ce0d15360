/*
 * Edits the UpdaterConfiguration's start interval through a numeric box. The constructor uses the
 * given configuration, or a new one when null, calls Read, and shows IntervalStart. ApplyChanges
 * writes the box's value back into the same instance, which is returned by ConfigurationInstance
 * for saving.
 */
using System.Windows.Forms;
using Syvafen.Fenix.Updater.Definitions.Updater;

namespace Syvafen.Fenix.Updater.Definitions
{
    public partial class ManualUpdaterConfigurationForm : ManualProductConfigurationForm
    {
        private UpdaterConfiguration productConfigurationInstance;

        public ManualUpdaterConfigurationForm(UpdaterConfiguration configuration)
        {
            this.InitializeComponent();
            this.productConfigurationInstance = configuration;
            if (configuration == null)
            {
                productConfigurationInstance = new UpdaterConfiguration();
            }

            this.productConfigurationInstance.Read();
            this.refreshControls();
        }

        private void refreshControls()
        {
            // The designer leaves the box at its default range of 0 to 100. Assigning a stored
            // value outside that range makes NumericUpDown throw.
            this.nUDInterval.Value = this.productConfigurationInstance.IntervalStart;
        }

        public override void ApplyChanges()
        {
            // The cast drops any fraction. With the box's default of zero decimal places, the
            // value is already whole.
            this.productConfigurationInstance.IntervalStart = (int)this.nUDInterval.Value;
        }

        public override Configuration ConfigurationInstance()
        {
            return this.productConfigurationInstance;
        }
    }
}
