namespace Syvafen.Fenix.UpdateService
{
    using System.IO;
    using System.Xml;

    /// <summary>
    /// Serializace konfigurace
    /// </summary>
    internal sealed class ConfigurationSerializer
    {
        /// <summary>
        /// Konstruktor
        /// </summary>
        private ConfigurationSerializer() { }

        /// <summary>
        /// Velikost bufferu souborového proudu
        /// </summary>
        private static int BufferSize { get => 4096 ; } // 4 kB

        #region Metody - Konfigurace

        /// <summary>
        /// Načítá konfigurační soubor umístěný na předamém umístění
        /// </summary>
        /// <param name="filePath">Umístění konfiguračního souboru</param>
        /// <param name="configurationLoadnigState">Stav načítání konfigurační souboru</param>
        /// <returns>Načtená konfigurace, pokud soubor nebylo možné načíst, pak prázdná konfigurace</returns>
        internal static configuration GetConfiguration(string filePath, out ConfigurationManager.ConfigurationLoadnigStateEnum configurationLoadnigState)
        {
            // A missing file is not an error: the caller gets an empty configuration with state
            // ConfigFileNotExists, and nothing is backed up or deleted.
            if (!File.Exists(filePath))
            {
                configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileNotExists;
                return new configuration();
            }
            try
            {
                System.Xml.Serialization.XmlSerializer formatter =
                new System.Xml.Serialization.XmlSerializer(typeof(configuration));
                // The file is opened with FileShare.None. If another process has it open, the open
                // throws and the catch below treats the file like one that cannot be parsed.
                using (FileStream rdr = new FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.None, BufferSize, FileOptions.SequentialScan))
                {
                    XmlReader read = XmlReader.Create(rdr);
                    // The state is set before Deserialize. If Deserialize throws, the catch
                    // overwrites it, so SuccessfullyLoaded only reaches the caller together with a
                    // returned object.
                    configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.SuccessfullyLoaded;
                    return (configuration)formatter.Deserialize(read);
                }
            }
            catch (System.Exception exc)
            {
                // An empty path from createBackupFileCopy is taken to mean the backup could not be
                // made.
                string backupFilePath = SystemSupport.createBackupFileCopy(filePath);
                if (backupFilePath == string.Empty)
                {
                    LoggingSupport.WriteLog("Nastala chyba při čtení souboru konfigurace:" + System.Environment.NewLine
                                            + exc.Message + System.Environment.NewLine + "Původní soubor konfigurace se nepodařilo zazálohovat !",
                                            LoggingSupport.LogMessageLevel.Error);
                    configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileLoadingError;
                    // Without a backup the unreadable file stays where it is and null is returned.
                    // This is the only path that returns null, so callers must check for it.
                    return null;
                }
                else
                {
                    // The original is deleted only once a backup copy exists, so the next
                    // SetConfiguration writes a fresh file in its place.
                    SystemSupport.DeleteFileIfExists(filePath);
                    LoggingSupport.WriteLog("Nastala chyba při čtení souboru konfigurace:" + System.Environment.NewLine
                                            + exc.Message + System.Environment.NewLine + "Původní soubor konfigurace byl uložen jako záložní pod názvem" + System.Environment.NewLine
                                            + "\"" + backupFilePath + "\"" + "a pro další použití byl založen nový soubor konfigurace.",
                                            LoggingSupport.LogMessageLevel.Error);
                    configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileLoadingError;
                    return new configuration();
                }
            }
        }

        /// <summary>
        /// Zapisuje předanou konfiguraci do konfiguračního souboru na předané umístění
        /// </summary>
        /// <param name="filePath">Umístění konfiguračního souboru</param>
        /// <param name="appSettings">Předaná konfigurace</param>
        internal static void SetConfiguration(string filePath, configuration appSettings)
        {
            System.Xml.Serialization.XmlSerializerNamespaces namespaces = new System.Xml.Serialization.XmlSerializerNamespaces();
            // An empty prefix mapped to an empty namespace stops XmlSerializer from adding its
            // default xmlns:xsi and xmlns:xsd declarations to the root element.
            namespaces.Add("", "");
            System.Xml.Serialization.XmlSerializer writer = new System.Xml.Serialization.XmlSerializer(typeof(configuration));
            // FileMode.Create truncates an existing file, so the previous content is lost as soon
            // as the stream opens.
            using (FileStream file = new FileStream(filePath, FileMode.Create, FileAccess.Write, FileShare.None, BufferSize, FileOptions.WriteThrough))
            {
                XmlWriterSettings settings = new XmlWriterSettings()
                {
                    Indent = true,
                    NewLineOnAttributes = true,
                };
                XmlWriter write = XmlWriter.Create(file, settings);
                writer.Serialize(write, appSettings, namespaces);
            }
        }
        #endregion

