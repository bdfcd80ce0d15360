namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída Třída představující adresu určenou pro doručování
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETDorucovaciAdresa")]
    [System.SerializableAttribute()]
    public class AiseoNETDorucovaciAdresa : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaDoField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaOdField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaTypField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RuianNetAdresa DorucovaciStrukturovanaField;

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
        public string DorucovaciAdresa {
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
        public string DorucovaciAdresaDo {
            get {
                return this.DorucovaciAdresaDoField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaDoField, value) != true)) {
                    this.DorucovaciAdresaDoField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaDo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DorucovaciAdresaOd {
            get {
                return this.DorucovaciAdresaOdField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaOdField, value) != true)) {
                    this.DorucovaciAdresaOdField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaOd");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DorucovaciAdresaTyp {
            get {
                return this.DorucovaciAdresaTypField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaTypField, value) != true)) {
                    this.DorucovaciAdresaTypField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaTyp");
                }
            }
        }

        
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.RuianNetAdresa DorucovaciStrukturovana {
            get {
                return this.DorucovaciStrukturovanaField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciStrukturovanaField, value) != true)) {
                    this.DorucovaciStrukturovanaField = value;
                    this.RaisePropertyChanged("DorucovaciStrukturovana");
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
