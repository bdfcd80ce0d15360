using System.IO;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.Fenix.SpolecnySpoustec.Configuration
{
    /// <summary>
    /// Reads the client install configuration (Syvafen.Fenix.UpdateService.Client.config).
    /// </summary>
    internal static class ConfigurationSerializer
    {
        /// <summary>A missing file gives an empty configuration.</summary>
        internal static ClientInstallConfig GetClientInstallConfiguration(string filePath)
        {
            if (!File.Exists(filePath))
                return new ClientInstallConfig();
            var serializer = new XmlSerializer(typeof(ClientInstallConfig));
            using (var reader = XmlReader.Create(filePath))
                return (ClientInstallConfig)serializer.Deserialize(reader);
        }
    }
}
