/*
 * Opens an application or web configuration file through System.Configuration and reads and writes
 * string values in its ClientSettingsSection sections. A constructor first fixes a
 * ConfigurationPath, either from the given file name or from ConfigurationLocator.
 * SetSectionReader then opens that file as a Configuration held in _config and wraps it in an
 * IConfigSectionReader, and every read goes through that reader. Writes save _config and then call
 * SetSectionReader again, so later calls work on a freshly opened file. Values flagged as
 * encrypted pass through the one Crypto instance on write and on read. For an empty WebService
 * path a WebApplicationSectionReader is used and _config stays null, so writing is refused.
 */
using System;
using System.Configuration;
using System.Xml;
using System.Windows.Forms;

namespace Syvafen.Core.Data
{
    public sealed class Config
    {
        /// <summary>
        /// Set once by a constructor; its Type decides in SetSectionReader which
        /// ConfigurationManager call opens the file.
        /// </summary>
        private readonly ConfigurationPath _configurationPath;
        private readonly Crypto _crypto = new Crypto();
        /// <summary>
        /// Null while a WebApplicationSectionReader is in use; SetParametrValue and
        /// AddSectionPantheon test it before touching the file through it.
        /// </summary>
        private Configuration _config;
        /// <summary>
        /// Replaced on every SetSectionReader call, so reads after a save see the reopened file and
        /// not the earlier Configuration object.
        /// </summary>
        private IConfigSectionReader _sectionReader;
        /// <summary>
        /// Assembly name whose ".config" file the path constructor accepts as an application
        /// configuration.
        /// </summary>
        private const string CnstConfigFile = "Syvafen.Core.dll";

        public string ConfigFileName
        {
            get
            {
                // Empty rather than null when no Configuration object was opened (web reader
                // case).
                return _config == null ? "" : _config.FilePath;
            }
        }

        /// <summary>
        /// Only two endings are accepted, both compared case-sensitively:
        /// "...Syvafen.Core.dll.config" gives ApplicationConfig and "...Web.config" gives
        /// WebConfig. For example "C:\app\Syvafen.Core.dll.config" opens as an application
        /// configuration, while "C:\app\web.config" matches neither and ends in ConfigException.
        /// </summary>
        public Config(string filePath)
        {
            if (filePath.EndsWith(CnstConfigFile+".config"))
            {
                _configurationPath = new ConfigurationPath(filePath, enConfigurationType.ApplicationConfig);
            }
            else
                if (filePath.EndsWith("Web.config"))
                {
                    _configurationPath = new ConfigurationPath(filePath, enConfigurationType.WebConfig);
                }

            // Checked before SetSectionReader because the switch there needs a path type; no file
            // has been opened yet when this throws.
            if (_configurationPath == null)
            {
                throw new Exceptions.ConfigException("Nelze nalézt konfigurační soubor aplikace.");
            }
            
            SetSectionReader();
        }

        public Config()
        {
            _configurationPath = ConfigurationLocator.FindConfigurationPath();
            // An empty path of type WebService means there is no file to open, so sections are
            // read through the web application's own configuration instead.
            if ((String.IsNullOrEmpty(_configurationPath.Path)) && (_configurationPath.Type == enConfigurationType.WebService))
            {
                try
                {
                    _sectionReader = new WebApplicationSectionReader();
                }
                catch (System.Exception)
                {
                    // The original exception is dropped; only the ConfigException reaches the
                    // caller.
                    throw new Exceptions.ConfigException("Nelze nalézt konfigurační soubor aplikace.");
                }
            }
            else
            {
                SetSectionReader();
                // SetSectionReader leaves _config null for any path type its switch does not
                // handle, which is reported here as a missing configuration file.
                if (_config == null)
                {
                    throw new Exceptions.ConfigException("Nelze nalézt konfigurační soubor aplikace.");
                }
            }
        }
        /// <summary>
        /// Like the parameterless constructor, but first adds novyElement to configSekce when both
        /// are non-empty. This happens before the reader is opened, so the reader already sees the
        /// new element.
        /// </summary>
        public Config(string configSekce, string novyElement)
        {
            _configurationPath = ConfigurationLocator.FindConfigurationPath();

            if (!String.IsNullOrEmpty(configSekce) && !String.IsNullOrEmpty(novyElement))
            {
                // Runs while _config is still unset, which is why PridatElementDoSekce opens its
                // own Configuration.
                PridatElementDoSekce(configSekce, novyElement);
            }
            if ((String.IsNullOrEmpty(_configurationPath.Path)) && (_configurationPath.Type == enConfigurationType.WebService))
            {
                try
                {
                    _sectionReader = new WebApplicationSectionReader();
                }
                catch (System.Exception)
                {
                    throw new Exceptions.ConfigException("Nelze nalézt konfigurační soubor aplikace.");
                }
            }
            else
            {
                SetSectionReader();
                if (_config == null)
                {
                    throw new Exceptions.ConfigException("Nelze nalézt konfigurační soubor aplikace.");
                }
            }
        }

