namespace Syvafen.Fenix.SpolecnySpoustec.Configuration
{
    /// <summary>
    /// Shared-components (BIN) package that the client installs (element PackageBIN of the client install config).
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    public partial class PackageBIN
    {
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string link { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ProductVersion { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string PatchNumber { get; set; }
    }

    /// <summary>
    /// New product version that the client installs (element NewVersion of the client install config).
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    public partial class NewVersion
    {
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string path { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ProductVersion { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string PatchNumber { get; set; }
    }
}
