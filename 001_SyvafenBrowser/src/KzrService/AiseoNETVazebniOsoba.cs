namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída představující osobu, která je vazbou u bázového jedince
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETVazebniOsoba")]
    [System.SerializableAttribute()]
    public class AiseoNETVazebniOsoba : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.AiseoNETAdresa AdresaPobytuField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Guid AifoField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime DatumNarozeniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.AiseoNETDorucovaciAdresa DorucovaciAdresaField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PrijmeniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodneCisloField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodnePrijmeniField;
    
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
        public Syvafen.Browser.KzrService.AiseoNETAdresa AdresaPobytu {
            get {
                return this.AdresaPobytuField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaPobytuField, value) != true)) {
                    this.AdresaPobytuField = value;
                    this.RaisePropertyChanged("AdresaPobytu");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Guid Aifo {
            get {
                return this.AifoField;
            }
            set {
                if ((this.AifoField.Equals(value) != true)) {
                    this.AifoField = value;
                    this.RaisePropertyChanged("Aifo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime DatumNarozeni {
            get {
                return this.DatumNarozeniField;
            }
            set {
                if ((this.DatumNarozeniField.Equals(value) != true)) {
                    this.DatumNarozeniField = value;
                    this.RaisePropertyChanged("DatumNarozeni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.AiseoNETDorucovaciAdresa DorucovaciAdresa {
            get {
                return this.DorucovaciAdresaField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaField, value) != true)) {
                    this.DorucovaciAdresaField = value;
                    this.RaisePropertyChanged("DorucovaciAdresa");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Jmeno {
            get {
                return this.JmenoField;
            }
            set {
                if ((object.ReferenceEquals(this.JmenoField, value) != true)) {
                    this.JmenoField = value;
                    this.RaisePropertyChanged("Jmeno");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Prijmeni {
            get {
                return this.PrijmeniField;
            }
            set {
                if ((object.ReferenceEquals(this.PrijmeniField, value) != true)) {
                    this.PrijmeniField = value;
                    this.RaisePropertyChanged("Prijmeni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodneCislo {
            get {
                return this.RodneCisloField;
            }
            set {
                if ((object.ReferenceEquals(this.RodneCisloField, value) != true)) {
                    this.RodneCisloField = value;
                    this.RaisePropertyChanged("RodneCislo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodnePrijmeni {
            get {
                return this.RodnePrijmeniField;
            }
            set {
                if ((object.ReferenceEquals(this.RodnePrijmeniField, value) != true)) {
                    this.RodnePrijmeniField = value;
                    this.RaisePropertyChanged("RodnePrijmeni");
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
