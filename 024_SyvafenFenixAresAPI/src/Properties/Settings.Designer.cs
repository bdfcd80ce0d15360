namespace Syvafen.Fenix.AresAPI.Properties
{
    /// <summary>
    /// Settings of the library; a host sets them in its config file under
    /// applicationSettings/Syvafen.Fenix.AresAPI.Properties.Settings.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        /// <summary>
        /// Base address of the ARES REST API, ending with a slash.
        /// </summary>
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("https://ares.gov.cz/ekonomicke-subjekty-v-be/rest/")]
        public string AresApiUrl
        {
            get { return ((string)(this["AresApiUrl"])); }
        }
    }
}
