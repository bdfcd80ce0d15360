namespace Syvafen.Fenix.UpdateService
{
    /// <summary>
    /// Root of Syvafen.Fenix.UpdateService.config: the databases that an install of a new version backs
    /// up and upgrades.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
    public class configuration
    {
        [System.Xml.Serialization.XmlArrayItemAttribute("database", IsNullable = false)]
        public database[] databases { get; set; } = new database[0];
    }

    /// <summary>
    /// Shared-components (BIN) package to install on the clients (Syvafen.Fenix.UpdateService.Client.config).
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    public class PackageBIN
    {
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string link { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ProductVersion { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string PatchNumber { get; set; }
    }

    /// <summary>
    /// New version package to install on the clients (Syvafen.Fenix.UpdateService.Client.config).
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    public class NewVersion
    {
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string path { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ProductVersion { get; set; }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string PatchNumber { get; set; }
    }
}
