/*
 * Loads and saves a configuration object as XML through XmlSerializer. GetConfiguration reads the
 * file at the given path, and SetConfiguration overwrites it with the serialized object. Both open
 * the file exclusively with a 4096-byte buffer. The class is static-only, and its private
 * constructor blocks instances.
 */
using System.IO;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.Fenix.PackageService
{
    internal sealed class ConfigurationSerializer
    {
        private ConfigurationSerializer()
        {
        }

        static int BufferSize => 4096;

        internal static configuration GetConfiguration(string filePath)
        {
            // A missing file is not an error; callers get a new, empty configuration instead.
            if (!File.Exists(filePath))
            {
                return new configuration();
            }

            XmlSerializer serializer = new XmlSerializer(typeof(configuration));
            using (FileStream fileReader = new FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.None, BufferSize, FileOptions.SequentialScan))
            {
                XmlReader reader = XmlReader.Create(fileReader);
                return (configuration)serializer.Deserialize(reader);
            }
        }

        internal static void SetConfiguration(string filePath, configuration appSettings)
        {
            XmlSerializerNamespaces namespaces = new XmlSerializerNamespaces();
            // Mapping the empty prefix to the empty namespace keeps the serializer from writing
            // the default xsi and xsd declarations on the root element.
            namespaces.Add("", "");
            XmlSerializer serializer = new XmlSerializer(typeof(configuration));

            // FileMode.Create truncates an existing file, so the previous content is replaced
            // entirely.
            using (FileStream fileReader = new FileStream(filePath, FileMode.Create, FileAccess.Write, FileShare.None, BufferSize, FileOptions.WriteThrough))
            {
                XmlWriterSettings settings = new XmlWriterSettings();
                settings.Indent = true;
                settings.NewLineOnAttributes = true;
                XmlWriter writer = XmlWriter.Create(fileReader, settings);

                serializer.Serialize(writer, appSettings, namespaces);
            }
        }
    }
}