        /// <summary>
        /// Opens the configuration separately from _config and adds the setting only when it is
        /// absent, so repeated calls do not duplicate it or overwrite an existing value. A missing
        /// section throws ConfigException. A section that is not a ClientSettingsSection fails at
        /// the cast.
        /// </summary>
        private void PridatElementDoSekce(string configSekce, string novyElement)
        {

            Configuration config = ConfigurationManager.OpenExeConfiguration(_configurationPath.Path);
            ClientSettingsSection section = (ClientSettingsSection)config.GetSection(configSekce);
            if (section == null)
            {
                throw new Exceptions.ConfigException(String.Format("Nelze získat sekci {0}", configSekce));
            }
            if (section.Settings.Get(novyElement) == null)
            {
                SettingElement element = new SettingElement(novyElement, SettingsSerializeAs.String);
                element.Value.ValueXml = new XmlDocument().CreateElement("value");
                // A new element gets this fixed text as its initial value; later SetParametrValue
                // calls overwrite it.
                element.Value.ValueXml.InnerText = "FNX";
                section.Settings.Add(element);
                try
                {
                    config.Save();
                }
                catch (System.Exception x)
                {
                    // The wrapped message also tells the user to run the application as
                    // administrator. The original exception is kept as the inner exception.
                    throw new Exceptions.ConfigException(String.Format("Chyba při přidání elementu {0} do sekce {1}.", novyElement, configSekce) + System.Environment.NewLine + System.Environment.NewLine + "Spusťte aplikaci jako správce.", x);
                }

            }
        }

        /// <summary>
        /// Does nothing when sectionName already exists. Otherwise it creates a
        /// ClientSettingsSection with five string settings: TypDB set to "MSSQL", and Server,
        /// Database, Login and Password with empty values. It saves the file, then reopens the
        /// reader so the new section becomes readable.
        /// </summary>
        public void AddSectionPantheon(string sectionName)
        {
            Configuration config = ConfigurationManager.OpenExeConfiguration(_configurationPath.Path);
            if (config.GetSection(sectionName) != null)
            {
                return;
            }
            ClientSettingsSection category = new ClientSettingsSection();
            // MachineToLocalUser lets this section be defined at every level from machine down to
            // the local user file.
            category.SectionInformation.AllowExeDefinition = ConfigurationAllowExeDefinition.MachineToLocalUser;
            // With RequirePermission false, code that lacks ConfigurationPermission can still read
            // the section.
            category.SectionInformation.RequirePermission = false;

            SettingElement element;

            element = new SettingElement("TypDB", SettingsSerializeAs.String);
            element.Value.ValueXml = new XmlDocument().CreateElement("value");
            element.Value.ValueXml.InnerText = "MSSQL";
            category.Settings.Add(element);

            element = new SettingElement("Server", SettingsSerializeAs.String);
            element.Value.ValueXml = new XmlDocument().CreateElement("value");
            category.Settings.Add(element);

            element = new SettingElement("Database", SettingsSerializeAs.String);
            element.Value.ValueXml = new XmlDocument().CreateElement("value");
            category.Settings.Add(element);

            element = new SettingElement("Login", SettingsSerializeAs.String);
            element.Value.ValueXml = new XmlDocument().CreateElement("value");
            category.Settings.Add(element);

            element = new SettingElement("Password", SettingsSerializeAs.String);
            element.Value.ValueXml = new XmlDocument().CreateElement("value");
            category.Settings.Add(element);

            try
            {
                // Add and Save share one try, so a duplicate name or a failed write both surface
                // as ConfigException with the cause inside.
                config.Sections.Add(sectionName, category);
                config.Save();
            }
            catch (System.Exception x)
            {
                throw new Exceptions.ConfigException(String.Format("Chyba při přidání sekce {0} do konfig. souboru", sectionName), x);
            }
            // With the web reader there is no _config to reopen, so the new section is not visible
            // through this instance.
            if (_config != null)
            {
                SetSectionReader();
            }
        }


