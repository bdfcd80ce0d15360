using System.Xml;

using Syvafen.Fenix.Updater.Definitions.Fenix;

namespace Syvafen.Fenix.Updater.Definitions
{
    /// <summary>
    /// Ukládání a obnovení definice produktu Updater z XML souboru.
    /// </summary>
    public class UpdaterProductXML : ProductXML
    {
        public UpdaterProductXML(Product product)
            : base(product)
        {
        }

        /// <summary>
        /// Restores the updater product definition from the given XML file.
        /// </summary>
        /// <param name="fileName">Path of the XML file.</param>
        /// <returns></returns>
        public UpdaterProduct RestoreFromXML(string fileName)
        {
            XmlDocument document = new XmlDocument();
            // With no resolver, external entities and DTDs referenced by the file are not fetched
            // while loading.
            document.XmlResolver = null;
            document.Load(fileName);
            XmlNode root = document.DocumentElement;
            // A new product is built first and then filled from the root's attributes, then its
            // child elements.
            UpdaterProduct product = new UpdaterProduct();
            getAttributesProduct(root, product);
            getElementsProduct(root, product);
            return product;
        }

        /// <summary>
        /// Saves the product definition into the given XML file.
        /// </summary>
        /// <param name="fileName">Path of the XML file.</param>
        public override void SaveToXml(string fileName)
        {
            // A null encoding makes the writer use UTF-8.
            XmlTextWriter writer = new XmlTextWriter(fileName, null);
            writer.Formatting = Formatting.Indented;
            writer.WriteStartDocument();
            // The updater's version is written in the format from
            // FenixCommon.FormatUpdaterProductVersion.
            writeProduct(writer, FenixCommon.FormatUpdaterProductVersion(fProduct.Version));
            writer.WriteEndDocument();
            // Close flushes and releases the file; an exception before this line leaves the file
            // open.
            writer.Close();
        }
    }
}
