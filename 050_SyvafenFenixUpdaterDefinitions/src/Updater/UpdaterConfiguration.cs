/*
 * Stores the updater's start interval as the single "Interval" entry of the "Updater"
 * configuration. The default is 0, which IsValid rejects until a positive value is loaded or set.
 */
using System.Collections.Generic;

namespace Syvafen.Fenix.Updater.Definitions.Updater
{
    public class UpdaterConfiguration : Configuration
    {
        private int intervalStart;
        public int IntervalStart
        {
            get { return intervalStart; }
            set { intervalStart = value; }
        }

        public override bool IsValid()
        {
            return IntervalStart > 0;
        }

        #region Initializing
        protected override void setupDefaultValues()
        {
            intervalStart = 0;
        }

        /// <summary>
        /// Initializes configured values using loaded configuration.
        /// See <see cref="Configuration.Load()"/>.
        /// </summary>
        /// <param name="loaded">Loaded data.</param>
        protected override void setupConfiguredValues(Dictionary<string, string> loaded)
        {
            string value = null;
            if (loaded.TryGetValue("Interval", out value))
            {
                // Convert.ToInt32 throws on non-numeric text or values beyond the int range, and
                // turns a null value into 0.
                intervalStart = System.Convert.ToInt32(value);
            }
        }

        protected override Dictionary<string, string> toData()
        {
            Dictionary<string, string> data = new Dictionary<string, string>();
            // This is written under the same key that setupConfiguredValues reads, so a saved 30
            // loads back as 30.
            data.Add("Interval", System.Convert.ToString(IntervalStart));
            return data;
        }
        #endregion

        public UpdaterConfiguration()
            : base("Updater")
        {
        }
    }
}
