/*
 * Reads IDM settings from one key under HKEY_LOCAL_MACHINE, chosen by the constructor: the root,
 * the root plus a system name, or the root plus system and subsystem. The key is opened read-only
 * once at construction and kept; if it does not exist, every flag is false and every value falls
 * back to its default. A value counts as configured when its name matches ignoring case, so a
 * chain can tell an explicit setting from a default.
 */
using System;
using System.Linq;
using Microsoft.Win32;

namespace Syvafen.SingleSignOn
{
    /// <summary>
    /// Konfigurace na základě nastavení v registrech.
    /// </summary>
    public class RegistryConfigurationPolicy : IConfigurationPolicy
    {

        #region Constants

        private const string rootKeyName = @"SOFTWARE\Syvafen\Idm";
        private const string pathDelimiter = @"\";
        private const string mustUseIdmName = "MustUseIdm";
        private const string serviceUrlName = "ServiceUrl";
        /// <summary>
        /// MustUseIdm is true only when the stored value's text is exactly "1"; e.g. "0", "yes" or
        /// a DWORD 2 give false, while a DWORD 1 becomes "1" through ToString and gives true.
        /// </summary>
        private const string mustUseIdmDefaultTurnedOffValue = "0";
        private const string mustUseIdmTurnedOnValue = "1";

        #endregion


        #region Properties

        private string keyPath;
        public static string RootKeyName
        {
            get { return RegistryConfigurationPolicy.rootKeyName; }
        }
        public string KeyPath
        {
            get { return keyPath; }
        }

        /// <summary>
        /// Null when the key is absent; IsConfigured and every value check depend on this.
        /// </summary>
        private RegistryKey key;
        public virtual bool IsConfigured
        {
            get { return key != null; }
        }
        /// <summary>
        /// Name matching ignores case, e.g. "serviceurl" counts as ServiceUrl; an unopened key
        /// returns false before GetValueNames is touched.
        /// </summary>
        public bool IsValueConfigured(string name)
        {
            return IsConfigured && key.GetValueNames().Contains(name, StringComparer.CurrentCultureIgnoreCase);
        }

        public virtual bool MustUseIdm
        {
            get { return getConfiguredValueOrDefault(mustUseIdmName, mustUseIdmDefaultTurnedOffValue)
                == mustUseIdmTurnedOnValue; }
        }
        public virtual bool IsMustUseIdmConfigured
        {
            get { return IsValueConfigured(mustUseIdmName); }
        }

        public virtual string ServiceUrl
        {
            get { return getConfiguredValueOrDefault(serviceUrlName, string.Empty); }
        }
        public virtual bool IsServiceUrlConfigured
        {
            get { return IsValueConfigured(serviceUrlName); }
        }
        /// <summary>
        /// Existence is checked first, so a missing value returns the supplied default; any present
        /// value is turned into text with ToString.
        /// </summary>
        private string getConfiguredValueOrDefault(string name, string defaultValue)
        {
            if (IsValueConfigured(name))
            {
                return key.GetValue(name, defaultValue).ToString();
            }
            else
            {
                return defaultValue;
            }
        }

        #endregion


        #region Constructors

        public RegistryConfigurationPolicy(string systemName, string subsystemName)
        {
            if (string.IsNullOrWhiteSpace(systemName))
            {
                throw new ArgumentNullException("systemName");
            }
            if (string.IsNullOrWhiteSpace(subsystemName))
            {
                throw new ArgumentNullException("subsystemName");
            }

            // Names are joined as given with no trimming, so a subsystem name containing a
            // backslash opens a deeper key.
            keyPath = combinePath(combinePath(rootKeyName, systemName), subsystemName);
            openCurrentKeypathKey();
        }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        /// <param name="systemName">Název systému.</param>
        public RegistryConfigurationPolicy(string systemName)
        {
            if (string.IsNullOrWhiteSpace(systemName))
            {
                throw new ArgumentNullException("systemName");
            }

            keyPath = combinePath(rootKeyName, systemName);
            openCurrentKeypathKey();
        }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public RegistryConfigurationPolicy()
        {
            keyPath = rootKeyName;
            openCurrentKeypathKey();
        }

        private void openCurrentKeypathKey()
        {
            // OpenSubKey returns null for a missing key, which IsConfigured reads as unconfigured;
            // false requests read-only access.
            key = Registry.LocalMachine.OpenSubKey(keyPath, false);
        }

        /// <summary>
        /// E.g. the root and "Helios" give SOFTWARE\Syvafen\Idm\Helios.
        /// </summary>
        private static string combinePath(string path, string subkey)
        {
            return path + pathDelimiter + subkey;
        }

        #endregion
    }
}