        #region Metody - Konfigurace klienta
        /// <summary>
        /// Načítá konfigurační soubor instalace klienta
        /// </summary>
        /// <param name="filePath">Umístění konfiguračního souboru</param>
        /// <param name="configurationLoadnigState">Stav načítání konfigurační souboru</param>
        /// <returns>Načtená konfigurace, pokud soubor nebylo možné načíst, pak prázdná konfigurace</returns>
        internal static ClientInstallConfig GetClientInstallConfiguration(string filePath, out ConfigurationManager.ConfigurationLoadnigStateEnum configurationLoadnigState)
        {
            // Same rules as GetConfiguration: a missing file gives an empty object, and only a
            // failed read triggers the backup.
            if (!File.Exists(filePath))
            {
                configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileNotExists;
                return new ClientInstallConfig();
            }
            try
            {
                System.Xml.Serialization.XmlSerializer formatter =
                new System.Xml.Serialization.XmlSerializer(typeof(ClientInstallConfig));
                using (FileStream rdr = new FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.None, BufferSize, FileOptions.SequentialScan))
                {
                    XmlReader read = XmlReader.Create(rdr);
                    configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.SuccessfullyLoaded;
                    return (ClientInstallConfig)formatter.Deserialize(read);
                }
            }
            catch (System.Exception exc)
            {
                // An empty path means no backup exists. In that case the original file is kept and
                // null is returned.
                string backupFilePath = SystemSupport.createBackupFileCopy(filePath);
                if (backupFilePath == string.Empty)
                {
                    LoggingSupport.WriteLog("Nastala chyba při čtení souboru konfigurace klienta:" + System.Environment.NewLine
                                            + exc.Message + System.Environment.NewLine + "Původní soubor konfigurace klienta se nepodařilo zazálohovat !",
                                            LoggingSupport.LogMessageLevel.Error);
                    configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileLoadingError;
                    return null;
                }
                else
                {
                    // The client file is removed only after it has been backed up.
                    SystemSupport.DeleteFileIfExists(filePath);
                    LoggingSupport.WriteLog("Nastala chyba při čtení souboru konfigurace klienta:" + System.Environment.NewLine
                                            + exc.Message + System.Environment.NewLine + "Původní soubor konfigurace klienta byl uložen jako záložní pod názvem" + System.Environment.NewLine
                                            + "\"" + backupFilePath + "\"" + "a pro další použití byl založen nový soubor konfigurace klienta.",
                                            LoggingSupport.LogMessageLevel.Error);
                    configurationLoadnigState = ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileLoadingError;
                    return new ClientInstallConfig();
                }
            }
        }

        /// <summary>
        /// Zapisuje předanou konfiguraci do konfiguračního souboru instalace klienta na předané umístění
        /// </summary>
        /// <param name="filePath">Umístění konfiguračního souboru</param>
        /// <param name="appSettings">Předaná konfigurace</param>
        internal static void SetClientInstallConfiguration(string filePath, ClientInstallConfig appSettings)
        {
            System.Xml.Serialization.XmlSerializerNamespaces namespaces = new System.Xml.Serialization.XmlSerializerNamespaces();
            // Suppresses the default xsi and xsd namespace declarations, as in SetConfiguration.
            namespaces.Add("", "");
            System.Xml.Serialization.XmlSerializer writer = new System.Xml.Serialization.XmlSerializer(typeof(ClientInstallConfig));
            using (FileStream file = new FileStream(filePath, FileMode.Create, FileAccess.Write, FileShare.None, BufferSize, FileOptions.WriteThrough))
            {
                XmlWriterSettings settings = new XmlWriterSettings()
                {
                    Indent = true,
                    NewLineOnAttributes = true,
                };
                XmlWriter write = XmlWriter.Create(file, settings);
                writer.Serialize(write, appSettings, namespaces);
            }
        }
        #endregion
    }
}
