/*
 * COM-visible authorizer that decides whether the current Windows user may use a subsystem or
 * application. It first asks the configuration whether IDM is required for the subsystem; if not,
 * access is granted without contacting the service, otherwise the service is asked with the domain
 * and login split from the current Windows identity. The parameterless constructor leaves both
 * dependencies null, so they must be set through the properties before the first check or an
 * InvalidOperationException is thrown. The user name and its parts are read once and cached per
 * instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Security.Principal;
using Syvafen.SingleSignOn.Properties;

namespace Syvafen.SingleSignOn
{
    [Guid("4AA4184E-960C-416F-8376-209F301B64D0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComVisible(true)]
    public class SystemAuthorizer : IComSystemAuthorizer
    {

        #region Properties

        private ISystemConfiguration configuration;
        /// <summary>
        /// The setter rejects null, so once assigned the dependency cannot be cleared.
        /// </summary>
        public ISystemConfiguration Configuration
        {
            get { return configuration; }
            set
            {
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }
                configuration = value;
            }
        }

        private ISingleSignOnService service;
        public virtual ISingleSignOnService Service
        {
            get { return service; }
            set
            {
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }
                service = value;
            }
        }

        private string currentWindowsUserName;
        /// <summary>
        /// Read from WindowsIdentity on first access and cached, so a later change of identity on
        /// this instance is not seen.
        /// </summary>
        public string CurrentWindowsUserName
        {
            get
            {
                if (currentWindowsUserName == null)
                {
                    currentWindowsUserName = WindowsIdentity.GetCurrent().Name;
                }
                return currentWindowsUserName;
            }
        }

        private UserDomainNameParts currentWindowsUserParts;
        protected virtual UserDomainNameParts CurrentWindowsUserParts
        {
            get
            {
                if (currentWindowsUserParts == null)
                {
                    currentWindowsUserParts = new UserDomainNameParts(CurrentWindowsUserName);
                }
                return currentWindowsUserParts;
            }
        }

        #endregion


        #region Constructors

        public SystemAuthorizer(ISystemConfiguration configuration, ISingleSignOnService service)
        {
            if (configuration == null)
            {
                throw new ArgumentNullException("configuration");
            }
            if (service == null)
            {
                throw new ArgumentNullException("service");
            }

            this.configuration = configuration;
            this.service = service;
        }

        /// <summary>
        /// Suits callers such as COM that cannot pass arguments; the checks throw until both
        /// properties are set.
        /// </summary>
        public SystemAuthorizer()
        {
            configuration = null;
            service = null;
        }

        #endregion


        #region IComSystemAuthorizer Members

        /// <summary>
        /// The name is validated before the dependency check, so a blank name throws
        /// ArgumentNullException even on an authorizer with unset properties.
        /// </summary>
        public bool MustUseIdm(string subsystemName)
        {
            if (string.IsNullOrWhiteSpace(subsystemName))
            {
                throw new ArgumentNullException("subsystemName");
            }

            this.checkPropertiesAndThrowWhenNotSet();

            return configuration.FindSubsystemConfiguration(subsystemName).MustUseSingleSignOn;
        }

        /// <summary>
        /// When IDM is not required, true is returned and the service is never called; MustUseIdm
        /// has already verified that Service is set before it is used.
        /// </summary>
        public bool IsSubsystemPermitted(string subsystemName)
        {
            return !MustUseIdm(subsystemName) || Service.JeOpravnenProSubsystem(
                CurrentWindowsUserParts.DomainName, CurrentWindowsUserParts.UserName, subsystemName);
        }

        /// <summary>
        /// The application name is checked first and the subsystem name inside MustUseIdm, so a
        /// blank application name throws even when IDM is off for the subsystem.
        /// </summary>
        public bool IsApplicationPermitted(string subsystemName, string applicationName)
        {
            if (string.IsNullOrWhiteSpace(applicationName))
            {
                throw new ArgumentNullException("applicationName");
            }

            return !MustUseIdm(subsystemName) || Service.JeOpravnenProAplikaci(CurrentWindowsUserParts.DomainName,
                    CurrentWindowsUserParts.UserName, subsystemName, applicationName);
        }

        #endregion


        #region Private Methods

        private void checkPropertiesAndThrowWhenNotSet()
        {
            checkPropertiesAndThrowWhenNotSet(Configuration, "Configuration");
            checkPropertiesAndThrowWhenNotSet(Service, "Service");
        }

        private static void checkPropertiesAndThrowWhenNotSet(object value, string name)
        {
            if (value == null)
            {
                // The resource text is a format string whose placeholder receives the property
                // name.
                throw new InvalidOperationException(string.Format(Resources.PropertyX0IsNull, name));
            }
        }

        #endregion
    }
}
