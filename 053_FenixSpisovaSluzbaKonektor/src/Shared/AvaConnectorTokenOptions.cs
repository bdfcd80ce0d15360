/*
 * Builds a ready-to-use FenixAvaConnectorClient from plain connection values. It sets the TLS
 * protocols, then puts together the client options, a logger that discards everything, SSO
 * settings, a tenant context and a ClientTokenProvider that uses both. These go into the client
 * together with an empty list of header providers and an HttpClient with the given timeout.
 */
using ASOL.Core.ApiConnector.TokenProviders;
using ASOL.Core.ApiConnector;
using ASOL.Core.Identity.Options;
using ASOL.Core.Multitenancy;
using ASOL.FenixAvaConnector.Client;
using ASOL.FenixAvaConnector.Client.Options;
using Microsoft.Extensions.Logging;
using Microsoft.Extensions.Options;
using System.Collections.Generic;
using System.Net.Http;
using System;


namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class AvaConnectorClientOptions
    {
        public static FenixAvaConnectorClient CreateFenixAvaConnectorClientOptions(
                 string baseUrl,
                 string tenantId,
                 string clientId,
                 string clientSecret,
                 string baseUrlAva,
                 int httpTimeout = 120
             )
        {
            // This sets the protocols on the process-wide ServicePointManager, so it affects every
            // connection made through it, not just this client.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 | System.Net.SecurityProtocolType.Tls13;

            //Konfigurace FenixAvaConnectorClientOptions
            FenixAvaConnectorClientOptions fenixAvaConnectorClientOptions = new()
            {
                BaseUrl = baseUrl
            };

                ILogger<FenixAvaConnectorClient> logger = new loggerIloger();

                // The Authority is built from baseUrlAva plus a fixed path, and metadata is only
                // accepted over HTTPS.
                var options = new SsoAuthOptions()
                {
                    Audience = "apiim",
                    ClientId = clientId,
                    Authority = $"https://{baseUrlAva}/api/asol/idp",
                    ClientSecret = clientSecret,
                    RequireHttpsMetadata = true,

                };

                //Konfigurace TokenProvider
                TenantContext tenantContext = new TenantContext()
                {
                    Tenant = new TenantInfo(tenantId, tenantId)
                };

                // Options.Create wraps the SSO settings in an IOptions instance. The tenant
                // context gives the tenant id as both TenantInfo arguments.
                ClientTokenProvider ssoTokenProvider = new ClientTokenProvider(Microsoft.Extensions.Options.Options.Create(options), tenantContext);

                IEnumerable<IRequestHeaderProvider> enumerable = [];

                // A new HttpClient is created on every call. httpTimeout is in seconds, so the
                // default 120 gives a two-minute timeout.
                return new FenixAvaConnectorClient(fenixAvaConnectorClientOptions, logger, ssoTokenProvider, enumerable, new HttpClient() { Timeout = TimeSpan.FromSeconds(httpTimeout)});

        }
    }

    /// <summary>
    /// IsEnabled always returns false and Log does nothing. BeginScope returns this same instance,
    /// and its Dispose is empty.
    /// </summary>
    public class loggerIloger : ILogger<FenixAvaConnectorClient>, IDisposable
    {
        public IDisposable BeginScope<TState>(TState state)
        {
            return this;
        }

        public void Dispose()
        {
        }

        public bool IsEnabled(LogLevel logLevel)
        {
            return false;
        }

        public void Log<TState>(LogLevel logLevel, EventId eventId, TState state, Exception exception, Func<TState, Exception, string> formatter)
        {
        }
    }
}
