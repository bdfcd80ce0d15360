using System.Windows.Forms;

namespace Syvafen.Fenix.Updater.Definitions
{
    /// <summary>
    /// The Definition for detecting of Updater program itself.
    /// </summary>
	public class UpdaterProduct : Product
	{
        /// <summary>
        /// Returns: folder,where updater runs currently.
        /// </summary>
        /// <returns></returns>
		private static string getInstallationFolder()
		{
			// The updater's folder is wherever the running executable started, not a stored
			// setting.
			return Application.StartupPath;
		}

        public override string BuildUpdatesUrl()
        {
            // Major and minor are joined with the minor padded to two digits, so version 4.2 gives
            // verze402 and 4.12 gives verze412.
            return
                string.Format((System.Configuration.ConfigurationManager.AppSettings["UpdaterUpdatesUrl"] ?? "http://ftp.updates.example/fenix/software/updater/") + "verze{0}{1:D2}/updates",
                              Detector.DetectCurrentVersion().Major, Detector.DetectCurrentVersion().Minor);
        }

        #region Constructors and initializers

        /// <summary>
        /// Initializes a new instance of the <see cref="UpdaterProduct"/> class.
        /// It is necessary to have product in collection of products, but
        /// it will never be updated for now.
        /// </summary>
        public UpdaterProduct()
            : this(new UpdaterProductDetector())
		{ }
        /// <summary>
        /// Detectors can be passed in; the parameterless constructor uses the standard updater
        /// detector.
        /// </summary>
        public UpdaterProduct(IProductDetector detector)
            : base(detector)
        {
            KeyName = "Updater";
            // The known features are filled in during construction, so each instance starts with
            // the App feature already present.
            fillKnownFeatures();
        }

        private void fillKnownFeatures()
        {
            // The path is read when the product is created, so it reflects the startup folder of
            // the current process.
            ApplicationFeatureWithPath app = new ApplicationFeatureWithPath(getInstallationFolder());
            app.KeyName = "App";
            KnownFeatures.Add(app);
        }
        #endregion
        /// <summary>
        /// Start of the configuration form.
        /// </summary>
        /// <returns></returns>
        public override ManualProductConfigurationForm GetProductConfigurationForm()
        {
            // Both branches create the same form, so the method always returns a new updater
            // configuration form.
            ManualProductConfigurationForm result = null;

            // overriding of products
            if (result != null)
            {
                result = new ManualUpdaterConfigurationForm(null);
            }
            else
            {
                result = new ManualUpdaterConfigurationForm(null);
            }

            return result;
        }
	}
}
