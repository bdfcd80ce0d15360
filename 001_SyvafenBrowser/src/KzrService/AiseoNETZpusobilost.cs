namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída Třída představující způsobilost osoby k právním úkonům.
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETZpusobilost")]
    [System.SerializableAttribute()]
    public class AiseoNETZpusobilost : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OmezeniZpusobilostiField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ZbaveniZpusobilostiField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ZpusobilostKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ZpusobilostNazevField;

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
        public string OmezeniZpusobilosti {
            get {
                return this.OmezeniZpusobilostiField;
            }
            set {
                if ((object.ReferenceEquals(this.OmezeniZpusobilostiField, value) != true)) {
                    this.OmezeniZpusobilostiField = value;
                    this.RaisePropertyChanged("OmezeniZpusobilosti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ZbaveniZpusobilosti {
            get {
                return this.ZbaveniZpusobilostiField;
            }
            set {
                if ((object.ReferenceEquals(this.ZbaveniZpusobilostiField, value) != true)) {
                    this.ZbaveniZpusobilostiField = value;
                    this.RaisePropertyChanged("ZbaveniZpusobilosti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ZpusobilostKod {
            get {
                return this.ZpusobilostKodField;
            }
            set {
                if ((object.ReferenceEquals(this.ZpusobilostKodField, value) != true)) {
                    this.ZpusobilostKodField = value;
                    this.RaisePropertyChanged("ZpusobilostKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ZpusobilostNazev {
            get {
                return this.ZpusobilostNazevField;
            }
            set {
                if ((object.ReferenceEquals(this.ZpusobilostNazevField, value) != true)) {
                    this.ZpusobilostNazevField = value;
                    this.RaisePropertyChanged("ZpusobilostNazev");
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
