using System;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Threading.Tasks;
using System.Windows.Forms.Integration;
using Syvafen.Fenix.NamedPipesLibrary.Models;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Abstracts
{
    /// <summary>
    /// A Fenix module started by the launcher and shown in one of its tabs: its process gets the session's
    /// connection data, its main window is placed into a panel hosted in the tab, follows the tab's size and takes
    /// commands through the module's named pipe.
    /// </summary>
    public abstract class Aplikace
    {
        protected Process process;

        protected Aplikace(string modulName, string exePath, string modulLongName, double height, double width, string connectionFile)
        {
            ModulName = modulName;
            ExePath = exePath;
            ModulLongName = modulLongName;
            ConnectionFile = connectionFile;
            Panel = new System.Windows.Forms.Panel { Width = (int)width, Height = (int)height };
            WindowsFormsHost = new WindowsFormsHost { Child = Panel };
        }

        public string ModulName { get; }
        public string ExePath { get; }
        public string ModulLongName { get; }
        public string ConnectionFile { get; }
        public System.Windows.Forms.Panel Panel { get; }
        public WindowsFormsHost WindowsFormsHost { get; }
        public bool SizeChangedSubscribed { get; set; }

        /// <summary>The module's main window has been placed into the panel.</summary>
        public bool FormLoadSuccess { get; protected set; }

        /// <summary>Command line the module is started with.</summary>
        protected abstract string Arguments { get; }

        public bool IsProcessRunning() => process != null && !process.HasExited;

        /// <summary>
        /// Starts the module and waits (at most the start timeout) for its main window, then takes that window into
        /// the panel.
        /// </summary>
        public async Task<bool> SpustitAplikaciAsync(int timeoutMs = 30000)
        {
            process = Process.Start(new ProcessStartInfo(ExePath, Arguments) { UseShellExecute = false });
            var start = DateTime.Now;
            while (IsProcessRunning() && process.MainWindowHandle == IntPtr.Zero && (DateTime.Now - start).TotalMilliseconds < timeoutMs)
            {
                await Task.Delay(100);
                process.Refresh();
            }
            if (!IsProcessRunning() || process.MainWindowHandle == IntPtr.Zero)
                return false;
            SetParent(process.MainWindowHandle, Panel.Handle);
            FormLoadSuccess = true;
            ZmenitVelikostAplikace(Panel.Height, Panel.Width);
            return true;
        }

        public void ZmenitVelikostAplikace(double height, double width)
        {
            Panel.Width = (int)width;
            Panel.Height = (int)height;
            if (FormLoadSuccess && IsProcessRunning())
                SupportStaticDLLsAndConstants.SetWindowPos(process.MainWindowHandle, IntPtr.Zero, 0, 0, (int)width, (int)height, 84);
        }

        /// <summary>Sends a command to the module's pipe and returns its answer.</summary>
        public async Task<string> OdeslatPrikazPresPipeServer(string prikaz)
        {
            if (!IsProcessRunning())
                return null;
            var server = new NamedPipeServer();
            server.SetName(ModulName, "M", process.Id);
            return await server.SendWithResponse(prikaz);
        }

        public void UkoncitAplikaci()
        {
            if (!IsProcessRunning())
                return;
            if (!process.CloseMainWindow() || !process.WaitForExit(5000))
                process.Kill();
        }

        [DllImport("user32.dll", SetLastError = true)]
        private static extern IntPtr SetParent(IntPtr hWndChild, IntPtr hWndNewParent);
    }
}
