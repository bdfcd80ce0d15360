/*
 * Queries Active Directory through System.DirectoryServices for group names, for the members of
 * one group, for people by given name and surname, and for a single account by login. The first
 * two searches bind in one of two ways. With the test flag set, they use the configured server
 * path and account. Otherwise they use the process's own default entry, while the two people
 * searches use a DirectorySearcher with no root. Every value placed into an LDAP filter first
 * passes through OsetriHodnotuFiltru. Results are copied into ActiveDirectoryUser or Zamestnanec
 * objects, and each ActiveDirectoryUser gets its domain from Environment.UserDomainName rather
 * than from the directory.
 */
namespace Syvafen.IDM.AD
{

    using System;
    using System.Collections.Generic;
    using System.Configuration;
    using System.Text;
    using System.DirectoryServices;
    using Syvafen.Core.Exceptions;
    using Syvafen.IDM.Business;

    public static class ActiveDirectoryServices
    {

        #region PřipojeníKLDAP

        /// <summary>
        /// When true, every bind uses the server path and account from the appSettings below; when
        /// false, the default directory entry for the process's own domain and identity is used.
        /// </summary>
        private static bool _TestovaciProstredi = false;
        /// <summary>
        /// These three settings are read once, when the type is first initialised, and are only
        /// used while _TestovaciProstredi is true. For group members, each member's distinguished
        /// name is appended to _LDAPpath after a slash.
        /// </summary>
        private static string _LDAPpath = ConfigurationManager.AppSettings["LDAPpath"];
        private static string _LDAPusername = ConfigurationManager.AppSettings["LDAPusername"];
        private static string _LDAPpass = ConfigurationManager.AppSettings["LDAPpass"];

        /// <summary>
        /// Ošetření speciálních znaků hodnoty vkládané do LDAP filtru
        /// </summary>
        /// <param name="hodnota">Hodnota vkládaná do filtru</param>
        private static string OsetriHodnotuFiltru(string hodnota)
        {
            // Null and empty values are returned unchanged. NajdiUzivateleAD relies on this when
            // one of the two names is omitted.
            if (string.IsNullOrEmpty(hodnota))
            {
                return hodnota;
            }

            StringBuilder sb = new StringBuilder();
            // Backslash, both parentheses and NUL are each replaced by a backslash and two hex
            // digits, so a value cannot close or extend the surrounding filter. For example, a(b)
            // becomes a\28b\29.
            foreach (char znak in hodnota)
            {
                switch (znak)
                {
                    case '\\':
                        sb.Append(@"\5c");
                        break;
                    case '(':
                        sb.Append(@"\28");
                        break;
                    case ')':
                        sb.Append(@"\29");
                        break;
                    case '\0':
                        sb.Append(@"\00");
                        break;
                    default:
                        sb.Append(znak);
                        break;
                }
            }
            return sb.ToString();
        }

