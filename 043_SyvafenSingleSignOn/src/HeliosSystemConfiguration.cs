using System;

namespace Syvafen.SingleSignOn
{
    public class HeliosSystemConfiguration : ISystemConfiguration
    {

        #region Constants

        private const string systemName = "Helios";

        #endregion


        #region ISystemConfiguration Members

        /// <summary>
        /// Each call builds new policies and opens the registry keys again, so registry edits take
        /// effect on the next lookup.
        /// </summary>
        public SubsystemConfiguration FindSubsystemConfiguration(string subsystemName)
        {
            if (string.IsNullOrWhiteSpace(subsystemName))
            {
                throw new ArgumentNullException("subsystemName");
            }

            return new SubsystemConfiguration(buildPolicy(subsystemName));
        }

        #endregion


        #region Private Methods

        // Pro Helios je vždy nejvyšší hodnotou hodnota v nastavení v registrech pro daný podsystém,
        // následuje hodnota v registrech pro systém, poté hodnota v registrech pro kořen
        // a nakonec výchozí hodnota.
        private static IConfigurationPolicy buildPolicy(string subsystemName)
        {
            if (string.IsNullOrWhiteSpace(subsystemName))
            {
                throw new ArgumentNullException("subsystemName");
            }

            // The keys used are SOFTWARE\Syvafen\Idm, then ...\Idm\Helios, then
            // ...\Idm\Helios\<subsystem>. The subsystem name is appended as given, so a name
            // containing a backslash reaches a deeper key.
            var defaultPolicy = new RegistryConfigurationPolicy();
            var systemLevelPolicy = new RegistryConfigurationPolicy(systemName);
            var subsystemLevelPolicy = new RegistryConfigurationPolicy(systemName, subsystemName);

            // Chains nest, so a level that lacks a value passes the question to the next level.
            // Swapping the arguments would reverse the precedence.
            var chain = new ConfigurationPolicyChain(systemLevelPolicy, defaultPolicy);
            return new ConfigurationPolicyChain(subsystemLevelPolicy, chain);
        }

        #endregion
    }
}
