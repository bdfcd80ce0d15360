namespace Syvafen.Browser.KzrService {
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
        private Syvafen.Browser.KzrService.enStavAutentizace StavAutentizaceField;
        
        private void naplnit(Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken)
        {
            foreach ( var prop in prihlasovaciToken.GetType().GetProperties() )
                this.GetType().GetProperty(prop.Name).SetValue(this, prop.GetValue(prihlasovaciToken, null), null);
        }
        public PrihlasovaciToken(Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken)
        {
            this.naplnit(prihlasovaciToken);
        }
        
        [System.ComponentModel.BrowsableAttribute(false)]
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
        public Syvafen.Browser.KzrService.enStavAutentizace StavAutentizace {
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
}
