#pragma warning disable 1591

namespace Syvafen.SingleSignOn.IdmService {
    using System.Runtime.Serialization;
    using System;
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="PrihlasovaciToken", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    [System.SerializableAttribute()]
    internal partial class PrihlasovaciToken : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private byte[] CertifikatField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CertifikatHesloCryptedField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime DatumNarozeniZamestnanceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> IdZamestnanecField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool JeAdminField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoZamestnanceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int KodAisField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PrijmeniZamestnanceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private enStavAutentizace StavAutentizaceField;

        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal byte[] Certifikat {
            get {
                return this.CertifikatField;
            }
            set {
                if ((object.ReferenceEquals(this.CertifikatField, value) != true)) {
                    this.CertifikatField = value;
                    this.RaisePropertyChanged("Certifikat");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string CertifikatHesloCrypted {
            get {
                return this.CertifikatHesloCryptedField;
            }
            set {
                if ((object.ReferenceEquals(this.CertifikatHesloCryptedField, value) != true)) {
                    this.CertifikatHesloCryptedField = value;
                    this.RaisePropertyChanged("CertifikatHesloCrypted");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal System.DateTime DatumNarozeniZamestnance {
            get {
                return this.DatumNarozeniZamestnanceField;
            }
            set {
                if ((this.DatumNarozeniZamestnanceField.Equals(value) != true)) {
                    this.DatumNarozeniZamestnanceField = value;
                    this.RaisePropertyChanged("DatumNarozeniZamestnance");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal System.Nullable<int> IdZamestnanec {
            get {
                return this.IdZamestnanecField;
            }
            set {
                if ((this.IdZamestnanecField.Equals(value) != true)) {
                    this.IdZamestnanecField = value;
                    this.RaisePropertyChanged("IdZamestnanec");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal bool JeAdmin {
            get {
                return this.JeAdminField;
            }
            set {
                if ((this.JeAdminField.Equals(value) != true)) {
                    this.JeAdminField = value;
                    this.RaisePropertyChanged("JeAdmin");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string JmenoZamestnance {
            get {
                return this.JmenoZamestnanceField;
            }
            set {
                if ((object.ReferenceEquals(this.JmenoZamestnanceField, value) != true)) {
                    this.JmenoZamestnanceField = value;
                    this.RaisePropertyChanged("JmenoZamestnance");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal int KodAis {
            get {
                return this.KodAisField;
            }
            set {
                if ((this.KodAisField.Equals(value) != true)) {
                    this.KodAisField = value;
                    this.RaisePropertyChanged("KodAis");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string PrijmeniZamestnance {
            get {
                return this.PrijmeniZamestnanceField;
            }
            set {
                if ((object.ReferenceEquals(this.PrijmeniZamestnanceField, value) != true)) {
                    this.PrijmeniZamestnanceField = value;
                    this.RaisePropertyChanged("PrijmeniZamestnance");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal enStavAutentizace StavAutentizace {
            get {
                return this.StavAutentizaceField;
            }
            set {
                if ((this.StavAutentizaceField.Equals(value) != true)) {
                    this.StavAutentizaceField = value;
                    this.RaisePropertyChanged("StavAutentizace");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <summary>
    /// Implementace tokenu
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="AutorizacniToken", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    [System.SerializableAttribute()]
    internal partial class AutorizacniToken : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DuvodUcelPristupuField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string KodAgendaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string KodAplikaceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string KodCinnostiField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NazevAgendovaRoleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PopisStavuField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private enRegistr RegistrField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private enStavAutorizace StavAutorizaceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int VycetAtributuField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string DuvodUcelPristupu {
            get {
                return this.DuvodUcelPristupuField;
            }
            set {
                if ((object.ReferenceEquals(this.DuvodUcelPristupuField, value) != true)) {
                    this.DuvodUcelPristupuField = value;
                    this.RaisePropertyChanged("DuvodUcelPristupu");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string KodAgenda {
            get {
                return this.KodAgendaField;
            }
            set {
                if ((object.ReferenceEquals(this.KodAgendaField, value) != true)) {
                    this.KodAgendaField = value;
                    this.RaisePropertyChanged("KodAgenda");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string KodAplikace {
            get {
                return this.KodAplikaceField;
            }
            set {
                if ((object.ReferenceEquals(this.KodAplikaceField, value) != true)) {
                    this.KodAplikaceField = value;
                    this.RaisePropertyChanged("KodAplikace");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string KodCinnosti {
            get {
                return this.KodCinnostiField;
            }
            set {
                if ((object.ReferenceEquals(this.KodCinnostiField, value) != true)) {
                    this.KodCinnostiField = value;
                    this.RaisePropertyChanged("KodCinnosti");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string NazevAgendovaRole {
            get {
                return this.NazevAgendovaRoleField;
            }
            set {
                if ((object.ReferenceEquals(this.NazevAgendovaRoleField, value) != true)) {
                    this.NazevAgendovaRoleField = value;
                    this.RaisePropertyChanged("NazevAgendovaRole");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string PopisStavu {
            get {
                return this.PopisStavuField;
            }
            set {
                if ((object.ReferenceEquals(this.PopisStavuField, value) != true)) {
                    this.PopisStavuField = value;
                    this.RaisePropertyChanged("PopisStavu");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal enRegistr Registr {
            get {
                return this.RegistrField;
            }
            set {
                if ((this.RegistrField.Equals(value) != true)) {
                    this.RegistrField = value;
                    this.RaisePropertyChanged("Registr");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal enStavAutorizace StavAutorizace {
            get {
                return this.StavAutorizaceField;
            }
            set {
                if ((this.StavAutorizaceField.Equals(value) != true)) {
                    this.StavAutorizaceField = value;
                    this.RaisePropertyChanged("StavAutorizace");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        internal int VycetAtributu {
            get {
                return this.VycetAtributuField;
            }
            set {
                if ((this.VycetAtributuField.Equals(value) != true)) {
                    this.VycetAtributuField = value;
                    this.RaisePropertyChanged("VycetAtributu");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <summary>
    /// Informace o SingleSignOnService
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="ServiceInfoStatus", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector")]
    [System.SerializableAttribute()]
    internal partial class ServiceInfoStatus : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NazevKomponentyField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VerzeKomponentyField;

        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string NazevKomponenty {
            get {
                return this.NazevKomponentyField;
            }
            set {
                if ((object.ReferenceEquals(this.NazevKomponentyField, value) != true)) {
                    this.NazevKomponentyField = value;
                    this.RaisePropertyChanged("NazevKomponenty");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        internal string VerzeKomponenty {
            get {
                return this.VerzeKomponentyField;
            }
            set {
                if ((object.ReferenceEquals(this.VerzeKomponentyField, value) != true)) {
                    this.VerzeKomponentyField = value;
                    this.RaisePropertyChanged("VerzeKomponenty");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}

#pragma warning restore 1591

namespace Syvafen.SingleSignOn.IdmService {
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    internal partial class AuthServiceClient : System.ServiceModel.ClientBase<Syvafen.SingleSignOn.IdmService.IAuthService>, Syvafen.SingleSignOn.IdmService.IAuthService {
        
        public AuthServiceClient() {
        }
        
        public AuthServiceClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public AuthServiceClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AuthServiceClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AuthServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        public bool ZjistiPouzitiLokalnihoUlozisteROB(int KodAis, Syvafen.SingleSignOn.IdmService.PrihlasovaciToken prihlasovaciToken) {
            return base.Channel.ZjistiPouzitiLokalnihoUlozisteROB(KodAis, prihlasovaciToken);
        }
        
        public bool ZjistiPouzitiLokalnihoUlozisteROS(int KodAis, Syvafen.SingleSignOn.IdmService.PrihlasovaciToken prihlasovaciToken) {
            return base.Channel.ZjistiPouzitiLokalnihoUlozisteROS(KodAis, prihlasovaciToken);
        }
        
        public bool ZjistiPouzitiLokalnihoUlozisteRUIAN(int KodAis, Syvafen.SingleSignOn.IdmService.PrihlasovaciToken prihlasovaciToken) {
            return base.Channel.ZjistiPouzitiLokalnihoUlozisteRUIAN(KodAis, prihlasovaciToken);
        }
        
        public Syvafen.SingleSignOn.IdmService.PrihlasovaciToken AutentizacePodleActiveDir(string Domena, string DomenovyLogin, int KodAis) {
            return base.Channel.AutentizacePodleActiveDir(Domena, DomenovyLogin, KodAis);
        }
        
        public Syvafen.SingleSignOn.IdmService.PrihlasovaciToken AutentizacePodleJmenaHesla(string PrihlasovaciJmeno, string PrihlasovaciHeslo, int KodAis) {
            return base.Channel.AutentizacePodleJmenaHesla(PrihlasovaciJmeno, PrihlasovaciHeslo, KodAis);
        }
        
        public Syvafen.SingleSignOn.IdmService.AutorizacniToken AutorizaceOpravneni(Syvafen.SingleSignOn.IdmService.PrihlasovaciToken prihlasovaciToken, Syvafen.SingleSignOn.IdmService.enRegistr registr, Syvafen.SingleSignOn.IdmService.enTypPristupu typPristupu, string KodAplikace, string KodAgenda, string KodCinnosti, string DuvodUcelPristupu) {
            return base.Channel.AutorizaceOpravneni(prihlasovaciToken, registr, typPristupu, KodAplikace, KodAgenda, KodCinnosti, DuvodUcelPristupu);
        }
        
        public bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsytem) {
            return base.Channel.JeOpravnenProSubsystem(domena, domenovyLogin, subsytem);
        }
        
        public bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsytem, string application) {
            return base.Channel.JeOpravnenProAplikaci(domena, domenovyLogin, subsytem, application);
        }
        
        public Syvafen.SingleSignOn.IdmService.ServiceInfoStatus ServiceInfo() {
            return base.Channel.ServiceInfo();
        }
    }
}
