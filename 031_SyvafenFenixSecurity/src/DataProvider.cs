namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Registry places shared by the Fenix client programs (HKEY_CURRENT_USER).
    /// </summary>
    internal static class DataProvider
    {
        /// <summary>
        /// The shared "!Spol" node; SmtpSettings reads its "Mail" subkey.
        /// </summary>
        internal const string FENIX_REGISTRY_FOLDER = @"Software\VELTETRA\Fenix\!Spol";
    }
}
