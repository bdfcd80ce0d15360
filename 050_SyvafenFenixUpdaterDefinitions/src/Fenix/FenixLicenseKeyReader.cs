using Syvafen.Fenix.SpolecneKlient.Data;
using Syvafen.Fenix.SpolecneKlient.Licensing;

namespace Syvafen.Fenix.Updater.Definitions.Fenix
{
    /// <summary>
    /// Obsluhuje postup, kterým je čteno uložiště v Fénixu a získáván klíč, sloužící
    /// k následnému výběru licencí dostupných funkcí.
    /// </summary>
    public class FenixLicenseKeyReader
    {
        public string ConnectAndReadLicensedFeaturesKey()
        {
            try
            {
                // Disconnect runs in finally, so the connection is closed even when loading the
                // key throws.
                Connector.Connect();
                return new LicenseFactory().CreateFeatureLicense().LoadKey();
            }
            finally
            {
                Connector.Disconnect();
            }
        }
    }
}
