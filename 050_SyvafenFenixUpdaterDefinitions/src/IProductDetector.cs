using System;
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Updater.Definitions
{
    /// <summary>
    /// Contract for standard detectors of program product installations.
    /// It's responsible for reporting back the results.
    /// </summary>
	public interface IProductDetector
	{
		/// <summary>
        /// Detects the program product installations using passed collection of configurations
        /// and returns the product or the product, if not detectable.
		/// </summary>
        Product BuildInstalled();

        /// <summary>
        /// Gets or sets the configuration of program product to detect.
        /// </summary>
        /// <value>
        /// The configuration.
        /// </value>
        Configuration Configuration { get; set; }

		/// <summary>
        /// Tries to detect <see cref="IProductConfiguration"/> to detect the product.
		/// </summary>
		/// <returns></returns>
		bool CanDetect();

		/// <summary>
        /// Reason, why given <see cref="IProductConfiguration"/> cannot be used to detect the product.
		/// </summary>
		/// <returns></returns>
		string CannotDetectReason();

        /// <summary>
        /// Detect currently installed product version.
        /// </summary>
        /// <returns></returns>
        Version DetectCurrentVersion();

        /// <summary>
        /// Searches updates (for current product version).
        /// </summary>
        void StartSearchUpdates();

        /// <summary>
        /// Tests if any update (for current product version) is available.
        /// </summary>
        /// <returns>True if at least one update is available, false otherwise.</returns>
        bool IsUpdateAvailable();

        /// <summary>
        /// Lists updates available (for current product version).
        /// </summary>
        /// <returns>List of all updates.</returns>
        Collection<Feature> GetCollectionUpdates();

        /// <summary>
        /// Gets flag if any search for updates has been made.
        /// </summary>
        DateTime? LastSearchWasAt { get; }
	}
}
