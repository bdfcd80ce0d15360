namespace Syvafen.IDM.Properties {
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppCtiZmeny")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppCtiZmeny_IszrRppCtiZmenyService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppCtiZmeny_IszrRppCtiZmenyService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisAgendu")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisAgendu_IszrRppVypisAgenduService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisAgendu_IszrRppVypisAgenduService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisSeznamAgend")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisSeznamAgend_IszrRppVypisSeznamAgendService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisSeznamAgend_IszrRppVypisSeznamAgendService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrAsyncVypisFronty")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_AsyncVypisFronty_IszrAsyncVypisFrontyService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_AsyncVypisFronty_IszrAsyncVypisFrontyService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrAsyncOdpovedZFronty")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_AsyncOdpovedZFronty_IszrAsyncOdpovedZFrontyService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_AsyncOdpovedZFronty_IszrAsyncOdpovedZFrontyService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisSeznamPusobnostiOvm")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisSeznamPusobnostiOvm_IszrRppVypisSeznamPusobnostiOvmService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisSeznamPusobnostiOvm_IszrRppVypisSeznamPusobnostiOvmService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisOpravneni")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisOpravneni_IszrRppVypisOpravneniService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisOpravneni_IszrRppVypisOpravneniService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisOpravneniNaProvedeniSluzby")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisOpravneniNaProvedeniSluzby_IszrRppVypisOpravneniNaProvedeniSluzbyService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisOpravneniNaProvedeniSluzby_IszrRppVypisOpravneniNaProvedeniSluzbyService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisSluzbu")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisSluzbu_IszrRppVypisSluzbuService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisSluzbu_IszrRppVypisSluzbuService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisSeznamSluzeb")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisSeznamSluzeb_IszrRppVypisSeznamSluzebService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisSeznamSluzeb_IszrRppVypisSeznamSluzebService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrProbe")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_IszrProbe_IszrProbeService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_IszrProbe_IszrProbeService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrVypisOpravneniPolozky")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_IszrVypisOpravneniPolozky_IszrVypisOpravneniPolozkyService {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_IszrVypisOpravneniPolozky_IszrVypisOpravneniPolozkyService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisAgendu6")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_WebReference_IszrRppVypisAgendu6Service {
            get {
                return ((string)(this["Syvafen_IDM_WebReference_IszrRppVypisAgendu6Service"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisOpravneni2")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisOpravneni2_IszrRppVypisOpravneni2Service {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisOpravneni2_IszrRppVypisOpravneni2Service"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("IszrRppVypisSeznamPusobnostiOvm3")]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        public string Syvafen_IDM_ISZR_RppVypisSeznamPusobnostiOvm3_IszrRppVypisSeznamPusobnostiOvm3Service {
            get {
                return ((string)(this["Syvafen_IDM_ISZR_RppVypisSeznamPusobnostiOvm3_IszrRppVypisSeznamPusobnostiOvm3Service"]));
            }
        }
    }
}
