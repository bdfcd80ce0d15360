using System;
using System.Windows;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Installation
{
    /// <summary>
    /// Checks that the installed product (its MSI version) fits the launcher's version.
    /// </summary>
    internal class MsiVersionChecker : VersionChecker
    {
        public MsiVersionChecker()
        {
            AppVersionToCheck = (Version)System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Clone();
            MinimalRequiredVersion = DefaultMinimalVersion;
            MaximalAllowedVersion = DefaultMaximalVersion;
        }

        /// <summary>
        /// True when the product is not installed on this computer or its version lies in the accepted range.
        /// </summary>
        public bool ActualMsiVersionTest(bool showMessage)
        {
            Version installed = Settings.CurrentProductVersion;
            if (installed == null)
                return true;
            bool result = installed.CompareTo(MinimalRequiredVersion) >= 0 && installed.CompareTo(MaximalAllowedVersion) <= 0;
            if (!result && showMessage)
                MessageBox.Show("Nainstalovaná verze aplikace " + installed + " neodpovídá verzi spouštěče " + AppVersionToCheck + "." + Environment.NewLine +
                    "Proveďte prosím aktualizaci.", Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Error);
            return result;
        }
    }
}
