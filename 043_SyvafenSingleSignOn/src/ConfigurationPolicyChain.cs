/*
 * Combines two configuration policies so that the first answers whenever it holds a setting and
 * the second fills in otherwise. Each Is...Configured flag is true if either link reports it, and
 * each value getter checks the current link's own flag before choosing whose value to return.
 * Because the successor may itself be a chain, nesting builds a priority list of any depth that is
 * read in order on every access.
 */
using System;

namespace Syvafen.SingleSignOn
{
    public class ConfigurationPolicyChain : IConfigurationPolicy
    {

        #region Properties

        private IConfigurationPolicy current;
        private IConfigurationPolicy successor;

        #endregion


        #region IConfigurationPolicy Members

        public bool IsConfigured
        {
            get
            {
                if (current.IsConfigured)
                {
                    return true;
                }
                else
                {
                    return successor.IsConfigured;
                }
            }
        }
        public bool IsMustUseIdmConfigured
        {
            get
            {
                if (current.IsMustUseIdmConfigured)
                {
                    return true;
                }
                else
                {
                    return successor.IsMustUseIdmConfigured;
                }
            }
        }

        /// <summary>
        /// The value is taken from current only when current itself reports the flag; e.g. current
        /// stores no MustUseIdm but successor stores "1", so the successor's true is returned
        /// rather than current's default false.
        /// </summary>
        public bool MustUseIdm
        {
            get
            {
                if (current.IsMustUseIdmConfigured)
                {
                    return current.MustUseIdm;
                }
                else
                {
                    return successor.MustUseIdm;
                }
            }
        }
        public bool IsServiceUrlConfigured
        {
            get
            {
                if (current.IsServiceUrlConfigured)
                {
                    return true;
                }
                else
                {
                    return successor.IsServiceUrlConfigured;
                }
            }
        }

        /// <summary>
        /// When neither link sets the URL, the result is whatever the last link in the chain
        /// returns as its default.
        /// </summary>
        public string ServiceUrl
        {
            get
            {
                if (current.IsServiceUrlConfigured)
                {
                    return current.ServiceUrl;
                }
                else
                {
                    return successor.ServiceUrl;
                }
            }
        }


        #endregion


        #region Constructors

        /// <summary>
        /// Both links are required, so the getters can dereference them without null checks.
        /// </summary>
        public ConfigurationPolicyChain(IConfigurationPolicy current, IConfigurationPolicy successor)
        {
            if (current == null)
            {
                throw new ArgumentNullException("current");
            }
            if (successor == null)
            {
                throw new ArgumentNullException("successor");
            }

            this.current = current;
            this.successor = successor;
        }

        #endregion
    }
}
