namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída Opatrovník
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETOpatrovnik")]
    [System.SerializableAttribute()]
    public class AiseoNETOpatrovnik : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NazevField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RCICOField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UliceField;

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
        public string Nazev {
            get {
                return this.NazevField;
            }
            set {
                if ((object.ReferenceEquals(this.NazevField, value) != true)) {
                    this.NazevField = value;
                    this.RaisePropertyChanged("Nazev");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Obec {
            get {
                return this.ObecField;
            }
            set {
                if ((object.ReferenceEquals(this.ObecField, value) != true)) {
                    this.ObecField = value;
                    this.RaisePropertyChanged("Obec");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Okres {
            get {
                return this.OkresField;
            }
            set {
                if ((object.ReferenceEquals(this.OkresField, value) != true)) {
                    this.OkresField = value;
                    this.RaisePropertyChanged("Okres");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RCICO {
            get {
                return this.RCICOField;
            }
            set {
                if ((object.ReferenceEquals(this.RCICOField, value) != true)) {
                    this.RCICOField = value;
                    this.RaisePropertyChanged("RCICO");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Ulice {
            get {
                return this.UliceField;
            }
            set {
                if ((object.ReferenceEquals(this.UliceField, value) != true)) {
                    this.UliceField = value;
                    this.RaisePropertyChanged("Ulice");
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
