/*
 * Replaces the desktop-wide normal arrow cursor with the system wait cursor through user32 calls,
 * and reloads the standard cursors afterwards. The change affects every application, so each
 * SetWaitCursor needs a matching RestoreCursor.
 */
using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    internal static class GlobalCursorHelper
    {
        const int OCR_NORMAL = 32512;
        const int OCR_WAIT   = 32514;
        const uint SPI_SETCURSORS = 0x0057;

        [DllImport("user32.dll", SetLastError = true)]
        private static extern bool SetSystemCursor(IntPtr hcur, uint id);

        [DllImport("user32.dll", SetLastError = true)]
        private static extern IntPtr LoadCursor(IntPtr hInstance, int lpCursorName);

        [DllImport("user32.dll", SetLastError = true)]
        private static extern IntPtr CopyIcon(IntPtr hIcon);

        [DllImport("user32.dll", SetLastError = true)]
        private static extern bool SystemParametersInfo(uint uiAction, uint uiParam, IntPtr pvParam, uint fWinIni);

        public static void SetWaitCursor()
        {
            IntPtr waitCursor = LoadCursor(IntPtr.Zero, OCR_WAIT);
            // SetSystemCursor takes ownership of the handle it gets and destroys it, so it is
            // given a copy rather than the shared cursor that LoadCursor returns.
            SetSystemCursor(CopyIcon(waitCursor), OCR_NORMAL);
        }

        public static void RestoreCursor()
        {
            SystemParametersInfo(SPI_SETCURSORS, 0, IntPtr.Zero, 0);
        }
    }
}
