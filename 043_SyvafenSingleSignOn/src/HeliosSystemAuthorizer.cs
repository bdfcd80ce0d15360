/*
 * COM-visible authorizer wired to the Helios configuration and the IDM web service client. The
 * parameterless constructor lets COM create it and builds both dependencies; the others let a
 * caller supply the configuration, which the service then shares.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.InteropServices;

namespace Syvafen.SingleSignOn
{
    [Guid("A0A3C625-9A58-428C-BF1D-6CE9276B5168")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComVisible(true)]
    public class HeliosSystemAuthorizer : SystemAuthorizer, IComSystemAuthorizer
    {

        #region Constructors

        public HeliosSystemAuthorizer()
            : this(new HeliosSystemConfiguration())
        {
        }

        public HeliosSystemAuthorizer(ISystemConfiguration configuration)
            : this(configuration, new IdmSingleSignOnService(configuration))
        {
        }

        protected HeliosSystemAuthorizer(ISystemConfiguration configuration, ISingleSignOnService service)
            : base(configuration, service)
        {
        }

        #endregion
    }
}
