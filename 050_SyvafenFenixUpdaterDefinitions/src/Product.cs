/*
 * Abstract base for a product that can be found and updated. It adds to Subject's key name,
 * description and version a required detector, the installed Features and a list of KnownFeatures.
 * Subclasses supply the updates URL and the configuration control used by ManualConfigurationForm.
 * CreateReport puts the product's own line above the features' report.
 */
using System;
using Syvafen.Fenix.Utilities.Text;

namespace Syvafen.Fenix.Updater.Definitions
{
    public abstract class Product : Subject
    {
        private IProductDetector productDetector;

        public FeatureCollection Features
        {
            get { return this.features; }
        }

        public FeatureCollection KnownFeatures
        {
            get { return this.knownFeatures; }
        }

        public IProductDetector Detector
        {
            get { return this.productDetector; }
        }

        /// <summary>
        /// A null detector throws, so Detector is never null afterwards. ProductDetectability calls
        /// Detector.CanDetect without a check.
        /// </summary>
        protected Product(IProductDetector detector)
        {
            if (detector == null)
            {
                throw new ArgumentNullException("detector");
            }

            this.productDetector = detector;
        }

        /// <summary>
        /// All three arguments must be non-null. A new Feature is built from them and appended to
        /// Features, which is created at field initialisation and never replaced.
        /// </summary>
        public void AddApplicationFeature(string keyName, string description, Version version)
        {
            if (keyName == null)
            {
                throw new ArgumentNullException("keyName");
            }

            if (description == null)
            {
                throw new ArgumentNullException("description");
            }

            if (version == null)
            {
                throw new ArgumentNullException("version");
            }

            Feature feature = new Feature();
            feature.Description = description;
            feature.KeyName = keyName;
            feature.Version = version;
            this.Features.Add(feature);
        }

        public abstract string BuildUpdatesUrl();

        public string CreateReport()
        {
            TextBuilder textBuilder = new TextBuilder();
            textBuilder.Append(this.ToString());
            // The product line from Subject.ToString comes first, then the features' report as a
            // separate paragraph.
            textBuilder.AppendParagraph(this.Features.CreateReport());
            return textBuilder.ToString();
        }

        public abstract ManualProductConfigurationForm GetProductConfigurationForm();

        private FeatureCollection features = new FeatureCollection();
        private FeatureCollection knownFeatures = new FeatureCollection();
    }
}
