namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída OsobaDatumy
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETOsobaDatumy")]
    [System.SerializableAttribute()]
    public class AiseoNETOsobaDatumy : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {      
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DatumZruseniUdajeTPField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ManzDNPMNeexistenceField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ManzDNPMNeplatneField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ManzDNPMRozvodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ManzZanikUmrtiField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PartDNPMNeexistenceField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PartDNPMNeplatneField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PartZanikUmrtiField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PartdDNPMZruseniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrDatNPMField;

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
        public string DatumZruseniUdajeTP {
            get {
                return this.DatumZruseniUdajeTPField;
            }
            set {
                if ((object.ReferenceEquals(this.DatumZruseniUdajeTPField, value) != true)) {
                    this.DatumZruseniUdajeTPField = value;
                    this.RaisePropertyChanged("DatumZruseniUdajeTP");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ManzDNPMNeexistence {
            get {
                return this.ManzDNPMNeexistenceField;
            }
            set {
                if ((object.ReferenceEquals(this.ManzDNPMNeexistenceField, value) != true)) {
                    this.ManzDNPMNeexistenceField = value;
                    this.RaisePropertyChanged("ManzDNPMNeexistence");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ManzDNPMNeplatne {
            get {
                return this.ManzDNPMNeplatneField;
            }
            set {
                if ((object.ReferenceEquals(this.ManzDNPMNeplatneField, value) != true)) {
                    this.ManzDNPMNeplatneField = value;
                    this.RaisePropertyChanged("ManzDNPMNeplatne");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ManzDNPMRozvod {
            get {
                return this.ManzDNPMRozvodField;
            }
            set {
                if ((object.ReferenceEquals(this.ManzDNPMRozvodField, value) != true)) {
                    this.ManzDNPMRozvodField = value;
                    this.RaisePropertyChanged("ManzDNPMRozvod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ManzZanikUmrti {
            get {
                return this.ManzZanikUmrtiField;
            }
            set {
                if ((object.ReferenceEquals(this.ManzZanikUmrtiField, value) != true)) {
                    this.ManzZanikUmrtiField = value;
                    this.RaisePropertyChanged("ManzZanikUmrti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartDNPMNeexistence {
            get {
                return this.PartDNPMNeexistenceField;
            }
            set {
                if ((object.ReferenceEquals(this.PartDNPMNeexistenceField, value) != true)) {
                    this.PartDNPMNeexistenceField = value;
                    this.RaisePropertyChanged("PartDNPMNeexistence");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartDNPMNeplatne {
            get {
                return this.PartDNPMNeplatneField;
            }
            set {
                if ((object.ReferenceEquals(this.PartDNPMNeplatneField, value) != true)) {
                    this.PartDNPMNeplatneField = value;
                    this.RaisePropertyChanged("PartDNPMNeplatne");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartZanikUmrti {
            get {
                return this.PartZanikUmrtiField;
            }
            set {
                if ((object.ReferenceEquals(this.PartZanikUmrtiField, value) != true)) {
                    this.PartZanikUmrtiField = value;
                    this.RaisePropertyChanged("PartZanikUmrti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartdDNPMZruseni {
            get {
                return this.PartdDNPMZruseniField;
            }
            set {
                if ((object.ReferenceEquals(this.PartdDNPMZruseniField, value) != true)) {
                    this.PartdDNPMZruseniField = value;
                    this.RaisePropertyChanged("PartdDNPMZruseni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrDatNPM {
            get {
                return this.UmrDatNPMField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrDatNPMField, value) != true)) {
                    this.UmrDatNPMField = value;
                    this.RaisePropertyChanged("UmrDatNPM");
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
