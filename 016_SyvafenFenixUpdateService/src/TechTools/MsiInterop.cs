using System;
using System.Runtime.InteropServices;
using WindowsInstaller;

namespace Syvafen.Fenix.TechTools
{
    /// <summary>
    /// Windows Installer (msi.dll) functions that InstallationTools calls. Windows only.
    /// </summary>
    internal static class MsiInterop
    {
        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiGetComponentPathW")]
        internal static extern MsiInstallState MsiGetComponentPath(string product, string component, string pathBuffer, ref uint pathBufferLength);

        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiGetProductInfoW")]
        internal static extern MsiError MsiGetProductInfo(string product, string property, string valueBuffer, ref uint valueBufferLength);

        [DllImport("msi.dll", CharSet = CharSet.Unicode)]
        internal static extern MsiInstallUILevel MsiSetInternalUI(MsiInstallUILevel uiLevel, ref IntPtr window);

        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiSetExternalUIW")]
        internal static extern MsiInstallUIHandler MsiSetExternalUI(MsiInstallUIHandler handler, MsiInstallLogMode messageFilter, IntPtr context);

        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiConfigureProductW")]
        internal static extern MsiError MsiConfigureProduct(string product, MsiInstallLevel installLevel, MsiInstallState installState);

        [DllImport("msi.dll", CharSet = CharSet.Unicode, EntryPoint = "MsiInstallProductW")]
        internal static extern MsiError MsiInstallProduct(string packagePath, string commandLine);
    }

    internal delegate int MsiInstallUIHandler(IntPtr context, uint messageType, [MarshalAs(UnmanagedType.LPWStr)] string message);

    /// <summary>Result codes of the msi.dll functions (Win32 error codes).</summary>
    internal enum MsiError : uint
    {
        Success = 0,
        E_Fail = 0x80004005,
    }

    internal enum MsiInstallLevel
    {
        Default = 0,
    }

    [Flags]
    internal enum MsiInstallUILevel
    {
        None = 2,
        SourceResOnly = 0x100,
    }

    /// <summary>Message kinds in the top byte of the message type handed to the external UI handler.</summary>
    internal enum MsiInstallMessage : uint
    {
        Fatal = 0x00000000,
        Error = 0x01000000,
        Warning = 0x02000000,
        User = 0x03000000,
        Info = 0x04000000,
        FilesInUse = 0x05000000,
        ResolveSource = 0x06000000,
        OutOfDiskSpace = 0x07000000,
        ActionStart = 0x08000000,
        ActionData = 0x09000000,
        Progress = 0x0A000000,
        CommonData = 0x0B000000,
        Initialize = 0x0C000000,
        Terminate = 0x0D000000,
        ShowDialog = 0x0E000000,
    }

    /// <summary>Which messages msi.dll hands to the external UI handler: each bit is 1 shifted by a message kind.</summary>
    [Flags]
    internal enum MsiInstallLogMode : uint
    {
        None = 0,
        ExternalUI = 0x7FFF,
    }
}
