/*
 * Resolves an Active Directory domain and login to an employee account and returns the codes of
 * the applications reachable through that account's active accesses. If no account is found, an
 * empty list is returned.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Business
{
    public class AuthorizationFinder
    {
        public virtual List<string> FindApplicationKodesPermittedToUser(string domain, string login)
        {
            List<string> accessibleApps = new();

            Zamestnanec account = Spol.PrihlasitZamestnance(new ActiveDirectoryUser(domain, login));
            
            if (account == null)
            {
                return accessibleApps;
            }

            accessibleApps.AddRange(selectPermittedApplicationCodes(account));

            return accessibleApps;
        }

        /// <summary>
        /// Walks each active access to its AIS, then to that AIS's active applications, and removes
        /// duplicate codes without regard to case; Distinct keeps the first spelling it meets, so
        /// "ABC" then "abc" yields only "ABC".
        /// </summary>
        private static IEnumerable<string> selectPermittedApplicationCodes(Zamestnanec account) =>
            account.GetUserActiveAccesses()
            .Select(user => user.Ais)
            .SelectMany(ais => ais.GetActiveApplications())
            .Select(app => app.KodAplikace)
            .Distinct(StringComparer.CurrentCultureIgnoreCase);
    }
}
