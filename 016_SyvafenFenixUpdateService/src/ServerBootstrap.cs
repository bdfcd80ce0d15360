/*
 * Locates, starts and probes a separate vault server executable so that callers can exchange
 * requests with it through Wire. TryEnsureServerStarted pings first. Only when that fails does it
 * search a fixed list of folders for the executable, start it hidden, and ping again until the
 * server answers or two seconds pass. Every ping also refreshes the static ServerWasStartedFromVB6
 * flag from the reply, and the session client reads that flag after a read to decide whether to
 * shut the server down. All state is static and shared by every caller in the process.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;

namespace Syvafen.Fenix.UpdateService
{
    internal class ServerBootstrap
    {
        /// <summary>
        /// Reflects only the most recent ping that got a reply; a ping that throws leaves the
        /// previous value in place.
        /// </summary>
        private static bool _serverWasStartedFromVB6;

        internal static bool ServerWasStartedFromVB6
        {
            get { return _serverWasStartedFromVB6; }
            set { _serverWasStartedFromVB6 = value; }
        }

        public static bool IsServerRunning()
        {
            if (TryPing(500))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Returns true with error left null when the server answers; on false, error holds a short
        /// reason used as an exception message. The started process is not kept, so readiness is
        /// judged only by a later ping reply.
        /// </summary>
        public static bool TryEnsureServerStarted(out string error)
        {
            error = null;

            // 1) fast ping: already running?
            if (TryPing(500))
                return true;

            // 2) fallback: Fenix folder path
            var exePath = ResolveServerPath();
            if (string.IsNullOrEmpty(exePath))
            {
                error = "Syvafen.Fenix.VaultServer.exe not found";
                return false;
            }

            // 3) start hidden
            try
            {
                var psi = new ProcessStartInfo
                {
                    FileName = exePath,
                    UseShellExecute = false,
                    CreateNoWindow = true,
                    WindowStyle = ProcessWindowStyle.Hidden
                };
                Process.Start(psi);
            }
            catch (Exception ex)
            {
                error = "Cannot start server: " + ex.Message;
                return false;
            }

            // 4) wait for server (e.g. 2s)
            if (!WaitForServer(2000))
            {
                error = "Server did not start in time";
                return false;
            }

            return true;
        }

        private static bool TryPing(int timeoutMs)
        {
            try
            {
                var resp = Wire.Split(Wire.SendAndReceive("PING", timeoutMs));

                // A reply whose split tokens include "VB6" anywhere sets the flag, even when the
                // first token is not OK.
                ServerWasStartedFromVB6 = resp.Any(p => p == "VB6");

                // Success requires the first token to be exactly "OK"; any other reply, or an
                // exception while sending, counts as not running.
                return resp.Length >= 1 && resp[0] == "OK";
            }
            catch
            {
                return false;
            }
        }

        private static bool WaitForServer(int totalTimeoutMs)
        {
            // With totalTimeoutMs 2000, each miss can take up to the 300 ms ping timeout plus the
            // 100 ms sleep, so about five attempts fit before giving up.
            int end = Environment.TickCount + totalTimeoutMs;

            while (Environment.TickCount < end)
            {
                if (TryPing(300))
                    return true;

                System.Threading.Thread.Sleep(100);
            }

            return false;
        }

        /// <summary>
        /// Candidate folders are tried in a fixed order and the first existing file wins. An empty
        /// string means none was found, which TryEnsureServerStarted tests with IsNullOrEmpty.
        /// </summary>
        private static string ResolveServerPath()
        {
            // primarny kanal:
            var baseDir = GetFenixInstallPath();
            if (!string.IsNullOrEmpty(baseDir))
            {
                var p = Path.Combine(baseDir, "Bin", "NET", "Syvafen.Fenix.VaultServer.exe");
                if (File.Exists(p))
                    return p;
            }

            // alternativni kanal: Sestaveni\Soubory\FENIX (resp. Efenix\Sestaveni\Soubory\EFENIX) pro vyvoj nove funkcionality
            baseDir = InstallationTools.newInstalledProductTargetPathFenix;
            if (!string.IsNullOrEmpty(baseDir))
            {
                var p = Path.Combine(baseDir, "Bin", "NET", "Syvafen.Fenix.VaultServer.exe");
                if (File.Exists(p))
                    return p;
            }

            // Fenix 3.0
            try
            {
                // Errors in these later probes are swallowed, so one unreadable location does not
                // stop the search from reaching the next.
                var programFilesX86 = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86);
                var fenixBin = Path.Combine(programFilesX86, "VELTETRA", "Fenix", "Bin", "NET");
                var p = Path.Combine(fenixBin, "Syvafen.Fenix.VaultServer.exe");
                if (File.Exists(p))
                    return p;
            }
            catch { }

            // zaloha: primarni cesta UpdateService  (pro testovani)
            try
            {
                // CodeBase is a URI, so it is converted to a local file path before its directory
                // is taken.
                string File_Path = new Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath;
                string ExePath = Path.GetDirectoryName(File_Path);
                var p = Path.Combine(ExePath, "Syvafen.Fenix.VaultServer.exe");
                if (File.Exists(p))
                    return p;
            }
            catch { }

            // posledni zaloha: pracovni adresar  (pro testovani)
            try
            {
                // Uses the folder of the host executable, which can differ from the assembly
                // folder checked just before.
                string PracAdr = Path.GetDirectoryName(Process.GetCurrentProcess().MainModule.FileName);
                var p = Path.Combine(PracAdr, "Syvafen.Fenix.VaultServer.exe");
                if (File.Exists(p))
                    return p;
            }
            catch { }

            return string.Empty;
        }

        private static string GetFenixInstallPath()
        {
            // A non-empty cached value from InstallationTools is returned directly. Otherwise the
            // detection call fills the ref string, which becomes the result and may stay empty.
            if (String.IsNullOrEmpty(InstallationTools.InstalledProductTargetPathFenix))
            {
                string installedProductVersionFenix = string.Empty;

                InstallationTools.DetectProductInstallState(
                    "AE81B074-5F28-11D5-BC42-005004693E0C",
                    "402034D7-6DE1-11D4-81FE-0050042E75FF",
                    ref installedProductVersionFenix);
                return installedProductVersionFenix;
            }
            else
            {
                return InstallationTools.InstalledProductTargetPathFenix;
            }
        }
    }
}
