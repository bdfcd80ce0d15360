namespace Syvafen.Browser.IdmService {
    using System.Runtime.Serialization;
    using System;

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="PrihlasovaciToken", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    [System.SerializableAttribute()]
    public class PrihlasovaciToken : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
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
        private bool JeAiseoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoZamestnanceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int KodAisField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PrijmeniZamestnanceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.IdmService.enStavAutentizace StavAutentizaceField;
        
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
        public byte[] Certifikat {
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
        public string CertifikatHesloCrypted {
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
        public System.DateTime DatumNarozeniZamestnance {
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
        public System.Nullable<int> IdZamestnanec {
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
        public bool JeAdmin {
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
        public bool JeAiseo {
            get {
                return this.JeAiseoField;
            }
            set {
                if ((this.JeAiseoField.Equals(value) != true)) {
                    this.JeAiseoField = value;
                    this.RaisePropertyChanged("JeAiseo");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string JmenoZamestnance {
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
        public int KodAis {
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
        public string PrijmeniZamestnance {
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
        public Syvafen.Browser.IdmService.enStavAutentizace StavAutentizace {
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

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="AutorizacniToken", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    [System.SerializableAttribute()]
    public class AutorizacniToken : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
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
        private Syvafen.Browser.IdmService.enRegistr RegistrField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.IdmService.enStavAutorizace StavAutorizaceField;
        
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
        public string DuvodUcelPristupu {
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
        public string KodAgenda {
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
        public string KodAplikace {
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
        public string KodCinnosti {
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
        public string NazevAgendovaRole {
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
        public string PopisStavu {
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
        public Syvafen.Browser.IdmService.enRegistr Registr {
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
        public Syvafen.Browser.IdmService.enStavAutorizace StavAutorizace {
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
        public int VycetAtributu {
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

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="ISZRStatus", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector")]
    [System.SerializableAttribute()]
    public class ISZRStatus : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PopisStavuField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.IdmService.RegStatus[] RegStatusField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool StavOKField;
        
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
        public string PopisStavu {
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
        public Syvafen.Browser.IdmService.RegStatus[] RegStatus {
            get {
                return this.RegStatusField;
            }
            set {
                if ((object.ReferenceEquals(this.RegStatusField, value) != true)) {
                    this.RegStatusField = value;
                    this.RaisePropertyChanged("RegStatus");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool StavOK {
            get {
                return this.StavOKField;
            }
            set {
                if ((this.StavOKField.Equals(value) != true)) {
                    this.StavOKField = value;
                    this.RaisePropertyChanged("StavOK");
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

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="RegStatus", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector")]
    [System.SerializableAttribute()]
    public class RegStatus : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime CasVydejeOdpovediField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DoplnujiciPopisStavuField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NazevRozhraniField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool StatusDatField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.IdmService.enVysledekKodType VysledekKodField;
        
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
        public System.DateTime CasVydejeOdpovedi {
            get {
                return this.CasVydejeOdpovediField;
            }
            set {
                if ((this.CasVydejeOdpovediField.Equals(value) != true)) {
                    this.CasVydejeOdpovediField = value;
                    this.RaisePropertyChanged("CasVydejeOdpovedi");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DoplnujiciPopisStavu {
            get {
                return this.DoplnujiciPopisStavuField;
            }
            set {
                if ((object.ReferenceEquals(this.DoplnujiciPopisStavuField, value) != true)) {
                    this.DoplnujiciPopisStavuField = value;
                    this.RaisePropertyChanged("DoplnujiciPopisStavu");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevRozhrani {
            get {
                return this.NazevRozhraniField;
            }
            set {
                if ((object.ReferenceEquals(this.NazevRozhraniField, value) != true)) {
                    this.NazevRozhraniField = value;
                    this.RaisePropertyChanged("NazevRozhrani");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool StatusDat {
            get {
                return this.StatusDatField;
            }
            set {
                if ((this.StatusDatField.Equals(value) != true)) {
                    this.StatusDatField = value;
                    this.RaisePropertyChanged("StatusDat");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.IdmService.enVysledekKodType VysledekKod {
            get {
                return this.VysledekKodField;
            }
            set {
                if ((this.VysledekKodField.Equals(value) != true)) {
                    this.VysledekKodField = value;
                    this.RaisePropertyChanged("VysledekKod");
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

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="ServiceInfoStatus", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector")]
    [System.SerializableAttribute()]
    public class ServiceInfoStatus : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NazevKomponentyField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VerzeKomponentyField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VerzeSouboruField;
        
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
        public string NazevKomponenty {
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
        public string VerzeKomponenty {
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
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VerzeSouboru {
            get {
                return this.VerzeSouboruField;
            }
            set {
                if ((object.ReferenceEquals(this.VerzeSouboruField, value) != true)) {
                    this.VerzeSouboruField = value;
                    this.RaisePropertyChanged("VerzeSouboru");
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
