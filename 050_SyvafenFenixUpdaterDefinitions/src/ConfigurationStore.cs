using Syvafen.Fenix.Internals;
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Xml;

using Environment = System.Environment;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Uložiště konfigurace aplikace
  /// </summary>
  public class ConfigurationStore {

    /// <summary>
    /// Název aplikace
    /// </summary>
    public string ApplicationName { get; private set; }

    /// <summary>
    /// Konstruktor konfigurace
    /// </summary>
    /// <param name="applicationName">Název aplikace</param>
    public ConfigurationStore(String applicationName) {
      if (String.IsNullOrWhiteSpace(applicationName)) {
        throw new ArgumentNullException("applicationName");
      }

      ApplicationName = applicationName;
    }

    /// <summary>
    /// Vrací cestu k souboru s konfigurací
    /// </summary>
    /// <returns></returns>
    public string GetFilePath() {
      return Path.Combine(GetDirectoryPath(), BuildFileName());
    }

    /// <summary>
    /// Vrací cestu k adresáři, kam je ukládána konfigurace
    /// </summary>
    /// <returns></returns>
    public static string GetDirectoryPath() {
      String optionsPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
      return new CFileSystemTools().CreateSubfolderPath(optionsPath, new String[] { "Syvafen", "Updater" });
    }

    /// <summary>
    /// Sestaví název souboru konfigurace
    /// </summary>
    /// <returns></returns>
    public String BuildFileName() {
      CFileSystemTools tools = new CFileSystemTools();
      return String.Format("Updater.{0}.options.xml", tools.RemoveBadCharactersFromFileName(ApplicationName));
    }

    /// <summary>
    /// Zapisuje se data
    /// </summary>
    private Dictionary<String, String> currentData;

    /// <summary>
    /// Zapíše data do souboru
    /// </summary>
    /// <param name="data"></param>
    public void Save(Dictionary<String, String> data) {
      if (data == null) {
        throw new ArgumentNullException("data");
      }

      currentData = data;

      if (File.Exists(GetFilePath())) {
        File.Delete(GetFilePath());
      }

      using (XmlTextWriter writer = new XmlTextWriter(GetFilePath(), Encoding.Unicode)) {
        writer.Formatting = Formatting.Indented;
        writer.WriteStartDocument();
        writeConfiguration(writer);
        writer.WriteEndDocument();
      }
    }

    /// <summary>
    /// Zapíše konfiguraci do souboru
    /// </summary>
    /// <param name="writer"></param>
    private void writeConfiguration(XmlTextWriter writer) {
      writer.WriteStartElement("configuration");
      writeData(writer);
      writer.WriteEndElement();
    }

    /// <summary>
    /// Zapíše sekci data konfigurace
    /// </summary>
    /// <param name="writer"></param>
    private void writeData(XmlTextWriter writer) {
      foreach (KeyValuePair<String, String> keyValuePair in currentData) {
        writeKeyValueElement(writer, keyValuePair.Key, keyValuePair.Value);
      }
    }

    /// <summary>
    /// Zapíše klíč s danou konfigurací
    /// </summary>
    /// <param name="writer"></param>
    /// <param name="key">Klíč</param>
    /// <param name="value">Hodnota</param>
    private void writeKeyValueElement(XmlTextWriter writer, String key, String value) {
      writer.WriteStartElement("add");
      writer.WriteAttributeString("key", key);
      writer.WriteAttributeString("value", value);
      writer.WriteEndElement();
    }

    /// <summary>
    /// Načte soubor s konfigurací
    /// </summary>
    public Dictionary<String, String> Load() {

      Dictionary<string, string> loaded = new Dictionary<string, string>();

      if (File.Exists(GetFilePath())) {

        XmlDocument configurationDoc = new XmlDocument();
        configurationDoc.Load(GetFilePath());

        XmlNode node = configurationDoc.DocumentElement;

        // je to správný element?
        if (node.Name != "configuration") {
          throw new XmlException("\"Configuration\" element not found.");
        }

        getConfiguredItems(node, loaded);
      }

      return loaded;
    }

    /// <summary>
    /// Načte nastavení z konfigurace
    /// </summary>
    /// <param name="node">Skupina konfigurace</param>
    /// <param name="configuredItems">Načtená konfigurace</param>
    private void getConfiguredItems(XmlNode node, Dictionary<string, string> configuredItems) {

      if (node.HasChildNodes) {
        foreach (XmlNode childNode in node.ChildNodes) {

          if (childNode.Name.Equals("add")) {
            getAttributesAdd(childNode, configuredItems);
          }
        }
      }
    }

    /// <summary>
    /// Načte z konfigurace atributy přidané položky
    /// </summary>
    /// <param name="node"></param>
    /// <param name="configuredItems"></param>
    private void getAttributesAdd(XmlNode node, Dictionary<string, string> configuredItems) {
      string key = string.Empty;
      string value = string.Empty;

      foreach (XmlAttribute attribute in node.Attributes) {
        if (attribute.Name == "key") {
          key = attribute.Value;
        } else if (attribute.Name == "value") {
          value = attribute.Value;
        }
      }

      if (key != string.Empty && value != string.Empty) {
        configuredItems.Add(key, value);
      }
    }
  }
}
