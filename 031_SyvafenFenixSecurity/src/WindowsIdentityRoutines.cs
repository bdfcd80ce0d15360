using System;
using Microsoft.Win32;
using System.Security.Principal;
using System.Data.SqlClient;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Trieda dodava rozne obsluzne metody pre pracu s WindowsIdentity.
    /// </summary>
    internal sealed class WindowsIdentityRoutines
    {
        #region Konstanty
        private const string _domainSeparator = @"\";
        #endregion

        #region Konstruktor
        /// <summary>
        /// Privatny konstruktor, trieda obsahuje len staticke metody.
        /// </summary>
        private WindowsIdentityRoutines()
        {
        }
        #endregion

        #region Metody
        /// <summary>
        /// Metoda ziska z celkoveho nazvu instancie WindowsIdentity pouzivatelske meno.
        /// </summary>
        /// <param name="name">Nazov celkovy.</param>
        /// <returns>Pouzivatelske meno.</returns>
        public static string ExtractUserName(string name)
        {
            if (string.IsNullOrEmpty(name))
            {
                return String.Empty;
            }

            return name.Substring(findIndexOfDomaiSeparator(name) + 1);
        }

        /// <summary>
        /// Metoda ziska z celkoveho nazvu instancie WindowsIdentity domenu.
        /// </summary>
        /// <param name="name">Nazov celkovy.</param>
        /// <returns>Pouzivatelova domena.</returns>
        public static string ExtractDomainName(string name)
        {
            // The Contains check keeps Substring from receiving -1 when the name has no domain.
            if (!string.IsNullOrEmpty(name) && name.Contains(_domainSeparator))
            {
                return name.Substring(0, findIndexOfDomaiSeparator(name));
            }

            return String.Empty;
        }

        private static int findIndexOfDomaiSeparator(string name)
        {
            return name.IndexOf(_domainSeparator, StringComparison.CurrentCultureIgnoreCase);
        }

        /// <summary>
        /// Metoda z pouzivatelskeho mena vytvory nazov vratane nazvu domeny.
        /// </summary>
        /// <param name="userName">Nazov pouzivatela bez cesty.</param>
        /// <returns>Nazov pouzivatela aj s cestou.</returns>
        public static string MakeUserNameFormCurrentDomain(string userName)
        {
            return
                ExtractDomainName(WindowsIdentity.GetCurrent().Name) +
                _domainSeparator +
                ExtractUserName(userName);
        }

        /// <summary>
        /// Metoda kontroluje, ci zadane meno je identicke s nazvom aktualneho pouzivatela.
        /// </summary>
        /// <param name="name">Nazov pouzivatela.</param>
        /// <returns>Priznak, ci zadany nazov je nazov aktualneho pouzivatela.</returns>
        public static bool IsValidCurrentWindowsIdentityName(string name)
        {
            // The comparison ignores case. A null argument returns false and does not throw.
            return WindowsIdentity.GetCurrent().Name.Equals(name, StringComparison.CurrentCultureIgnoreCase);
        }
        #endregion
    }
}
