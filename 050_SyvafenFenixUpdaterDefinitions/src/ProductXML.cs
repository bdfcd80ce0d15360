/*
 * Reads and writes a product as XML. The root is a product element with version and keyName
 * attributes. Its feature children each carry description and keyName attributes and a version
 * child with major, minor, build and revision attributes. The protected reading helpers fill
 * whatever product they are passed, while SaveToXml and writeProduct always write the product
 * bound in the constructor, fProduct.
 */
using System;
using System.Xml;

namespace Syvafen.Fenix.Updater.Definitions
{
    public abstract class ProductXML
    {
        protected Product fProduct;

        protected ProductXML(Product product)
        {
            if (product == null)
            {
                throw new ArgumentNullException("product");
            }

            this.fProduct = product;
        }

        /// <summary>
        /// Does nothing unless the node is a product element, and it ignores unknown attributes.
        /// The version attribute is parsed by System.Version, which needs at least major and minor
        /// parts, so a value such as "1" throws.
        /// </summary>
        protected void getAttributesProduct(XmlNode node, Product product)
        {
            if (node.Name.Equals("product"))
            {
                foreach (XmlAttribute attribute in node.Attributes)
                {
                    if (attribute.Name == "version")
                    {
                        product.Version = new Version(attribute.Value);
                    }

                    if (attribute.Name == "keyName")
                    {
                        product.KeyName = attribute.Value;
                    }
                }
            }
        }

        /// <summary>
        /// Each feature child is read into a temporary Feature. It is added to the product only
        /// when it has a non-empty key name and a version. Any other feature is skipped without an
        /// error.
        /// </summary>
        protected void getElementsProduct(XmlNode node, Product product)
        {
            if (node.HasChildNodes)
            {
                foreach (XmlNode child in node.ChildNodes)
                {
                    if (child.Name.Equals("feature"))
                    {
                        Feature feature = new Feature();
                        this.getAttributesFeature(child, feature);
                        this.getElementFeature(child, feature);

                        if (feature.KeyName != string.Empty && feature.Version != null)
                        {
                            product.AddApplicationFeature(feature.KeyName, feature.Description, feature.Version);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Only keyName and description are read. If an attribute appears twice, the last value
        /// wins.
        /// </summary>
        private void getAttributesFeature(XmlNode node, Feature feature)
        {
            foreach (XmlAttribute attribute in node.Attributes)
            {
                if (attribute.Name == "keyName")
                {
                    feature.KeyName = attribute.Value;
                }
                else if (attribute.Name == "description")
                {
                    feature.Description = attribute.Value;
                }
            }
        }

        /// <summary>
        /// Only the first version child is used. All four attributes must be present and numeric: a
        /// missing one fails on .Value and a non-numeric one fails in Convert.ToInt32. For example,
        /// major=1 minor=2 build=3 revision=4 gives 1.2.3.4.
        /// </summary>
        private void getElementFeature(XmlNode node, Feature feature)
        {
            if (node.HasChildNodes)
            {
                foreach (XmlNode child in node.ChildNodes)
                {
                    if (child.Name.Equals("version"))
                    {
                        feature.Version = new Version(
                            Convert.ToInt32(child.Attributes["major"].Value),
                            Convert.ToInt32(child.Attributes["minor"].Value),
                            Convert.ToInt32(child.Attributes["build"].Value),
                            Convert.ToInt32(child.Attributes["revision"].Value)
                            );
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// With a null encoding, XmlTextWriter writes UTF-8. An existing file is overwritten. The
        /// product version is written through FenixCommon.FormatProductVersion, not
        /// Version.ToString.
        /// </summary>
        public virtual void SaveToXml(string fileName)
        {
            XmlTextWriter xmlTextWriter = new XmlTextWriter(fileName, null);
            xmlTextWriter.Formatting = Formatting.Indented;
            xmlTextWriter.WriteStartDocument();
            this.writeProduct(xmlTextWriter, FenixCommon.FormatProductVersion(fProduct.Version));
            xmlTextWriter.WriteEndDocument();
            xmlTextWriter.Close();
        }

        /// <summary>
        /// Takes the product version already formatted as a string. The key name and features
        /// always come from fProduct.
        /// </summary>
        protected void writeProduct(XmlTextWriter target, string productVersion)
        {
            target.WriteStartElement("product");
            target.WriteAttributeString("version", productVersion);
            target.WriteAttributeString("keyName", fProduct.KeyName);

            // write child elements
            this.writeFeatures(target);
            target.WriteEndElement();
        }

        private void writeFeatures(XmlTextWriter target)
        {
            foreach (Feature item in fProduct.Features)
            {
                this.writeOneFeature(target, item);
            }
        }

        private void writeOneFeature(XmlTextWriter target, Feature item)
        {
            target.WriteStartElement("feature");
            target.WriteAttributeString("description", item.Description);
            target.WriteAttributeString("keyName", item.KeyName);
            this.writeFeatureVersionElement(target, item.Version);
            target.WriteEndElement();
        }

        private void writeFeatureVersionElement(XmlTextWriter target, Version featureVersion)
        {
            target.WriteStartElement("version");
            // The attributes are written in the order revision, build, minor, major.
            // getElementFeature looks them up by name, so the order does not matter when reading.
            target.WriteAttributeString("revision", featureVersion.Revision.ToString());
            target.WriteAttributeString("build", featureVersion.Build.ToString());
            target.WriteAttributeString("minor", featureVersion.Minor.ToString());
            target.WriteAttributeString("major", featureVersion.Major.ToString());
            target.WriteEndElement();
        }
    }
}
