// The web-service addresses of the CSUIS inbox and V-Monitor proxies. They point at the local
// replacement in stubs/006_SyvafenFenixUcetnictviStatuPreno; the program's own settings set the
// real address on the proxy's Url.
namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Properties {

    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {

        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default {
            get {
                return defaultInstance;
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:58006/csuis/inbox")]
        public string Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox50_INBOX_ENVELOPEService {
            get {
                return ((string)(this["Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox50_INBOX_ENVELOPEService"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:58006/csuis/inbox")]
        public string Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox51_INBOX_ENVELOPEService {
            get {
                return ((string)(this["Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox51_INBOX_ENVELOPEService"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:58006/csuis/inbox")]
        public string Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox52_INBOX_ENVELOPEService {
            get {
                return ((string)(this["Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox52_INBOX_ENVELOPEService"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:58006/csuis/inbox")]
        public string Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox54_INBOX_ENVELOPEService {
            get {
                return ((string)(this["Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox54_INBOX_ENVELOPEService"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:58006/csuis/vmonitor")]
        public string Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_vMon_VMONITOR_ENVELOPEService {
            get {
                return ((string)(this["Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_vMon_VMONITOR_ENVELOPEService"]));
            }
        }
    }
}