        /// <summary>
        /// Metoda pro naètení seznamu skupin v Active Directory
        /// </summary>
        public static List<string> NactiSeznamSkupin(Zamestnanec prihlasenyZamestnanec, string NazevSkupiny)
        {
            DirectoryEntry ldapConnection = null;
            DirectorySearcher search = null;
            SearchResultCollection SearchResults = null;

            List<string> returnValue = new List<string>();

            try
            {
                // Constructing a DirectoryEntry does not contact the server, because binding
                // happens on first use. An unreachable server or a rejected account therefore
                // normally surfaces in FindAll below and gets the search-failure message.
                if (_TestovaciProstredi)
                {
                    ldapConnection = new DirectoryEntry(_LDAPpath, _LDAPusername, _LDAPpass);
                }
                else
                {
                    ldapConnection = new DirectoryEntry();
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Připojení k serveru Active Directory se nezdařilo", ex);
            }
            try
            {
                search = new DirectorySearcher(ldapConnection);
                search.PropertiesToLoad.Add("name");


                // A non-empty name is wrapped in asterisks, so it matches any group whose cn
                // contains it: IT gives (&(objectClass=group)(cn=*IT*)). A null or empty name
                // lists every group.
                if (!string.IsNullOrEmpty(NazevSkupiny))
                {
                    search.Filter = string.Format("(&(objectClass=group)(cn=*{0}*))", OsetriHodnotuFiltru(NazevSkupiny));
                }
                else
                {
                    search.Filter = "(&(objectClass=group))";
                }
                // Subtree searches every level below the bound entry, not just its direct
                // children.
                search.SearchScope = SearchScope.Subtree;

                SearchResults = search.FindAll();
            }
            catch (Exception ex)
            {
                // The searcher can still be null here if its constructor was what threw. The entry
                // is released before the wrapped exception leaves the method.
                if (search != null)
                {
                    search.Dispose();
                }
                ldapConnection.Dispose();
                throw new DataException("Vyhledávání v Active Directory se nezdařilo.", ex);
            }

            try
            {
                // A result without a name value throws at the indexer. That exception is wrapped,
                // and the finally block still releases the collection, the searcher and the entry.
                if (SearchResults.Count != 0)
                {
                    foreach (SearchResult r in SearchResults)
                    {
                        returnValue.Add(Convert.ToString(r.Properties["name"][0]));
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Nezdařilo se získat záznamy z Active Directory.", ex);
            }
            finally
            {
                // These are released in the reverse order of their creation, whether or not
                // reading the results succeeded.
                SearchResults.Dispose();
                search.Dispose();
                ldapConnection.Dispose();
            }

            // Sorting uses the default culture-sensitive string comparison and happens only after
            // every name has been read.
            returnValue.Sort();

            return returnValue;
        }

        #region NactiUzivateleZeSkupiny
        /// <summary>
        /// Metoda pro naètení seznamu uživatelù které jsou pøiøazeny do dané skupiny v Active Directory
        /// </summary>
        /// <param name="nazevSkupiny">Login skupiny</param>
        public static List<ActiveDirectoryUser> NactiUzivateleZeSkupiny(string nazevSkupiny)
        {
            DirectoryEntry ldapConnection;

            List<ActiveDirectoryUser> result = new List<ActiveDirectoryUser>();
            if (_TestovaciProstredi)
            {
                ldapConnection = new DirectoryEntry(_LDAPpath, _LDAPusername, _LDAPpass);
            }
            else
            {
                ldapConnection = new DirectoryEntry();
            }

            // The cn must match exactly, with no wildcards. When no group has that cn, the empty
            // list is returned.
            DirectorySearcher search = new DirectorySearcher(ldapConnection)
            {
                Filter = "(&(objectClass=group)(cn=" + OsetriHodnotuFiltru(nazevSkupiny) + "))"
            };

            SearchResult sr = search.FindOne();
            if (sr == null)
            {
                return result;
            }
            search.PropertiesToLoad.Add("member");

            foreach (string member in sr.Properties["member"])
            {
                DirectoryEntry de;
                if (_TestovaciProstredi)
                {
                    de = new DirectoryEntry(_LDAPpath + "/" + member.ToString(), _LDAPusername, _LDAPpass);
                }
                else
                {
                    de = new DirectoryEntry("LDAP://" + member.ToString());
                }
                // Members whose objectClass values do not include user are skipped. A nested group
                // therefore contributes nothing and is not expanded.
                if (de.Properties["objectClass"].Contains("user"))
                {
                    string domain = "";
                    string login = "";
                    string jmeno = "";
                    string prijmeni = "";
                    string lokalita = "";
                    string telefon = "";
                    string email = "";
                    // A missing attribute yields an empty string for that field only, and the
                    // user is still added to the result.
                    try
                    {
                        // If reading one attribute throws, that field and every field after it
                        // stay empty, and the user is still added below.
                        domain = Environment.UserDomainName;
                        login = (de.Properties["samaccountName"].Count != 0) ? de.Properties["samaccountName"][0].ToString() : string.Empty;
                        jmeno = (de.Properties["givenname"].Count != 0) ? de.Properties["givenname"][0].ToString() : string.Empty;
                        prijmeni = (de.Properties["sn"].Count != 0) ? de.Properties["sn"][0].ToString() : string.Empty;
                        lokalita = (de.Properties["department"].Count != 0) ? de.Properties["department"][0].ToString() : string.Empty;
                        telefon = (de.Properties["telephonenumber"].Count != 0) ? de.Properties["telephonenumber"][0].ToString() : string.Empty;
                        email = (de.Properties["mail"].Count != 0) ? de.Properties["mail"][0].ToString() : string.Empty;
                    }
                    catch (Exception)
                    {

                    }
                    ActiveDirectoryUser uzivatel = new ActiveDirectoryUser(domain, login, jmeno, prijmeni, lokalita, telefon, email);
                    result.Add(uzivatel);
                }
            }
            // The list is sorted by surname only, using string.CompareTo. Surnames are never null
            // here because each one starts as an empty string.
            result.Sort(delegate (ActiveDirectoryUser seznam1, ActiveDirectoryUser seznam2)
            {
                return seznam1.Prijmeni.CompareTo(seznam2.Prijmeni);
            });
            return result;
        }

        #endregion

        #region NajdiUzivateleAD
        /// <summary>
        /// Metoda, která po spuštìní aktivuje vyhledávání uživatele v AD a vrátí je ve formì listu pro mono i více uživately
        /// </summary>
        public static List<ActiveDirectoryUser> NajdiUzivateleAD(string jmeno, string prijmeni)
        {
            List<ActiveDirectoryUser> result = new List<ActiveDirectoryUser>();

            // testování pro prázdná jmena
            if (string.IsNullOrEmpty(jmeno) && string.IsNullOrEmpty(prijmeni))
            {
                // When both names are null or empty, the method returns null rather than an empty
                // list, so callers must check for null.
                return null;
            }
            // definice vyhledávaèe
            DirectorySearcher ds = new DirectorySearcher();

            // definice parametrù pro filtrování
            string sablona = "(&(objectClass=person)(objectClass=user)";
            // Each criterion is added only when given, and the {0} and {1} placeholders are kept,
            // so string.Format fills in only the ones present. For example, Jan with no surname
            // gives (&(objectClass=person)(objectClass=user)(givenName=Jan)). Both names must
            // match exactly.
            sablona += (!string.IsNullOrEmpty(jmeno)) ? "(givenName={0})" : "";
            sablona += (!string.IsNullOrEmpty(prijmeni)) ? "(sn={1})" : "";
            sablona += ")";

            try
            {
                //aktivace
                ds.Filter = string.Format(sablona, OsetriHodnotuFiltru(jmeno), OsetriHodnotuFiltru(prijmeni));

                // The using statement disposes the result collection when the loop ends or throws.
                // When nothing matches, the empty list is returned.
                using (SearchResultCollection vysledky = ds.FindAll())
                foreach (System.DirectoryServices.SearchResult item in vysledky)
               
                {
                    string domain = "";
                    string login = "";
                    string jmenoDodatek = "";
                    string prijmeniDodatek = "";
                    string lokalitaDodatek = "";
                    string telefonDodatek = "";
                    string emailDodatek = "";

                    try
                    {
                        // Unlike NajdiZamestnance, this does not read the domain from the result;
                        // it takes the domain of the account the process runs under.
                        domain = Environment.UserDomainName;
                        login = (item.Properties["SAMAccountName"].Count != 0) ? item.Properties["SAMAccountName"][0].ToString(): string.Empty;
                        jmenoDodatek = (item.Properties["givenname"].Count != 0) ? item.Properties["givenname"][0].ToString() : string.Empty;
                        prijmeniDodatek = (item.Properties["sn"].Count != 0) ? item.Properties["sn"][0].ToString() : string.Empty;
                        lokalitaDodatek = (item.Properties["department"].Count != 0) ? item.Properties["department"][0].ToString() : string.Empty;
                        telefonDodatek = (item.Properties["telephonenumber"].Count != 0) ? item.Properties["telephonenumber"][0].ToString() : string.Empty;
                        emailDodatek = (item.Properties["mail"].Count != 0) ? item.Properties["mail"][0].ToString() : string.Empty;
                    }
                    
                    catch (Exception)
                    {
                    }
                    ActiveDirectoryUser file = new ActiveDirectoryUser(domain, login, jmenoDodatek, prijmeniDodatek, lokalitaDodatek, telefonDodatek, emailDodatek);
                    result.Add(file);
                }
                return result;
            }
            finally
            {
                // uvolnìní prostøedkù
                if (ds != null)
                {
                    // The searcher is disposed on both the normal return and any exception thrown
                    // by the search.
                    ds.Dispose();
                    ds = null;
                }
            }
        }
        #endregion

        #region NajdiZamestnance

        /// <summary>
        /// Metoda pro vyhledání zamìstnance v Active Directory
        /// </summary>
        /// <param name="uzivatel">Parametry zamìstnance k vyhledání</param>
        public static Zamestnanec NajdiZamestnance(ActiveDirectoryUser uzivatel)
        {
            DirectorySearcher ds = new DirectorySearcher();
            SearchResult sr = null;
            Zamestnanec zamestnanec = null;

            try
            {
                //aktivace
                ds.Filter = string.Format("(SAMAccountName={0})", OsetriHodnotuFiltru(uzivatel.Login));

                sr = ds.FindOne();

                // When nothing matches, the method returns null. Login is copied from the argument
                // rather than read from the directory, and any absent attribute becomes an empty
                // string.
                if (sr != null)
                {
                    zamestnanec = new Zamestnanec
                    {
                        Login = uzivatel.Login,
                        Jmeno = (sr.Properties["givenname"].Count != 0) ? sr.Properties["givenname"][0].ToString() : string.Empty,
                        Prijmeni = (sr.Properties["sn"].Count != 0) ? sr.Properties["sn"][0].ToString() : string.Empty,
                        Lokalita = (sr.Properties["department"].Count != 0) ? sr.Properties["department"][0].ToString() : string.Empty,
                        Telefon = (sr.Properties["telephonenumber"].Count != 0) ? sr.Properties["telephonenumber"][0].ToString() : string.Empty,
                        Mail = (sr.Properties["mail"].Count != 0) ? sr.Properties["mail"][0].ToString() : string.Empty
                    };
                }

                return zamestnanec;
            }
            finally
            {
                // uvolnìní prostøedkù

                if (sr != null)
                {
                    sr = null;
                }

                if (ds != null)
                {
                    ds.Dispose();
                    ds = null;
                }
            }
        }
        #endregion

        #endregion
    }
}
