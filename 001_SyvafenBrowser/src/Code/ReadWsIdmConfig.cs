/*
 * Builds an OLE DB connection string from one settings section of a separate configuration file,
 * whose path comes from this application's "WsIDMPath" app setting. ReadSourceConfig opens that
 * file and throws if the path is unset or the file is absent. It then hands the named section to
 * PrepareConnectionString, which appends a fragment for each recognized setting.
 */
using Syvafen.Core.Data;
using System;
using System.Configuration;

namespace Syvafen.Browser.Code
{
    /// <summary>
    /// Načte connection stringy z konfiguračního souboru webové služby WsIDM u zdojové DB
    /// </summary>
    public static class ReadWsIdmConfig
    {
        /// <summary>
        /// Načte connection stringy z konfiguračního souboru webové služby WsIDM u zdojové DB
        /// </summary>
        /// <param name="section">Název sekce v konfiguračním souboru, odkud se mají číst konfigurace</param>
        /// <returns>connection string</returns>
        public static string ReadSourceConfig(string section)
        {
            string sWsIDMConfigPath = ConfigurationManager.AppSettings["WsIDMPath"];
            // A missing key gives null and stops here, before any file is opened.
            if (sWsIDMConfigPath == null)
            {
                throw new Exception("Cesta ke konfiguračnímu souboru webové služby WsIDM není nastavena");
            }
            ExeConfigurationFileMap WSIDMConfigFileMap = new ExeConfigurationFileMap { ExeConfigFilename = sWsIDMConfigPath };
            Configuration connectionSourceSetting = ConfigurationManager.OpenMappedExeConfiguration(
                WSIDMConfigFileMap, ConfigurationUserLevel.None);

            // HasFile is checked because a mapped configuration can be opened even when no file
            // exists at that path.
            if (!connectionSourceSetting.HasFile)
            {
                throw new Exception("Konfigurační soubor webové služby WsIDM nebyl nalezen");
            }
            return PrepareConnectionString((ClientSettingsSection)connectionSourceSetting.GetSection(section));
        }

        private static string PrepareConnectionString(ClientSettingsSection sourceSetting)
        {
            // Stays null when the section holds no recognized setting, so the caller then receives
            // null.
            string connStringSource = null;
            Crypto Cryptor = new Crypto();
            // Fragments follow the order of settings in the file. For example, TypDB, then
            // Server=S, then Database=D yields "Provider=sqloledb; Connect Timeout=15;data
            // source=S;initial catalog=D".
            foreach (SettingElement item in sourceSetting.Settings)
            {
                switch (item.Name)
                {
                    // Only the presence of TypDB matters here, since its value is never read.
                    case "TypDB":
                        connStringSource += "Provider=sqloledb; Connect Timeout=15";
                        break;
                    case "Server":
                        connStringSource += ";data source=" + item.Value.ValueXml.InnerText;
                        break;
                    case "Database":
                        connStringSource += ";initial catalog=" + item.Value.ValueXml.InnerText;
                        break;
                    case "Login":
                        connStringSource += ";user id=" + item.Value.ValueXml.InnerText;
                        break;
                    case "Password":
                        // Password is the one value that is decrypted; every other value is used
                        // as it is stored.
                        connStringSource += ";password=" + Cryptor.Decrypt(item.Value.ValueXml.InnerText);
                        break;
                }
            }
            return connStringSource;
        }
    }
}
