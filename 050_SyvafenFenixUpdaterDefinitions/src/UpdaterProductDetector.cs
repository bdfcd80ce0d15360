/*
 * Detects the updater itself. Its version comes from the running executable, and whether it can be
 * detected depends on a valid UpdaterConfiguration, which is read the first time it is needed.
 * GetCollectionUpdates builds an UpdaterProduct for what is installed, downloads updater.xml from
 * that product's updates URL into the temp folder, restores a product from the file and returns
 * the features that are newer there. StartSearchUpdates runs this search and records when it
 * finished.
 */
using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Windows.Forms;
using Syvafen.Fenix.Updater.Definitions.Updater;

namespace Syvafen.Fenix.Updater.Definitions
{
    public class UpdaterProductDetector : IProductDetector
    {
        private UpdaterConfiguration configuration;
        private DateTime? lastSearchWasAt;

        public Configuration Configuration
        {
            get
            {
                // The configuration is created and read on the first get only. Assigning null
                // through the setter makes the next get read it again.
                if (this.configuration == null)
                {
                    this.configuration = new UpdaterConfiguration();
                    this.configuration.Read();
                }

                return this.configuration;
            }

            set
            {
                // The cast throws for any Configuration that is not an UpdaterConfiguration.
                this.configuration = (UpdaterConfiguration)value;
            }
        }

        /// <summary>
        /// Null until StartSearchUpdates has finished once.
        /// </summary>
        public DateTime? LastSearchWasAt
        {
            get { return this.lastSearchWasAt; }
        }

        #region IProductDetector Members
        public Version DetectCurrentVersion()
        {
            FileVersion fileVersion = new FileVersion();
            // Returns the full four-part file version of the running executable.
            return fileVersion.GetVersion(Application.ExecutablePath);
        }

        public bool CanDetect()
        {
            return this.Configuration.IsValid();
        }

        public string CannotDetectReason()
        {
            // Returns an empty string when detection is possible, otherwise the resource message.
            if (this.CanDetect())
            {
                return string.Empty;
            }

            return Properties.Resources.ProductIsNotInstalled;
        }

        public void StartSearchUpdates()
        {
            // The list of updates is discarded. The time is recorded only after the search
            // returns, so a search that throws leaves the previous time in place.
            this.GetCollectionUpdates();
            this.lastSearchWasAt = DateTime.Now;
        }
        #endregion

        public Collection<Feature> GetCollectionUpdates()
        {
            Collection<Feature> featureCollection = new Collection<Feature>();
            // When the updater cannot be detected, nothing is downloaded and the empty collection
            // is returned.
            if (this.CanDetect())
            {
                UpdaterProduct installed = (UpdaterProduct)this.BuildInstalled();
                if (installed != null)
                {
                    const string fileName = "updater.xml";
                    // Every call uses the same file name in the user's temp folder.
                    string filePath = Path.Combine(Path.GetTempPath(), fileName);
                    FileDownload fileDownload = new FileDownload();
                    fileDownload.Download(installed.BuildUpdatesUrl(), fileName, filePath);
                    UpdaterProductXML xmlReader = new UpdaterProductXML(installed);
                    UpdaterProduct updatedUpdaterProduct = xmlReader.RestoreFromXML(filePath);
                    // The restored product is compared with the installed one built just above.
                    featureCollection = this.findUpdates(installed, updatedUpdaterProduct);
                }
            }

            return featureCollection;
        }

        public bool IsUpdateAvailable()
        {
            // Runs a full download and comparison on every call.
            return this.GetCollectionUpdates().Count > 0;
        }

        public Product BuildInstalled()
        {
            return this.buildProduct();
        }

        private UpdaterProduct buildProduct()
        {
            FileVersion fileVersion = new FileVersion();
            // The new product is bound to this detector. If the executable file is missing, its
            // version stays at the default.
            UpdaterProduct newInstalledUpdaterProduct = new UpdaterProduct(this);
            if (File.Exists(System.Windows.Forms.Application.ExecutablePath))
            {
                // Only the major and minor parts are used for the product, while features get the
                // full file version.
                newInstalledUpdaterProduct.Version = fileVersion.GetMajorMinorParts(System.Windows.Forms.Application.ExecutablePath);
            }

            this.buildFeatures(newInstalledUpdaterProduct);
            return newInstalledUpdaterProduct;
        }

        private void buildFeatures(UpdaterProduct updaterProduct)
        {
            FileVersion fileVersion = new FileVersion();
            // For each entry in KnownFeatures at this point, an installed feature is added with
            // the same key name, the product's description and the executable's full version.
            foreach (Feature feature in updaterProduct.KnownFeatures)
            {
                updaterProduct.AddApplicationFeature(feature.KeyName, updaterProduct.Description, fileVersion.GetVersion(Application.ExecutablePath));
            }
        }

        private FeatureCollection findUpdates(UpdaterProduct currentUpdaterProduct, UpdaterProduct newUpdaterProduct)
        {
            Feature feature;
            FeatureCollection featureCollection = new FeatureCollection();

            // Features are compared only when both products are equal under Subject.Equals,
            // meaning the same key name, description and version. Otherwise the result is empty.
            if (currentUpdaterProduct.Equals(newUpdaterProduct))
            {
                foreach (Feature item in currentUpdaterProduct.Features)
                {
                    feature = null;
                    if (newUpdaterProduct.Features.Contains(item.KeyName))
                    {
                        feature = newUpdaterProduct.Features[item.KeyName];
                        if (feature.IsNewerThen(item))
                        {
                            featureCollection.Add(feature);
                        }
                    }
                }
            }

            return featureCollection;
        }

        /// <summary>
        /// Builds an "Updater" feature with the executable's current version and an empty
        /// description.
        /// </summary>
        private Feature createFeature()
        {
            Feature feature = new Feature();
            feature.KeyName = "Updater";
            feature.Version = this.DetectCurrentVersion();
            feature.Description = "";
            return feature;
        }
    }
}
