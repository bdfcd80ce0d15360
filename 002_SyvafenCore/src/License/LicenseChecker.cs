using System.Collections.Generic;
using Syvafen.Core;
using Syvafen.Fenix.SpolecneKlient.Licensing;
using Syvafen.Fenix.SpolecneKlient.LicensingII;

namespace Syvafen.Core.License
{
    /// <summary>
    /// Class provides methods (features) to control if licensed software is allowed to be used.
    /// </summary>
    public class LicenseChecker
    {
        private string _keyValue;


        /// <summary>
        /// Checks if license is valid by some way.
        /// </summary>
        /// <returns>True if license is valid.</returns>
        public bool IsLicenseValid()
        {
            // Always false; the stored key value is not evaluated.
            return false;
        }

        /// <summary>
        /// Gets list of features licensed (and allowed to use) in licensed software.
        /// </summary>
        public List<string> GetLicensedFeatures()
        {
            // Returns null rather than an empty list, so callers must check for null.
            return null;
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public LicenseChecker(string keyValue)
        {
            _keyValue = keyValue;
        }
    }
}
