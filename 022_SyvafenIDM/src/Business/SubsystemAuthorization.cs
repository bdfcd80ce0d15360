/*
 * Decides whether a user, given by domain and login, may use a subsystem or one application within
 * it. It intersects the subsystem's fixed codes from SubsystemDefinition with the codes
 * AuthorizationFinder returns for that user. Both IsAuthorized overloads resolve the subsystem
 * before looking up the user, so an unknown subsystem name throws ArgumentException first. Both
 * treat a null user list as no access and compare codes case-insensitively under the current
 * culture. The protected constructor lets a subclass supply its own finder, and the virtual
 * methods can be overridden.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Syvafen.IDM.Business
{
    public class SubsystemAuthorization
    {
        private AuthorizationFinder finder;

        public AuthorizationFinder Finder { get { return finder; } }

        /// <summary>
        /// Example: for subsystem FenixI and user codes "maj" and "PRE", applicationKod "MAJ"
        /// matches the joined "MAJ" and the result is true. "PRE" is permitted to the user but is
        /// not part of FenixI, so it gives false.
        /// </summary>
        public virtual bool IsAuthorized(string domain, string login, string subsystemName, string applicationKod)
        {
            // Whitespace-only values also throw ArgumentNullException.
            if (string.IsNullOrWhiteSpace(domain)) { throw new ArgumentNullException("domain"); }
            if (string.IsNullOrWhiteSpace(login)) { throw new ArgumentNullException("login"); }
            if (string.IsNullOrWhiteSpace(subsystemName)) { throw new ArgumentNullException("subsystemName"); }
            if (string.IsNullOrWhiteSpace(applicationKod)) { throw new ArgumentNullException("applicationKod"); }

            var subsystemApplicationKodes = getSubsystemApplicationKodes(subsystemName);

            var applicationKodsPermittedToUser = Finder.FindApplicationKodesPermittedToUser(domain, login);
            if (applicationKodsPermittedToUser == null)
                return false;

            return (selectJoined(applicationKodsPermittedToUser, subsystemApplicationKodes)
                .Any(
                    s => string.Equals(s, applicationKod, StringComparison.CurrentCultureIgnoreCase)
                    ));
        }

        /// <summary>
        /// True when the user holds at least one of the subsystem's codes.
        /// </summary>
        public virtual bool IsAuthorized(string domain, string login, string subsystemName)
        {
            if (string.IsNullOrWhiteSpace(domain)) { throw new ArgumentNullException("domain"); }
            if (string.IsNullOrWhiteSpace(login)) { throw new ArgumentNullException("login"); }
            if (string.IsNullOrWhiteSpace(subsystemName)) { throw new ArgumentNullException("subsystemName"); }

            var subsystemApplicationKodes = getSubsystemApplicationKodes(subsystemName);

            var applicationKodsPermittedToUser = Finder.FindApplicationKodesPermittedToUser(domain, login);
            if (applicationKodsPermittedToUser == null)
                return false;

            return selectJoined(applicationKodsPermittedToUser, subsystemApplicationKodes)
                .Any();
        }

        /// <summary>
        /// Pairs every subsystem code with every permitted code, keeps the equal pairs and returns
        /// the subsystem's spelling. A code permitted twice is yielded twice, and nothing is
        /// evaluated until the result is enumerated.
        /// </summary>
        private static IEnumerable<string> selectJoined(List<string> permittedAppsKodes, IEnumerable<string> subsystemAppKodes)
        {
            return subsystemAppKodes.SelectMany(
                defined => permittedAppsKodes,
                (defined, permitted) => new { defined, permitted })
                .Where(a => string.Equals(a.defined, a.permitted, StringComparison.CurrentCultureIgnoreCase))
                .Select(a => a.defined);
        }

        private static IEnumerable<string> getSubsystemApplicationKodes(string subsystemName)
        {
            var subsystemDefinition = SubsystemDefinition.GetDefinition(subsystemName);
            return subsystemDefinition.Contents.Select(a => a.Kod);
        }

        public SubsystemAuthorization()
          : this(new AuthorizationFinder())
        {
        }

        protected SubsystemAuthorization(AuthorizationFinder finder)
        {
            this.finder = finder;
        }
    }
}
