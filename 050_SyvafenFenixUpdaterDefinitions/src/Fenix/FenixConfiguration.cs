/*
 * Holds the Fenix install folder, version and feature license key as the "Fenix" product
 * configuration. Values are read from a loaded key/value dictionary or, as defaults, from the
 * application folder lookup and the MSI product version. toData writes them back under the same
 * three keys. IsValid accepts the configuration only when all three values are present and
 * fenix.exe exists in the folder. LicensedFeatures turns the stored key into Feature entries each
 * time it is read.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Serialization;

using Syvafen.Fenix.Internals;

using Syvafen.Fenix.SpolecneKlient.Licensing;

namespace Syvafen.Fenix.Updater.Definitions.Fenix
{
    /// <summary>
    /// Konfigurace Féniku v Updateru. Obsahuje položky potřebné ke stanovení firemní licence a ke stanovení
    /// detekovaných a dostupných funkcí.
    /// </summary>
    public class FenixConfiguration : ProductConfiguration
    {
        private const string applicationName = "Fenix";
        private const string folderKeyName = "Folder";
        private const string versionKeyName = "Version";
        private const string featureLicenseKeyName = "FeatureLicenseKey";

        private FeatureCollection licensedFeatures;
        public FeatureCollection LicensedFeatures
        {
            get
            {
                // A new collection is built on every read, so each caller gets its own list and
                // changes to it are not kept. Each read also queries the license factory again.
                FeatureCollection result = new FeatureCollection();
                addLicensedFeatures(result);
                return result;
            }
        }

        private void addLicensedFeatures(FeatureCollection target)
        {
            // Each licensed entry's Code becomes the KeyName of a new definition Feature, and only
            // that field is set here.
            foreach (Syvafen.Fenix.SpolecneKlient.Licensing.Feature licensed in new LicenseFactory().CreateFeatureLicense().GetLicensedFeatures(featureLicenseKey))
            {
                Feature feature = new Feature();
                feature.KeyName = licensed.Code;
                target.Add(feature);
            }
        }

        private string featureLicenseKey;
        public string FeatureLicenseKey
        {
            get => featureLicenseKey;
            set
            {
                // Null is stored as empty, so the field is never null. IsValid then treats it as
                // blank, and toData writes an empty string instead of null.
                if (value == null)
                {
                    featureLicenseKey = string.Empty;
                }
                else
                {
                    featureLicenseKey = value;
                }
            }
        }

        public override bool IsValid()
        {
            // All four checks must hold. Because && short-circuits, the file-system check runs
            // only after folder, key and a major version above zero are present. For example,
            // version 0.9 fails even when fenix.exe exists.
            return (
                StringRoutines.IsNotBlank(Folder) &&
                StringRoutines.IsNotBlank(this.FeatureLicenseKey) &&
                Version.Major > 0 &&
                isValidInstallFolder()
                );
        }

        /// <summary>
        /// Contols Target path by existence of one specific file.
        /// </summary>
        /// <returns></returns>
        private bool isValidInstallFolder()
        {
            // With Folder set to C:\Fenix, this checks whether C:\Fenix\fenix.exe exists.
            return File.Exists(Path.Combine(Folder, "fenix.exe"));
        }

        #region Initializing

        /// <summary>
        /// Initializes configured values using loaded configuration.
        /// See <see cref="Configuration.Load()"/>.
        /// </summary>
        /// <param name="loaded">Loaded data.</param>
        protected override void setupConfiguredValues(Dictionary<string, string> loaded)
        {
            string value = null;
            // A key missing from the dictionary leaves its current value unchanged. A malformed
            // version text such as "abc" makes the Version constructor throw.
            if (loaded.TryGetValue(folderKeyName, out value))
            {
                Folder = value;
            }
            if (loaded.TryGetValue(versionKeyName, out value))
            {
                Version = new Version(value);
            }
            if (loaded.TryGetValue(featureLicenseKeyName, out value))
            {
                FeatureLicenseKey = value;
            }
        }

        protected override void setupDefaultValues()
        {
            // Folder stays empty when the application folders instance has no target path, and
            // IsValid then rejects it.
            Folder = findInstalationTargePath();
            Version = findCurrentInstalledMsiVersion();
        }

        private String findInstalationTargePath()
        {
            string result = string.Empty;

            cApplicationFolders folders = cApplicationFolders.Instance;

            if (folders.TargetPath != null)
            {
                result = folders.TargetPath;
            }

            return result;
        }

        private Version findCurrentInstalledMsiVersion()
        {
            Version version = null;

            cMsi msi = new cMsi();

            // With no MSI product version, new Version() gives 0.0, which fails the Major > 0
            // check in IsValid.
            if (msi.ProductVersion == null)
            {
                version = new Version();
            }
            else
            {
                version = new Version(msi.ProductVersion);
            }

            return version;
        }

        protected override Dictionary<string, string> toData()
        {
            Dictionary<string, string> data = new Dictionary<string, string>();
            data.Add(folderKeyName, Folder);
            // Version 2.5 is written as "2.5", which setupConfiguredValues parses back into the
            // same Version.
            data.Add(versionKeyName, Version.ToString());
            data.Add(featureLicenseKeyName, featureLicenseKey);

            return data;
        }
        #endregion

        public FenixConfiguration() : base(applicationName) {
            licensedFeatures = new FeatureCollection();
            // The key starts empty rather than null, so toData and IsValid work before anything is
            // loaded.
            featureLicenseKey = string.Empty;
        }
    }
}
