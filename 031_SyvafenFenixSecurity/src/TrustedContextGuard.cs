/*
 * Decides whether the running program may go on, and throws SecurityException when it may not.
 * EnsureTrustedContext first builds a RuntimeContextInfo from the base directory and the Windows
 * identity. An identity of the form IIS APPPOOL\<pool> marks the run as IIS hosting. Under IIS,
 * the context must match one of the WebService entries that are read once from an embedded
 * TrustedContexts.xml into the static _policy list. Otherwise the main executable needs a valid
 * Authenticode signature whose signer certificate builds a fully revocation-checked chain and
 * carries the expected publisher and usage. The two paths exclude each other: IIS runs skip the
 * signature checks, and other runs never consult the policy list.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Linq;

namespace Syvafen.Fenix.Security
{
    internal sealed class TrustedContextGuard
    {
        /// <summary>
        /// LoadPolicy fills this during type initialization, so a missing or unreadable policy
        /// resource shows up as a TypeInitializationException rather than a SecurityException.
        /// </summary>
        private static readonly IList<TrustedContextEntry> _policy = LoadPolicy();

        /// <summary>
        /// Returns normally when the context is trusted and throws SecurityException otherwise;
        /// callers get no boolean result. Under IIS only the policy list decides, even when the
        /// process image is unsigned.
        /// </summary>
        public static void EnsureTrustedContext()
        {
            var context = BuildRuntimeContext();

            if (context.IsIis)
            {
                EnsureTrustedIisContext(context);
                return;
            }

            if (!ValidateCallingProcess())
                throw new SecurityException("Nedůvěryhodná aplikace");
        }

        // ============================
        // Runtime context
        // ============================

        private static RuntimeContextInfo BuildRuntimeContext()
        {
            var context = new RuntimeContextInfo();

            // The trailing separator is removed so that a base directory of C:\site\ compares
            // equal to a policy path written as C:\site\ or C:\site, which LoadPolicy trims the
            // same way.
            context.PhysicalPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar);
            context.AppPoolName = GetAppPoolNameFromIdentity();

            // Detekce běhu pod IIS pouze podle identity app poolu
            context.IsIis = !string.IsNullOrEmpty(context.AppPoolName);

            return context;
        }

        // ============================
        // AppPool detection
        // ============================

        private static string GetAppPoolNameFromIdentity()
        {
            // Any failure while reading the identity is swallowed and reported as null, so the run
            // is treated as non-IIS and goes through the signature checks.
            try
            {
                var identity = System.Security.Principal.WindowsIdentity.GetCurrent();

                if (identity == null || identity.Name == null)
                    return null;

                // Example: an identity named IIS APPPOOL\Orders yields "Orders". A service or user
                // account yields null, which BuildRuntimeContext reads as not running under IIS.
                if (identity.Name.StartsWith(@"IIS APPPOOL\", StringComparison.OrdinalIgnoreCase))
                    return identity.Name.Substring(@"IIS APPPOOL\".Length);

                return null;
            }
            catch
            {
                return null;
            }
        }

        // ============================
        // Process signature validation
        // ============================

        public static bool ValidateCallingProcess()
        {
            if (Process.GetCurrentProcess().MainModule == null)
                return false;

            var exePath = Process.GetCurrentProcess().MainModule.FileName;

            // Authenticode signature of the file itself (hash over the executable content)
            if (!IsFileSignatureValid(exePath))
                return false;

            X509Certificate2 cert;

            try
            {
                // Given a signed executable, this constructor loads the Authenticode signer's
                // certificate; if loading fails, the file is rejected.
                cert = new X509Certificate2(exePath);
            }
            catch
            {
                return false;
            }

            // Certificate chain validation (online revocation check)
            if (!ValidateCertificateChain(cert))
                return false;

            // Publisher validation
            if (!IsExpectedPublisher(cert))
                return false;

            return true;
        }

        /// <summary>
        /// The action identifier WinVerifyTrust uses for generic Authenticode verification of a
        /// file.
        /// </summary>
        private static readonly Guid WinTrustActionGenericVerifyV2 = new Guid("00AAC56B-CD44-11d0-8CC2-00C04FC295EE");

        /// <summary>
        /// Managed mirror of the native WINTRUST_FILE_INFO layout, so field order and types must
        /// match it; cbStruct holds the marshaled size, as the native API expects.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
        private sealed class WinTrustFileInfo
        {
            public int cbStruct = Marshal.SizeOf(typeof(WinTrustFileInfo));
            public string pcwszFilePath;
            public IntPtr hFile = IntPtr.Zero;
            public IntPtr pgKnownSubject = IntPtr.Zero;
        }

        /// <summary>
        /// Mirror of the native WINTRUST_DATA layout, passed by reference as a class. dwStateAction
        /// 0 requests a one-shot check, so no state handle has to be closed afterwards.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        private sealed class WinTrustData
        {
            public int cbStruct = Marshal.SizeOf(typeof(WinTrustData));
            public IntPtr pPolicyCallbackData = IntPtr.Zero;
            public IntPtr pSIPClientData = IntPtr.Zero;
            public int dwUIChoice = 2; // no UI
            public int fdwRevocationChecks = 0; // revocation is checked by the chain below
            public int dwUnionChoice = 1; // file
            public IntPtr pFile = IntPtr.Zero;
            public int dwStateAction = 0;
            public IntPtr hWVTStateData = IntPtr.Zero;
            public IntPtr pwszURLReference = IntPtr.Zero;
            public int dwProvFlags = 0;
            public int dwUIContext = 0;
        }

        [DllImport("wintrust.dll", ExactSpelling = true, CharSet = CharSet.Unicode)]
        private static extern int WinVerifyTrust(IntPtr hwnd, [MarshalAs(UnmanagedType.LPStruct)] Guid pgActionID, WinTrustData pWVTData);

        /// <summary>
        /// Returns true only when WinVerifyTrust reports 0. The file-info block is copied into
        /// unmanaged memory because WINTRUST_DATA holds it by pointer. DestroyStructure frees the
        /// marshaled path string and has to run before FreeHGlobal releases the block.
        /// </summary>
        private static bool IsFileSignatureValid(string path)
        {
            var fileInfo = new WinTrustFileInfo { pcwszFilePath = path };
            var fileInfoPtr = Marshal.AllocHGlobal(Marshal.SizeOf(typeof(WinTrustFileInfo)));
            try
            {
                // fDeleteOld is false because the freshly allocated block holds no earlier
                // structure to free.
                Marshal.StructureToPtr(fileInfo, fileInfoPtr, false);
                var data = new WinTrustData { pFile = fileInfoPtr };
                // Any non-zero status, such as a missing or mismatching signature, counts as
                // failure.
                return WinVerifyTrust(IntPtr.Zero, WinTrustActionGenericVerifyV2, data) == 0;
            }
            catch
            {
                return false;
            }
            finally
            {
                Marshal.DestroyStructure(fileInfoPtr, typeof(WinTrustFileInfo));
                Marshal.FreeHGlobal(fileInfoPtr);
            }
        }

        // ============================
        // Certificate validation
        // ============================

        private static bool ValidateCertificateChain(X509Certificate2 cert)
        {
            // Builds against the machine's trust stores, with online revocation checks on every
            // certificate in the chain. NoFlag ignores no chain error, so an expired, untrusted or
            // revoked certificate, or one whose revocation status can't be fetched, makes Build
            // return false.
            using (var chain = new X509Chain())
            {
                chain.ChainPolicy.RevocationMode = X509RevocationMode.Online;
                chain.ChainPolicy.RevocationFlag = X509RevocationFlag.EntireChain;
                chain.ChainPolicy.VerificationFlags = X509VerificationFlags.NoFlag;

                return chain.Build(cert);
            }
        }

        // ============================
        // Publisher validation
        // ============================

        private static bool IsExpectedPublisher(X509Certificate2 cert)
        {
            // Both tests are substring checks on the subject distinguished name and require the
            // same fixed name as CN and as O.
            if (!cert.Subject.Contains("CN=Syvafen Solutions a.s."))
                return false;

            if (!cert.Subject.Contains("O=Syvafen Solutions a.s."))
                return false;

            // The certificate is accepted only if some enhanced key usage extension lists
            // 1.3.6.1.5.5.7.3.3, the code-signing purpose. A certificate without that extension,
            // or with other usages only, is rejected.
            foreach (var extension in cert.Extensions)
            {
                var ekuExtension = extension as X509EnhancedKeyUsageExtension;

                if (ekuExtension != null)
                {
                    foreach (var usage in ekuExtension.EnhancedKeyUsages)
                    {
                        if (usage.Value == "1.3.6.1.5.5.7.3.3")
                            return true;
                    }
                }
            }

            return false;
        }


        // ============================
        // IIS trusted context validation
        // ============================

        private static void EnsureTrustedIisContext(RuntimeContextInfo context)
        {
            // Entries are tried in file order and the first match wins, so an empty policy list
            // rejects every IIS context.
            foreach (var entry in _policy)
            {
                if (entry.Matches(context))
                    return;
            }

            throw new SecurityException("Nedůvěryhodný aplikační kontext.");
        }

        // ============================
        // XML policy loader
        // ============================

        private static IList<TrustedContextEntry> LoadPolicy()
        {
            // Only the first resource whose name ends with TrustedContexts.xml, ignoring case, is
            // read, whatever prefix the resource name carries.
            var asm = Assembly.GetExecutingAssembly();

            string resourceName = null;

            foreach (var name in asm.GetManifestResourceNames())
            {
                if (name.EndsWith("TrustedContexts.xml", StringComparison.OrdinalIgnoreCase))
                {
                    resourceName = name;
                    break;
                }
            }

            if (resourceName == null)
                throw new InvalidOperationException("Trusted context policy resource not found.");

            using (var stream = asm.GetManifestResourceStream(resourceName))
            {
                if (stream == null)
                    throw new InvalidOperationException("Unable to load trusted context policy.");

                var doc = XDocument.Load(stream);

                var list = new List<TrustedContextEntry>();

                // IIS only policy
                foreach (var ws in doc.Root.Elements("WebService"))
                {
                    // Each WebService child of the root becomes one entry, and a missing name
                    // attribute or AppPool or PhysicalPath child leaves its field null. Example:
                    // AppPool ApiPool with PhysicalPath C:\web\api\ gives an entry with pool
                    // ApiPool and path C:\web\api.
                    var entry = new TrustedContextEntry();

                    var nameAttr = ws.Attribute("name");
                    if (nameAttr != null)
                        entry.Name = nameAttr.Value;

                    var appPoolElement = ws.Element("AppPool");
                    if (appPoolElement != null)
                        entry.ExpectedAppPool = appPoolElement.Value;

                    var physicalPathElement = ws.Element("PhysicalPath");
                    if (physicalPathElement != null)
                        entry.ExpectedPhysicalPath = physicalPathElement.Value.TrimEnd(Path.DirectorySeparatorChar);

                    list.Add(entry);
                }

                return list;
            }
        }
    }

    // ============================
    // Runtime context model
    // ============================

    public sealed class RuntimeContextInfo
    {
        public bool IsIis;
        public string AppPoolName;
        public string PhysicalPath;
        public string ExecutablePath;
    }

    /// <summary>
    /// One trusted IIS location from the policy file. Name is only carried along and plays no part
    /// in Matches.
    /// </summary>
    internal sealed class TrustedContextEntry
    {
        public string Name;
        public string ExpectedAppPool;
        public string ExpectedPhysicalPath;

        /// <summary>
        /// The physical path must match, ignoring case. The app pool is compared only when the
        /// entry names a pool other than DefaultAppPool. Example: path C:\web\api with
        /// DefaultAppPool accepts C:\WEB\API under any pool, while pool ApiPool rejects that path
        /// running as OtherPool. An entry without PhysicalPath keeps a null path and matches no
        /// context that has a path.
        /// </summary>
        public bool Matches(RuntimeContextInfo context)
        {
            if (!string.Equals(
                    ExpectedPhysicalPath,
                    context.PhysicalPath,
                    StringComparison.OrdinalIgnoreCase))
                return false;

            // Pokud je to IIS, musí sedět i AppPool
            if (!string.IsNullOrEmpty(ExpectedAppPool) &&
                !string.Equals(ExpectedAppPool, "DefaultAppPool", StringComparison.OrdinalIgnoreCase))
            {
                if (!string.Equals(
                        ExpectedAppPool,
                        context.AppPoolName,
                        StringComparison.OrdinalIgnoreCase))
                    return false;
            }

            return true;
        }
    }
}
