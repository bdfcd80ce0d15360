using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using WindowsInstaller;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Installation
{
    /// <summary>
    /// Finds the installed products (Fenix and its administration, IDM) through Windows Installer and stores their
    /// install state, folder and drive type in Globals; the install path from the registry wins when the
    /// machine settings say so. The installed Fenix version is the product's MSI version.
    /// </summary>
    internal static class InstallationTools
    {
        private const string FenixProductCode = "AE81B074-5F28-11D5-BC42-005004693E0C";
        private const string FenixExeComponentId = "402034D7-6DE1-11D4-81FE-0050042E75FF";
        private const string IdmProductCode = "A131E4CF-6345-4580-88E6-31B9CCB3E411";
        private const string IdmClientExeComponentId = "C2359504-C2EB-429D-8A8B-87A40BDBFE88";

        public static void DetectProductInstallState()
        {
            Globals.MainProductInstallState = DetectProductInstallState(FenixProductCode, FenixExeComponentId, out string fenixPath);
            Globals.InstalledProductTargetPathFenix = fenixPath;
            if (Settings.LocalMachineInstallSettings.PouzitCestyZRegistru && !string.IsNullOrEmpty(Settings.LocalMachineInstallSettings.InstallPath))
                Globals.InstalledProductTargetPathFenix = Settings.LocalMachineInstallSettings.InstallPath;
            Globals.InstalledProductTargetPathDriveType = GetDriveType(Globals.InstalledProductTargetPathFenix);

            Globals.IdmProductInstallState = DetectProductInstallState(IdmProductCode, IdmClientExeComponentId, out string idmPath);
            Globals.InstalledProductTargetPathIDM = idmPath;
            Globals.IdmTargetPathDriveType = GetDriveType(idmPath);
        }

        /// <summary>The installed Fenix version, or null when the product is not installed.</summary>
        public static Version GetActualFenixVersion()
        {
            var value = new StringBuilder(500);
            uint length = (uint)value.Capacity;
            try
            {
                if (MsiGetProductInfo("{" + FenixProductCode + "}", "VersionString", value, ref length) != 0)
                    return null;
            }
            catch (Exception)
            {
                return null;
            }
            return Version.TryParse(value.ToString(), out Version version) ? version : null;
        }

        private static MsiInstallState DetectProductInstallState(string productCode, string componentId, out string installPath)
        {
            installPath = string.Empty;
            var path = new StringBuilder(260);
            uint length = (uint)path.Capacity;
            try
            {
                var state = (MsiInstallState)MsiGetComponentPath("{" + productCode + "}", "{" + componentId + "}", path, ref length);
                if (length != 0 && path.Length > 0)
                    installPath = Path.GetDirectoryName(path.ToString());
                return state;
            }
            catch (Exception)
            {
                return MsiInstallState.Unknown;
            }
        }

        private static DriveType GetDriveType(string path)
        {
            if (string.IsNullOrEmpty(path))
                return DriveType.Unknown;
            if (path.StartsWith(@"\\"))
                return DriveType.Network;
            return new DriveInfo(Path.GetPathRoot(path)).DriveType;
        }

        [DllImport("msi.dll", CharSet = CharSet.Unicode)]
        private static extern int MsiGetComponentPath(string product, string component, StringBuilder path, ref uint length);

        [DllImport("msi.dll", CharSet = CharSet.Unicode)]
        private static extern uint MsiGetProductInfo(string product, string property, StringBuilder value, ref uint length);
    }
}
