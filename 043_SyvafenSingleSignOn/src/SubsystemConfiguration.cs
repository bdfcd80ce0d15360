/*
 * Exposes the two settings a subsystem needs, reading them through its policy on every access
 * rather than copying them. The policy is required, so the getters delegate directly.
 */
using System;

namespace Syvafen.SingleSignOn
{
    public class SubsystemConfiguration
    {

        #region Properties
        
        private IConfigurationPolicy policy;

        public bool MustUseSingleSignOn
        {
            get { return policy.MustUseIdm; }
        }

        public string ServiceUrl
        {
            get { return policy.ServiceUrl; }
        }

        #endregion


        #region Constructors

        public SubsystemConfiguration(IConfigurationPolicy policy)
        {
            if (policy == null)
            {
                throw new ArgumentNullException("policy");
            }

            this.policy = policy;
        }

        #endregion
    }
}
