using System;
using System.IO;
using System.Runtime.InteropServices;
using Microsoft.Win32;

namespace Syvafen.Fenix.Updater.Definitions
{
    /// <summary>
    /// The Fenix product as Windows Installer knows it: its product version.
    /// </summary>
    internal class cMsi
    {
        internal const string FenixProductCode = "{AE81B074-5F28-11D5-BC42-005004693E0C}";
        internal const string FenixExeComponentId = "{402034D7-6DE1-11D4-81FE-0050042E75FF}";

        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiGetProductInfoW")]
        private static extern uint MsiGetProductInfo(string product, string property, string valueBuffer, ref uint valueBufferLength);

        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiGetComponentPathW")]
        private static extern int MsiGetComponentPath(string product, string component, string pathBuffer, ref uint pathBufferLength);

        /// <summary>
        /// "VersionString" of the installed product; null when it is not installed (or there is no Windows Installer).
        /// </summary>
        public string ProductVersion
        {
            get
            {
                try
                {
                    uint length = 500;
                    string value = new string(' ', 500);
                    return MsiGetProductInfo(FenixProductCode, "VersionString", value, ref length) == 0 ? value.Substring(0, (int)length) : null;
                }
                catch (Exception)
                {
                    return null;
                }
            }
        }

        /// <summary>
        /// Folder of the product's main component (Fenix.exe); null when it is not installed.
        /// </summary>
        internal static string GetComponentFolder()
        {
            try
            {
                uint length = 260;
                string path = new string(' ', 260);
                MsiGetComponentPath(FenixProductCode, FenixExeComponentId, path, ref length);
                return length == 0 ? null : Path.GetDirectoryName(path.Substring(0, (int)length));
            }
            catch (Exception)
            {
                return null;
            }
        }
    }

    /// <summary>
    /// Folders of the installed Fenix: the installer's target folder, or the registry's path
    /// (HKLM\SOFTWARE\VELTETRA\Fenix\INSTALACE, "Path" when "PouzitCestyZRegistru" is 1).
    /// </summary>
    internal class cApplicationFolders
    {
        public static cApplicationFolders Instance { get; } = new cApplicationFolders();

        public string TargetPath
        {
            get
            {
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\VELTETRA\Fenix\INSTALACE"))
                {
                    if (key != null && Convert.ToString(key.GetValue("PouzitCestyZRegistru", "0")) == "1" && !string.IsNullOrEmpty(Convert.ToString(key.GetValue("Path"))))
                        return Convert.ToString(key.GetValue("Path"));
                }
                return cMsi.GetComponentFolder();
            }
        }
    }

    /// <summary>
    /// The installed Fenix application.
    /// </summary>
    internal class cApplication
    {
        public cApplicationFolders ApplicationFolders => cApplicationFolders.Instance;
    }
}
