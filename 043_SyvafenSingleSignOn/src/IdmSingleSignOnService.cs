/*
 * Implements the permission checks by calling the IDM web service over a basic HTTP binding. For
 * each call it asks the configuration for the subsystem's ServiceUrl, opens a fresh client to that
 * address, makes one request and releases the client in a finally block, so no client outlives a
 * call. Releasing falls back to Abort when the channel has faulted or Close fails.
 */
using System;
using System.Text;
using System.ServiceModel;
using Syvafen.SingleSignOn.IdmService;

namespace Syvafen.SingleSignOn
{
    public class IdmSingleSignOnService : ISingleSignOnService
    {

        #region Members
        
        private ISystemConfiguration configuration;

        #endregion


        #region Constructors

        public IdmSingleSignOnService(ISystemConfiguration configuration)
        {
            if (configuration == null)
            {
                throw new ArgumentNullException("configuration");
            }
            this.configuration = configuration;
        }

        #endregion


        #region Private Methods

        /// <summary>
        /// A blank name throws before the configuration is consulted; the address is looked up
        /// again on every request, so each call uses the URL the configuration reports at that
        /// moment.
        /// </summary>
        private AuthServiceClient GetSubsystemClient(string subsystem)
        {
            if (string.IsNullOrWhiteSpace(subsystem))
            {
                throw new ArgumentNullException("subsystem");
            }
            return connectToService(configuration.FindSubsystemConfiguration(subsystem).ServiceUrl);
        }

        /// <summary>
        /// Only default binding settings are applied; the client is created unopened and WCF opens
        /// it on the first call.
        /// </summary>
        private static AuthServiceClient connectToService(string serviceUrl)
        {
            var binding = new BasicHttpBinding();
            var remoteAddress = new EndpointAddress(serviceUrl);
            return new AuthServiceClient(binding, remoteAddress);
        }

        /// <summary>
        /// Close on a faulted channel would throw, so Abort is used instead; if Close itself fails
        /// with a communication or timeout error, Abort releases the channel. Other exception types
        /// are not caught here.
        /// </summary>
        private static void closeClient(AuthServiceClient client)
        {
            if (client.State == CommunicationState.Faulted)
            {
                client.Abort();
                return;
            }
            try
            {
                client.Close();
            }
            catch (CommunicationException)
            {
                client.Abort();
            }
            catch (TimeoutException)
            {
                client.Abort();
            }
        }

        #endregion


        #region ISingleSignOnService Members

        /// <summary>
        /// The subsystem name serves twice: to find the service address and as the argument of the
        /// remote check.
        /// </summary>
        public bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsystem)
        {
            var client = GetSubsystemClient(subsystem);
            try
            {
                return client.JeOpravnenProSubsystem(
                    domena, domenovyLogin, subsystem);
            }
            finally
            {
                closeClient(client);
            }
        }

        /// <summary>
        /// Same pattern as the subsystem check, with the application name passed through unchanged.
        /// </summary>
        public bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsystem, string application)
        {
            var client = GetSubsystemClient(subsystem);
            try
            {
                return client.JeOpravnenProAplikaci(
                    domena, domenovyLogin, subsystem, application);
            }
            finally
            {
                closeClient(client);
            }
        }

        /// <summary>
        /// The status reply is formatted into text before the client is closed.
        /// </summary>
        public string GetSummary(string subsystem)
        {
            var client = GetSubsystemClient(subsystem);
            try
            {
                return collectServiceInfoProperties(client.ServiceInfo()).ToString();
            }
            finally
            {
                closeClient(client);
            }
        }

        /// <summary>
        /// Produces two lines, e.g. "Komponenta: X" then "Verze: Y"; a null name or version appends
        /// nothing after its label.
        /// </summary>
        private static StringBuilder collectServiceInfoProperties(ServiceInfoStatus info)
        {
            var infoPropertiesCollector = new StringBuilder();

            infoPropertiesCollector.Append("Komponenta: ");
            infoPropertiesCollector.Append(info.NazevKomponenty);
            infoPropertiesCollector.AppendLine();

            infoPropertiesCollector.Append("Verze: ");
            infoPropertiesCollector.Append(info.VerzeKomponenty);

            return infoPropertiesCollector;
        }
        #endregion
    }
}
