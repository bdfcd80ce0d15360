namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída Class místa narození a místa úmrtí
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETMistoNarozeniUmrti")]
    [System.SerializableAttribute()]
    public class AiseoNETMistoNarozeniUmrti : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StatKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StatKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StatTxtField;
        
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
        public string ObecKod {
            get {
                return this.ObecKodField;
            }
            set {
                if ((object.ReferenceEquals(this.ObecKodField, value) != true)) {
                    this.ObecKodField = value;
                    this.RaisePropertyChanged("ObecKod");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObecKodCSU {
            get {
                return this.ObecKodCSUField;
            }
            set {
                if ((object.ReferenceEquals(this.ObecKodCSUField, value) != true)) {
                    this.ObecKodCSUField = value;
                    this.RaisePropertyChanged("ObecKodCSU");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObecTxt {
            get {
                return this.ObecTxtField;
            }
            set {
                if ((object.ReferenceEquals(this.ObecTxtField, value) != true)) {
                    this.ObecTxtField = value;
                    this.RaisePropertyChanged("ObecTxt");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresKod {
            get {
                return this.OkresKodField;
            }
            set {
                if ((object.ReferenceEquals(this.OkresKodField, value) != true)) {
                    this.OkresKodField = value;
                    this.RaisePropertyChanged("OkresKod");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresKodCSU {
            get {
                return this.OkresKodCSUField;
            }
            set {
                if ((object.ReferenceEquals(this.OkresKodCSUField, value) != true)) {
                    this.OkresKodCSUField = value;
                    this.RaisePropertyChanged("OkresKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresTxt {
            get {
                return this.OkresTxtField;
            }
            set {
                if ((object.ReferenceEquals(this.OkresTxtField, value) != true)) {
                    this.OkresTxtField = value;
                    this.RaisePropertyChanged("OkresTxt");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StatKod {
            get {
                return this.StatKodField;
            }
            set {
                if ((object.ReferenceEquals(this.StatKodField, value) != true)) {
                    this.StatKodField = value;
                    this.RaisePropertyChanged("StatKod");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StatKodCSU {
            get {
                return this.StatKodCSUField;
            }
            set {
                if ((object.ReferenceEquals(this.StatKodCSUField, value) != true)) {
                    this.StatKodCSUField = value;
                    this.RaisePropertyChanged("StatKodCSU");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StatTxt {
            get {
                return this.StatTxtField;
            }
            set {
                if ((object.ReferenceEquals(this.StatTxtField, value) != true)) {
                    this.StatTxtField = value;
                    this.RaisePropertyChanged("StatTxt");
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
