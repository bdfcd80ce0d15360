using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Threading;

namespace Syvafen.Fenix.UpdateService.Tests
{
    /// <summary>
    /// Runs the store stand-in stubs/042_Syvafen/public_store.py on the port of App.config, over a fresh data folder.
    /// </summary>
    public sealed class StoreServer : IDisposable
    {
        public const int Port = 18016;
        public string DataFolder { get; } = Path.Combine(Path.GetTempPath(), "store016_" + Guid.NewGuid().ToString("N"));
        private readonly Process process;

        public StoreServer()
        {
            Directory.CreateDirectory(DataFolder);
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(dir, "stubs")))
                dir = Path.GetDirectoryName(dir);
            process = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(dir, "stubs", "042_Syvafen", "public_store.py") + "\" \"" + DataFolder + "\" " + Port) { UseShellExecute = false });
            for (int i = 0; i < 100; i++)
            {
                try { using (new TcpClient("127.0.0.1", Port)) return; }
                catch (SocketException) { Thread.Sleep(100); }
            }
        }

        public void Dispose()
        {
            process.Kill();
            process.WaitForExit();
        }
    }
}