        /// <summary>
        /// Creates the parameter when it is missing. The value is encrypted with _crypto when
        /// isEnrypted is set, the text is written, and only modified parts are saved. A missing
        /// section throws DataException from GetSectionOrThrowIfNotExists before anything changes.
        /// </summary>
        public void SetParametrValue(string sectionName, string parametrName, bool isEnrypted, String value)
        {
            if (_config == null)
            {
                throw new InvalidOperationException("_config == null; not implemented for Web.config.");
            }
            string valueToWrite = value;
            ClientSettingsSection section = GetSectionOrThrowIfNotExists(sectionName);

            SettingElement element = section.Settings.Get(parametrName);
            if (element == null)
            {
                element = new SettingElement(parametrName, SettingsSerializeAs.String);
                element.Value.ValueXml = new XmlDocument().CreateElement("value");
                section.Settings.Add(element);
            }

            if (isEnrypted)
            {
                valueToWrite = _crypto.Crypt(valueToWrite);
            }

            element.Value.ValueXml.InnerText = valueToWrite;

            // Makes Save write this section even when the configuration system does not consider
            // it changed.
            section.SectionInformation.ForceSave = true;
            _config.Save(ConfigurationSaveMode.Modified);
            // Mono saves one Configuration object only once; the file is opened again for the next value.
            SetSectionReader();
        }

        /// <summary>
        /// Shorthand for reading a value stored without encryption.
        /// </summary>
        public string GetNotEncryptedParameterValue(string sectionName, string parametrName)
        {
            return GetParametrValue(sectionName, parametrName, false);
        }

        /// <summary>
        /// Null or empty names throw ArgumentNullException directly, since the checks sit outside
        /// the try. Any later failure, including a missing section or a failed decryption, is
        /// rethrown as ConfigException. A missing parameter returns "". Decryption runs before the
        /// blank check, so a stored or decrypted value such as "   " also comes back as "".
        /// </summary>
        public String GetParametrValue(string sectionName, string parametrName, bool isEnrypted)
        {
            if (string.IsNullOrEmpty(sectionName)) throw new ArgumentNullException("sectionName");
            if (string.IsNullOrEmpty(parametrName)) throw new ArgumentNullException("parametrName");

            try
            {
                var value = "";
                SettingElement element = GetSectionOrThrowIfNotExists(sectionName).Settings.Get(parametrName);
                if (element != null)
                {
                    value = element.Value.ValueXml.InnerText;
                    if (isEnrypted)
                    {
                        value = _crypto.Decrypt(value);
                    }

                    if (string.IsNullOrWhiteSpace(value))
                    {
                        value = string.Empty;
                    }
                }
                return value;
            }
            catch (Exception ex)
            {
                throw new Exceptions.ConfigException(
                    string.Format("Chyba při načítání parametru {0} v sekci {1}", parametrName, sectionName), ex);
            }

        }

        /// <summary>
        /// The cast fails with InvalidCastException for a section of any other type; that exception
        /// is then wrapped by GetParametrValue.
        /// </summary>
        private ClientSettingsSection GetSectionOrThrowIfNotExists(string sectionName)
        {
            var section = (ClientSettingsSection)_sectionReader.GetSection(sectionName);
            if (section == null)
            {
                throw new Exceptions.DataException(
                    "Chyba v konfiguračním souboru - nebyla nalezena sekce '" + sectionName + "'.");
            }
            return section;
        }

        /// <summary>
        /// Returns whatever the reader yields, uncast, including null for a missing section.
        /// </summary>
        public object GetSection(string sectionName)
        {
            return _sectionReader.GetSection(sectionName);
        }

        /// <summary>
        /// Opens the file for the current path type and builds a fresh reader over it; a type not
        /// listed here leaves both fields unchanged.
        /// </summary>
        private void SetSectionReader()
        {
            switch (_configurationPath.Type)
            {
                case enConfigurationType.ApplicationConfig:
                    {
                        // Path is passed as the executable path, from which ConfigurationManager
                        // locates the matching configuration file.
                        _config = ConfigurationManager.OpenExeConfiguration(_configurationPath.Path);
                        _sectionReader = new ExeApplicationSectionReader(_config);
                        break;
                    }
                case enConfigurationType.WebConfig:
                    {
                      
                        // The file at _configurationPath is opened as a machine configuration.
                        var configFileMap = new ConfigurationFileMap(_configurationPath.PhysicalPath);
                        _config = ConfigurationManager.OpenMappedMachineConfiguration(configFileMap);
                        _sectionReader = new ExeApplicationSectionReader(_config);
                        break;
                    }
                case enConfigurationType.WebService:
                    {
                       
                        // Setting ExeConfigFilename makes the physical file itself act as the
                        // application configuration. ConfigurationUserLevel.None keeps user-level
                        // files out of the merge.
                        var configFileMap = new ExeConfigurationFileMap();
                        configFileMap.ExeConfigFilename = _configurationPath.PhysicalPath;
                        _config = ConfigurationManager.OpenMappedExeConfiguration(configFileMap,ConfigurationUserLevel.None);
                        _sectionReader = new ExeApplicationSectionReader(_config);
                        break;
                    }
            }
        }
    }
}
