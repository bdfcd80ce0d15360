/*
 * Finds the Syvafen.Core.dll.config settings file by trying a fixed order of places. It wraps the
 * first file it finds in a ConfigurationPath that records the full path, the path without its
 * .config suffix, and which kind of source the file came from. FindConfigurationPath first asks
 * FindUserIdmConfig for a copy in the user's profile folder. It then asks FindIdmConfig for a copy
 * in a folder named in the 32-bit view of the local-machine registry. After that it looks beside
 * the executing assembly, first by its Location and then by its CodeBase. If no candidate exists,
 * a warning is traced and an exception is thrown.
 */
using System;
using System.IO;
using System.Reflection;
using System.Configuration;
using Microsoft.Win32;

namespace Syvafen.Core.Data {
    /// <summary>
    /// Callers can only read these values: the setters are private and the only constructor is
    /// internal, so instances come from the locator.
    /// </summary>
    public class ConfigurationPath {
        public string Path { get; private set; }
        public string PhysicalPath { get; private set; }
        public enConfigurationType Type { get; private set; }

        /// <summary>
        /// The check is case-sensitive. For example, C:\app\Syvafen.Core.dll.config becomes
        /// C:\app\Syvafen.Core.dll, while any path without that exact suffix yields an empty string
        /// rather than the input.
        /// </summary>
        private static string RemoveExtensionFromPath(string path) {
            if (!path.EndsWith(".config")) {
                return string.Empty;
            }
            return path.Substring(0, path.Length - ".config".Length);
        }

        internal ConfigurationPath(string path, enConfigurationType type) {
            this.Path = RemoveExtensionFromPath(path);
            this.PhysicalPath = path;
            this.Type = type;
        }
    }

    /// <summary>
    /// Locates the application config file based on the processing context.
    /// </summary>
    public sealed class ConfigurationLocator {
        /// <summary>
        /// The same file name is appended in every lookup below, so all sources must use it.
        /// </summary>
        private const string ApplicationFileName = "Syvafen.Core.dll.config";

        public static ConfigurationPath FindConfigurationPath() {
            string executionPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
            // Only a warning is traced here, and the method carries on with whatever
            // GetDirectoryName returned.
            if (string.IsNullOrEmpty(executionPath)) {
                System.Diagnostics.Trace.TraceWarning("executionPath Is Null");
            }

            string applicationConfig = Path.Combine(executionPath, ApplicationFileName);

            // Order decides precedence: a profile copy overrides the registry-named folder, which
            // overrides any copy next to the assembly.
            ConfigurationPath configPath = FindUserIdmConfig();
            if (configPath != null) {
                return configPath;
            }

            configPath = FindIdmConfig();
            if (configPath != null) {
                return configPath;
            }

            if (File.Exists(applicationConfig)) {
                return new ConfigurationPath(applicationConfig, enConfigurationType.ApplicationConfig);
            }

            // CodeBase is a file URI and can differ from Location, for example under shadow
            // copying. The scheme name is stripped and leading separator and volume characters are
            // trimmed before the file name is appended.
            applicationConfig = Path.Combine(
                Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetName().CodeBase).Replace(Uri.UriSchemeFile, string.Empty).TrimStart(Path.DirectorySeparatorChar, Path.VolumeSeparatorChar),
                ApplicationFileName
            );

            if (File.Exists(applicationConfig)) {
                return new ConfigurationPath(applicationConfig, enConfigurationType.ApplicationConfig);
            }

            // The thrown exception is a plain Exception, so callers cannot tell this case apart by
            // type.
            System.Diagnostics.Trace.TraceWarning("No Config File Located!!!");
            throw new Exception("Nepodařilo se najít konfigurační soubor!!! ");
        }

        private static ConfigurationPath FindUserIdmConfig() {
            // The backslash is appended before the length test, so the test passes even when no
            // profile folder is returned.
            string userProfileDir = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + @"\";

            if (userProfileDir.Length > 0) {
                userProfileDir += ApplicationFileName;
                try {
                    ExeConfigurationFileMap exeConfig = new ExeConfigurationFileMap();
                    exeConfig.ExeConfigFilename = userProfileDir;

                    // Opening the mapped configuration serves as the probe, and any exception it
                    // throws makes this source be skipped. Both this source and the registry
                    // source are labelled WebService.
                    System.Configuration.Configuration cfg = ConfigurationManager.OpenMappedExeConfiguration(exeConfig, ConfigurationUserLevel.None);
                    // Mono reports HasFile for a mapped file that is not there, so the file itself is checked too.
                    return cfg.HasFile && File.Exists(userProfileDir) ? new ConfigurationPath(userProfileDir, enConfigurationType.WebService) : null;
                }
                catch {
                    return null;
                }
            }
            else {
                return null;
            }
        }

        private static ConfigurationPath FindIdmConfig() {
            // The registry value is used as is and the file name is appended with no separator
            // added, so the value has to end with a directory separator. An empty value skips this
            // source.
            string configDir = GetConfigPath();

            if (configDir.Length > 0) {
                configDir += ApplicationFileName;
                try {
                    ExeConfigurationFileMap exeConfig = new ExeConfigurationFileMap();
                    exeConfig.ExeConfigFilename = configDir;
                    System.Configuration.Configuration cfg = ConfigurationManager.OpenMappedExeConfiguration(exeConfig, ConfigurationUserLevel.None);
                    // Unlike the profile lookup, only HasFile is checked here.
                    return cfg.HasFile ? new ConfigurationPath(configDir, enConfigurationType.WebService) : null;
                }
                catch {
                    return null;
                }
            }
            else {
                return null;
            }
        }

        private static string GetConfigPath() {
            string path = string.Empty;
            // The 32-bit registry view is opened explicitly, so 32-bit and 64-bit processes read
            // the same key. A missing key or value gives an empty string, because Convert.ToString
            // of null returns string.Empty.
            RegistryKey root = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32);
            RegistryKey registryKey = root.OpenSubKey(@"Software\VELTETRA\Fenix\INSTALACE\KzrConfig");
            if (registryKey != null) {
                path = Convert.ToString(registryKey.GetValue("ConfigPath"));
            }
            return path;
        }
    }
}
