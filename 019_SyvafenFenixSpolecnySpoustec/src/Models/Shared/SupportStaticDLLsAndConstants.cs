using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    /// <summary>
    /// Windows functions the launcher uses to place module windows and to end stuck threads.
    /// </summary>
    internal static class SupportStaticDLLsAndConstants
    {
        [DllImport("user32.dll", SetLastError = true)]
        internal static extern bool SetWindowPos(IntPtr hWnd, IntPtr hWndInsertAfter, int x, int y, int cx, int cy, uint uFlags);

        [DllImport("kernel32.dll", SetLastError = true)]
        internal static extern IntPtr OpenThread(uint dwDesiredAccess, bool bInheritHandle, uint dwThreadId);

        [DllImport("kernel32.dll", SetLastError = true)]
        internal static extern bool TerminateThread(IntPtr hThread, uint dwExitCode);
    }
}
