/*
 * Gathers a one-off snapshot of the workstation: OS version and bitness, CPU name, memory, free
 * space on drive C, monitors, culture with date and number formats, domain membership, and
 * installed .NET runtimes. Collect fills a WorkstationInfo in one object initializer and calls a
 * helper for each value that needs WMI, the file system or an external process. Each helper
 * catches its own errors and returns a fallback ("", 0, "Unknown" or an empty list), so one
 * failing probe does not stop the rest. The values Collect reads directly are not guarded this
 * way.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Management;
using System.Globalization;
using System.Windows.Forms;

namespace Syvafen.Fenix.UpdateService
{
    /// <summary>
    /// Workstation hardware and environment info.
    /// </summary>
    public class WorkstationInfo
    {
        public string OsVersion { get; set; }
        public string OsArchitecture { get; set; }

        public string CpuName { get; set; }
        /// <summary>
        /// Megabytes, rounded down by integer division.
        /// </summary>
        public ulong TotalRamMb { get; set; }
        public ulong FreeDiskC_Mb { get; set; }

        public int MonitorCount { get; set; }
        public string PrimaryResolution { get; set; }

        public string UiCulture { get; set; }
        public string Culture { get; set; }

        public string ShortDatePattern { get; set; }
        public string DecimalSeparator { get; set; }

        public string NetworkType { get; set; }  // Domain / Local / Unknown

        /// <summary>
        /// Starts as an empty list, so it stays non-null when nothing is found.
        /// </summary>
        public List<string> DotNetRuntimes { get; set; } = new List<string>();

        public WorkstationInfo() { }
    }

    public static class WorkstationInfoCollector
    {
        public static WorkstationInfo Collect()
        {
            // OsVersion is the numeric Version in major.minor.build.revision form, not a product
            // name.
            return new WorkstationInfo
            {
                OsVersion = Environment.OSVersion.Version.ToString(),
                OsArchitecture = Environment.Is64BitOperatingSystem ? "x64" : "x86",

                CpuName = GetCpuName(),
                TotalRamMb = GetTotalRamMb(),
                FreeDiskC_Mb = GetFreeDiskMb("C"),

                MonitorCount = Screen.AllScreens.Length,
                PrimaryResolution = GetPrimaryResolution(),

                UiCulture = CultureInfo.InstalledUICulture.Name,
                Culture = CultureInfo.CurrentCulture.Name,

                ShortDatePattern = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern,
                DecimalSeparator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator,

                NetworkType = GetNetworkType(),
                DotNetRuntimes = GetInstalledDotNetRuntimes()
            };
        }

        // -------------------------------
        // WMI helpers
        // -------------------------------

        private static string GetCpuName()
        {
            try
            {
                // Only the first processor returned is used, so a machine with several processors
                // reports one name.
                using (var searcher = new ManagementObjectSearcher("SELECT Name FROM Win32_Processor"))
                {
                    foreach (ManagementObject mo in searcher.Get())
                    {
                        return Convert.ToString(mo["Name"]);
                    }
                }
            }
            catch { }

            return "";
        }

        private static ulong GetTotalRamMb()
        {
            try
            {
                using (var searcher = new ManagementObjectSearcher("SELECT TotalPhysicalMemory FROM Win32_ComputerSystem"))
                {
                    foreach (ManagementObject mo in searcher.Get())
                    {
                        // The byte count is divided twice by 1024: 17,179,869,184 bytes gives
                        // 16384 MB.
                        return Convert.ToUInt64(mo["TotalPhysicalMemory"]) / 1024 / 1024;
                    }
                }
            }
            catch { }
            return 0;
        }

        private static ulong GetFreeDiskMb(string driveLetter)
        {
            try
            {
                var drive = new DriveInfo(driveLetter);
                // AvailableFreeSpace is the space available to the current user, which can be less
                // than the total free space when disk quotas apply; 5,368,709,120 bytes gives
                // 5120.
                return (ulong)(drive.AvailableFreeSpace / 1024 / 1024);
            }
            catch { }
            return 0;
        }

        private static string GetPrimaryResolution()
        {
            try
            {
                var bounds = Screen.PrimaryScreen.Bounds;
                // Formatted as width x height, e.g. "1920x1080".
                return bounds.Width + "x" + bounds.Height;
            }
            catch { }
            return "";
        }

        private static string GetNetworkType()
        {
            try
            {
                string domain = Environment.UserDomainName;
                string machine = Environment.MachineName;

                // On a local account UserDomainName equals the machine name, which gives "Local".
                // A different non-blank domain, compared case-insensitively, gives "Domain".
                if (!string.IsNullOrWhiteSpace(domain) &&
                    !domain.Equals(machine, StringComparison.OrdinalIgnoreCase))
                {
                    return "Domain";
                }

                return "Local";
            }
            catch
            {
                return "Unknown";
            }
        }

        private static List<string> GetInstalledDotNetRuntimes()
        {
            List<string> result = new List<string>();
            try
            {
                // simple: run "dotnet --list-runtimes"
                string dotnetPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles),
                                                 "dotnet", "dotnet.exe");

                // Only the dotnet host under the Program Files folder is checked; when it is
                // absent the list stays empty.
                if (!File.Exists(dotnetPath))
                    return result;

                ProcessStartInfo psi = new ProcessStartInfo();
                psi.FileName = dotnetPath;
                psi.Arguments = "--list-runtimes";
                psi.RedirectStandardOutput = true;
                psi.UseShellExecute = false;
                psi.CreateNoWindow = true;

                using (Process p = Process.Start(psi))
                {
                    // All output is read before WaitForExit so the child cannot block on a full
                    // output pipe while this side waits for it to exit.
                    string output = p.StandardOutput.ReadToEnd();
                    p.WaitForExit();

                    // Each non-empty line is trimmed and kept as it is, so every entry is one raw
                    // line of the dotnet --list-runtimes listing.
                    var lines = output.Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries)
                                      .Select(x => x.Trim());

                    result.AddRange(lines);
                }
            }
            catch { }

            return result;
        }
    }
}
