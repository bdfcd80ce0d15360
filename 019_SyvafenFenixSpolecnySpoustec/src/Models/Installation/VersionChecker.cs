using System;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Installation
{
    /// <summary>
    /// Base of the version checks: the version the launcher runs as, and the range of versions (same major and
    /// minor version, any build) it accepts.
    /// </summary>
    internal abstract class VersionChecker
    {
        public Version AppVersionToCheck { get; protected set; }
        public Version MinimalRequiredVersion { get; set; }
        public Version MaximalAllowedVersion { get; set; }

        protected Version DefaultMinimalVersion => new Version(AppVersionToCheck.Major, AppVersionToCheck.Minor, 0, 0);
        protected Version DefaultMaximalVersion => new Version(AppVersionToCheck.Major, AppVersionToCheck.Minor, 0, 999);
    }
}
