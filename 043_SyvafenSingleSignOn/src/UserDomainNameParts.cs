/*
 * Splits a Windows account name of the form domain\login at the backslash. A name without a
 * backslash gives an empty domain; a blank name or one with two or more backslashes is rejected in
 * the constructor.
 */
using System;
using System.Globalization;

namespace Syvafen.SingleSignOn
{
    public class UserDomainNameParts
    {

        #region Members

        private string domainName = string.Empty;
        private string userName = string.Empty;

        #endregion


        #region Properties

        public string DomainName
        {
            get { return domainName; }
        }
        public string UserName
        {
            get { return userName; }
        }

        #endregion


        #region Constructors & Destructors

        public UserDomainNameParts(string userDomainName)
        {
            if (string.IsNullOrWhiteSpace(userDomainName))
            {
                throw new ArgumentNullException("userDomainName");
            }
            splitIt(userDomainName);
        }

        #endregion


        #region Private Methods

        private void splitIt(string userDomainName)
        {
            string[] parts = userDomainName.Split('\\');
            if (parts.Length == 1)
            {
                domainName = string.Empty;
                userName = parts[0];
                return;
            }
            if (parts.Length == 2)
            {
                domainName = parts[0];
                userName = parts[1];
                return;
            }
            throw new ArgumentException(string.Format(CultureInfo.CurrentCulture, "Neplatný řetězec \"{0}\". Očekáván "
                + "řetězec ve tvaru \"domena\\login\".", userDomainName), "userDomainName");
        }

        #endregion
    }
}
